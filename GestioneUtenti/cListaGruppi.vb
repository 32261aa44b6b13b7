Imports System.Data.SqlClient

''' <summary>
''' The active user groups of table Gruppi: Tipi holds each group's name under its ID. Groups
''' count (AbilitaGruppi) as soon as one is active.
''' </summary>
Public Class cListaGruppi
    ''' <summary>
    ''' Keys are GR_ID as Short and values are the trimmed GR_Nome; SortedList keeps them in ID
    ''' order, the same order as the query's ORDER BY.
    ''' </summary>
    Private mTipi As New SortedList
    Private mConnStr As String = ""
    ''' <summary>
    ''' Holds the message of the last failure; a later successful load does not clear it.
    ''' </summary>
    Private mExMessage As String = ""

    Public Property ConnectionString() As String
        Get
            Return mConnStr
        End Get
        Set(ByVal value As String)
            mConnStr = value
        End Set
    End Property

    Public ReadOnly Property ExMessage() As String
        Get
            Return mExMessage
        End Get
    End Property

    Public ReadOnly Property Tipi() As SortedList
        Get
            Return mTipi
        End Get
    End Property

    Public ReadOnly Property AbilitaGruppi() As Boolean
        Get
            ' False after construction or when no group is active, so groups count as switched off
            ' until a load finds at least one.
            Return mTipi.Count > 0
        End Get
    End Property

    Public Function CaricaDati() As Boolean
        Try
            Using cnn As New SqlConnection(mConnStr)
                Dim myDataset As New DataSet
                Using myAdapter As New SqlDataAdapter("SELECT GR_ID, GR_Nome FROM Gruppi where GR_Attivo=@Attivo order by GR_ID", cnn)
                    myAdapter.SelectCommand.Parameters.Add("@Attivo", SqlDbType.Bit).Value = True
                    myAdapter.Fill(myDataset)
                End Using
                ' The list is cleared only after the dataset is filled, so a failed connection or
                ' query leaves the previous list untouched.
                mTipi.Clear()
                For Each myRow As DataRow In myDataset.Tables(0).Rows
                    ' A GR_ID outside the Short range, or a repeated ID, throws here after the
                    ' clear; the catch then returns False with the list partly filled.
                    mTipi.Add(CShort(myRow.Item("GR_ID")), myRow.Item("GR_Nome").ToString.Trim)
                Next
            End Using
            Return True
        Catch ex As Exception
            mExMessage = ex.Message
            Return False
        End Try
    End Function
End Class
