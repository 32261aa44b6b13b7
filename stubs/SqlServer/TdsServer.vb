' Stand-in for SQL Server: a small TDS server that hands the SQL to SQLite, for running and
' testing the project without SQL Server. It speaks the part of TDS that System.Data.SqlClient
' uses (prelogin without encryption, login, SQL batches, RPC calls of sp_executesql and of the
' schema's procedures, transactions, errors) and keeps one SQLite file per catalog.
' User and password are not checked. It listens on 127.0.0.1 only.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Mono.Data.Sqlite

Public Class TdsServer
    Private ReadOnly _dataFolder As String
    Private ReadOnly _sqlFolder As String
    Private ReadOnly _sessions As New List(Of TdsSession)
    Private ReadOnly _createLock As New Object
    Private _listener As TcpListener

    ''' <summary>dataFolder holds one SQLite file per catalog (&lt;catalog&gt;.db); a missing one is
    ''' created from sqlFolder\&lt;catalog&gt;.sql.</summary>
    Public Sub New(dataFolder As String, sqlFolder As String)
        _dataFolder = Path.GetFullPath(dataFolder)
        _sqlFolder = Path.GetFullPath(sqlFolder)
    End Sub

    ''' <summary>Listens on 127.0.0.1:port (0 = a free port) and serves each connection on a background thread.</summary>
    Public Sub Start(port As Integer)
        Directory.CreateDirectory(_dataFolder)
        _listener = New TcpListener(IPAddress.Loopback, port)
        _listener.Start()
        Dim t As New Thread(AddressOf AcceptLoop) With {.IsBackground = True}
        t.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(_listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    ''' <summary>Stops listening and closes every connection (open transactions are rolled back).</summary>
    Public Sub [Stop]()
        _listener.Stop()
        Dim open As TdsSession()
        SyncLock _sessions
            open = _sessions.ToArray()
        End SyncLock
        For Each s In open
            s.Close()
        Next
    End Sub

    Private Sub AcceptLoop()
        Try
            Do
                Dim s As New TdsSession(Me, _listener.AcceptTcpClient())
                SyncLock _sessions
                    _sessions.Add(s)
                End SyncLock
                s.Start()
            Loop
        Catch ex As Exception
            ' the listener was stopped
        End Try
    End Sub

    Friend Sub Remove(s As TdsSession)
        SyncLock _sessions
            _sessions.Remove(s)
        End SyncLock
    End Sub

    ''' <summary>Opens the SQLite file of a catalog, creating it from its script when missing.</summary>
    Friend Function OpenCatalog(name As String) As SqliteConnection
        Dim dbFile = Path.Combine(_dataFolder, name & ".db")
        Dim script = Path.Combine(_sqlFolder, name & ".sql")
        If Not Regex.IsMatch(name, "^\w+$") OrElse Not (File.Exists(dbFile) OrElse File.Exists(script)) Then
            Throw New Exception("Cannot open database """ & name & """ requested by the login. The login failed.")
        End If
        SyncLock _createLock
            If Not File.Exists(dbFile) Then
                Try
                    Using c = Engine.Open(dbFile)
                        Engine.LoadScript(c, File.ReadAllText(script))
                    End Using
                Catch ex As Exception
                    For Each f In {dbFile, dbFile & "-wal", dbFile & "-shm"}
                        File.Delete(f)
                    Next
                    Throw New Exception(Path.GetFileName(script) & ": " & ex.Message, ex)
                End Try
            End If
        End SyncLock
        Return Engine.Open(dbFile)
    End Function
End Class

Module Program
    ''' <summary>SqlServer.exe &lt;port&gt; &lt;dataFolder&gt; &lt;sqlFolder&gt;: serves until killed.</summary>
    Sub Main(args As String())
        If args.Length <> 3 Then
            Console.Error.WriteLine("usage: SqlServer.exe <port> <dataFolder> <sqlFolder>")
            Environment.Exit(2)
        End If
        Dim server As New TdsServer(args(1), args(2))
        server.Start(Integer.Parse(args(0)))
        Console.WriteLine("listening on 127.0.0.1:" & server.Port)
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
