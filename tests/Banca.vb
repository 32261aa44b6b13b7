Imports System.Data.SqlClient
Imports System.IO
Imports SqlServer

''' <summary>
''' A fresh SQL Server stand-in on a free loopback port, with empty databases made from sql/, and
''' a folder holding one driver description; Avvio's settings point at both.
''' </summary>
Public Class Banca
    Implements IDisposable

    Public ReadOnly Cartella As String = Path.Combine(Path.GetTempPath(), "cc" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Dispositivi As String = Path.Combine(Cartella, "Dispositivi")
    Private ReadOnly mServer As TdsServer

    Public Sub New()
        Dim radice As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(radice, "sql"))
            radice = Path.GetDirectoryName(radice.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        mServer = New TdsServer(Path.Combine(Cartella, "dati"), Path.Combine(radice, "sql"))
        mServer.Start(0)
        Directory.CreateDirectory(Dispositivi)
        File.WriteAllText(Path.Combine(Dispositivi, "plc.xml"),
            "<Drivers><Device name=""PLC Uno"" ID=""PLC1"">" &
            "<Var name=""Temperatura"" ID=""T"" type=""Analog"" address=""10"" read=""True"" write=""False"" DataLoggerSupport=""True""/>" &
            "<Var name=""Porta"" ID=""P"" type=""Digital"" address=""20"" read=""True"" write=""True"" DataLoggerSupport=""False""/>" &
            "</Device><Device name=""PLC Due"" ID=""PLC2"">" &
            "<Var name=""Livello"" ID=""L"" type=""Analog"" address=""5"" read=""True"" write=""False"" DataLoggerSupport=""True""/>" &
            "</Device></Drivers>")
        ' Avvio, the start, reads these settings when it sets up the windows and classes.
        Avvio.Avvio.Impostazioni.Clear()
        Avvio.Avvio.Impostazioni("ConnectionStringConf") = Conf
        Avvio.Avvio.Impostazioni("ConnectionStringAct") = Act
        Avvio.Avvio.Impostazioni("Path") = Dispositivi
        Avvio.Avvio.Impostazioni("SaveDirectory") = Cartella
        Avvio.Avvio.Impostazioni("IDUtente") = "1"
        Avvio.Avvio.Impostazioni("GruppiUtente") = "1"
    End Sub

    Public ReadOnly Property Conf() As String
        Get
            Return "Data Source=127.0.0.1," & mServer.Port & ";Initial Catalog=CEAMTF_CONFIG;User ID=sa;Password=x;Pooling=false"
        End Get
    End Property

    Public ReadOnly Property Act() As String
        Get
            Return Conf.Replace("CEAMTF_CONFIG", "CEAMTF")
        End Get
    End Property

    ''' <summary>
    ''' Runs sql on the configuration database (or cnn) with the values as @p0, @p1…
    ''' </summary>
    Public Function Tabella(ByVal sql As String, ByVal ParamArray valori() As Object) As DataTable
        Return TabellaSu(Conf, sql, valori)
    End Function

    Public Function TabellaSu(ByVal cnn As String, ByVal sql As String, ByVal ParamArray valori() As Object) As DataTable
        Using c As New SqlConnection(cnn), a As New SqlDataAdapter(sql, c)
            For i As Integer = 0 To valori.Length - 1
                a.SelectCommand.Parameters.AddWithValue("@p" & i, valori(i))
            Next
            Dim t As New DataTable
            a.Fill(t)
            Return t
        End Using
    End Function

    ''' <summary>
    ''' Inserts a row into table nome with the given column/value pairs; every other column gets 0, ""
    ''' when it holds text, NULL when it holds a date (an identity column is left to the database).
    ''' </summary>
    Public Sub Inserisci(ByVal nome As String, ByVal ParamArray colonneValori() As Object)
        Dim valori As New Dictionary(Of String, Object)
        For i As Integer = 0 To colonneValori.Length - 1 Step 2
            valori(CStr(colonneValori(i))) = colonneValori(i + 1)
        Next
        For Each c As DataColumn In Tabella("SELECT * FROM " & nome).Columns
            If Not valori.ContainsKey(c.ColumnName) AndAlso c.ColumnName <> "GD_ID" Then
                valori(c.ColumnName) = If(c.DataType Is GetType(String), CObj(""), If(c.DataType Is GetType(Date), DBNull.Value, CObj(0)))
            End If
        Next
        Tabella("insert into " & nome & " (" & String.Join(",", valori.Keys) & ") values (" &
                String.Join(",", valori.Keys.Select(Function(k, i) "@p" & i)) & ")", valori.Values.ToArray)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mServer.Stop()
        Directory.Delete(Cartella, True)
    End Sub
End Class
