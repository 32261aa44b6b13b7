Imports System.Data.SqlClient

''' <summary>
''' An object that belongs to user groups: Gruppi holds the IDs of its groups.
''' </summary>
<Serializable()> _
Public MustInherit Class cMyCollObjGroup(Of K)
    Implements IMyCollObj(Of K)

    Private mGruppi As New List(Of Short)

    Public Property Gruppi() As List(Of Short)
        Get
            Return mGruppi
        End Get
        Set(ByVal value As List(Of Short))
            mGruppi = value
        End Set
    End Property

    Public MustOverride ReadOnly Property Key() As K Implements IMyCollObj(Of K).Key

    ''' <summary>
    ''' The typed copy of the derived class.
    ''' </summary>
    Public MustOverride Function CloneMe() As Object

    Public Function Clone() As Object Implements ICloneable.Clone
        Return CloneMe()
    End Function
End Class

''' <summary>
''' The rows of one table as objects of type T, in Tipi keyed by their Key. The derived class sets
''' SelectQuery before CaricaDati, DeleteQuery and StoredProcedure before SalvaDati, and maps
''' columns and parameters in RiempiCampi and CompilaParametri.
''' </summary>
<Serializable()> _
Public MustInherit Class cMyTableColl(Of T As {IMyCollObj(Of K), New}, K)
    Protected mTipi As New SortedList
    Protected mConnStr As String = ""
    Protected mExMessage As String = ""
    Protected SelectQuery As String = ""
    Protected DeleteQuery As String = ""
    Protected StoredProcedure As String = ""

    Public ReadOnly Property Tipi() As SortedList
        Get
            Return mTipi
        End Get
    End Property

    Public Property ConnectionString() As String
        Get
            Return mConnStr
        End Get
        Set(ByVal value As String)
            mConnStr = value
        End Set
    End Property

    ''' <summary>
    ''' The message of the last failed load or save.
    ''' </summary>
    Public ReadOnly Property ExMessage() As String
        Get
            Return mExMessage
        End Get
    End Property

    ''' <summary>
    ''' Adds p under its Key. A key already present keeps its object, and -1 comes back.
    ''' </summary>
    Public Function Inserisci(ByVal p As T) As Integer
        If mTipi.Contains(p.Key) Then Return -1
        mTipi.Add(p.Key, p)
        Return mTipi.IndexOfKey(p.Key)
    End Function

    ''' <summary>
    ''' Reads SelectQuery and fills Tipi with one object a row, in row order. The old content is
    ''' dropped only once the query succeeded.
    ''' </summary>
    Public Overridable Function CaricaDati() As Boolean
        Try
            Using cnn As New SqlConnection(mConnStr)
                cnn.Open()
                Dim myDataset As New DataSet
                Using myAdapter As New SqlDataAdapter(SelectQuery, cnn)
                    myAdapter.Fill(myDataset)
                End Using
                mTipi.Clear()
                For Each myRow As DataRow In myDataset.Tables(0).Rows
                    Dim p As New T
                    RiempiCampi(p, myRow)
                    Inserisci(p)
                Next
                CaricaGruppi(cnn)
            End Using
            Return True
        Catch ex As Exception
            mExMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' In one transaction: DeleteQuery (unless empty), then StoredProcedure once an object. On an
    ''' error nothing is kept and ExMessage tells why.
    ''' </summary>
    Public Overridable Function SalvaDati() As Boolean
        Using cnn As New SqlConnection(mConnStr)
            Dim sqlTran As SqlTransaction = Nothing
            Try
                cnn.Open()
                sqlTran = cnn.BeginTransaction()
                If DeleteQuery <> "" Then
                    Using Comm As New SqlCommand(DeleteQuery, cnn, sqlTran)
                        Comm.ExecuteNonQuery()
                    End Using
                End If
                For Each p As T In mTipi.Values
                    Using Comm As New SqlCommand(StoredProcedure, cnn, sqlTran)
                        Comm.CommandType = CommandType.StoredProcedure
                        CompilaParametri(p, Comm)
                        Comm.ExecuteNonQuery()
                    End Using
                    SalvaGruppi(p, sqlTran, cnn)
                Next
                sqlTran.Commit()
                Return True
            Catch ex As Exception
                mExMessage = ex.Message
                If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Loads the groups of the objects just read; only collections of objects with groups do.
    ''' </summary>
    Protected Overridable Sub CaricaGruppi(ByVal cnn As SqlConnection)
    End Sub

    ''' <summary>
    ''' Saves the groups of p in the save's transaction; only collections of objects with groups do.
    ''' </summary>
    Protected Overridable Sub SalvaGruppi(ByVal p As T, ByVal sqlTran As SqlTransaction, ByVal cnn As SqlConnection)
    End Sub

    Protected MustOverride Sub RiempiCampi(ByVal p As T, ByVal myRow As DataRow)
    Protected MustOverride Sub CompilaParametri(ByVal p As T, ByVal Comm As SqlCommand)
End Class

<Serializable()> _
Public MustInherit Class cMyTableCollPlus(Of T As {IMyCollObj(Of K), New}, K)
    Inherits cMyTableColl(Of T, K)
End Class

''' <summary>
''' A collection of objects with groups. The groups of an object are read with QueryGruppi (group
''' ID in column CampoGruppo) and saved with DeleteQueryGruppi and StoredProcedureGruppi, whose
''' owner parameter Parametro is text (TipoParametro = 1) or a SmallInt.
''' </summary>
<Serializable()> _
Public MustInherit Class cMyTableCollGroup(Of T As {cMyCollObjGroup(Of K), New}, K)
    Inherits cMyTableCollPlus(Of T, K)

    Protected Parametro As String = ""
    Protected TipoParametro As Integer = 0
    Protected StoredProcedureGruppi As String = ""
    Protected CampoGruppo As String = ""

    Protected Overrides Sub CaricaGruppi(ByVal cnn As SqlConnection)
        For Each p As T In mTipi.Values
            Dim myDataset As New DataSet
            Using myAdapter As New SqlDataAdapter(QueryGruppi(p), cnn)
                myAdapter.Fill(myDataset)
            End Using
            p.Gruppi.Clear()
            For Each myRow As DataRow In myDataset.Tables(0).Rows
                p.Gruppi.Add(CShort(myRow.Item(CampoGruppo)))
            Next
        Next
    End Sub

    Protected Overrides Sub SalvaGruppi(ByVal p As T, ByVal sqlTran As SqlTransaction, ByVal cnn As SqlConnection)
        Dim s As String = DeleteQueryGruppi(p)
        If s <> "" Then
            Using Comm As New SqlCommand(s, cnn, sqlTran)
                Comm.ExecuteNonQuery()
            End Using
        End If
        For Each gr As Short In p.Gruppi
            Using Comm As New SqlCommand(StoredProcedureGruppi, cnn, sqlTran)
                Comm.CommandType = CommandType.StoredProcedure
                If TipoParametro = 1 Then
                    Comm.Parameters.Add(Parametro, SqlDbType.VarChar, 20).Value = ValoreParametroStr(p)
                Else
                    Comm.Parameters.Add(Parametro, SqlDbType.SmallInt).Value = ValoreParametroInt(p)
                End If
                Comm.Parameters.Add("@Gruppo", SqlDbType.SmallInt).Value = gr
                Comm.ExecuteNonQuery()
            End Using
        Next
    End Sub

    Protected MustOverride Function DeleteQueryGruppi(ByVal p As T) As String
    Protected MustOverride Function QueryGruppi(ByVal p As T) As String
    Protected MustOverride Function ValoreParametroInt(ByVal p As T) As Short
    Protected MustOverride Function ValoreParametroStr(ByVal p As T) As String
End Class
