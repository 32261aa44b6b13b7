Imports System.Net
Imports ClassiBase
Imports GestioneUtenti
Partial Public Class fNuovoInput
    Inherits System.Windows.Forms.Form
    Implements ClassiBase.IMyDlgFormGroup(Of cIngresso, GestioneUtenti.cListaGruppi, GestioneUtenti.cUtente)

    ''' <summary>
    ''' Returns True only when every check passes and MyIngr has been updated. Input that cannot be
    ''' parsed stops the method early, and any field of MyIngr assigned before that point keeps its
    ''' new value. An empty ID or a missing group does not return early: it sets res to False and
    ''' skips the copy.
    ''' </summary>
    Private Function ValidaCampi() As Boolean
        Dim res As Boolean = True
        Dim d As cDispositivo
        Dim l As String
        Dim i As Integer

        ' Puts MySer into ListaSer when its key is missing, so this happens even when validation
        ' later fails.
        If Not ListaSer.Tipi.Contains(MySer.Key) Then ListaSer.Inserisci(MySer)
        If Trim(tbId.Text) = "" Then
            MsgBox(mIDNullo, MsgBoxStyle.Information, Me.Text)
            res = False
        Else
            ' Compares the combo index directly with TIPO_COM, so the item order added in Load
            ' (serial, ethernet-serial, ethernet, serial-cellular) must match the enum values.
            If cbCom.SelectedIndex = cIngresso.TIPO_COM.TC_ETHERNETSERIALE Or cbCom.SelectedIndex = cIngresso.TIPO_COM.TC_ETHERNET Then
                Dim Ip As IPAddress = IPAddress.Any
                ' Only the ethernet types need a parsable address. Serial types save the node IP
                ' text without checking it.
                If IPAddress.TryParse(Trim(tbNodoIp.Text), Ip) = False Then
                    MsgBox(mIPInvalido, MsgBoxStyle.Information, Me.Text)
                    res = False
                    Return res
                End If
            End If
            ' When groups are enabled, the input must already belong to at least one group, which
            ' is managed outside these controls.
            If mListaGruppi.AbilitaGruppi AndAlso MyIngr.Gruppi.Count = 0 Then
                MsgBox(mIngrGr, MsgBoxStyle.Information, Me.Text)
                res = False
            Else
                With MyIngr
                    .ID = Trim(tbId.Text)
                    .NomeIngresso = Trim(tbNome.Text)
                    If cbAbilitato.Checked Then
                        .Abilitato = True
                    Else
                        .Abilitato = False
                    End If
                    .InManutenzione = cbInManut.Checked
                    .InCalibrazione = cbInCalibr.Checked

                    .TipoIngresso = CType(cbTipoIngresso.SelectedIndex, cIngresso.TIPO_INGRESSO)
                    ' Takes the ID of the first device whose name equals the shown text. If no
                    ' name matches, Dispositivo keeps its previous value.
                    For Each d In ListaDisp.Tipi
                        If d.Nome = cbSonda.Text Then
                            .Dispositivo = d.ID
                            Exit For
                        End If
                    Next

                    .TipoCom = CType(cbCom.SelectedIndex, cIngresso.TIPO_COM)
                    Select Case .TipoCom
                        Case cIngresso.TIPO_COM.TC_ETHERNET
                            .Porta = nudPorta.Value
                        Case cIngresso.TIPO_COM.TC_ETHERNETSERIALE
                            .Porta = nudPorta.Value
                        ' Serial port names are read as a three-letter prefix plus a number:
                        ' "COM12" gives Substring(3) = "12" and Porta 12. A name of three
                        ' characters or fewer leaves l empty, which fails IsNumeric and shows the
                        ' message.
                        Case cIngresso.TIPO_COM.TC_SERIALE, cIngresso.TIPO_COM.TC_SERIALECELLULARE
                            l = ""
                            If cbPorta.Text.Length > 3 Then
                                l = cbPorta.Text.Substring(3, cbPorta.Text.Length - 3)
                            End If
                            If IsNumeric(l) Then
                                .Porta = CInt(l)
                            Else
                                MsgBox(mScegliSeriale, MsgBoxStyle.Information, Me.Text)
                                res = False
                                Return res
                            End If
                    End Select
                    .NodoIP = Trim(tbNodoIp.Text)
                    .Indirizzo = CInt(nudIndirizzo.Value)
                    .TempoCampionamento = CInt(nudTCamp.Value)
                    .NodoSeriale = nudNodoSeriale.Value
                    .Formula = tbFormula.Text.Trim
                    .Sorgente = cbSorgente.Text
                    .DataLogger = cbDataLogger.Checked
                    .TempoDownload = nudDownload.Value
                    .UnitaMisura = Trim(tbUM.Text)
                    .ScalaA = nudScalaA.Value
                    .ScalaB = nudScalaB.Value
                    .Decimali = nudDecimali.Value
                    ' Alarms 0 to 3 each have a type, a setpoint, a delay, a criticality and two
                    ' action/output pairs.
                    For i = 0 To 3
                        .Allarme(i) = CType(MyCBAll(i).SelectedIndex, cIngresso.TIPO_ALLARME)
                        .SetPoint(i) = CSng(MyNUDSp(i).Value)
                        .Ritardo(i) = CInt(MyNUDRit(i).Value)
                        ' The criticality is stored as the list index, so it depends on the
                        ' iteration order of ListaCriticita.Tipi.Values matching the stored
                        ' numbering.
                        .Criticita(i) = CShort(MyCBCrit(i).SelectedIndex)
                        ' Action indexes 0 to 6 map straight onto TIPO_ATTIVITA. Index 7, the
                        ' extra reset-total entry, is stored as 7 + 7 = 14, which Load reverses.
                        If MyCBAz(i, 0).SelectedIndex < 7 Then
                            .Attivita1(i) = CType(MyCBAz(i, 0).SelectedIndex, cIngresso.TIPO_ATTIVITA)
                        Else
                            .Attivita1(i) = CType(MyCBAz(i, 0).SelectedIndex + 7, cIngresso.TIPO_ATTIVITA)
                        End If
                        ' An output with no selection is saved as an empty string rather than
                        ' Nothing.
                        If MyCBUscita(i, 0).SelectedItem Is Nothing Then
                            .Uscita1(i) = ""
                        Else
                            .Uscita1(i) = MyCBUscita(i, 0).SelectedItem.ToString
                        End If
                        If MyCBAz(i, 1).SelectedIndex < 7 Then
                            .Attivita2(i) = CType(MyCBAz(i, 1).SelectedIndex, cIngresso.TIPO_ATTIVITA)
                        Else
                            .Attivita2(i) = CType(MyCBAz(i, 1).SelectedIndex + 7, cIngresso.TIPO_ATTIVITA)
                        End If
                        If MyCBUscita(i, 1).SelectedItem Is Nothing Then
                            .Uscita2(i) = ""
                        Else
                            .Uscita2(i) = MyCBUscita(i, 1).SelectedItem.ToString
                        End If
                    Next
                    ' Row 4 has no alarm type or setpoint, only a delay, a criticality and two
                    ' action/output pairs, so it is copied outside the loop.
                    .Ritardo(4) = CInt(MyNUDRit(4).Value)
                    .Criticita(4) = CShort(MyCBCrit(4).SelectedIndex)
                    If MyCBAz(4, 0).SelectedIndex < 7 Then
                        .Attivita1(4) = CType(MyCBAz(4, 0).SelectedIndex, cIngresso.TIPO_ATTIVITA)
                    Else
                        .Attivita1(4) = CType(MyCBAz(4, 0).SelectedIndex + 7, cIngresso.TIPO_ATTIVITA)
                    End If
                    If MyCBUscita(4, 0).SelectedItem Is Nothing Then
                        .Uscita1(4) = ""
                    Else
                        .Uscita1(4) = MyCBUscita(4, 0).SelectedItem.ToString
                    End If
                    If MyCBAz(4, 1).SelectedIndex < 7 Then
                        .Attivita2(4) = CType(MyCBAz(4, 1).SelectedIndex, cIngresso.TIPO_ATTIVITA)
                    Else
                        .Attivita2(4) = CType(MyCBAz(4, 1).SelectedIndex + 7, cIngresso.TIPO_ATTIVITA)
                    End If
                    If MyCBUscita(4, 1).SelectedItem Is Nothing Then
                        .Uscita2(4) = ""
                    Else
                        .Uscita2(4) = MyCBUscita(4, 1).SelectedItem.ToString
                    End If
                End With
            End If
        End If
        Return res
    End Function

    ''' <summary>
    ''' Fills the list controls first, then the control arrays, and only then sets selections. The
    ''' order matters because setting SelectedIndex on an alarm combo runs ChangeAllarm, which reads
    ''' every array.
    ''' </summary>
    Private Sub fNuovoInput_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim v As cVariabile
        Dim a As cIngresso
        Dim d As cDispositivo
        Dim l As String
        Dim i, j, k As Integer
        Dim uscita As cUscita
        Dim c As Criticita

        ' The formula box and the source combo are placed at the same position.
        Dim PosCampo As New Drawing.Point(15, 157)
        tbFormula.Location = PosCampo
        cbSorgente.Location = PosCampo

        cbTipoIngresso.Items.Clear()
        cbTipoIngresso.Items.Add(mAnalogico)
        cbTipoIngresso.Items.Add(mDigitale)
        cbTipoIngresso.Items.Add(mFunzioneMath)
        cbTipoIngresso.Items.Add(mTotalizzatore)

        cbCom.Items.Clear()
        cbCom.Items.Add(mSeriale)
        cbCom.Items.Add(mEthSer)
        cbCom.Items.Add(mEthernet)
        cbCom.Items.Add(mSerCell)

        cbSorgente.BeginUpdate()
        cbSorgente.Items.Clear()
        ' The source list holds input IDs. When groups are enabled, only inputs whose groups pass
        ' mUtente.AppartieneForza are listed.
        For Each a In mListaIngressi.Tipi.Values
            If ListaGruppi.AbilitaGruppi Then
                If mUtente.AppartieneForza(a.Gruppi) Then cbSorgente.Items.Add(a.ID)
            Else
                cbSorgente.Items.Add(a.ID)
            End If
        Next
        cbSorgente.EndUpdate()

        cbSonda.BeginUpdate()
        cbSonda.Items.Clear()
        For Each d In ListaDisp.Tipi
            cbSonda.Items.Add(d.Nome)
        Next
        cbSonda.EndUpdate()

        cbPorta.BeginUpdate()
        cbPorta.Items.Clear()
        ' Lists the serial port names present on this computer, so a stored port that is no longer
        ' present cannot be selected later.
        For Each l In My.Computer.Ports.SerialPortNames
            cbPorta.Items.Add(l)
        Next
        cbPorta.EndUpdate()

        MyCBAll(0) = cbAll1
        MyCBAll(1) = cbAll2
        MyCBAll(2) = cbAll3
        MyCBAll(3) = cbAll4

        MyCBCrit(0) = cbCrit1
        MyCBCrit(1) = cbCrit2
        MyCBCrit(2) = cbCrit3
        MyCBCrit(3) = cbCrit4
        MyCBCrit(4) = cbCrit5

        MyNUDSp(0) = nudSp1
        MyNUDSp(1) = nudSp2
        MyNUDSp(2) = nudSp3
        MyNUDSp(3) = nudSp4

        MyNUDRit(0) = nudRit1
        MyNUDRit(1) = nudRit2
        MyNUDRit(2) = nudRit3
        MyNUDRit(3) = nudRit4
        MyNUDRit(4) = nudRit5

        MyCBAz(0, 0) = cbAz11
        MyCBAz(0, 1) = cbAz12
        MyCBAz(1, 0) = cbAz21
        MyCBAz(1, 1) = cbAz22
        MyCBAz(2, 0) = cbAz31
        MyCBAz(2, 1) = cbAz32
        MyCBAz(3, 0) = cbAz41
        MyCBAz(3, 1) = cbAz42
        MyCBAz(4, 0) = cbAz51
        MyCBAz(4, 1) = cbAz52

        MyCBUscita(0, 0) = cbUscita11
        MyCBUscita(0, 1) = cbUscita12
        MyCBUscita(1, 0) = cbUscita21
        MyCBUscita(1, 1) = cbUscita22
        MyCBUscita(2, 0) = cbUscita31
        MyCBUscita(2, 1) = cbUscita32
        MyCBUscita(3, 0) = cbUscita41
        MyCBUscita(3, 1) = cbUscita42
        MyCBUscita(4, 0) = cbUscita51
        MyCBUscita(4, 1) = cbUscita52

        ' Alarm types are added in the order No, H, L, HH, LL. ValidaCampi and ChangeAllarm cast
        ' the index to TIPO_ALLARME, so index 0 must be TALL_NO.
        For i = 0 To 3
            MyCBAll(i).Items.Clear()
            MyCBAll(i).Items.Add("No")
            MyCBAll(i).Items.Add("H")
            MyCBAll(i).Items.Add("L")
            MyCBAll(i).Items.Add("HH")
            MyCBAll(i).Items.Add("LL")

            MyCBCrit(i).Items.Clear()
            For Each c In ListaCriticita.Tipi.Values
                MyCBCrit(i).Items.Add(c.Nome)
            Next
            For j = 0 To 1
                MyCBAz(i, j).Items.Clear()
                ' The seven activities 0 to 6 sit at the same indexes, and the reset-total entry
                ' is appended at index 7, which is the case mapped to 14 on save.
                For k = 0 To 6
                    MyCBAz(i, j).Items.Add(VariabiliGlobali.StringaTipoAttività(CType(k, cIngresso.TIPO_ATTIVITA)))
                Next
                MyCBAz(i, j).Items.Add(VariabiliGlobali.StringaTipoAttività(cIngresso.TIPO_ATTIVITA.TATT_RESET_TOT))

                MyCBUscita(i, j).Items.Clear()
                ' Output lists use the same group filter as the source list, and each of the two
                ' combos per alarm gets its own copy of the items.
                For Each uscita In mListaUscite.Tipi.Values
                    If mListaGruppi.AbilitaGruppi Then
                        If mUtente.AppartieneForza(uscita.Gruppi) Then MyCBUscita(i, j).Items.Add(uscita.ID)
                    Else
                        MyCBUscita(i, j).Items.Add(uscita.ID)
                    End If
                Next
            Next
        Next

        MyCBCrit(4).Items.Clear()
        For Each c In ListaCriticita.Tipi.Values
            MyCBCrit(4).Items.Add(c.Nome)
        Next
        ' The row-4 action combos are filled with activities 0 to 6 only, without the reset-total
        ' entry.
        For k = 0 To 1
            MyCBAz(4, k).Items.Clear()
            For j = 0 To 6
                MyCBAz(4, k).Items.Add(VariabiliGlobali.StringaTipoAttività(CType(j, cIngresso.TIPO_ATTIVITA)))
            Next
            MyCBUscita(4, k).Items.Clear()
            For Each uscita In mListaUscite.Tipi.Values
                If mListaGruppi.AbilitaGruppi Then
                    If mUtente.AppartieneForza(uscita.Gruppi) Then MyCBUscita(4, k).Items.Add(uscita.ID)
                Else
                    MyCBUscita(4, k).Items.Add(uscita.ID)
                End If
            Next
        Next
        cbInManut.Enabled = mAbilitaManutenzione
        cbInCalibr.Enabled = mAbilitaManutenzione
        tbId.Select()

        ' A new input with an empty ID gets default values. A new input that already has an ID
        ' falls to the Else branch, is shown with its data, and has its ID cleared.
        If mNuovo And MyIngr.ID = "" Then
            Me.Text = mNuovoIngr
            tbId.Text = ""
            tbNome.Text = ""
            tbFormula.Text = ""
            If cbSorgente.Items.Count > 0 Then
                cbSorgente.SelectedIndex = 0
            End If
            cbTipoIngresso.SelectedIndex = 0
            cbAbilitato.Checked = True
            cbInManut.Checked = False
            cbInCalibr.Checked = False
            cbCom.SelectedIndex = 0
            ' Port 502 is the default for every case.
            nudPorta.Value = 502
            ' With the address locked, the node IP and the ethernet port come from MyIngr, because
            ' the user cannot edit those fields.
            If mBloccoIndirizzo Then
                tbNodoIp.Text = MyIngr.NodoIP
                Select Case MyIngr.TipoCom
                    Case cIngresso.TIPO_COM.TC_ETHERNET
                        nudPorta.Value = MyIngr.Porta
                    Case cIngresso.TIPO_COM.TC_ETHERNETSERIALE
                        nudPorta.Value = MyIngr.Porta
                    Case cIngresso.TIPO_COM.TC_SERIALE, cIngresso.TIPO_COM.TC_SERIALECELLULARE
                        nudPorta.Value = 502
                End Select
            Else
                nudPorta.Value = 502
                tbNodoIp.Text = "192.168.1.130"
            End If
            ' Assumes at least one device in ListaDisp. An empty list would make this assignment
            ' throw.
            cbSonda.SelectedIndex = 0
            ' Chooses the first available serial port for the serial types, and also for
            ' ethernet-serial. An empty port list leaves nothing selected.
            Select Case MyIngr.TipoCom
                Case cIngresso.TIPO_COM.TC_SERIALE, cIngresso.TIPO_COM.TC_ETHERNETSERIALE, cIngresso.TIPO_COM.TC_SERIALECELLULARE
                    If cbPorta.Items.Count > 0 Then
                        cbPorta.SelectedIndex = 0
                    End If
            End Select
            nudNodoSeriale.Value = 0
            cbVariabile.SelectedIndex = 0
            nudIndirizzo.Value = 0
            cbDataLogger.Checked = False
            nudDownload.Enabled = False
            nudDownload.Value = 30
            tbUM.Text = ""
            nudScalaA.Value = 0
            nudScalaB.Value = 0
            nudDecimali.Value = 0
            nudTCamp.Value = 30
            For i = 0 To 3
                MyCBAll(i).SelectedIndex = 0
                MyCBCrit(i).SelectedIndex = 0
                MyNUDSp(i).Value = 0
                MyNUDRit(i).Value = 0
                For j = 0 To 1
                    MyCBAz(i, j).SelectedIndex = 0
                Next
            Next
            MyNUDRit(4).Value = 0
            MyCBCrit(4).SelectedIndex = 0
            For i = 0 To 1
                MyCBAz(4, i).SelectedIndex = 0
            Next
            lImmagine.Text = IMM_MESS
            lProcedura.Text = FILE_MESS
            lVarie.Text = FILE_MESS
        Else
            ' Clearing the ID of a new input that was prefilled makes the user enter a fresh one,
            ' which ValidaCampi then requires.
            If mNuovo Then
                Me.Text = mNuovoIngr
                MyIngr.ID = ""
            Else
                Me.Text = mModIngr
            End If
            tbId.Text = MyIngr.ID
            tbNome.Text = MyIngr.NomeIngresso
            tbFormula.Text = MyIngr.Formula
            If cbSorgente.Items.Count > 0 Then
                cbSorgente.SelectedItem = MyIngr.Sorgente
            End If
            cbTipoIngresso.SelectedIndex = MyIngr.TipoIngresso
            cbAbilitato.Checked = MyIngr.Abilitato
            cbInManut.Checked = MyIngr.InManutenzione
            cbInCalibr.Checked = MyIngr.InCalibrazione

            ' Selects the device by its stored ID, then selects the variable whose address equals
            ' the stored address. If none matches, the variable combo keeps its current selection.
            If ListaDisp.Tipi.Contains(MyIngr.Dispositivo) Then
                d = ListaDisp.Tipi(MyIngr.Dispositivo)
                cbSonda.SelectedItem = d.Nome
                nudIndirizzo.Value = MyIngr.Indirizzo
                For Each v In d.Variabili
                    If v.Indirizzo = MyIngr.Indirizzo Then
                        cbVariabile.SelectedItem = v.Nome
                        Exit For
                    End If
                Next
            Else
                cbSonda.SelectedIndex = 0
                nudIndirizzo.Value = 0
            End If

            ' Relies on the same order match between TIPO_COM and the cbCom items as ValidaCampi.
            cbCom.SelectedIndex = MyIngr.TipoCom
            Select Case MyIngr.TipoCom
                Case cIngresso.TIPO_COM.TC_ETHERNET
                    nudPorta.Value = MyIngr.Porta
                Case cIngresso.TIPO_COM.TC_ETHERNETSERIALE
                    nudPorta.Value = MyIngr.Porta
                Case cIngresso.TIPO_COM.TC_SERIALE, cIngresso.TIPO_COM.TC_SERIALECELLULARE
                    ' Serial types store only the port number, so the matching port name has to be
                    ' found among the listed ports.
                    SelezionaPortaSeriale()
            End Select

            tbNodoIp.Text = MyIngr.NodoIP
            nudNodoSeriale.Value = MyIngr.NodoSeriale
            cbDataLogger.Checked = MyIngr.DataLogger
            nudDownload.Enabled = MyIngr.DataLogger
            nudDownload.Value = MyIngr.TempoDownload
            tbUM.Text = MyIngr.UnitaMisura
            nudScalaA.Value = MyIngr.ScalaA
            nudScalaB.Value = MyIngr.ScalaB
            nudDecimali.Value = MyIngr.Decimali
            nudTCamp.Value = MyIngr.TempoCampionamento
            For i = 0 To 3
                MyCBAll(i).SelectedIndex = MyIngr.Allarme(i)
                MyCBCrit(i).SelectedIndex = MyIngr.Criticita(i)
                MyNUDSp(i).Value = MyIngr.SetPoint(i)
                MyNUDRit(i).Value = MyIngr.Ritardo(i)
                ' Reverses the save mapping: a stored activity of 14 becomes index 14 - 7 = 7, the
                ' reset-total entry.
                If MyIngr.Attivita1(i) < 7 Then
                    MyCBAz(i, 0).SelectedIndex = MyIngr.Attivita1(i)
                Else
                    MyCBAz(i, 0).SelectedIndex = MyIngr.Attivita1(i) - 7
                End If
                ' Selecting an output by its stored ID only matches when that ID is in the
                ' group-filtered list.
                MyCBUscita(i, 0).SelectedItem = MyIngr.Uscita1(i)
                If MyIngr.Attivita2(i) < 7 Then
                    MyCBAz(i, 1).SelectedIndex = MyIngr.Attivita2(i)
                Else
                    MyCBAz(i, 1).SelectedIndex = MyIngr.Attivita2(i) - 7
                End If
                MyCBUscita(i, 1).SelectedItem = MyIngr.Uscita2(i)
            Next
            MyNUDRit(4).Value = MyIngr.Ritardo(4)
            MyCBCrit(4).SelectedIndex = MyIngr.Criticita(4)
            If MyIngr.Attivita1(4) < 7 Then
                MyCBAz(4, 0).SelectedIndex = MyIngr.Attivita1(4)
            Else
                MyCBAz(4, 0).SelectedIndex = MyIngr.Attivita1(4) - 7
            End If
            MyCBUscita(4, 0).SelectedItem = MyIngr.Uscita1(4)
            If MyIngr.Attivita2(4) < 7 Then
                MyCBAz(4, 1).SelectedIndex = MyIngr.Attivita2(4)
            Else
                MyCBAz(4, 1).SelectedIndex = MyIngr.Attivita2(4) - 7
            End If
            MyCBUscita(4, 1).SelectedItem = MyIngr.Uscita2(4)

            ' An empty path shows a placeholder message in the label instead of a blank.
            If MyIngr.Immagine = "" Then
                lImmagine.Text = IMM_MESS
            Else
                lImmagine.Text = MyIngr.Immagine
            End If
            If MyIngr.Procedura = "" Then
                lProcedura.Text = FILE_MESS
            Else
                lProcedura.Text = MyIngr.Procedura
            End If
            If MyIngr.Varie = "" Then
                lVarie.Text = FILE_MESS
            Else
                lVarie.Text = MyIngr.Varie
            End If
        End If
        ' Applied after both branches, so a locked address stays locked on new and edited inputs
        ' alike.
        If mBloccoIndirizzo Then
            tbNodoIp.Enabled = False
            nudPorta.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reselects the stored output for alarm i: j = 0 uses Uscita1 and any other j uses Uscita2.
    ''' Any exception is ignored, which leaves the combo as it was.
    ''' </summary>
    Private Sub AggiornaUscita(ByVal i As Integer, ByVal j As Integer)
        If j = 0 Then
            Try
                MyCBUscita(i, j).SelectedItem = MyIngr.Uscita1(i)
            Catch ex As Exception

            End Try
        Else
            Try
                MyCBUscita(i, j).SelectedItem = MyIngr.Uscita2(i)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Looks for the port whose suffix after three characters equals the stored number: Porta 3
    ''' matches "COM3". If no item matches, including when the list is empty, it shows a message and
    ''' the selection does not change.
    ''' </summary>
    Private Sub SelezionaPortaSeriale()
        Dim Sel As Boolean = False
        Dim l As String
        If cbPorta.Items.Count > 0 Then
            For Each l In cbPorta.Items
                If l.Length > 3 Then
                    If l.Substring(3, l.Length - 3) = MyIngr.Porta.ToString Then
                        cbPorta.SelectedItem = l
                        Sel = True
                        Exit For
                    End If
                End If
            Next
        End If
        If Not Sel Then MsgBox(mPortaSeriale & MyIngr.Porta.ToString & mNoDisp, MsgBoxStyle.Information, Me.Text)
    End Sub

    ''' <summary>
    ''' With alarm type TALL_NO, the row is disabled and both actions go back to index 0, so the
    ''' disabled actions are stored as activity 0. Any other type enables the row and lets
    ''' CambiaAzione handle each action.
    ''' </summary>
    Private Sub ChangeAllarm(ByVal All As Integer)
        If MyCBAll(All).SelectedIndex = cIngresso.TIPO_ALLARME.TALL_NO Then
            MyNUDSp(All).Enabled = False
            MyNUDRit(All).Enabled = False
            MyCBCrit(All).Enabled = False
            MyCBAz(All, 0).Enabled = False
            MyCBAz(All, 0).SelectedIndex = 0
            ' The output combos are disabled here, but this method never re-enables them directly.
            MyCBUscita(All, 0).Enabled = False
            MyCBAz(All, 1).Enabled = False
            MyCBAz(All, 1).SelectedIndex = 0
            MyCBUscita(All, 1).Enabled = False
        Else
            ' For digital inputs the setpoint is not enabled, so it keeps whatever Enabled state
            ' it already had. This depends on the cbTipoIngresso order matching TIPO_INGRESSO.
            If cbTipoIngresso.SelectedIndex <> cIngresso.TIPO_INGRESSO.TI_DIGITALE Then MyNUDSp(All).Enabled = True
            MyNUDRit(All).Enabled = True
            MyCBCrit(All).Enabled = True
            MyCBAz(All, 0).Enabled = True
            CambiaAzione(All, 0)
            MyCBAz(All, 1).Enabled = True
            CambiaAzione(All, 1)
        End If
    End Sub

    ''' <summary>
    ''' Each of the four alarm-type handlers forwards its row index to ChangeAllarm, so all rows
    ''' share the same rules.
    ''' </summary>
    Private Sub cbAll1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAll1.SelectedIndexChanged
        ChangeAllarm(0)
    End Sub

    Private Sub cbAll2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAll2.SelectedIndexChanged
        ChangeAllarm(1)
    End Sub

    Private Sub cbAll3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAll3.SelectedIndexChanged
        ChangeAllarm(2)
    End Sub

    Private Sub cbAll4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAll4.SelectedIndexChanged
        ChangeAllarm(3)
    End Sub

    ''' <summary>
    ''' Applies the chosen number of decimals to both scale fields and to the four setpoints, so
    ''' they show and accept values with the same precision. Row 4 has no setpoint.
    ''' </summary>
    Private Sub nudDecimali_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDecimali.ValueChanged
        Dim d As Integer
        Dim i As Integer

        d = CInt(nudDecimali.Value)
        nudScalaA.DecimalPlaces = d
        nudScalaB.DecimalPlaces = d
        For i = 0 To 3
            MyNUDSp(i).DecimalPlaces = d
        Next

    End Sub
End Class
