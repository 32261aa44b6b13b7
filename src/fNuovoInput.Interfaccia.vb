' Drives the input editing dialog. The input type and communication type choices show, hide and
' enable fields. The chosen device fills the variable list, and the chosen variable decides
' whether the address and datalogger fields can be edited. A type change runs AggiornaVariabili
' and then selects the first variable, which leads to AbDataLogger, so the three stay in step.
' Each alarm action combo fills its target list through CambiaAzione. Image, procedure and other
' files are copied into, opened from and deleted from the Immagini folder under mSaveDirectory,
' and their bare names are stored on MyIngr, the cIngresso shared with CustomObj and the advanced
' settings dialog.
Imports System.IO
Imports ClassiBase
Imports GestioneUtenti

Partial Public Class fNuovoInput
    Inherits System.Windows.Forms.Form
    Implements IMyDlgFormGroup(Of cIngresso, cListaGruppi, cUtente)

    ' *************************************************
    ' ****** Gestione dell'interfaccia grafica ********
    ' *************************************************
    Private Sub cbTipoIngresso_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTipoIngresso.SelectedIndexChanged
        ' The selected index decides the input type: 0 analog, 1 digital, 2 formula, 3 totaliser.
        ' Each branch resets the alarm level choices, so changing the type discards the alarm
        ' levels already chosen.
        Select Case cbTipoIngresso.SelectedIndex
            ' Analog input: the device and variable fields are shown, and Label7 takes the
            ' mDispositivo caption. The address box starts disabled here, and AbDataLogger then
            ' decides whether the chosen variable leaves it editable.
            Case cIngresso.TIPO_INGRESSO.TI_ANALOGICO
                VisCtl(True)
                'Prendo la vistalabel 
                Label7.Text = mDispositivo

                VisFormula(False)
                VisSorgente(False)

                ' Scale, unit, decimals and the third and fourth alarms are all enabled for analog
                ' values.
                nudIndirizzo.Enabled = False
                tbUM.Enabled = True
                nudScalaA.Enabled = True
                nudScalaB.Enabled = True
                nudDecimali.Enabled = True
                cbAll3.Enabled = True
                cbAll4.Enabled = True

                AbilitaAllarmeCom(True)

                ' MyCBAll(0) and MyCBAll(1) get all five levels, including the double thresholds
                ' HH and LL. Index 0 ("No") is selected, so no alarm level survives a type change.
                For i As Integer = 0 To 1
                    MyCBAll(i).Items.Clear()
                    MyCBAll(i).Items.Add("No")
                    MyCBAll(i).Items.Add("H")
                    MyCBAll(i).Items.Add("L")
                    MyCBAll(i).Items.Add("HH")
                    MyCBAll(i).Items.Add("LL")
                    MyCBAll(i).SelectedIndex = 0
                Next

                ' Called directly so the datalogger and address state match the current variable
                ' even before the variable list is rebuilt below.
                AbDataLogger()

            ' Digital input: the address is always editable, and the analog-only fields are
            ' disabled and forced to neutral values (0 decimals, setpoints 0, alarms 3 and 4 set
            ' to their first entry). Values left over from a previous analog setup therefore do
            ' not persist.
            Case cIngresso.TIPO_INGRESSO.TI_DIGITALE
                VisCtl(True)
                'Prendo la vistalabel 
                Label7.Text = mDispositivo
                VisFormula(False)
                VisSorgente(False)
                nudIndirizzo.Enabled = True
                tbUM.Enabled = False
                nudScalaA.Enabled = False
                nudScalaB.Enabled = False
                nudDecimali.Enabled = False
                nudDecimali.Value = 0
                cbAll3.Enabled = False
                cbAll3.SelectedIndex = 0
                cbAll4.Enabled = False
                cbAll4.SelectedIndex = 0
                nudSp1.Value = 0
                nudSp2.Value = 0

                AbilitaAllarmeCom(True)

                ' A digital value has only single thresholds, so the first two alarm combos offer
                ' just No, H and L.
                For i As Integer = 0 To 1
                    MyCBAll(i).Items.Clear()
                    MyCBAll(i).Items.Add("No")
                    MyCBAll(i).Items.Add("H")
                    MyCBAll(i).Items.Add("L")
                    MyCBAll(i).SelectedIndex = 0
                Next

                AbDataLogger()

            ' Formula input: Label7 shows the mFormula caption above the formula box, and the
            ' device fields are hidden. The datalogger is disabled because no device variable is
            ' involved.
            Case cIngresso.TIPO_INGRESSO.TI_FUNZIONEMATH
                VisFormula(True)
                VisSorgente(False)
                Label7.Text = mFormula
                gbDataLogger.Enabled = False
                VisCtl(False)
                cbAll3.Enabled = True
                cbAll4.Enabled = True

                ' The alarm row driven by cbAz51/cbAz52 and nudRit5 is turned off for inputs that
                ' are not read from a device.
                AbilitaAllarmeCom(False)

                For i As Integer = 0 To 1
                    MyCBAll(i).Items.Clear()
                    MyCBAll(i).Items.Add("No")
                    MyCBAll(i).Items.Add("H")
                    MyCBAll(i).Items.Add("L")
                    MyCBAll(i).Items.Add("HH")
                    MyCBAll(i).Items.Add("LL")
                    MyCBAll(i).SelectedIndex = 0
                Next

            ' Totaliser input: it is computed from a source picked in cbSorgente, with no device
            ' communication, so it uses the same disabled datalogger and communication alarm as
            ' the formula case.
            Case cIngresso.TIPO_INGRESSO.TI_TOTALIZZATORE
                VisFormula(False)
                VisSorgente(True)
                Label7.Text = mSorgente
                gbDataLogger.Enabled = False
                VisCtl(False)
                cbAll3.Enabled = True
                cbAll4.Enabled = True

                AbilitaAllarmeCom(False)

                For i As Integer = 0 To 1
                    MyCBAll(i).Items.Clear()
                    MyCBAll(i).Items.Add("No")
                    MyCBAll(i).Items.Add("H")
                    MyCBAll(i).Items.Add("L")
                    MyCBAll(i).Items.Add("HH")
                    MyCBAll(i).Items.Add("LL")
                    MyCBAll(i).SelectedIndex = 0
                Next

        End Select

        'Aggiorno i contenuti della combobox delle variabili
        AggiornaVariabili()
        ' AggiornaVariabili always puts mAltro first, so index 0 exists even when the device has
        ' no matching variables. Selecting it goes through cbVariabile's handler to AbDataLogger
        ' when the index changes.
        cbVariabile.SelectedIndex = 0

    End Sub

    Private Sub VisFormula(ByVal Visibile As Boolean)
        tbFormula.Visible = Visibile
    End Sub

    Private Sub VisSorgente(ByVal Visibile As Boolean)
        cbSorgente.Visible = Visibile
    End Sub

    ''' <summary>
    ''' Shows or hides the whole device addressing block (device, communication type, IP or phone,
    ''' port, node, variable, address) together with its labels.
    ''' </summary>
    Private Sub VisCtl(ByVal Visibile As Boolean)
        cbSonda.Visible = Visibile
        cbCom.Visible = Visibile
        nudPorta.Visible = Visibile
        tbNodoIp.Visible = Visibile
        nudNodoSeriale.Visible = Visibile
        cbPorta.Visible = Visibile
        cbVariabile.Visible = Visibile
        nudIndirizzo.Visible = Visibile

        Label3.Visible = Visibile
        Label4.Visible = Visibile
        Label5.Visible = Visibile
        Label6.Visible = Visibile
        Label25.Visible = Visibile

    End Sub


    ''' <summary>
    ''' Enables only the controls of the communication alarm row (index 4 in CambiaAzione): its
    ''' delay, criterion, and both action/output pairs.
    ''' </summary>
    Private Sub AbilitaAllarmeCom(ByVal Abilita As Boolean)

        nudRit5.Enabled = Abilita
        cbCrit5.Enabled = Abilita
        cbAz51.Enabled = Abilita
        cbUscita51.Enabled = Abilita
        cbAz52.Enabled = Abilita
        cbUscita52.Enabled = Abilita

    End Sub

    Private Sub cbCom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCom.SelectedIndexChanged
        ' The selected index is compared with TIPO_COM values, so the combo items must stay in
        ' enum order. mBloccoIndirizzo locks the address fields in every branch.
        Select Case cbCom.SelectedIndex
            ' Cellular serial: tbNodoIp holds a phone number, a COM port is chosen from cbPorta,
            ' and Label4 takes the mPortaCell caption. The placeholder number is written only for
            ' a new input that has no ID yet.
            Case cIngresso.TIPO_COM.TC_SERIALECELLULARE ' + cerca la porta seriale
                If mBloccoIndirizzo Then
                    tbNodoIp.Enabled = False
                Else
                    tbNodoIp.Enabled = True
                    ' se devo creare un nuovo dispositivo setto anche il numero di default
                    If mNuovo And MyIngr.ID = "" Then tbNodoIp.Text = "+391234567890"
                End If

                nudPorta.Enabled = False
                cbPorta.Enabled = True
                nudNodoSeriale.Enabled = False
                Label4.Text = mPortaCell
            ' Plain Ethernet: the IP and TCP port are editable unless locked. There is no COM port
            ' or serial node number.
            Case cIngresso.TIPO_COM.TC_ETHERNET
                If mBloccoIndirizzo Then
                    tbNodoIp.Enabled = False
                    nudPorta.Enabled = False
                Else
                    tbNodoIp.Enabled = True
                    nudPorta.Enabled = True
                    ' se devo creare un nuovo dispositivo setto anche l'ip di default
                    If mNuovo And MyIngr.ID = "" Then tbNodoIp.Text = "192.168.1.130"


                End If

                cbPorta.Enabled = False
                nudNodoSeriale.Enabled = False
                Label4.Text = mPortaIP
            ' Ethernet-to-serial: same as Ethernet, but the serial node number stays editable even
            ' when the IP and port are locked.
            Case cIngresso.TIPO_COM.TC_ETHERNETSERIALE
                If mBloccoIndirizzo Then
                    tbNodoIp.Enabled = False
                    nudPorta.Enabled = False
                Else
                    tbNodoIp.Enabled = True
                    nudPorta.Enabled = True
                    ' se devo creare un nuovo dispositivo setto anche l'ip di default
                    If mNuovo And MyIngr.ID = "" Then tbNodoIp.Text = "192.168.1.130"


                End If
                cbPorta.Enabled = False
                nudNodoSeriale.Enabled = True
                Label4.Text = mPortaIP
            ' Local serial: the IP and TCP port are never used. The user is warned when no COM
            ' ports were listed, so the input cannot be given one.
            Case cIngresso.TIPO_COM.TC_SERIALE
                tbNodoIp.Enabled = False
                nudPorta.Enabled = False
                If mBloccoIndirizzo Then
                    cbPorta.Enabled = False
                    nudNodoSeriale.Enabled = False
                Else
                    cbPorta.Enabled = True
                    If cbPorta.Items.Count <= 0 Then
                        MsgBox(mNoPorta)
                    End If
                    nudNodoSeriale.Enabled = True
                End If
                Label4.Text = mPortaIP
                ' The default IP is written even though the IP box is disabled, so a new serial
                ' input carries the same default text as the Ethernet cases.
                If mNuovo And MyIngr.ID = "" Then
                    tbNodoIp.Text = "192.168.1.130"
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A different device has a different variable list. The list is rebuilt and reset to the
    ''' mAltro entry, which also refreshes the datalogger and address state.
    ''' </summary>
    Private Sub cbSonda_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSonda.SelectedIndexChanged
        AggiornaVariabili()
        cbVariabile.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Opens the advanced settings dialog modally, passing the live MyIngr and the group and user
    ''' context. Anything that dialog changes on those objects takes effect directly; its result is
    ''' not used.
    ''' </summary>
    Private Sub bAvanzate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAvanzate.Click
        RaiseEvent UserActive()

        Dim frm As New fImpostazioniAvanzate
        Dim NumPorta As String

        frm.Ingresso = MyIngr
        frm.ListaGruppi = mListaGruppi

        frm.Utente = mUtente
        frm.IsIngresso = True
        frm.AbilitaManutenzione = mAbilitaManutenzione

        ' TipoCom is copied from the combo first, so the advanced dialog sees the communication
        ' type currently shown, even if it has not been saved yet.
        MyIngr.TipoCom = CType(cbCom.SelectedIndex, cIngresso.TIPO_COM)

        If MyIngr.TipoCom = cIngresso.TIPO_COM.TC_SERIALE Or MyIngr.TipoCom = cIngresso.TIPO_COM.TC_SERIALECELLULARE Then
            NumPorta = ""
            ' The port number is taken from the text after its first three characters. For
            ' example, "COM12" gives "12" and port 12. Text of three characters or fewer, or a
            ' non-numeric rest, gives port 0.
            If cbPorta.Text.Length > 3 Then
                NumPorta = cbPorta.Text.Substring(3, cbPorta.Text.Length - 3)
            End If
            If IsNumeric(NumPorta) Then
                MyIngr.Porta = CType(NumPorta, Integer)
            Else
                MyIngr.Porta = 0
            End If
            ' Serial settings already stored for this port number are reused. Otherwise the
            ' current MySer is kept if it already belongs to this port, so earlier unsaved edits
            ' for it are not lost, and a fresh cImpSeriale is created only when the port differs.
            If ListaSer.Tipi.Contains(MyIngr.Porta.ToString) Then
                MySer = CType(ListaSer.Tipi(MyIngr.Porta.ToString), cImpSeriale)
            Else
                If MySer.ID <> MyIngr.Porta Then
                    MySer = New cImpSeriale
                    MySer.ID = MyIngr.Porta
                End If
            End If
            frm.ImpostazioniSeriale = MySer
        End If

        If Not mLang Is Nothing Then
            frm.UpdateLanguage(mLang)
        End If
        If frm.ShowDialog = DialogResult.OK Then
            'Non c'è nulla su cui fare modifiche
        End If
        ' The dialog is modal and no longer needed, so it is disposed at once.
        frm.Dispose()



    End Sub

    ' Gestione dei datalogger
    Private Sub cbVariabile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbVariabile.SelectedIndexChanged
        AbDataLogger()
    End Sub

    ' Abilita (o meno) il datalogger
    Private Sub AbDataLogger()
        ' mAltro means no device variable: the address is typed by hand and datalogging is off.
        ' Unchecking cbDataLogger also disables nudDownload through its CheckedChanged handler.
        If cbVariabile.Text = mAltro Then
            ' Se variabile non selezionata allora:
            nudIndirizzo.Enabled = True
            gbDataLogger.Enabled = False
            cbDataLogger.Checked = False
        Else
            nudIndirizzo.Enabled = False
            ' The address is copied from the matched variable and locked. Datalogging can be
            ' turned on only if that variable permits it.
            Dim MyDisp As cDispositivo = TrovaDisp(cbSonda.Text)
            Dim MyVar As cVariabile = TrovaVar(MyDisp, cbVariabile.Text)

            nudIndirizzo.Value = MyVar.Indirizzo
            If MyVar.DataLogger Then
                gbDataLogger.Enabled = True 'abilita possibilità di registrare la variabile sul DatalLoggger
            Else
                gbDataLogger.Enabled = False
                cbDataLogger.Checked = False
            End If
        End If
    End Sub

    'Trova il dispostivo in base al suo nome
    Private Function TrovaDisp(ByVal Nome As String) As cDispositivo
        ' Matches by exact name and returns the first hit. When no device matches, a new
        ' cDispositivo is returned instead of Nothing, so callers can use the result directly.
        Dim MyDisp As cDispositivo
        Dim Curr As cDispositivo
        MyDisp = New cDispositivo
        For Each Curr In ListaDisp.Tipi
            If Curr.Nome = Nome Then
                MyDisp = Curr
                Exit For
            End If
        Next
        Return MyDisp
    End Function

    'trova una variabile in base al nome e al dispositivo che la contiene
    Private Function TrovaVar(ByVal Disp As cDispositivo, ByVal Nome As String) As cVariabile
        ' Same pattern as TrovaDisp: first exact name match within Disp, otherwise a new
        ' cVariabile.
        Dim MyVar As cVariabile
        Dim Curr As cVariabile
        MyVar = New cVariabile
        For Each Curr In Disp.Variabili
            If Curr.Nome = Nome Then
                MyVar = Curr
                Exit For
            End If
        Next
        Return MyVar
    End Function


    Private Sub AggiornaVariabili()
        Dim MyVar As cVariabile
        Dim MyDisp As cDispositivo
        Dim TipoVariabile As cVariabile.VAR_TYPE

        ' vedi stampa
        If cbTipoIngresso.Text = mAnalogico Then

            TipoVariabile = cVariabile.VAR_TYPE.VT_ANALOG
        Else
            TipoVariabile = cVariabile.VAR_TYPE.VT_DIGITAL

        End If

        ' BeginUpdate/EndUpdate keep the combo from repainting for each item added.
        cbVariabile.BeginUpdate()
        cbVariabile.Items.Clear()
        cbVariabile.Items.Add(mAltro)
        MyDisp = TrovaDisp(cbSonda.Text)
        For Each MyVar In MyDisp.Variabili
            ' Only readable variables of the matching type are offered, after the fixed mAltro
            ' entry.
            If MyVar.Tipo = TipoVariabile And MyVar.Readable Then
                cbVariabile.Items.Add(MyVar.Nome)
            End If
        Next
        cbVariabile.EndUpdate()
    End Sub

    '************************************************************
    '
    ' Gestione dell'immagine in memoria 
    '
    '************************************************************
    Private Sub bImmagine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bImmagine.Click
        Imposta(TIPO_FILE.TF_LOC)
    End Sub

    Private Sub bCanc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCanc.Click
        Dim Ex As Exception

        ' The file is deleted from disk first. The stored name and label are cleared only if that
        ' succeeds; on failure the error is shown and MyIngr keeps the name.
        If MyIngr.Immagine <> "" Then
            Try
                My.Computer.FileSystem.DeleteFile(mSaveDirectory & "\Immagini\" & MyIngr.Immagine)
                MyIngr.Immagine = ""
                lImmagine.Text = IMM_MESS
            Catch Ex
                MsgBox(mErr & Ex.Message, MsgBoxStyle.Exclamation, mMsgBoxCap)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Opens a non-modal viewer for the stored image, using the same Immagini folder that Imposta
    ''' copies into.
    ''' </summary>
    Private Sub bAnteprima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAnteprima.Click
        Dim frm As fImmagine

        If MyIngr.Immagine <> "" Then
            frm = New fImmagine
            If Not mLang Is Nothing Then
                frm.UpdateLanguage(mLang)
            End If
            frm.NomeFile = IO.Path.Combine(mSaveDirectory, "Immagini", MyIngr.Immagine)
            frm.IDIngresso = MyIngr.ID
            frm.Show()
            frm.CaricaImmagine()
        End If
    End Sub

    '************************************************************
    '
    ' Gestione degli eventuali file associati alle procedure di emergenza sempre relativi all'ingresso
    '
    '************************************************************
    Private Sub bProc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bProc.Click
        Imposta(TIPO_FILE.TF_PROC)
    End Sub

    Private Sub bCancProc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCancProc.Click
        Dim Ex As Exception
        ' Same delete-then-clear sequence as bCanc_Click, applied to the procedure document.
        If MyIngr.Procedura <> "" Then
            Try
                My.Computer.FileSystem.DeleteFile(mSaveDirectory & "\Immagini\" & MyIngr.Procedura)

                MyIngr.Procedura = ""
                lProcedura.Text = FILE_MESS
            Catch Ex
                MsgBox(mErr & Ex.Message, MsgBoxStyle.Exclamation, mMsgBoxCap)
            End Try

        End If
    End Sub

    Private Sub bAnteProc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAnteProc.Click
        Dim Ex As Exception
        If MyIngr.Procedura <> "" Then
            Try
                ' Opens the stored document with whatever the system associates with its file
                ' type. Any failure is only reported.
                Process.Start(IO.Path.Combine(mSaveDirectory, "Immagini", MyIngr.Procedura))
            Catch Ex
                MsgBox(mErr & Ex.Message, MsgBoxStyle.Exclamation, mMsgBoxCap)
            End Try


        End If
    End Sub

    '************************************************************
    '
    ' Gestione di eventuali file associati
    '
    '************************************************************

    Private Sub bVarie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bVarie.Click
        Imposta(TIPO_FILE.TF_VAR)
    End Sub

    Private Sub bCancVarie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCancVarie.Click

        Dim Ex As Exception
        ' Same delete-then-clear sequence as bCanc_Click, applied to the other attached file.
        If MyIngr.Varie <> "" Then
            Try
                My.Computer.FileSystem.DeleteFile(mSaveDirectory & "\Immagini\" & MyIngr.Varie)

                MyIngr.Varie = ""
                lVarie.Text = FILE_MESS
            Catch Ex
                MsgBox(mErr & Ex.Message, MsgBoxStyle.Exclamation, mMsgBoxCap)
            End Try
        End If
    End Sub

    Private Sub bAnteVarie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAnteVarie.Click
        Dim Ex As Exception
        If MyIngr.Varie <> "" Then
            Try
                Process.Start(IO.Path.Combine(mSaveDirectory, "Immagini", MyIngr.Varie))
            Catch Ex
                MsgBox(mErr & Ex.Message, MsgBoxStyle.Exclamation, mMsgBoxCap)
            End Try

        End If

    End Sub

    'Funzione di gestione dell'impostazione dei vari file inseribile nell'anagrafica del dispositivo
    Private Sub Imposta(ByVal tipo As TIPO_FILE)
        Dim NomeFile As String = ""
        Dim Ex As Exception
        Dim DoIt As Boolean = True
        Dim NuovoDir As String

        If tipo = TIPO_FILE.TF_LOC Then
            ofdCanali.Filter = "Image Files (*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF|All files (*.*)|*.*"
            ofdCanali.FileName = mImmagine
        Else
            ofdCanali.Filter = "Documents (*.PDF;*.TXT;*.DOC)|*.PDF;*.TXT;*.DOC|All files (*.*)|*.*"
            ofdCanali.FileName = mFile
        End If

        ofdCanali.InitialDirectory = "C:\"

        If ofdCanali.ShowDialog = DialogResult.OK Then
            If ofdCanali.FileName <> "" Then
                Try

                    NomeFile = System.IO.Path.GetFileName(ofdCanali.FileName)
                    ' Images, procedures and other files share one folder and keep only their bare
                    ' name. Picking a file whose name already exists there asks before replacing
                    ' it; answering No leaves everything unchanged.
                    If My.Computer.FileSystem.FileExists(mSaveDirectory & "\Immagini\" & NomeFile) Then
                        If MsgBox(mFileStr & NomeFile & mSovra, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
                            DoIt = True
                        Else
                            DoIt = False
                        End If
                    End If
                    If DoIt Then
                        NuovoDir = mSaveDirectory & "\Immagini\"
                        If My.Computer.FileSystem.DirectoryExists(NuovoDir) = False Then
                            My.Computer.FileSystem.CreateDirectory(NuovoDir)
                            ' The folder is created on first use and Everyone may read it, so other
                            ' users can open the stored documents but not replace them.
                            GlobalFunctions.AddDirectorySecurity(NuovoDir, "Everyone", System.Security.AccessControl.FileSystemRights.ReadAndExecute, System.Security.AccessControl.AccessControlType.Allow)
                        End If

                        ' The file is copied with overwrite on. MyIngr and the label are updated
                        ' only after the copy succeeds, so an exception leaves the previous name
                        ' in place.
                        My.Computer.FileSystem.CopyFile(ofdCanali.FileName, mSaveDirectory & "\Immagini\" & NomeFile, True)
                        Select Case tipo
                            Case TIPO_FILE.TF_LOC
                                MyIngr.Immagine = NomeFile
                                lImmagine.Text = MyIngr.Immagine


                            Case TIPO_FILE.TF_PROC
                                MyIngr.Procedura = NomeFile
                                lProcedura.Text = MyIngr.Procedura

                            Case TIPO_FILE.TF_VAR
                                MyIngr.Varie = NomeFile
                                lVarie.Text = MyIngr.Varie

                        End Select
                    End If
                Catch Ex
                    MsgBox(mErr & Ex.Message, MsgBoxStyle.Exclamation, mMsgBoxCap)
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' The download setting applies only while datalogging is checked.
    ''' </summary>
    Private Sub cbDataLogger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDataLogger.CheckedChanged
        nudDownload.Enabled = cbDataLogger.Checked
    End Sub

    'Cambiamento Uscite
    Private Sub CambiaAzione(ByVal i As Integer, ByVal j As Integer)

        ' i is the alarm row and j the action slot. Action indexes 0 to 3 need no target, so the
        ' target combo is disabled and emptied of its selection; this also covers -1 (nothing
        ' selected).
        If MyCBAz(i, j).SelectedIndex < 4 Then
            MyCBUscita(i, j).Enabled = False
            MyCBUscita(i, j).SelectedIndex = -1
        Else
            ' Indexes 4 to 6 target an output, and 7 and above target a totaliser input. For
            ' example, index 5 lists cUscita IDs and index 8 lists totaliser IDs. The list is
            ' rebuilt on every change, so a previous target selection is lost.
            If MyCBAz(i, j).SelectedIndex < 7 Then
                MyCBUscita(i, j).Items.Clear()
                For Each Uscita As cUscita In mListaUscite.Tipi.Values
                    ' When groups are enabled, only targets whose groups the current user belongs
                    ' to are listed; otherwise all are.
                    If mListaGruppi.AbilitaGruppi Then
                        If mUtente.AppartieneForza(Uscita.Gruppi) Then
                            MyCBUscita(i, j).Items.Add(Uscita.ID)
                        End If
                    Else
                        MyCBUscita(i, j).Items.Add(Uscita.ID)
                    End If
                Next
            Else
                MyCBUscita(i, j).Items.Clear()
                For Each Ingr As cIngresso In mListaIngressi.Tipi.Values
                    If Ingr.TipoIngresso = cIngresso.TIPO_INGRESSO.TI_TOTALIZZATORE Then  ''Solo fra i totalizzatori
                        If mListaGruppi.AbilitaGruppi Then
                            If mUtente.AppartieneForza(Ingr.Gruppi) Then
                                MyCBUscita(i, j).Items.Add(Ingr.ID)

                            End If
                        Else
                            MyCBUscita(i, j).Items.Add(Ingr.ID)
                        End If
                    End If
                Next
            End If
            MyCBUscita(i, j).Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each action combo name encodes row and slot. cbAzRS calls CambiaAzione(R-1, S-1), so row 4
    ''' is the communication alarm row.
    ''' </summary>
    Private Sub cbAz11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAz11.SelectedIndexChanged
        CambiaAzione(0, 0)
    End Sub

    Private Sub cbAz21_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAz21.SelectedIndexChanged
        CambiaAzione(1, 0)
    End Sub

    Private Sub cbAz31_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAz31.SelectedIndexChanged
        CambiaAzione(2, 0)
    End Sub

    Private Sub cbAz41_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAz41.SelectedIndexChanged
        CambiaAzione(3, 0)
    End Sub

    Private Sub cbAz51_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAz51.SelectedIndexChanged
        CambiaAzione(4, 0)
    End Sub

    Private Sub cbAz52_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAz52.SelectedIndexChanged
        CambiaAzione(4, 1)
    End Sub

    Private Sub cbAz12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAz12.SelectedIndexChanged
        CambiaAzione(0, 1)
    End Sub

    Private Sub cbAz32_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAz32.SelectedIndexChanged
        CambiaAzione(2, 1)
    End Sub

    Private Sub cbAz22_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAz22.SelectedIndexChanged
        CambiaAzione(1, 1)
    End Sub

    Private Sub cbAz42_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAz42.SelectedIndexChanged
        CambiaAzione(3, 1)
    End Sub

    ''' <summary>
    ''' Exposes MyIngr through the dialog interface. The handlers above change this same object
    ''' (file names, port, communication type), so it should be set before the form is used and read
    ''' after it closes.
    ''' </summary>
    Public Property CustomObj() As cIngresso Implements ClassiBase.IMyDlgFormGroup(Of cIngresso, cListaGruppi, cUtente).CustomObj
        Get
            Return MyIngr
        End Get
        Set(ByVal Value As cIngresso)
            MyIngr = Value
        End Set
    End Property

End Class
