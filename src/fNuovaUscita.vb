''' <summary>
''' Modal dialog that creates or edits a cUscita output. The caller sets the device list,
''' serial-settings list, groups, user and flags, then calls MyShowDialog, whose flag decides on
''' Load whether the form starts from defaults or from the fields of CustomObj. The
''' communication-type combo decides which address controls are enabled, and the device combo
''' refills the variable combo, which in turn fills the register address. On OK, ValidaCampi checks
''' the input and copies the controls back into the same cUscita, which the caller then reads
''' through CustomObj. The advanced button passes that object, plus the serial settings picked by
''' port number, to fImpostazioniAvanzate.
''' </summary>
Public Class fNuovaUscita
    Implements ClassiBase.IMyDlgFormGroup(Of cUscita, GestioneUtenti.cListaGruppi, GestioneUtenti.cUtente)
    '*****FORM EDITING DATA
    Private MyUscita As New cUscita
    '*****************************
    Private mListaGruppi As GestioneUtenti.cListaGruppi
    ''' <summary>
    ''' Devices offered in cbSonda; it must be set before the form loads, since Load and ValidaCampi
    ''' iterate it directly.
    ''' </summary>
    Private ListaDisp As cListaDispositivi
    ''' <summary>
    ''' Serial port settings; ValidaCampi adds MySer to it under its Key when that key is absent,
    ''' and bAvanzate_Click looks entries up by port number as text.
    ''' </summary>
    Private ListaSer As cListaSeriali
    ''' <summary>
    ''' Serial settings for the chosen port; it starts as a fresh object and is replaced in
    ''' bAvanzate_Click by the entry for the selected port, or by a new one carrying that port
    ''' number.
    ''' </summary>
    Private MySer As New cImpSeriale
    Private mUtente As New GestioneUtenti.cUtente
    ''' <summary>
    ''' Stays Nothing until UpdateLanguage runs; it is kept so the advanced dialog can be translated
    ''' in the same way.
    ''' </summary>
    Private mLang As ClassiBase.cLanguage
    ''' <summary>
    ''' When True, the node IP and TCP port controls are disabled, and a new output takes its
    ''' address from the CustomObj passed in.
    ''' </summary>
    Private mBloccoIndirizzo As Boolean = False
    ''' <summary>
    ''' Set by MyShowDialog. With an empty ID it means defaults are loaded; with a non-empty ID the
    ''' given output is copied as a new one and its ID is cleared.
    ''' </summary>
    Private mNuovo As Boolean = True
    ''' <summary>
    ''' Enables the maintenance and calibration checkboxes on Load.
    ''' </summary>
    Private mAbilitaManutenzione As Boolean
    '*****STRINGS
    Private mIDNullo As String = "Il campo ID non può essere nullo"
    Private mIPInvalido As String = "Indirizzo IP non valido"
    Private mUscitaGr As String = "L'uscita deve avere almeno un gruppo di appartenenza"
    Private mScegliSeriale As String = "Scegliere una porta seriale valida"
    ''' <summary>
    ''' The four communication-type captions are added to cbCom in Load, so a translation from
    ''' UpdateLanguage reaches them only if it runs before the form is shown.
    ''' </summary>
    Private mEthernet As String = "Ethernet"
    Private mSeriale As String = "Seriale"
    Private mEthSer As String = "Ethernet/Seriale"
    Private mSerCell As String = "Seriale/Cellulare"
    Private mPortaIP As String = "Porta/Ip Nodo:"
    Private mPortaCell As String = "Porta/N. Cell:"
    Private mNuovaUscita As String = "Nuova Uscita"
    Private mModUscita As String = "Modifica Uscita"
    Private mPortaSeriale As String = "La porta seriale COM"
    Private mNoDisp As String = " non è disponibile"
    Private mNoPorta As String = "Nessuna porta seriale presente."
    ''' <summary>
    ''' First entry of cbVariabile; selecting it lets the user type the address by hand instead of
    ''' taking it from a variable.
    ''' </summary>
    Private mAltro As String = "Altro"

    Public Property ListaDispositivi() As cListaDispositivi
        Get
            Return ListaDisp
        End Get
        Set(ByVal value As cListaDispositivi)
            ListaDisp = value
        End Set
    End Property

    Public Property ListaSeriali() As cListaSeriali
        Get
            Return ListaSer
        End Get
        Set(ByVal value As cListaSeriali)
            ListaSer = value
        End Set
    End Property

    Public Property BloccoIndirizzo() As Boolean
        Get
            Return mBloccoIndirizzo
        End Get
        Set(ByVal value As Boolean)
            mBloccoIndirizzo = value
        End Set
    End Property

    Public Property AbilitaManutenzione() As Boolean
        Get
            Return mAbilitaManutenzione
        End Get
        Set(ByVal value As Boolean)
            mAbilitaManutenzione = value
        End Set
    End Property

    ''' <summary>
    ''' Closes with OK only when validation passes; otherwise the form stays open and the message
    ''' has already been shown.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If ValidaCampi() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' The flag must be set before ShowDialog because Load reads it to choose between defaults and
    ''' the values of CustomObj.
    ''' </summary>
    Public Function MyShowDialog(ByVal iNuovo As Boolean) As System.Windows.Forms.DialogResult Implements ClassiBase.IMyDlgFormGroup(Of cUscita, GestioneUtenti.cListaGruppi, GestioneUtenti.cUtente).MyShowDialog
        mNuovo = iNuovo
        Return Me.ShowDialog()
    End Function
    Private Function ValidaCampi() As Boolean
        Dim Ris As Boolean = True
        ' Runs before any check, so the current serial settings are added to ListaSer even when
        ' validation then fails.
        If Not ListaSer.Tipi.Contains(MySer.Key) Then
            ListaSer.Inserisci(MySer)
        End If
        If Trim(tbId.Text) = "" Then
            MsgBox(mIDNullo, MsgBoxStyle.Information, Me.Text)
            Ris = False
        Else
            ' The combo index is read as a TIPO_COM value, so the order in which Load adds the
            ' four captions has to match that enumeration. Only the Ethernet kinds require
            ' tbNodoIp to parse as an IP address; for the cellular kind the same box holds a phone
            ' number and is not checked.
            If cbCom.SelectedIndex = cIngresso.TIPO_COM.TC_ETHERNETSERIALE Or cbCom.SelectedIndex = cIngresso.TIPO_COM.TC_ETHERNET Then
                Dim str As String = Trim(tbNodoIp.Text)
                Dim ip As Net.IPAddress = Net.IPAddress.Any
                If Not Net.IPAddress.TryParse(str, ip) Then
                    MsgBox(mIPInvalido, MsgBoxStyle.Information, Me.Text)
                    Ris = False
                    ' Exit Function returns the function's implicit result, which is never
                    ' assigned and so is False; Ris itself is not what is returned on this path or
                    ' on the two below.
                    Exit Function
                End If
            End If
            ' Nothing in this form adds groups. When groups are enabled, the output must already
            ' have at least one, for example one set through the advanced dialog that receives the
            ' same MyUscita.
            If mListaGruppi.AbilitaGruppi Then
                If MyUscita.Gruppi.Count = 0 Then
                    MsgBox(mUscitaGr, MsgBoxStyle.Information, Me.Text)
                    Ris = False
                    Exit Function
                End If
            End If
            ' From here the controls are written into the same object the caller passed through
            ' CustomObj, so a later failure in the serial branch leaves that object partly
            ' updated.
            With MyUscita
                .ID = Trim(tbId.Text)
                .NomeUscita = Trim(tbNome.Text)
                If cbAbilitato.Checked Then
                    .Abilitato = True
                Else
                    .Abilitato = False
                End If
                .InManutenzione = cbInManut.Checked
                .InCalibrazione = cbInCalibr.Checked

                ' Maps the displayed device name back to its ID; with no match, Dispositivo keeps
                ' its previous value.
                For Each Disp As cDispositivo In ListaDisp.Tipi
                    If Disp.Nome = cbSonda.Text Then
                        .Dispositivo = Disp.ID
                        Exit For
                    End If
                Next
                .TipoCom = cbCom.SelectedIndex
                Select Case .TipoCom
                    Case cIngresso.TIPO_COM.TC_ETHERNET
                        .Porta = nudPorta.Value
                    Case cIngresso.TIPO_COM.TC_ETHERNETSERIALE
                        .Porta = nudPorta.Value
                    Case cIngresso.TIPO_COM.TC_SERIALE, cIngresso.TIPO_COM.TC_SERIALECELLULARE
                        Dim Str As String = ""
                        ' Port names are expected as three letters plus a number: COM7 gives 7 and
                        ' COM12 gives 12. A bare COM or an empty selection gives an empty string
                        ' and the error below.
                        If cbPorta.Text.Length > 3 Then
                            Str = cbPorta.Text.Substring(3, cbPorta.Text.Length - 3)
                        End If
                        If IsNumeric(Str) Then
                            .Porta = Str
                        Else
                            MsgBox(mScegliSeriale, MsgBoxStyle.Information, Me.Text)
                            Ris = False
                            Exit Function
                        End If
                End Select
                ' NodoIP is stored for every type, so for the cellular kind it carries the phone
                ' number typed into the same box.
                .NodoIP = Trim(tbNodoIp.Text)
                .Indirizzo = nudIndirizzo.Value
                .NodoSeriale = nudNodoSeriale.Value
                .TempoTentativi = nudRipetizione.Value
                .MailFall = cbMail.Checked
                .SmsFall = cbSms.Checked
            End With
        End If

        Return Ris
    End Function
    Public Property CustomObj() As cUscita Implements ClassiBase.IMyDlgFormGroup(Of cUscita, GestioneUtenti.cListaGruppi, GestioneUtenti.cUtente).CustomObj
        Get
            Return MyUscita
        End Get
        Set(ByVal value As cUscita)
            MyUscita = value
        End Set
    End Property

    Public Property ListaGruppi() As GestioneUtenti.cListaGruppi Implements ClassiBase.IMyDlgFormGroup(Of cUscita, GestioneUtenti.cListaGruppi, GestioneUtenti.cUtente).ListaGruppi
        Get
            Return mListaGruppi
        End Get
        Set(ByVal value As GestioneUtenti.cListaGruppi)
            mListaGruppi = value
        End Set
    End Property

    Public Property Utente() As GestioneUtenti.cUtente Implements ClassiBase.IMyDlgFormGroup(Of cUscita, GestioneUtenti.cListaGruppi, GestioneUtenti.cUtente).Utente
        Get
            Return mUtente
        End Get
        Set(ByVal value As GestioneUtenti.cUtente)
            mUtente = value
        End Set
    End Property

    Public Event UserActive()

    ''' <summary>
    ''' Builds every combo list, then fills the controls either from defaults or from MyUscita.
    ''' Setting SelectedIndex or SelectedItem on cbCom, cbSonda and cbVariabile fires their change
    ''' handlers, which enable controls and refill the variable list, so the order of the
    ''' assignments below matters.
    ''' </summary>
    Private Sub fNuovaUscita_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Disp As cDispositivo

        ' The order of these captions fixes the index each communication type gets in cbCom.
        cbCom.Items.Clear()
        cbCom.Items.Add(mSeriale)
        cbCom.Items.Add(mEthSer)
        cbCom.Items.Add(mEthernet)
        cbCom.Items.Add(mSerCell)
        cbSonda.BeginUpdate()
        cbSonda.Items.Clear()
        For Each Disp In ListaDisp.Tipi
            cbSonda.Items.Add(Disp.Nome)
        Next
        cbSonda.EndUpdate()
        cbPorta.BeginUpdate()
        cbPorta.Items.Clear()
        ' Only ports present on this machine are listed, so an output saved with a port that is
        ' now missing cannot be selected; SelezionaPortaSeriale reports that case.
        For Each porta As String In My.Computer.Ports.SerialPortNames()
            cbPorta.Items.Add(porta)
        Next
        cbPorta.EndUpdate()
        cbInManut.Enabled = mAbilitaManutenzione
        cbInCalibr.Enabled = mAbilitaManutenzione
        tbId.Select()
        If mNuovo And MyUscita.ID = "" Then
            Me.Text = mNuovaUscita
            tbId.Text = ""
            tbNome.Text = ""
            cbAbilitato.Checked = True
            cbInManut.Checked = False
            cbInCalibr.Checked = False
            ' Index 0 is the serial caption; setting it fires cbCom_SelectedIndexChanged, which
            ' enables the matching controls.
            cbCom.SelectedIndex = 0
            ' With a locked address, the IP and, for Ethernet kinds, the port come from the
            ' CustomObj the caller prepared; serial kinds fall back to 502.
            If mBloccoIndirizzo Then
                tbNodoIp.Text = MyUscita.NodoIP
                Select Case MyUscita.TipoCom
                    Case cIngresso.TIPO_COM.TC_ETHERNET, cIngresso.TIPO_COM.TC_ETHERNETSERIALE
                        nudPorta.Value = MyUscita.Porta
                    Case cIngresso.TIPO_COM.TC_SERIALE, cIngresso.TIPO_COM.TC_SERIALECELLULARE
                        nudPorta.Value = 502
                End Select
            Else
                nudPorta.Value = 502
                tbNodoIp.Text = "192.168.1.130"
            End If
            ' Fires cbSonda_SelectedIndexChanged, which rebuilds the variable list and selects
            ' Altro.
            cbSonda.SelectedIndex = 0
            Select Case MyUscita.TipoCom
                Case cIngresso.TIPO_COM.TC_SERIALE
                    If cbPorta.Items.Count > 0 Then
                        cbPorta.SelectedIndex = 0
                    End If
            End Select
            nudNodoSeriale.Value = 0
            cbVariabile.SelectedIndex = 0
            nudIndirizzo.Value = 0
            nudRipetizione.Value = 60
            cbMail.Checked = False
            cbSms.Checked = False
        Else
            ' A new output built from an existing one keeps all its settings but loses its ID, so
            ' the user must enter a new one.
            If mNuovo Then
                Me.Text = mNuovaUscita
                MyUscita.ID = ""
            Else
                Me.Text = mModUscita
            End If
            tbId.Text = MyUscita.ID
            tbNome.Text = MyUscita.NomeUscita
            cbAbilitato.Checked = MyUscita.Abilitato
            cbInManut.Checked = MyUscita.InManutenzione
            cbInCalibr.Checked = MyUscita.InCalibrazione


            nudRipetizione.Value = MyUscita.TempoTentativi
            cbMail.Checked = MyUscita.MailFall
            cbSms.Checked = MyUscita.SmsFall

            ' Dispositivo is used as a key into ListaDisp.Tipi. Selecting the device rebuilds the
            ' variable list and picks Altro, so the stored address is set first. It stays unless a
            ' variable with that address is then selected, and that selection's handler disables
            ' the box and writes the same address again.
            If ListaDisp.Tipi.Contains(MyUscita.Dispositivo) Then
                Dim DispUscita As cDispositivo
                DispUscita = ListaDisp.Tipi(MyUscita.Dispositivo)
                cbSonda.SelectedItem = DispUscita.Nome
                nudIndirizzo.Value = MyUscita.Indirizzo
                For Each Var As cVariabile In DispUscita.Variabili
                    If Var.Indirizzo = MyUscita.Indirizzo Then
                        cbVariabile.SelectedItem = Var.Nome
                        Exit For
                    End If
                Next
            Else
                cbSonda.SelectedIndex = 0
                nudIndirizzo.Value = 0
            End If

            ' Fires cbCom_SelectedIndexChanged, which sets which of the port, serial port and node
            ' boxes are enabled before their values are filled below.
            cbCom.SelectedIndex = MyUscita.TipoCom
            Select Case MyUscita.TipoCom
                Case cIngresso.TIPO_COM.TC_ETHERNET
                    nudPorta.Value = MyUscita.Porta
                Case cIngresso.TIPO_COM.TC_ETHERNETSERIALE
                    nudPorta.Value = MyUscita.Porta
                Case cIngresso.TIPO_COM.TC_SERIALE, cIngresso.TIPO_COM.TC_SERIALECELLULARE
                    SelezionaPortaSeriale()
            End Select
            tbNodoIp.Text = MyUscita.NodoIP
            nudNodoSeriale.Value = MyUscita.NodoSeriale

        End If
        ' Disables the address controls whatever communication type was loaded.
        If mBloccoIndirizzo Then
            tbNodoIp.Enabled = False
            nudPorta.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Matches the saved port number against the number after the first three characters of each
    ''' listed port name; for example, Porta 3 selects COM3. With no listed ports or no match, it
    ''' only shows a message and leaves the selection as it was.
    ''' </summary>
    Private Sub SelezionaPortaSeriale()
        Dim Trovato As Boolean = False
        If cbPorta.Items.Count > 0 Then
            For Each porta As String In cbPorta.Items
                If porta.Length > 3 Then
                    If porta.Substring(3, porta.Length - 3) = MyUscita.Porta.ToString Then
                        cbPorta.SelectedItem = porta
                        Trovato = True
                        Exit For
                    End If
                End If
            Next
        End If
        If Trovato = False Then
            MsgBox(mPortaSeriale & MyUscita.Porta.ToString & mNoDisp, MsgBoxStyle.Information, Me.Text)
        End If
    End Sub

    ''' <summary>
    ''' Enables only the controls the selected kind uses and relabels Label4. Default address texts
    ''' are written only for a new output without an ID, so an edited output keeps its stored
    ''' values.
    ''' </summary>
    Private Sub cbCom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCom.SelectedIndexChanged
        Select Case cbCom.SelectedIndex
            ' For the cellular kind, tbNodoIp holds a phone number, hence the different default
            ' and label; the port comes from cbPorta and the serial node is disabled.
            Case cIngresso.TIPO_COM.TC_SERIALECELLULARE
                If mBloccoIndirizzo Then
                    tbNodoIp.Enabled = False
                Else
                    tbNodoIp.Enabled = True
                    If mNuovo And MyUscita.ID = "" Then
                        tbNodoIp.Text = "+391234567890"
                    End If
                End If
                nudPorta.Enabled = False
                cbPorta.Enabled = True
                nudNodoSeriale.Enabled = False
                Label4.Text = mPortaCell
            Case cIngresso.TIPO_COM.TC_ETHERNET
                If mBloccoIndirizzo Then
                    tbNodoIp.Enabled = False
                    nudPorta.Enabled = False
                Else
                    tbNodoIp.Enabled = True
                    nudPorta.Enabled = True
                    If mNuovo And MyUscita.ID = "" Then
                        tbNodoIp.Text = "192.168.1.130"
                    End If
                End If
                cbPorta.Enabled = False
                nudNodoSeriale.Enabled = False
                Label4.Text = mPortaIP
            Case cIngresso.TIPO_COM.TC_ETHERNETSERIALE
                If mBloccoIndirizzo Then
                    tbNodoIp.Enabled = False
                    nudPorta.Enabled = False
                Else
                    tbNodoIp.Enabled = True
                    nudPorta.Enabled = True
                    If mNuovo And MyUscita.ID = "" Then
                        tbNodoIp.Text = "192.168.1.130"
                    End If
                End If
                cbPorta.Enabled = False
                nudNodoSeriale.Enabled = True
                Label4.Text = mPortaIP
            ' The serial kind uses only cbPorta and the serial node. With the address locked, both
            ' are disabled too, and an empty port list is reported only when the user may pick a
            ' port.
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
                If mNuovo And MyUscita.ID = "" Then
                    tbNodoIp.Text = "192.168.1.130"
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Every device change resets the choice to Altro, the first entry, which enables manual
    ''' address entry.
    ''' </summary>
    Private Sub cbSonda_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSonda.SelectedIndexChanged
        AggiornaVariabili()
        cbVariabile.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Lists Altro first, then only the writable digital variables of the displayed device, so
    ''' variables that cannot be written never appear as choices.
    ''' </summary>
    Private Sub AggiornaVariabili()
        Dim Disp As cDispositivo, Var As cVariabile
        Dim TipoVar As cVariabile.VAR_TYPE = cVariabile.VAR_TYPE.VT_DIGITAL
        cbVariabile.BeginUpdate()
        cbVariabile.Items.Clear()
        cbVariabile.Items.Add(mAltro)
        Disp = TrovaDisp(cbSonda.Text)
        For Each Var In Disp.Variabili
            If Var.Tipo = TipoVar And Var.Writable Then
                cbVariabile.Items.Add(Var.Nome)
            End If
        Next
        cbVariabile.EndUpdate()
    End Sub

    ''' <summary>
    ''' Returns a new cDispositivo instead of Nothing when no name matches, and callers read its
    ''' members without a null check.
    ''' </summary>
    Private Function TrovaDisp(ByVal Nome As String) As cDispositivo
        Dim Disp As New cDispositivo
        For Each TDisp As cDispositivo In ListaDisp.Tipi
            If TDisp.Nome = Nome Then
                Disp = TDisp
                Exit For
            End If
        Next
        Return Disp
    End Function

    ''' <summary>
    ''' Like TrovaDisp, returns a new cVariabile instead of Nothing when no name matches, so the
    ''' caller reads Indirizzo from that object.
    ''' </summary>
    Private Function TrovaVar(ByVal Disp As cDispositivo, ByVal Nome As String) As cVariabile
        Dim Var As New cVariabile
        For Each TVar As cVariabile In Disp.Variabili
            If TVar.Nome = Nome Then
                Var = TVar
                Exit For
            End If
        Next
        Return Var
    End Function

    ''' <summary>
    ''' Passes MyUscita, groups, user and language to the advanced dialog. For serial kinds it first
    ''' stores the chosen port number, e.g. COM4 gives Porta 4, then picks the settings stored under
    ''' "4" in ListaSer, or keeps MySer if its ID already equals the port, or makes a new one with
    ''' that ID; ValidaCampi later adds that object to ListaSer.
    ''' </summary>
    Private Sub bAvanzate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAvanzate.Click
        Dim fItem As fImpostazioniAvanzate, Str As String
        RaiseEvent UserActive()
        fItem = New fImpostazioniAvanzate
        fItem.Uscita = MyUscita
        fItem.ListaGruppi = mListaGruppi
        fItem.Utente = mUtente
        fItem.IsIngresso = False
        fItem.AbilitaManutenzione = mAbilitaManutenzione
        ' The current combo choice is copied into MyUscita before the dialog opens, even if this
        ' form is later cancelled.
        MyUscita.TipoCom = cbCom.SelectedIndex
        If MyUscita.TipoCom = cIngresso.TIPO_COM.TC_SERIALE _
                Or MyUscita.TipoCom = cIngresso.TIPO_COM.TC_SERIALECELLULARE Then
            Str = ""
            If cbPorta.Text.Length > 3 Then
                Str = cbPorta.Text.Substring(3, cbPorta.Text.Length - 3)
            End If
            If IsNumeric(Str) Then
                MyUscita.Porta = Str
            Else
                ' A name without a numeric suffix gives port 0, which is then looked up like any
                ' other port.
                MyUscita.Porta = 0
            End If
            If ListaSer.Tipi.Contains(MyUscita.Porta.ToString) Then
                MySer = ListaSer.Tipi(MyUscita.Porta.ToString)
            Else
                If MySer.ID <> MyUscita.Porta Then
                    MySer = New cImpSeriale
                    MySer.ID = MyUscita.Porta
                End If
            End If
            fItem.ImpostazioniSeriale = MySer
        End If

        If Not mLang Is Nothing Then
            fItem.UpdateLanguage(mLang)
        End If
        ' The dialog result is not acted on here.
        If fItem.ShowDialog = System.Windows.Forms.DialogResult.OK Then
        End If
        fItem.Dispose()

    End Sub

    ''' <summary>
    ''' Choosing a named variable copies its register address into nudIndirizzo and locks the box;
    ''' Altro unlocks it for a manual value. The variable is resolved from the displayed texts
    ''' through TrovaDisp and TrovaVar.
    ''' </summary>
    Private Sub cbVariabile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbVariabile.SelectedIndexChanged
        Dim Disp As cDispositivo, Var As cVariabile
        If cbVariabile.Text = mAltro Then
            nudIndirizzo.Enabled = True
        Else
            nudIndirizzo.Enabled = False
            Disp = TrovaDisp(cbSonda.Text)
            Var = TrovaVar(Disp, cbVariabile.Text)
            nudIndirizzo.Value = Var.Indirizzo
        End If
    End Sub

    ''' <summary>
    ''' Stores the language, then replaces each message and caption with its entry from the
    ''' fNuovaUscita section, keeping the current text as the fallback when an entry is missing.
    ''' Label4 is reset to the IP caption whatever kind is selected, and the cancel caption comes
    ''' from the shared Generali section.
    ''' </summary>
    Public Sub UpdateLanguage(ByVal Lang As ClassiBase.cLanguage) Implements ClassiBase.IMyDlgFormGroup(Of cUscita, GestioneUtenti.cListaGruppi, GestioneUtenti.cUtente).UpdateLanguage
        mLang = Lang
        If Lang.SetSection("fNuovaUscita") Then
            mIDNullo = Lang.CercaVoce("IDNullo", mIDNullo)
            mIPInvalido = Lang.CercaVoce("IPInvalido", mIPInvalido)
            mUscitaGr = Lang.CercaVoce("UscitaGr", mUscitaGr)
            mScegliSeriale = Lang.CercaVoce("ScegliSeriale", mScegliSeriale)
            mEthernet = Lang.CercaVoce("Ethernet", mEthernet)
            mSeriale = Lang.CercaVoce("Seriale", mSeriale)
            mEthSer = Lang.CercaVoce("EthSer", mEthSer)
            mSerCell = Lang.CercaVoce("SerCell", mSerCell)
            mPortaIP = Lang.CercaVoce("PortaIP", mPortaIP)
            mPortaCell = Lang.CercaVoce("PortaCell", mPortaCell)
            mNuovaUscita = Lang.CercaVoce("NuovaUscita", mNuovaUscita)
            mModUscita = Lang.CercaVoce("ModUscita", mModUscita)
            mPortaSeriale = Lang.CercaVoce("PortaSeriale", mPortaSeriale)
            mNoDisp = Lang.CercaVoce("NoDisp", mNoDisp)
            mNoPorta = Lang.CercaVoce("NoPorta", mNoPorta)
            mAltro = Lang.CercaVoce("Altro", mAltro)
            Me.gbInput.Text = Lang.CercaVoce("gbInput", Me.gbInput.Text)
            Me.Label8.Text = Lang.CercaVoce("label8", Me.Label8.Text)
            Me.Label1.Text = Lang.CercaVoce("label1", Me.Label1.Text)
            Me.Label7.Text = Lang.CercaVoce("label7", Me.Label7.Text)
            Me.Label3.Text = Lang.CercaVoce("label3", Me.Label3.Text)
            Me.Label4.Text = mPortaIP
            Me.Label5.Text = Lang.CercaVoce("label5", Me.Label5.Text)
            Me.Label6.Text = Lang.CercaVoce("label6", Me.Label6.Text)
            Me.Label25.Text = Lang.CercaVoce("label25", Me.Label25.Text)
            Me.cbAbilitato.Text = Lang.CercaVoce("cbAbilitato", Me.cbAbilitato.Text)
            Me.cbInManut.Text = Lang.CercaVoce("cbInManut", Me.cbInManut.Text)
            Me.cbInCalibr.Text = Lang.CercaVoce("cbInCalibr", Me.cbInCalibr.Text)
            Me.bAvanzate.Text = Lang.CercaVoce("bAvanzate", Me.bAvanzate.Text)
            Me.gbFall.Text = Lang.CercaVoce("gbFall", Me.gbFall.Text)
            Me.lRip.Text = Lang.CercaVoce("lRip", Me.lRip.Text)
            Me.cbMail.Text = Lang.CercaVoce("cbMail", Me.cbMail.Text)
            Me.cbSms.Text = Lang.CercaVoce("cbSms", Me.cbSms.Text)
        End If
        If Lang.SetSection("Generali") Then
            Me.Cancel_Button.Text = Lang.CercaVoce("bCancel", Me.Cancel_Button.Text)
        End If
    End Sub


End Class
