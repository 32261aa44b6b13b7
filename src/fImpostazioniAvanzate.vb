Imports System.IO.Ports
Imports ClassiBase
Imports GestioneUtenti

''' <summary>
''' Advanced settings of one input (IsIngresso True, Ingresso set) or one output (Uscita set):
''' groups, serial-port parameters, maintenance and, for inputs only, the two webcams. The handed
''' objects are changed in place by OK only; Cancel changes nothing. InManutenzione and
''' InCalibrazione are not here: the calling dialogs own them (cbInManut/cbInCalibr) and write them
''' on their own OK.
''' </summary>
Public Class fImpostazioniAvanzate
    Implements ClassiBase.ILanguage

    Public Property Ingresso As cIngresso
    Public Property Uscita As cUscita
    Public Property IsIngresso As Boolean
    Public Property ListaGruppi As cListaGruppi
    Public Property Utente As cUtente
    ''' <summary>When False the maintenance tab is shown read-only.</summary>
    Public Property AbilitaManutenzione As Boolean
    ''' <summary>Nothing unless the link is serial; the serial tab is enabled only when set.</summary>
    Public Property ImpostazioniSeriale As cImpSeriale

    Private mGruppoMancante As String = "Selezionare almeno un gruppo a cui l'utente appartiene."
    ' Group IDs in list order, and whether the user may not change each tick.
    Private mIdGruppi As New List(Of Short)
    Private mBloccati As New List(Of Boolean)
    Private mCaricamento As Boolean
    ' Both webcams are edited in one set of controls (cbWebCam picks which); these buffers hold
    ' the two of them until OK. Index 0/1 as in cIngresso.WebCam*(index).
    Private mWcStato(1), mWcRate(1) As Integer
    Private mWcCred(1) As Boolean
    Private mWcDevice(1), mWcUri(1), mWcUser(1), mWcPwd(1), mWcDom(1) As String
    Private mWcCorr As Integer = -1

    Sub New()
        InitializeComponent()
    End Sub

    Private Function Oggetto() As cMyCollObjGroup(Of String)
        If IsIngresso Then Return Ingresso
        Return Uscita
    End Function

    Private Function Manut() As IManutenzione
        If IsIngresso Then Return Ingresso
        Return Uscita
    End Function

    Private Sub fImpostazioniAvanzate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CaricaGruppi()
        CaricaSeriale()
        CaricaManutenzione()
        If IsIngresso Then
            CaricaWebCam()
        Else
            TabControl1.TabPages.Remove(tpWebCam)
        End If
    End Sub

    ''' <summary>
    ''' Every active group of ListaGruppi is listed, ticked when the object is in it. With groups
    ''' enabled, a tick can be changed only for a group the user belongs to (AppartieneForza on that
    ''' one group); other groups are shown with their tick but locked. With groups off every tick
    ''' is free.
    ''' </summary>
    Private Sub CaricaGruppi()
        Dim attuali As List(Of Short) = Oggetto.Gruppi
        If ListaGruppi Is Nothing Then Exit Sub
        mCaricamento = True
        For Each de As DictionaryEntry In ListaGruppi.Tipi
            Dim id As Short = CShort(de.Key)
            mIdGruppi.Add(id)
            mBloccati.Add(ListaGruppi.AbilitaGruppi AndAlso Utente IsNot Nothing AndAlso _
                          Not Utente.AppartieneForza(New List(Of Short)(New Short() {id})))
            clbGruppi.Items.Add(CStr(de.Value), attuali IsNot Nothing AndAlso attuali.Contains(id))
        Next
        mCaricamento = False
    End Sub

    Private Sub clbGruppi_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles clbGruppi.ItemCheck
        If Not mCaricamento AndAlso mBloccati(e.Index) Then e.NewValue = e.CurrentValue
    End Sub

    Private Sub CaricaSeriale()
        Dim s As cImpSeriale = ImpostazioniSeriale
        tpSeriale.Enabled = s IsNot Nothing
        If s Is Nothing Then Exit Sub
        cbBaudRate.Items.AddRange(New Object() {1200, 2400, 4800, 9600, 19200, 38400, 57600, 115200})
        cbDataBit.Items.AddRange(New Object() {5, 6, 7, 8})
        For Each p As Parity In [Enum].GetValues(GetType(Parity))
            cbParita.Items.Add(p)
        Next
        cbBitStop.Items.AddRange(New Object() {1.0!, 1.5!, 2.0!})
        Seleziona(cbBaudRate, s.BaudRate)
        Seleziona(cbDataBit, CInt(s.DataBit))
        Seleziona(cbParita, s.MyParity)
        Seleziona(cbBitStop, s.BitStop)
    End Sub

    ''' <summary>
    ''' Selects the item equal to valore, adding it first when missing, so an unusual stored value
    ''' is shown and kept.
    ''' </summary>
    Private Sub Seleziona(ByVal cb As ComboBox, ByVal valore As Object)
        If Not cb.Items.Contains(valore) Then cb.Items.Add(valore)
        cb.SelectedItem = valore
    End Sub

    Private Sub Imposta(ByVal nud As NumericUpDown, ByVal valore As Decimal)
        nud.Value = Math.Max(nud.Minimum, Math.Min(nud.Maximum, valore))
    End Sub

    Private Sub CaricaManutenzione()
        Dim m As IManutenzione = Manut()
        cbAbilitaManut.Checked = m.AbilitaManutenzione
        cbAbilitaCalibr.Checked = m.AbilitaCalibrazione
        cbInviaMail.Checked = m.InviaMailManutenzione
        cbInviaSms.Checked = m.InviaSmsManutenzione
        Imposta(nudPrimaNotifica, m.PrimaNotificaManutenzione)
        Imposta(nudOgniNotifica, m.OgniNotificaManutenzione)
        Imposta(nudMTBM, m.MTBM)
        tpManutenzione.Enabled = AbilitaManutenzione
    End Sub

    Private Sub CaricaWebCam()
        cbStato.Items.AddRange(VariabiliGlobali.StringaTipoWebCam)
        For i As Integer = 0 To 1
            With Ingresso
                mWcStato(i) = .WebCamStato(i)
                mWcDevice(i) = .WebCamDevice(i)
                mWcUri(i) = .WebCamImageUri(i)
                mWcRate(i) = .WebCamRate(i)
                mWcCred(i) = .WebCamAbilitaCredenziali(i)
                mWcUser(i) = .WebCamUserName(i)
                mWcPwd(i) = .WebCamPassword(i)
                mWcDom(i) = .WebCamDomain(i)
            End With
        Next
        cbWebCam.Items.AddRange(New Object() {"1", "2"})
        cbWebCam.SelectedIndex = 0
    End Sub

    Private Sub cbWebCam_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbWebCam.SelectedIndexChanged
        If mWcCorr >= 0 Then LeggiWebCam(mWcCorr)
        mWcCorr = cbWebCam.SelectedIndex
        Dim i As Integer = mWcCorr
        ' A stored state outside the three known ones leaves the combo empty and is kept.
        cbStato.SelectedIndex = If(mWcStato(i) >= 0 AndAlso mWcStato(i) < cbStato.Items.Count, mWcStato(i), -1)
        tbDevice.Text = mWcDevice(i)
        tbUri.Text = mWcUri(i)
        Imposta(nudRate, mWcRate(i))
        cbCredenziali.Checked = mWcCred(i)
        tbUtente.Text = mWcUser(i)
        tbPassword.Text = mWcPwd(i)
        tbDominio.Text = mWcDom(i)
        cbCredenziali_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub LeggiWebCam(ByVal i As Integer)
        If cbStato.SelectedIndex >= 0 Then mWcStato(i) = cbStato.SelectedIndex
        mWcDevice(i) = Trim(tbDevice.Text)
        mWcUri(i) = Trim(tbUri.Text)
        mWcRate(i) = CInt(nudRate.Value)
        mWcCred(i) = cbCredenziali.Checked
        mWcUser(i) = Trim(tbUtente.Text)
        mWcPwd(i) = tbPassword.Text
        mWcDom(i) = Trim(tbDominio.Text)
    End Sub

    Private Sub cbCredenziali_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCredenziali.CheckedChanged
        tbUtente.Enabled = cbCredenziali.Checked
        tbPassword.Enabled = cbCredenziali.Checked
        tbDominio.Enabled = cbCredenziali.Checked
    End Sub

    ''' <summary>
    ''' Groups of the object that are not listed (inactive groups) are kept. With groups enabled,
    ''' OK is refused unless the object ends in at least one group the user belongs to, since the
    ''' calling dialogs require a group and the user would otherwise lose sight of the object.
    ''' </summary>
    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        Dim o As cMyCollObjGroup(Of String) = Oggetto()
        Dim nuovi As New List(Of Short)
        If o.Gruppi IsNot Nothing Then
            For Each g As Short In o.Gruppi
                If Not mIdGruppi.Contains(g) Then nuovi.Add(g)
            Next
        End If
        For i As Integer = 0 To clbGruppi.Items.Count - 1
            If clbGruppi.GetItemChecked(i) Then nuovi.Add(mIdGruppi(i))
        Next
        If ListaGruppi IsNot Nothing AndAlso ListaGruppi.AbilitaGruppi AndAlso _
           (nuovi.Count = 0 OrElse (Utente IsNot Nothing AndAlso Not Utente.AppartieneForza(nuovi))) Then
            MsgBox(mGruppoMancante, MsgBoxStyle.Information, Me.Text)
            TabControl1.SelectedTab = tpGruppi
            Exit Sub
        End If
        o.Gruppi = nuovi

        If ImpostazioniSeriale IsNot Nothing Then
            With ImpostazioniSeriale
                .BaudRate = CInt(cbBaudRate.SelectedItem)
                .DataBit = CByte(cbDataBit.SelectedItem)
                .MyParity = CType(cbParita.SelectedItem, Parity)
                .BitStop = CSng(cbBitStop.SelectedItem)
            End With
        End If

        If AbilitaManutenzione Then
            Dim m As IManutenzione = Manut()
            m.AbilitaManutenzione = cbAbilitaManut.Checked
            m.AbilitaCalibrazione = cbAbilitaCalibr.Checked
            m.InviaMailManutenzione = cbInviaMail.Checked
            m.InviaSmsManutenzione = cbInviaSms.Checked
            m.PrimaNotificaManutenzione = CShort(nudPrimaNotifica.Value)
            m.OgniNotificaManutenzione = CShort(nudOgniNotifica.Value)
            m.MTBM = CInt(nudMTBM.Value)
        End If

        If IsIngresso Then
            LeggiWebCam(mWcCorr)
            For i As Integer = 0 To 1
                With Ingresso
                    .WebCamStato(i) = CType(mWcStato(i), VariabiliGlobali.TIPO_WEBCAM)
                    .WebCamDevice(i) = mWcDevice(i)
                    .WebCamImageUri(i) = mWcUri(i)
                    .WebCamRate(i) = mWcRate(i)
                    .WebCamAbilitaCredenziali(i) = mWcCred(i)
                    .WebCamUserName(i) = mWcUser(i)
                    .WebCamPassword(i) = mWcPwd(i)
                    .WebCamDomain(i) = mWcDom(i)
                End With
            Next
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Section "fImpostazioniAvanzate"; each key is the control's name, plus "Title" and
    ''' "GruppoMancante". The webcam states come from VariabiliGlobali (StringaTipoWebCam1-3).
    ''' </summary>
    Public Sub UpdateLanguage(ByVal Lang As cLanguage) Implements ClassiBase.ILanguage.UpdateLanguage
        If Lang.SetSection("fImpostazioniAvanzate") Then
            Me.Text = Lang.CercaVoce("Title", Me.Text)
            For Each c As Control In New Control() {tpGruppi, tpSeriale, tpManutenzione, tpWebCam, _
                    lBaudRate, lDataBit, lParita, lBitStop, cbAbilitaManut, cbAbilitaCalibr, cbInviaMail, _
                    cbInviaSms, lPrimaNotifica, lOgniNotifica, lMTBM, lWebCam, lStato, lDevice, lUri, lRate, _
                    cbCredenziali, lUtente, lPassword, lDominio, bOK, bAnnulla}
                c.Text = Lang.CercaVoce(c.Name, c.Text)
            Next
            mGruppoMancante = Lang.CercaVoce("GruppoMancante", mGruppoMancante)
        End If
    End Sub
End Class
