' Loads and saves the configuration of acquisition channels, one cIngresso per row of ConfCanali,
' in a string-keyed collection inherited from cMyTableCollGroup. CaricaDati and SalvaDati set the
' query and procedure names before calling the base load or save, and then load or save each
' channel's label list. RiempiCampi maps a DataRow onto a cIngresso and CompilaParametri maps a
' cIngresso onto insert parameters, decrypting webcam passwords on read and encrypting them on
' write. After loading, three optional filters run in a fixed order: cap the count, copy one IP
' address to all channels, keep one device's channels. InsertManutenzione and InsertCalibrazione
' each log a channel state change in a transaction of their own.
Imports ClassiBase
Imports System.Data.SqlClient
Imports GestioneUtenti
Imports VariabiliGlobali

Public Class cConfCanali
    Inherits cMyTableCollGroup(Of cIngresso, String)
    ''' <summary>
    ''' Zero means no limit. When positive, CaricaDati drops channels from the end until Count is at
    ''' most this value: 12 loaded with a limit of 8 removes positions 11 down to 8.
    ''' </summary>
    Private mMaxIngressi As Integer = 0
    ''' <summary>
    ''' When True, CaricaDati gives every channel after the first the NodoIP of the first channel.
    ''' </summary>
    Private mBloccoIndirizzi As Boolean = False
    ''' <summary>
    ''' When True, CaricaDati keeps only channels whose Dispositivo matches mUnicoDispositivo.
    ''' </summary>
    Private mBloccoDispositivi As Boolean = False
    ''' <summary>
    ''' Compared with &lt;&gt; against Dispositivo, which RiempiCampi trims, so surrounding blanks
    ''' here prevent a match.
    ''' </summary>
    Private mUnicoDispositivo As String = ""

    ''' <summary>
    ''' These four settings are read only inside CaricaDati, so a change takes effect at the next
    ''' load, not on data already in memory.
    ''' </summary>
    Public Property MaxIngressi() As Integer
        Get
            Return mMaxIngressi
        End Get
        Set(ByVal Value As Integer)
            mMaxIngressi = Value
        End Set
    End Property
    Public Property BloccoIndirizzi() As Boolean
        Get
            Return mBloccoIndirizzi
        End Get
        Set(ByVal value As Boolean)
            mBloccoIndirizzi = value
        End Set
    End Property
    Public Property BloccoDispositivi() As Boolean
        Get
            Return mBloccoDispositivi
        End Get
        Set(ByVal value As Boolean)
            mBloccoDispositivi = value
        End Set
    End Property
    Public Property UnicoDispositivo() As String
        Get
            Return mUnicoDispositivo
        End Get
        Set(ByVal value As String)
            mUnicoDispositivo = value
        End Set
    End Property
    ''' <summary>
    ''' Runs the base load, applies the three filters in order (count, address, device), then loads
    ''' each remaining channel's labels. The filters run on the trimmed set, so a count limit can
    ''' drop channels that the device filter would have kept.
    ''' </summary>
    Public Overrides Function CaricaDati() As Boolean
        SelectQuery = "SELECT * FROM ConfCanali"

        ' The base result is returned only if every label list also loads. A label failure returns
        ' False whatever the base result was.
        Dim Result As Boolean = MyBase.CaricaDati()
        If Me.mMaxIngressi > 0 Then
            ' Any exception while trimming is swallowed, and the load continues with whatever
            ' channels remain.
            Try
                While Me.mTipi.Count > Me.mMaxIngressi
                    Me.mTipi.RemoveAt(Me.mTipi.Count - 1)
                End While
            Catch ex As Exception

            End Try
        End If
        If BloccoIndirizzi Then
            Try
                Dim Primo As Boolean = True
                ' The initial literal is never written to a channel: the first iteration replaces
                ' it with the first channel's address, and an empty collection runs no iterations.
                Dim IndIP As String = "192.168.1.130"
                For Each ing As cIngresso In Me.mTipi.Values
                    If Primo Then
                        IndIP = ing.NodoIP
                        Primo = False
                    Else
                        ' Only a property of each item changes, not the collection, so assigning
                        ' inside the For Each over Values is allowed.
                        ing.NodoIP = IndIP
                    End If
                Next
            Catch ex As Exception

            End Try
        End If

        If BloccoDispositivi Then
            Try
                ' IDs to drop are gathered first and removed in a second loop, so the collection
                ' is not changed while Values is being enumerated.
                Dim ListaCanali As New List(Of String)
                For Each ing As cIngresso In Me.mTipi.Values
                    If ing.Dispositivo <> mUnicoDispositivo Then
                        ' The channel ID is used as the removal key.
                        ListaCanali.Add(ing.ID)
                    End If
                Next

                For Each canale As String In ListaCanali
                    Me.mTipi.Remove(canale)
                Next
            Catch ex As Exception

            End Try
        End If

        ' Each label list gets this collection's connection string before loading. The first
        ' failure copies its message and returns, so channels after it keep their label lists
        ' unloaded.
        For Each ing As cIngresso In Me.mTipi.Values
            ing.ListaEtichette.ConnectionString = Me.mConnStr
            If Not ing.ListaEtichette.CaricaDati Then
                Me.mExMessage = ing.ListaEtichette.ExMessage
                Return False
            End If
        Next

        Return Result
    End Function
    ''' <summary>
    ''' Sets the delete query, the per-channel insert procedure and the group procedure before the
    ''' base save, then saves every channel's label list.
    ''' </summary>
    Public Overrides Function SalvaDati() As Boolean
        DeleteQuery = "delete from ConfCanali"
        StoredProcedure = "INSERT_CONFCANALI"
        Parametro = "@Canale"
        TipoParametro = 1
        StoredProcedureGruppi = "INSERT_CANALIGRUPPI"
        ' The label lists are saved even when the base save returns False, and the base result is
        ' returned only if every label list saves.
        Dim Result As Boolean = MyBase.SalvaDati()
        For Each ing As cIngresso In Me.mTipi.Values
            ing.ListaEtichette.ConnectionString = Me.mConnStr
            If Not ing.ListaEtichette.SalvaDati Then
                Me.mExMessage = ing.ListaEtichette.ExMessage
                Return False
            End If
        Next

        Return Result
    End Function
    ''' <summary>
    ''' Adds one parameter per cIngresso field to the insert command. The names must match the
    ''' parameters of the stored procedure, and the declared types and sizes shape what is sent.
    ''' </summary>
    Protected Overrides Sub CompilaParametri(ByVal p As cIngresso, ByVal Comm As SqlCommand)
        ' Built with the same literal as in RiempiCampi; keep the two identical so that a load
        ' reads back what a save wrote.
        Dim mCrypto As New cCrypto("<CRYPTO_KEY>")

        Dim objParam As SqlParameter = Comm.Parameters.Add("@ID", SqlDbType.VarChar, 20)
        objParam.Value = p.ID
        objParam = Comm.Parameters.Add("@Abilita", SqlDbType.Bit)
        objParam.Value = p.Abilitato
        objParam = Comm.Parameters.Add("@NomeIngresso", SqlDbType.VarChar, 50)
        objParam.Value = p.NomeIngresso
        objParam = Comm.Parameters.Add("@TipoIngresso", SqlDbType.TinyInt)
        objParam.Value = p.TipoIngresso
        objParam = Comm.Parameters.Add("@Dispositivo", SqlDbType.VarChar, 100)
        objParam.Value = p.Dispositivo
        objParam = Comm.Parameters.Add("@TipoCom", SqlDbType.TinyInt)
        objParam.Value = p.TipoCom
        objParam = Comm.Parameters.Add("@NodoIp", SqlDbType.VarChar, 15)
        objParam.Value = p.NodoIP
        objParam = Comm.Parameters.Add("@Porta", SqlDbType.Int)
        objParam.Value = p.Porta
        objParam = Comm.Parameters.Add("@Indirizzo", SqlDbType.Int)
        objParam.Value = p.Indirizzo
        objParam = Comm.Parameters.Add("@NodoSeriale", SqlDbType.Int)
        objParam.Value = p.NodoSeriale
        objParam = Comm.Parameters.Add("@UnitaMisura", SqlDbType.VarChar, 10)
        objParam.Value = p.UnitaMisura
        objParam = Comm.Parameters.Add("@TempoCampionamento", SqlDbType.Int)
        objParam.Value = p.TempoCampionamento
        objParam = Comm.Parameters.Add("@DataLogger", SqlDbType.Bit)
        objParam.Value = p.DataLogger
        objParam = Comm.Parameters.Add("@TempoDownload", SqlDbType.Int)
        objParam.Value = p.TempoDownload
        objParam = Comm.Parameters.Add("@TimeOut", SqlDbType.Int)
        objParam.Value = p.Timeout
        objParam = Comm.Parameters.Add("@Retry", SqlDbType.TinyInt)
        objParam.Value = p.Retry
        objParam = Comm.Parameters.Add("@ScalaA", SqlDbType.Real)
        objParam.Value = p.ScalaA
        objParam = Comm.Parameters.Add("@ScalaB", SqlDbType.Real)
        objParam.Value = p.ScalaB
        objParam = Comm.Parameters.Add("@Decimali", SqlDbType.TinyInt)
        objParam.Value = p.Decimali

        ' Slot i produces suffix i+1, for example i=2 gives @Allarme3, @SetPoint3, @Attivita31 and
        ' @Uscita32.
        For i As Integer = 0 To 3
            objParam = Comm.Parameters.Add("@Allarme" & CStr(i + 1), SqlDbType.TinyInt)
            objParam.Value = p.Allarme(i)
            objParam = Comm.Parameters.Add("@SetPoint" & CStr(i + 1), SqlDbType.Real)
            objParam.Value = p.SetPoint(i)
            objParam = Comm.Parameters.Add("@Ritardo" & CStr(i + 1), SqlDbType.Int)
            objParam.Value = p.Ritardo(i)
            objParam = Comm.Parameters.Add("@Criticita" & CStr(i + 1), SqlDbType.SmallInt)
            objParam.Value = p.Criticita(i)
            objParam = Comm.Parameters.Add("@Attivita" & CStr(i + 1) & "1", SqlDbType.TinyInt)
            objParam.Value = p.Attivita1(i)
            objParam = Comm.Parameters.Add("@Uscita" & CStr(i + 1) & "1", SqlDbType.VarChar, 20)
            objParam.Value = p.Uscita1(i)
            objParam = Comm.Parameters.Add("@Attivita" & CStr(i + 1) & "2", SqlDbType.TinyInt)
            objParam.Value = p.Attivita2(i)
            objParam = Comm.Parameters.Add("@Uscita" & CStr(i + 1) & "2", SqlDbType.VarChar, 20)
            objParam.Value = p.Uscita2(i)
        Next
        ' The fifth slot (index 4) has no alarm or set point, so Ritardo, Criticita, Attivita1/2
        ' and Uscita1/2 need five elements while Allarme and SetPoint need only four.
        objParam = Comm.Parameters.Add("@Ritardo5", SqlDbType.Int)
        objParam.Value = p.Ritardo(4)
        objParam = Comm.Parameters.Add("@Criticita5", SqlDbType.SmallInt)
        objParam.Value = p.Criticita(4)
        objParam = Comm.Parameters.Add("@Attivita51", SqlDbType.TinyInt)
        objParam.Value = p.Attivita1(4)
        objParam = Comm.Parameters.Add("@Uscita51", SqlDbType.VarChar, 20)
        objParam.Value = p.Uscita1(4)
        objParam = Comm.Parameters.Add("@Attivita52", SqlDbType.TinyInt)
        objParam.Value = p.Attivita2(4)
        objParam = Comm.Parameters.Add("@Uscita52", SqlDbType.VarChar, 20)
        objParam.Value = p.Uscita2(4)
        objParam = Comm.Parameters.Add("@Immagine", SqlDbType.VarChar, 100)
        ' Left caps the text at 100 characters to match the declared size, and gives an empty
        ' string when the property is Nothing.
        objParam.Value = Left(p.Immagine, 100)
        objParam = Comm.Parameters.Add("@Procedura", SqlDbType.VarChar, 100)
        objParam.Value = Left(p.Procedura, 100)
        objParam = Comm.Parameters.Add("@Varie", SqlDbType.VarChar, 100)
        objParam.Value = Left(p.Varie, 100)
        objParam = Comm.Parameters.Add("@Formula", SqlDbType.VarChar, 255)
        objParam.Value = p.Formula
        objParam = Comm.Parameters.Add("@Sorgente", SqlDbType.VarChar, 20)
        objParam.Value = p.Sorgente
        objParam = Comm.Parameters.Add("@AbilitaManutenzione", SqlDbType.Bit)
        objParam.Value = p.AbilitaManutenzione
        objParam = Comm.Parameters.Add("@AbilitaCalibrazione", SqlDbType.Bit)
        objParam.Value = p.AbilitaCalibrazione
        objParam = Comm.Parameters.Add("@MailManut", SqlDbType.Bit)
        objParam.Value = p.InviaMailManutenzione
        objParam = Comm.Parameters.Add("@SmsManut", SqlDbType.Bit)
        objParam.Value = p.InviaSmsManutenzione
        objParam = Comm.Parameters.Add("@PrimaNotificaManut", SqlDbType.SmallInt)
        objParam.Value = p.PrimaNotificaManutenzione
        objParam = Comm.Parameters.Add("@OgniNotificaManut", SqlDbType.SmallInt)
        objParam.Value = p.OgniNotificaManutenzione
        objParam = Comm.Parameters.Add("@MTBM", SqlDbType.Int)
        objParam.Value = p.MTBM
        objParam = Comm.Parameters.Add("@InManutenzione", SqlDbType.Bit)
        objParam.Value = p.InManutenzione
        objParam = Comm.Parameters.Add("@InCalibrazione", SqlDbType.Bit)
        objParam.Value = p.InCalibrazione

        ' Two webcams per channel, with names such as @WebCam1State and @WebCam2Rate.
        For i As Integer = 0 To 1
            objParam = Comm.Parameters.Add("@WebCam" & CStr(i + 1) & "State", SqlDbType.TinyInt)
            objParam.Value = p.WebCamStato(i)
            objParam = Comm.Parameters.Add("@WebCam" & CStr(i + 1) & "Device", SqlDbType.VarChar, 500)
            objParam.Value = p.WebCamDevice(i)
            objParam = Comm.Parameters.Add("@WebCam" & CStr(i + 1) & "ImageUri", SqlDbType.VarChar, 500)
            objParam.Value = p.WebCamImageUri(i)
            objParam = Comm.Parameters.Add("@WebCam" & CStr(i + 1) & "Rate", SqlDbType.Int)
            objParam.Value = p.WebCamRate(i)
            objParam = Comm.Parameters.Add("@WebCam" & CStr(i + 1) & "AbCred", SqlDbType.Bit)
            objParam.Value = p.WebCamAbilitaCredenziali(i)
            objParam = Comm.Parameters.Add("@WebCam" & CStr(i + 1) & "UserName", SqlDbType.VarChar, 100)
            objParam.Value = p.WebCamUserName(i)
            ' No size is declared, so the length of the encrypted text sets the parameter size.
            objParam = Comm.Parameters.Add("@WebCam" & CStr(i + 1) & "Password", SqlDbType.VarChar)
            ' A missing password is stored as the encryption of an empty string, so this parameter
            ' always holds encrypted text.
            If p.WebCamPassword(i) IsNot Nothing Then
                objParam.Value = mCrypto.EncryptData(p.WebCamPassword(i))
            Else
                objParam.Value = mCrypto.EncryptData("")
            End If
            objParam = Comm.Parameters.Add("@WebCam" & CStr(i + 1) & "Domain", SqlDbType.VarChar, 100)
            objParam.Value = p.WebCamDomain(i)

        Next

    End Sub

    ''' <summary>
    ''' Fills a cIngresso from one ConfCanali row. Text columns go through ToString, which turns
    ''' DBNull into an empty string. Other columns are assigned directly with implicit conversion,
    ''' so a NULL in them raises an error.
    ''' </summary>
    Protected Overrides Sub RiempiCampi(ByVal p As cIngresso, ByVal myRow As System.Data.DataRow)
        Dim mCrypto As New cCrypto("<CRYPTO_KEY>")

        With p
            ' The trimmed ID is the value that ValoreParametroStr and the group queries use.
            .ID = myRow("CC_ID").ToString.Trim
            .Abilitato = myRow("CC_Abilitato")
            .NomeIngresso = myRow("CC_NomeIngresso").ToString.Trim
            .TipoIngresso = myRow("CC_TipoIngresso")
            .Dispositivo = myRow("CC_Dispositivo").ToString.Trim
            .TipoCom = myRow("CC_TipoCom")
            .NodoIP = myRow("CC_NodoIp").ToString.Trim
            .Porta = myRow("CC_Porta")
            .Indirizzo = myRow("CC_Indirizzo")
            .NodoSeriale = myRow("CC_NodoSeriale")
            .UnitaMisura = myRow("CC_UnitaMisura").ToString.Trim
            .TempoCampionamento = myRow("CC_TempoCampionamento")
            .DataLogger = myRow("CC_DataLogger")
            .TempoDownload = myRow("CC_TempoDownload")
            .Timeout = myRow("CC_Timeout")
            .Retry = myRow("CC_Retry")
            .ScalaA = myRow("CC_ScalaA")
            .ScalaB = myRow("CC_ScalaB")
            .Decimali = myRow("CC_Decimali")
            For i As Integer = 0 To 3
                .Allarme(i) = myRow("CC_Allarme" & CStr(i + 1))
                ' The column is CC_Sp plus the slot number, while the save parameter is @SetPoint.
                .SetPoint(i) = myRow("CC_Sp" & CStr(i + 1))
                .Ritardo(i) = myRow("CC_Ritardo" & CStr(i + 1))
                .Criticita(i) = myRow("CC_Criticita" & CStr(i + 1))
                .Attivita1(i) = myRow("CC_Attivita" & CStr(i + 1) & "1")
                ' Output names are not trimmed, unlike the other text fields.
                .Uscita1(i) = myRow("CC_Uscita" & CStr(i + 1) & "1").ToString
                .Attivita2(i) = myRow("CC_Attivita" & CStr(i + 1) & "2")
                .Uscita2(i) = myRow("CC_Uscita" & CStr(i + 1) & "2").ToString
            Next
            ' The fifth slot is read only for the six arrays that have one, matching the
            ' parameters in CompilaParametri.
            .Ritardo(4) = myRow("CC_Ritardo5")
            .Criticita(4) = myRow("CC_Criticita5")
            .Attivita1(4) = myRow("CC_Attivita51")
            .Uscita1(4) = myRow("CC_Uscita51").ToString
            .Attivita2(4) = myRow("CC_Attivita52")
            .Uscita2(4) = myRow("CC_Uscita52").ToString

            .Immagine = myRow("CC_Immagine").ToString.Trim
            .Procedura = myRow("CC_Procedura").ToString.Trim
            .Varie = myRow("CC_Varie").ToString.Trim
            .Formula = myRow("CC_Formula").ToString.Trim
            .Sorgente = myRow("CC_Sorgente").ToString.Trim
            .AbilitaManutenzione = myRow("CC_AbilitaManutenzione")
            .AbilitaCalibrazione = myRow("CC_AbilitaCalibrazione")
            .InviaMailManutenzione = myRow("CC_MailManut")
            .InviaSmsManutenzione = myRow("CC_SmsManut")
            .PrimaNotificaManutenzione = myRow("CC_PrimaNotificaManut")
            .OgniNotificaManutenzione = myRow("CC_OgniNotificaManut")
            .MTBM = myRow("CC_MTBM")
            .InManutenzione = myRow("CC_InManutenzione")
            .InCalibrazione = myRow("CC_InCalibrazione")

            For i As Integer = 0 To 1
                ' Column names put an underscore before the field (CC_WebCam1_State), unlike the
                ' save parameters.
                .WebCamStato(i) = myRow("CC_WebCam" & CStr(i + 1) & "_State")
                .WebCamDevice(i) = myRow("CC_WebCam" & CStr(i + 1) & "_Device").ToString.Trim
                .WebCamImageUri(i) = myRow("CC_WebCam" & CStr(i + 1) & "_ImageUri").ToString.Trim
                .WebCamRate(i) = myRow("CC_WebCam" & CStr(i + 1) & "_Rate")
                .WebCamAbilitaCredenziali(i) = myRow("CC_WebCam" & CStr(i + 1) & "_AbCred")
                .WebCamUserName(i) = myRow("CC_WebCam" & CStr(i + 1) & "_UserName").ToString.Trim
                .WebCamPassword(i) = myRow("CC_WebCam" & CStr(i + 1) & "_Password").ToString.Trim
                ' An empty password stays empty. A non-empty one is decrypted, and if decryption
                ' throws, the stored text is left in WebCamPassword unchanged.
                If Not .WebCamPassword(i) = "" Then
                    Try
                        .WebCamPassword(i) = mCrypto.DecryptData(.WebCamPassword(i))
                    Catch ex As Exception

                    End Try
                End If
                .WebCamDomain(i) = myRow("CC_WebCam" & CStr(i + 1) & "_Domain").ToString.Trim
            Next
        End With
    End Sub

    ''' <summary>
    ''' CampoGruppo must be set before the base group load runs.
    ''' </summary>
    Protected Overrides Sub CaricaGruppi(ByVal cnn As SqlClient.SqlConnection)
        CampoGruppo = "CG_Gruppo"
        MyBase.CaricaGruppi(cnn)
    End Sub
    Protected Overrides Sub SalvaGruppi(ByVal p As cIngresso, ByVal sqlTran As SqlTransaction, ByVal cnn As SqlConnection)
        MyBase.SalvaGruppi(p, sqlTran, cnn)
    End Sub
    Protected Overrides Function DeleteQueryGruppi(ByVal p As cIngresso) As String
        ' The ID is embedded as a SQL literal with each single quote doubled, so A'1 becomes
        ' 'A''1'.
        Return "delete from CanaliGruppi where CG_Canale = '" & p.ID.Replace("'", "''") & "'"
    End Function
    Protected Overrides Function QueryGruppi(ByVal p As cIngresso) As String
        ' Joins to Gruppi and keeps only groups with GR_Attivo true, so links to inactive groups
        ' are not loaded.
        Return "SELECT * FROM CanaliGruppi inner join Gruppi on CG_Gruppo=GR_ID where CG_Canale='" & p.ID.Replace("'", "''") & "' and GR_Attivo='true'"
    End Function
    Protected Overrides Function ValoreParametroInt(ByVal p As cIngresso) As Short
        ' Nothing in a Short function returns 0. The collection key is a String, and
        ' ValoreParametroStr supplies the ID.
        Return Nothing
    End Function

    Protected Overrides Function ValoreParametroStr(ByVal p As cIngresso) As String
        Return p.ID
    End Function

    ''' <summary>
    ''' Opens its own connection and transaction, calls INSERT_STATOMANUTENZIONE with Campo 0 and
    ''' the channel's InManutenzione flag, and returns False with ExMessage set if the open or the
    ''' call fails.
    ''' </summary>
    Public Function InsertManutenzione(ByVal iIngr As cIngresso, ByVal iUtente As cUtente) As Boolean
        Dim Result As Boolean = True
        Using Connection As New SqlConnection(Me.mConnStr)
            Try
                Connection.Open()
            Catch ex As Exception
                Me.mExMessage = ex.Message
                Return False
            End Try
            ' The transaction is taken only after a successful open. A failed open returns before
            ' any transaction exists.
            Dim sqlTran As SqlTransaction = Connection.BeginTransaction
            Try
                Dim Comm As New SqlCommand("INSERT_STATOMANUTENZIONE", Connection)
                Comm.CommandType = CommandType.StoredProcedure
                Comm.Transaction = sqlTran
                Dim ObjParam As SqlParameter
                ObjParam = Comm.Parameters.Add("@Tempo", SqlDbType.VarChar, 20)
                ' In a culture whose time separator is a period, the ':' in the pattern is written
                ' as '.', and the Replace puts colons back. The date part uses literal hyphens and
                ' is not affected.
                ObjParam.Value = Now.ToString("yyyy-dd-MM HH:mm:ss").Replace(".", ":")
                ObjParam = Comm.Parameters.Add("@TipoSonda", SqlDbType.TinyInt)
                ObjParam.Value = 0
                ObjParam = Comm.Parameters.Add("@ID", SqlDbType.VarChar, 20)
                ObjParam.Value = iIngr.ID
                ObjParam = Comm.Parameters.Add("@Campo", SqlDbType.Int)
                ObjParam.Value = 0
                ObjParam = Comm.Parameters.Add("@Valore", SqlDbType.Bit)
                ObjParam.Value = iIngr.InManutenzione
                ObjParam = Comm.Parameters.Add("@Utente", SqlDbType.SmallInt)
                ' The user's ID goes into a SmallInt parameter, so it must fit that range.
                ObjParam.Value = iUtente.ID
                Comm.ExecuteNonQuery()
                sqlTran.Commit()
            Catch ex As Exception
                Me.mExMessage = ex.Message
                Result = False
                ' Rollback undoes the procedure call. ExMessage keeps the error that caused it.
                sqlTran.Rollback()
            End Try
        End Using

        Return Result
    End Function

    ''' <summary>
    ''' Same procedure and flow as InsertManutenzione, but with Campo 1 and the InCalibrazione flag.
    ''' </summary>
    Public Function InsertCalibrazione(ByVal iIngr As cIngresso, ByVal iUtente As cUtente) As Boolean
        Dim Result As Boolean = True
        Using Connection As New SqlConnection(Me.mConnStr)
            Try
                Connection.Open()
            Catch ex As Exception
                Me.mExMessage = ex.Message
                Return False
            End Try
            Dim sqlTran As SqlTransaction = Connection.BeginTransaction
            Try
                Dim Comm As New SqlCommand("INSERT_STATOMANUTENZIONE", Connection)
                Comm.CommandType = CommandType.StoredProcedure
                Comm.Transaction = sqlTran
                Dim ObjParam As SqlParameter
                ObjParam = Comm.Parameters.Add("@Tempo", SqlDbType.VarChar, 20)
                ObjParam.Value = Now.ToString("yyyy-dd-MM HH:mm:ss").Replace(".", ":")
                ObjParam = Comm.Parameters.Add("@TipoSonda", SqlDbType.TinyInt)
                ObjParam.Value = 0
                ObjParam = Comm.Parameters.Add("@ID", SqlDbType.VarChar, 20)
                ObjParam.Value = iIngr.ID
                ObjParam = Comm.Parameters.Add("@Campo", SqlDbType.Int)
                ' Campo 1 marks a calibration change, where 0 marks a maintenance change in
                ' InsertManutenzione.
                ObjParam.Value = 1
                ObjParam = Comm.Parameters.Add("@Valore", SqlDbType.Bit)
                ObjParam.Value = iIngr.InCalibrazione
                ObjParam = Comm.Parameters.Add("@Utente", SqlDbType.SmallInt)
                ObjParam.Value = iUtente.ID
                Comm.ExecuteNonQuery()
                sqlTran.Commit()
            Catch ex As Exception
                Me.mExMessage = ex.Message
                Result = False
                sqlTran.Rollback()
            End Try
        End Using

        Return Result
    End Function
End Class
