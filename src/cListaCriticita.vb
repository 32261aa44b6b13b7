' Loads and saves the CriticitaAllarmi table as a Short-keyed collection of Criticita, adding
' three default levels when nothing is loaded. The base class does the loading and saving, and
' this class sets the query, the delete statement and the procedure name, and supplies RiempiCampi
' and CompilaParametri to map a Criticita from a row and to procedure parameters. UpdateLanguage
' replaces the shared labels and default names, so it should run before CaricaDati if the defaults
' are to get translated names.
Imports ClassiBase
Public Class cListaCriticita
	Inherits cMyTableCollPlus(Of Criticita, Short)

	''' <summary>
	''' Labels follow enum code order, for example IA_ACC_OR_FINE, code 3, pairs with element 3; the
	''' arrays are shared and mutable, so UpdateLanguage changes them for every instance.
	''' </summary>
	Public Shared STRINGA_INVIOAGGIUNTIVO() As String = New String() {"Mai", "Fine", "Accettazione", "Accettazione OR Fine", "Accettazione AND Fine"}
	Public Shared STRINGA_RIPETIINVIO() As String = New String() {"Mai", "Fine", "Accettazione", "Accettazione OR Fine", "Accettazione AND Fine"}
	Public Shared STRINGA_ACCETTADA() As String = New String() {"Tutti", "Supervisori e Amministratori", "Amministratori"}
	''' <summary>
	''' Default level names, read when CaricaDati builds the defaults.
	''' </summary>
	Private Shared mAlta As String = "Alta"
	Private Shared mBassa As String = "Bassa"
	Private Shared mMedia As String = "Media"

	''' <summary>
	''' Carica la collection dalla tabella 
	''' </summary>
	''' <returns></returns>
	Public Overrides Function CaricaDati() As Boolean
		' Ordering by CA_ID loads the levels in ID order.
		SelectQuery = "SELECT * FROM CriticitaAllarmi order by CA_ID"
		Dim res As Boolean = MyBase.CaricaDati()

		' Checks the loaded count, not res, so the defaults are added whenever no rows came back,
		' whether or not the load reported success.
		If Tipi.Count = 0 Then
			Dim cri As Criticita

			' IDs 0, 1 and 2 run from Bassa to Alta, with acknowledgement narrowing from all users
			' to supervisors and administrators to administrators only.
			cri = New Criticita
			cri.ID = 0
			cri.Nome = mBassa
			cri.Invio = Criticita.INVIOAGGIUNTIVO.IA_MAI
			cri.TipoRipeti = Criticita.RIPETIINVIO.IA_MAI
			cri.MinRipeti = 0
			cri.Accetta = Criticita.ACCETTADA.AD_TUTTI
			cri.RichiediNotaAcc = False
			Inserisci(cri)

			cri = New Criticita
			cri.ID = 1
			cri.Nome = mMedia
			cri.Invio = Criticita.INVIOAGGIUNTIVO.IA_MAI
			cri.TipoRipeti = Criticita.RIPETIINVIO.IA_MAI
			cri.MinRipeti = 0
			cri.Accetta = Criticita.ACCETTADA.AD_SUP_ADMIN
			cri.RichiediNotaAcc = False
			Inserisci(cri)

			cri = New Criticita
			cri.ID = 2
			cri.Nome = mAlta
			cri.Invio = Criticita.INVIOAGGIUNTIVO.IA_MAI
			cri.TipoRipeti = Criticita.RIPETIINVIO.IA_MAI
			cri.MinRipeti = 0
			cri.Accetta = Criticita.ACCETTADA.AD_ADMIN
			cri.RichiediNotaAcc = False
			Inserisci(cri)
		End If
		' Returns the base load result; adding the defaults does not change it.
		Return res
	End Function

	''' <summary>
	''' Salva la collection sulla tabella
	''' </summary>
	''' <returns></returns>
	Public Overrides Function SalvaDati() As Boolean
		' The delete statement has no WHERE clause, so it targets every row before the items are
		' written through the procedure.
		DeleteQuery = "delete from CriticitaAllarmi"
		StoredProcedure = "INSERT_CRITICITAALLARMI"
		SalvaDati = MyBase.SalvaDati()
	End Function

  Protected Overrides Sub CompilaParametri(ByVal p As Criticita, ByVal Comm As System.Data.SqlClient.SqlCommand)
    Dim myPar As System.Data.SqlClient.SqlParameter
    myPar = Comm.Parameters.Add("@ID", System.Data.SqlDbType.SmallInt)
    myPar.Value = p.ID

    myPar = Comm.Parameters.Add("@Nome", System.Data.SqlDbType.VarChar, 20)
    myPar.Value = p.Nome

    myPar = Comm.Parameters.Add("@Invio", System.Data.SqlDbType.TinyInt)
    myPar.Value = p.Invio

    myPar = Comm.Parameters.Add("@TipoRipeti", System.Data.SqlDbType.TinyInt)
    myPar.Value = p.TipoRipeti

    myPar = Comm.Parameters.Add("@MinRipeti", System.Data.SqlDbType.SmallInt)
    myPar.Value = p.MinRipeti

    myPar = Comm.Parameters.Add("@Accetta", System.Data.SqlDbType.TinyInt)
    myPar.Value = p.Accetta

    myPar = Comm.Parameters.Add("@NotaAcc", System.Data.SqlDbType.Bit)
    myPar.Value = p.RichiediNotaAcc
  End Sub

  Protected Overrides Sub RiempiCampi(ByVal p As Criticita, ByVal myRow As System.Data.DataRow)
    With p
      ' CByte reads the TinyInt columns into the enum properties; CA_Nome is trimmed so padded
      ' text comes back without trailing spaces.
      .ID = myRow.Item("CA_ID")
      .Nome = myRow.Item("CA_Nome").ToString.Trim
      .Invio = CByte(myRow.Item("CA_Invio"))
      .TipoRipeti = CByte(myRow.Item("CA_TipoRipeti"))
      .MinRipeti = myRow.Item("CA_MinRipeti")
      .Accetta = CByte(myRow.Item("CA_Accetta"))
      .RichiediNotaAcc = myRow.Item("CA_NotaAcc")
    End With
  End Sub

  ''' <summary>
  ''' Ritorna l'oggetto che ha il codice ID specificato
  ''' </summary>
  ''' <param name="ID"></param>
  ''' <returns></returns>
  ''' <remarks>Non fa alcun controllo se l'oggetto è presente</remarks>
  Overloads Function [GetByID](ByVal ID As Short) As Criticita
    Return mTipi(ID)
  End Function

  ''' <summary>
  ''' Ritorna il nome della criticità corrispondente all'id passato
  ''' </summary>
  ''' <param name="ID"></param>
  ''' <returns></returns>
  Function GetLevelByID(ByVal ID As Short) As String
    ' Returns the level's Nome, which for the defaults is the name in use when CaricaDati created
    ' them.
    Dim c As Criticita = mTipi(ID)
    Return c.Nome
  End Function

  Overloads Shared Sub UpdateLanguage(ByVal Lang As cLanguage)
    ' Nothing changes unless the section exists; each lookup passes the current text as its
    ' fallback, and keys are 1-based, so i = 0 reads StrInvio1.
    If Lang.SetSection("cListaCriticita") Then
      ' Bounds 4 and 2 match the array lengths, so adding an enum member needs a new label and a
      ' larger bound.
      For i As Integer = 0 To 4
        STRINGA_INVIOAGGIUNTIVO(i) = Lang.CercaVoce("StrInvio" & (i + 1), STRINGA_INVIOAGGIUNTIVO(i))
        STRINGA_RIPETIINVIO(i) = Lang.CercaVoce("StrRipeti" & (i + 1), STRINGA_RIPETIINVIO(i))
      Next

      For i As Integer = 0 To 2
        STRINGA_ACCETTADA(i) = Lang.CercaVoce("StrAccetta" & (i + 1), STRINGA_ACCETTADA(i))
      Next

      mAlta = Lang.CercaVoce("Alta", mAlta)
      mBassa = Lang.CercaVoce("Bassa", mBassa)
      mMedia = Lang.CercaVoce("Media", mMedia)
    End If
  End Sub

End Class
