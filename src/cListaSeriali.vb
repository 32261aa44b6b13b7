' Loads and saves the ConfSeriali table as a string-keyed collection of cImpSeriale. SalvaDati
' sets a delete over the whole table and the INSERT_CONFSERIALI procedure for the base save, while
' the two overrides map each setting to a parameter and back from a row.
Imports ClassiBase
Public Class cListaSeriali
    Inherits cMyTableCollPlus(Of cImpSeriale, String)
    ''' <summary>
    ''' Carica la collection dalla tabella 
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function CaricaDati() As Boolean
        ' No ORDER BY, so items load in whatever order the database returns.
        SelectQuery = "SELECT * FROM ConfSeriali"
        CaricaDati = MyBase.CaricaDati()
    End Function

    ''' <summary>
    ''' Salva la collection sulla tabella
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function SalvaDati() As Boolean
        DeleteQuery = "delete from ConfSeriali"
        StoredProcedure = "INSERT_CONFSERIALI"
        SalvaDati = MyBase.SalvaDati()
    End Function

	Protected Overrides Sub CompilaParametri(ByVal p As cImpSeriale, ByVal Comm As System.Data.SqlClient.SqlCommand)
		Dim myPar As System.Data.SqlClient.SqlParameter
		myPar = Comm.Parameters.Add("@ID", System.Data.SqlDbType.Int)
		myPar.Value = p.ID

		myPar = Comm.Parameters.Add("@BaudRate", System.Data.SqlDbType.Int)
		myPar.Value = p.BaudRate

		myPar = Comm.Parameters.Add("@DataBit", System.Data.SqlDbType.TinyInt)
		myPar.Value = p.DataBit

		myPar = Comm.Parameters.Add("@Parity", System.Data.SqlDbType.TinyInt)
		' Parity is stored as its integer code and read back into the enum in RiempiCampi.
		myPar.Value = CInt(p.MyParity)

		myPar = Comm.Parameters.Add("@BitStop", System.Data.SqlDbType.Real)
		myPar.Value = p.BitStop
	End Sub

	Protected Overrides Sub RiempiCampi(ByVal p As cImpSeriale, ByVal myRow As System.Data.DataRow)
		With p
			' Row values are assigned directly and rely on implicit conversion to each property's
			' type.
			.ID = myRow.Item("CS_ID")
			.BaudRate = myRow.Item("CS_BaudRate")
			.DataBit = myRow.Item("CS_DataBit")
			.MyParity = myRow.Item("CS_Parity")
			.BitStop = myRow.Item("CS_BitStop")
		End With
	End Sub
End Class
