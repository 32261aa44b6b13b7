' Manages the output configuration in ConfUscite, together with each output's group links in
' UsciteGruppi, on top of the grouped table collection base class. CaricaDati loads through the
' base and then, in this order, can cut the set to MaxUscite entries, force a shared NodoIP, and
' keep only the outputs of UnicoDispositivo. SalvaDati sets the delete query and the output and
' group stored procedure names before delegating. CompilaParametri, RiempiCampi and the group
' query overrides supply the mapping for each output. InsertManutenzione and InsertCalibrazione
' record a single maintenance or calibration change through INSERT_STATOMANUTENZIONE, each in its
' own transaction.
Imports ClassiBase
Imports GestioneUtenti
Public Class cConfUscite
    Inherits cMyTableCollGroup(Of cUscita, String)

    ''' <summary>
    ''' Zero or less means no limit on the number of loaded outputs.
    ''' </summary>
    Private mMaxUscite As Integer = 0
    ''' <summary>
    ''' When True, CaricaDati gives every output the NodoIP of the first one.
    ''' </summary>
    Private mBloccoIndirizzi As Boolean = False
    ''' <summary>
    ''' When True, CaricaDati drops outputs whose Dispositivo differs from UnicoDispositivo. With
    ''' UnicoDispositivo left empty, this removes every output that has a non-empty device name.
    ''' </summary>
    Private mBloccoDispositivi As Boolean = False
    Private mUnicoDispositivo As String = ""

    Public Property MaxUscite() As Integer
        Get
            Return mMaxUscite
        End Get
        Set(ByVal value As Integer)
            mMaxUscite = value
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


    Public Overrides Function CaricaDati() As Boolean
        Me.SelectQuery = "SELECT * FROM ConfUscite"
        ' The base result is kept and returned unchanged, so the filtering steps below never turn
        ' a successful load into a failure.
        Dim res As Boolean = MyBase.CaricaDati()
        If mMaxUscite > 0 Then
            Try
                ' Outputs are removed from the end: with 10 loaded and MaxUscite = 8, the last two
                ' are dropped. This runs before the device filter, so the limit counts the outputs
                ' of every device.
                While mTipi.Count > mMaxUscite
                    mTipi.RemoveAt(mTipi.Count - 1)
                End While
            Catch ex As Exception

            End Try
        End If
        If BloccoIndirizzi Then
            Try
                Dim first As Boolean = True
                Dim commonIP As String = "192.168.1.130"
                ' The first output in enumeration order supplies the address, and every later
                ' output is overwritten with it. With no outputs the loop does nothing.
                For Each u As cUscita In Me.mTipi.Values
                    If first Then
                        commonIP = u.NodoIP
                        first = False
                    Else
                        u.NodoIP = commonIP
                    End If
                Next
            Catch ex As Exception

            End Try
        End If

        If BloccoDispositivi Then
            Try
                ' IDs are gathered first and removed in a second loop, so mTipi is not changed
                ' while its Values are being enumerated.
                Dim al As New List(Of String)
                For Each u As cUscita In Me.mTipi.Values
                    If u.Dispositivo <> mUnicoDispositivo Then
                        al.Add(u.ID)
                    End If
                Next
                For Each iObj As String In al
                    mTipi.Remove(iObj)
                Next
            Catch ex As Exception

            End Try
        End If
        Return res
    End Function

    Public Overrides Function SalvaDati() As Boolean
        ' The statement has no WHERE clause, so when it runs it removes every row of ConfUscite.
        Me.DeleteQuery = "delete from ConfUscite"
        Me.StoredProcedure = "INSERT_CONFUSCITE"
        Me.Parametro = "@Uscita"
        Me.TipoParametro = 1
        Me.StoredProcedureGruppi = "INSERT_USCITEGRUPPI"
        Return MyBase.SalvaDati()
    End Function

    Protected Overrides Sub CompilaParametri(ByVal p As cUscita, ByVal Comm As System.Data.SqlClient.SqlCommand)
        Dim dbParam As System.Data.SqlClient.SqlParameter

        ' The 20-character size matches @ID in InsertManutenzione and InsertCalibrazione, so the
        ' same IDs fit in all three.
        dbParam = Comm.Parameters.Add("@ID", Data.SqlDbType.VarChar, 20)
        dbParam.Value = p.ID
        ' RICORDARE CHE IF_ABILITATO DEVE ESSERE PRESENTE!!!
        dbParam = Comm.Parameters.Add("@Abilita", Data.SqlDbType.Bit)
        dbParam.Value = p.Abilitato

        dbParam = Comm.Parameters.Add("@NomeUscita", Data.SqlDbType.VarChar, 50)
        dbParam.Value = p.NomeUscita

        dbParam = Comm.Parameters.Add("@Dispositivo", Data.SqlDbType.VarChar, 100)
        dbParam.Value = p.Dispositivo

        dbParam = Comm.Parameters.Add("@TipoCom", Data.SqlDbType.TinyInt)
        dbParam.Value = p.TipoCom

        ' Fifteen characters is exactly the longest dotted IPv4 form: four three-digit groups and
        ' three dots.
        dbParam = Comm.Parameters.Add("@NodoIp", Data.SqlDbType.VarChar, 15)
        dbParam.Value = p.NodoIP

        dbParam = Comm.Parameters.Add("@Porta", Data.SqlDbType.Int)
        dbParam.Value = p.Porta

        dbParam = Comm.Parameters.Add("@Indirizzo", Data.SqlDbType.Int)
        dbParam.Value = p.Indirizzo

        dbParam = Comm.Parameters.Add("@NodoSeriale", Data.SqlDbType.Int)
        dbParam.Value = p.NodoSeriale

        dbParam = Comm.Parameters.Add("@TimeOut", Data.SqlDbType.Int)
        dbParam.Value = p.Timeout

        ' Retry travels as TinyInt and is read back with CByte, so it must stay within 0 to 255.
        dbParam = Comm.Parameters.Add("@Retry", Data.SqlDbType.TinyInt)
        dbParam.Value = p.Retry

        dbParam = Comm.Parameters.Add("@TempoRipetizione", Data.SqlDbType.Int)
        dbParam.Value = p.TempoTentativi

        dbParam = Comm.Parameters.Add("@MailFall", Data.SqlDbType.Bit)
        dbParam.Value = p.MailFall

        dbParam = Comm.Parameters.Add("@SmsFall", Data.SqlDbType.Bit)
        dbParam.Value = p.SmsFall

        dbParam = Comm.Parameters.Add("@AbilitaManutenzione", Data.SqlDbType.Bit)
        dbParam.Value = p.AbilitaManutenzione

        dbParam = Comm.Parameters.Add("@AbilitaCalibrazione", Data.SqlDbType.Bit)
        dbParam.Value = p.AbilitaCalibrazione

        dbParam = Comm.Parameters.Add("@MailManut", Data.SqlDbType.Bit)
        dbParam.Value = p.InviaMailManutenzione

        dbParam = Comm.Parameters.Add("@SmsManut", Data.SqlDbType.Bit)
        dbParam.Value = p.InviaSmsManutenzione

        dbParam = Comm.Parameters.Add("@PrimaNotificaManut", Data.SqlDbType.SmallInt)
        dbParam.Value = p.PrimaNotificaManutenzione

        dbParam = Comm.Parameters.Add("@OgniNotificaManut", Data.SqlDbType.SmallInt)
        dbParam.Value = p.OgniNotificaManutenzione

        dbParam = Comm.Parameters.Add("@MTBM", Data.SqlDbType.Int)
        dbParam.Value = p.MTBM

        dbParam = Comm.Parameters.Add("@InManutenzione", Data.SqlDbType.Bit)
        dbParam.Value = p.InManutenzione

        dbParam = Comm.Parameters.Add("@InCalibrazione", Data.SqlDbType.Bit)
        dbParam.Value = p.InCalibrazione
    End Sub

    Protected Overrides Function DeleteQueryGruppi(ByVal p As cUscita) As String
        ' Single quotes in the ID are doubled so the ID stays inside the SQL literal: an ID A'1
        ' becomes 'A''1'.
        Return "delete from UsciteGruppi where IG_Uscita = '" & p.ID.Replace("'", "''") & "'"
    End Function

    Protected Overrides Function QueryGruppi(ByVal p As cUscita) As String
        ' Only groups whose GR_Attivo is true are returned, so links to inactive groups are left
        ' out of the loaded output.
        Return "SELECT * FROM UsciteGruppi inner join Gruppi on IG_Gruppo=GR_ID where IG_Uscita='" & p.ID.Replace("'", "''") & "' and GR_Attivo='true'"
    End Function

    Protected Overrides Sub RiempiCampi(ByVal p As cUscita, ByVal myRow As System.Data.DataRow)
        With p
            ' CInt, CByte, CShort and CBool below throw on DBNull, so those columns must hold a
            ' value in every row. The string columns tolerate DBNull because its ToString returns
            ' an empty string.
            .ID = myRow("CU_ID").ToString.Trim

            ' commentato 24-3-2014 rimesso il 12/06/2015
            .Abilitato = myRow("CU_Abilitato")

            .NomeUscita = myRow("CU_NomeUscita").ToString.Trim
            .Dispositivo = myRow("CU_Dispositivo").ToString.Trim
            .TipoCom = CInt(myRow("CU_TipoCom"))
            .NodoIP = myRow("CU_NodoIp").ToString.Trim
            .Porta = CInt(myRow("CU_Porta"))
            .Indirizzo = CInt(myRow("CU_Indirizzo"))
            .NodoSeriale = CInt(myRow("CU_NodoSeriale"))
            .Timeout = CInt(myRow("CU_Timeout"))
            .Retry = CByte(myRow("CU_Retry"))
            .TempoTentativi = CInt(myRow("CU_TempoRipetizione"))
            .MailFall = CBool(myRow("CU_MailFall"))
            .SmsFall = CBool(myRow("CU_SmsFall"))

            .AbilitaManutenzione = CBool(myRow("CU_AbilitaManutenzione"))
            .AbilitaCalibrazione = CBool(myRow("CU_AbilitaCalibrazione"))

            .InviaMailManutenzione = CBool(myRow("CU_MailManut"))
            .InviaSmsManutenzione = CBool(myRow("CU_SmsManut"))

            .PrimaNotificaManutenzione = CShort(myRow("CU_PrimaNotificaManut"))
            .OgniNotificaManutenzione = CShort(myRow("CU_OgniNotificaManut"))
            .MTBM = CInt(myRow("CU_MTBM"))

            .InManutenzione = CBool(myRow("CU_InManutenzione"))
            .InCalibrazione = CBool(myRow("CU_InCalibrazione"))



        End With
    End Sub

    Protected Overrides Sub CaricaGruppi(ByVal cnn As System.Data.SqlClient.SqlConnection)
        ' The group column name is set before the base load runs. IG_Gruppo is the UsciteGruppi
        ' column that QueryGruppi joins to GR_ID.
        Me.CampoGruppo = "IG_Gruppo"
        MyBase.CaricaGruppi(cnn)
    End Sub

    Protected Overrides Sub SalvaGruppi(ByVal p As cUscita, ByVal sqlTran As System.Data.SqlClient.SqlTransaction, ByVal cnn As System.Data.SqlClient.SqlConnection)
        MyBase.SalvaGruppi(p, sqlTran, cnn)
    End Sub

    Protected Overrides Function ValoreParametroInt(ByVal p As cUscita) As Short
        Return 0
    End Function

    Protected Overrides Function ValoreParametroStr(ByVal p As cUscita) As String
        ' This is the output ID, the same value that DeleteQueryGruppi and QueryGruppi filter
        ' IG_Uscita on.
        Return p.ID
    End Function


    ' ''' <summary>
    ' ''' inserisce un evento di configurazione del valvola in Manutenzione
    ' ''' Procedura separata in quanto la valvola deve
    ' ''' essere salvata insieme alla relativa variazione (manutenzione o no) su tabella Storico
    ' ''' </summary>
    Public Function InsertManutenzione(ByVal iUsc As cUscita, ByVal iUtente As cUtente) As Boolean
        ' Returns True only when the connection opens and the procedure call commits. Otherwise
        ' the error text is left in mExMessage and False is returned.
        Dim res As Boolean = True
        Using cnn As New System.Data.SqlClient.SqlConnection(mConnStr)
            Try
                ' An open failure returns before any transaction begins, so there is nothing to
                ' roll back.
                cnn.Open()
            Catch ex As Exception
                mExMessage = ex.Message
                Return False
            End Try

            ' The single stored procedure call is wrapped in a transaction, so a failure during it
            ' is rolled back.
            Dim sqlTran As SqlClient.SqlTransaction = cnn.BeginTransaction
            Try
                Dim cmd As New SqlClient.SqlCommand("INSERT_STATOMANUTENZIONE", cnn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Transaction = sqlTran
                Dim dbParam As System.Data.SqlClient.SqlParameter
                dbParam = cmd.Parameters.Add("@Tempo", Data.SqlDbType.VarChar, 20)
                ' The pattern puts the year first and the day before the month. In a .NET custom
                ' format ':' is the culture's time separator, so on cultures that use a period the
                ' Replace turns it back into a colon.
                dbParam.Value = Now.ToString("yyyy-dd-MM HH:mm:ss").Replace(".", ":")

                dbParam = cmd.Parameters.Add("@TipoSonda", Data.SqlDbType.TinyInt)
                dbParam.Value = 1

                dbParam = cmd.Parameters.Add("@ID", Data.SqlDbType.VarChar, 20)
                dbParam.Value = iUsc.ID

                dbParam = cmd.Parameters.Add("@Campo", Data.SqlDbType.Int)
                dbParam.Value = 0   ' inmanutenzione

                dbParam = cmd.Parameters.Add("@Valore", Data.SqlDbType.Bit)
                dbParam.Value = iUsc.InManutenzione

                dbParam = cmd.Parameters.Add("@Utente", Data.SqlDbType.SmallInt)
                ' The user ID is sent as SmallInt, so it must fit in -32768 to 32767.
                dbParam.Value = iUtente.ID

                cmd.ExecuteNonQuery()

                sqlTran.Commit()
            Catch ex As Exception
                mExMessage = ex.Message
                res = False
                sqlTran.Rollback()
            End Try
        End Using
        Return res
    End Function
    ' ''' <summary>
    ' ''' inserisce un evento di configurazione del valvola in Calibrazione
    ' ''' Procedura separata in quanto la valvola deve
    ' ''' essere salvata insieme alla relativa variazione (calibrazione o no) su tabella Storico
    ' ''' </summary>
    Public Function InsertCalibrazione(ByVal iUsc As cUscita, ByVal iUtente As cUtente) As Boolean
        ' Follows the same steps as InsertManutenzione, differing only in @Campo = 1 and in
        ' @Valore taken from InCalibrazione. Both kinds of event go to the same procedure and are
        ' told apart by @Campo.
        Dim res As Boolean = True
        Using cnn As New System.Data.SqlClient.SqlConnection(mConnStr)
            Try
                cnn.Open()
            Catch ex As Exception
                mExMessage = ex.Message
                Return False
            End Try

            Dim sqlTran As SqlClient.SqlTransaction = cnn.BeginTransaction
            Try
                Dim cmd As New SqlClient.SqlCommand("INSERT_STATOMANUTENZIONE", cnn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Transaction = sqlTran
                Dim dbParam As System.Data.SqlClient.SqlParameter
                dbParam = cmd.Parameters.Add("@Tempo", Data.SqlDbType.VarChar, 20)
                ' Uses the same day-before-month format and separator replacement as
                ' InsertManutenzione.
                dbParam.Value = Now.ToString("yyyy-dd-MM HH:mm:ss").Replace(".", ":")

                dbParam = cmd.Parameters.Add("@TipoSonda", Data.SqlDbType.TinyInt)
                dbParam.Value = 1

                dbParam = cmd.Parameters.Add("@ID", Data.SqlDbType.VarChar, 20)
                dbParam.Value = iUsc.ID

                dbParam = cmd.Parameters.Add("@Campo", Data.SqlDbType.Int)
                dbParam.Value = 1   ' Incalibrazione

                dbParam = cmd.Parameters.Add("@Valore", Data.SqlDbType.Bit)
                dbParam.Value = iUsc.InCalibrazione

                dbParam = cmd.Parameters.Add("@Utente", Data.SqlDbType.SmallInt)
                dbParam.Value = iUtente.ID

                cmd.ExecuteNonQuery()

                sqlTran.Commit()
            Catch ex As Exception
                mExMessage = ex.Message
                res = False
                ' Reached only after a failure between BeginTransaction and Commit. res is already
                ' False, so the caller sees the failure and can read mExMessage.
                sqlTran.Rollback()
            End Try
        End Using
        Return res
    End Function

End Class
