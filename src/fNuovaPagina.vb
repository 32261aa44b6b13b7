' Dialog that edits one trend page (cPaginaTrend): up to three plotted channels with colours, four
' alarm rows (channel, alarm number, colour, checkbox), value limits, refresh interval and zoom.
' The caller sets CustomObj, ListaIngressi, Utente and AbilitaGruppi, may call UpdateLanguage,
' then calls MyShowDialog; the Load handler reads all of these, so they must be set before it
' runs. Load fills the combos from the channel list and copies the page into the controls. OK runs
' ValidaCampi, which writes the controls back into that same cPaginaTrend object, so the caller
' reads the result through CustomObj.
Imports ClassiBase
Imports WindowsControlLibrary1


Public Class fNuovaPagina
    Implements IMyDlgForm(Of cPaginaTrend)

    ''' <summary>
    ''' Declared with four slots, but Load fills and every loop uses only indices 0 to 2.
    ''' </summary>
    Dim MyCBIng(3) As ComboBox
    ''' <summary>
    ''' Colour slots are shared by two groups: indices 0-2 belong to the three channel rows and 3-6
    ''' to the four alarm rows (alarm f uses slot f + 3). The same layout holds for MybCol, MylCol
    ''' and MyPersCol. Each label's BackColor is the colour that is saved.
    ''' </summary>
    Dim MyCBCol(6) As ComboBox
    Dim MybCol(6) As Button
    Dim MylCol(6) As Label
    ''' <summary>
    ''' ARGB value shown when a slot's combo is on "Personalizzato" (index 7). Load starts every
    ''' slot at Pink; it is replaced whenever a colour that is not one of the seven named ones
    ''' reaches the label.
    ''' </summary>
    Dim MyPersCol(6) As Integer

    Dim ListaCan As New cConfCanali
    Dim mPag As New cPaginaTrend
    Dim mUtente As New GestioneUtenti.cUtente
    ''' <summary>
    ''' When True, the channel lists are filtered through mUtente.AppartieneForza on each channel's
    ''' Gruppi.
    ''' </summary>
    Dim mAbilitaGruppi As Boolean
    Dim MyCBTr(3) As ComboBox
    Dim MyCBAll(3) As ComboBox
    Dim MylAll(3) As Label
    Dim MychAll(3) As CheckBox

    ''' <summary>
    ''' Set by MyShowDialog before ShowDialog, because Load reads it to choose between the defaults,
    ''' copy and edit paths.
    ''' </summary>
    Dim mNuovo As Boolean = True


    ''' <summary>
    ''' Defaults for the UI texts. UpdateLanguage may overwrite them, and Load copies the colour and
    ''' "Nessuno"/"NO" strings into combo items, so a language change only shows if it happens
    ''' before the dialog loads.
    ''' </summary>
    Dim mNuovaPagina As String = "Nuova Pagina"
    Dim mModificaPagina As String = "Modifica Pagina"
    Dim mNomeNullo As String = "Il campo Nome Pagina non può essere nullo"
    Dim mRosso As String = "Rosso"
    Dim mVerde As String = "Verde"
    Dim mGiallo As String = "Giallo"
    Dim mCeleste As String = "Celeste"
    Dim mArancione As String = "Arancione"
    Dim mViola As String = "Viola"
    Dim mMarrone As String = "Marrone"
    Dim mPers As String = "Personalizzato"
    Dim mNessuno As String = "Nessuno"
    Dim mNo As String = "NO"
    Dim mErr As String = "Errore: "
    Dim mMsgBoxCap As String = "Attenzione"

    Property ListaIngressi() As cConfCanali
        Get
            Return ListaCan
        End Get
        Set(ByVal value As cConfCanali)
            ListaCan = value
        End Set
    End Property
    Property Utente() As GestioneUtenti.cUtente
        Get
            Return mUtente
        End Get
        Set(ByVal value As GestioneUtenti.cUtente)
            mUtente = value
        End Set
    End Property
    Property AbilitaGruppi() As Boolean
        Get
            Return mAbilitaGruppi
        End Get
        Set(ByVal value As Boolean)
            mAbilitaGruppi = value
        End Set
    End Property

    ''' <summary>
    ''' The dialog stays open when validation fails, so the user can fix the name.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If ValidaCampi() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Function MyShowDialog(ByVal iNuovo As Boolean) As System.Windows.Forms.DialogResult Implements IMyDlgForm(Of cPaginaTrend).MyShowDialog

        mNuovo = iNuovo
        MyShowDialog = ShowDialog()
    End Function

    ''' <summary>
    ''' Runs inside ShowDialog. It wires the designer controls into the index arrays first, because
    ''' every helper below addresses controls only through those arrays.
    ''' </summary>
    Private Sub fNuovaPagina_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim f As Integer
        Dim myCanale As cIngresso
        Dim myCanF As cIngresso
        Dim i2 As Integer
        Dim myTr As cIngresso
        Dim myTrF As cIngresso

        MyCBIng(0) = cbIng1
        MyCBIng(1) = cbIng2
        MyCBIng(2) = cbIng3

        MyCBCol(0) = cbColore1
        MyCBCol(1) = cbColore2
        MyCBCol(2) = cbColore3
        MyCBCol(3) = cbColore4
        MyCBCol(4) = cbColore5
        MyCBCol(5) = cbColore6
        MyCBCol(6) = cbColore7

        MybCol(0) = bPersColore1
        MybCol(1) = bPersColore2
        MybCol(2) = bPersColore3
        MybCol(3) = bPersColore4
        MybCol(4) = bPersColore5
        MybCol(5) = bPersColore6
        MybCol(6) = bPersColore7

        MylCol(0) = lCol1
        MylCol(1) = lCol2
        MylCol(2) = lCol3
        MylCol(3) = lCol4
        MylCol(4) = lCol5
        MylCol(5) = lCol6
        MylCol(6) = lCol7

        MyCBTr(0) = cbAllTrend1
        MyCBTr(1) = cbAllTrend2
        MyCBTr(2) = cbAllTrend3
        MyCBTr(3) = cbAllTrend4

        MyCBAll(0) = cbAll1
        MyCBAll(1) = cbAll2
        MyCBAll(2) = cbAll3
        MyCBAll(3) = cbAll4

        MylAll(0) = lAll1
        MylAll(1) = lAll2
        MylAll(2) = lAll3
        MylAll(3) = lAll4

        MychAll(0) = chAll1
        MychAll(1) = chAll2
        MychAll(2) = chAll3
        MychAll(3) = chAll4

        ' The combo items follow the Select Case order in AggiornaSelezioneColore and
        ' AggiornaColoreSelezione, so the lists and those two methods must change together.
        For i = 0 To 6
            MyPersCol(i) = Drawing.Color.Pink.ToArgb

            MyCBCol(i).BeginUpdate()
            MyCBCol(i).Items.Clear()
            MyCBCol(i).Items.Add(mRosso)
            MyCBCol(i).Items.Add(mVerde)
            MyCBCol(i).Items.Add(mGiallo)
            MyCBCol(i).Items.Add(mCeleste)
            MyCBCol(i).Items.Add(mArancione)
            MyCBCol(i).Items.Add(mViola)
            MyCBCol(i).Items.Add(mMarrone)
            MyCBCol(i).Items.Add(mPers)
            ' The default colour for slot i is item i (slot 0 Rosso, slot 6 Marrone). Setting the
            ' index fires SelectedIndexChanged, and AggiornaColoreSelezione paints the label.
            MyCBCol(i).SelectedIndex = i
            MyCBCol(i).EndUpdate()
        Next


        ' Item 0 is always the "none" text, so SelectedIndex 0 means no channel and the channel
        ' IDs start at index 1.
        For i = 0 To 2
            MyCBIng(i).BeginUpdate()
            MyCBIng(i).Items.Clear()
            MyCBIng(i).Items.Add(mNessuno)

            If Not mAbilitaGruppi Then
                For Each myCanale In ListaCan.Tipi.Values
                    MyCBIng(i).Items.Add(myCanale.ID)
                Next
            Else
                For Each myCanF In ListaCan.Tipi.Values
                    ' With the filter on, channels the user fails AppartieneForza for are left out
                    ' of the combo. The edit path below handles pages that already reference such
                    ' a channel.
                    If mUtente.AppartieneForza(myCanF.Gruppi) Then
                        MyCBIng(i).Items.Add(myCanF.ID)
                    End If
                Next
            End If
            MyCBIng(i).SelectedIndex = 0
            MyCBIng(i).EndUpdate()
        Next

        For i2 = 0 To 3
            MyCBTr(i2).BeginUpdate()
            MyCBTr(i2).Items.Clear()
            MyCBTr(i2).Items.Add(mNessuno)

            If Not mAbilitaGruppi Then
                For Each myTr In ListaCan.Tipi.Values
                    MyCBTr(i2).Items.Add(myTr.ID)
                Next
            Else
                For Each myTrF In ListaCan.Tipi.Values
                    If mUtente.AppartieneForza(myTrF.Gruppi) Then
                        MyCBTr(i2).Items.Add(myTrF.ID)
                    End If
                Next
            End If
            MyCBTr(i2).SelectedIndex = 0
            MyCBTr(i2).EndUpdate()

            ' The alarm number combo has index 0 = none, and indices 1 to 4 are alarm numbers 1 to
            ' 4. AggiornaLabelAll subtracts 1 to get the channel's alarm index.
            MyCBAll(i2).BeginUpdate()
            MyCBAll(i2).Items.Clear()
            MyCBAll(i2).Items.Add(mNo)
            MyCBAll(i2).Items.Add("1")
            MyCBAll(i2).Items.Add("2")
            MyCBAll(i2).Items.Add("3")
            MyCBAll(i2).Items.Add("4")
            MyCBAll(i2).SelectedIndex = 0
            MyCBAll(i2).EndUpdate()

        Next

        ' The stored Zoom is the index here plus one, with 0 meaning automatic. For example, Zoom
        ' 3 selects entry 2.
        cbZoom.Items.Clear()
        For f = 0 To 15
            cbZoom.Items.Add(cGraphClass.mRappSecPix(f))
        Next

        tbDescr.Select()
        ' Defaults only for a new page whose object has no description yet. A new page whose
        ' object already has a description takes the Else path as a copy.
        If mNuovo And (mPag.Descrizione = "") Then
            Me.Text = mNuovaPagina
            tbDescr.Text = ""
            nudLimiteAlto.Value = 100
            nudLimiteBasso.Value = 0
            cbZoomAuto.Checked = True
            cbAggAuto.Checked = True
            cbZoom.SelectedIndex = 0
            nudAggiornamento.Value = 30

        Else
            If mNuovo Then
                Me.Text = mNuovaPagina
                ' For a copy, the description is cleared on the passed-in object itself, so the
                ' user must enter a new name. All other settings are copied.
                mPag.Descrizione = ""
            Else
                Me.Text = mModificaPagina
            End If

            tbDescr.Text = mPag.Descrizione
            nudLimiteAlto.Value = mPag.LimiteAlto
            nudLimiteBasso.Value = mPag.LimiteBasso

            For f = 0 To 2
                MylCol(f).BackColor = Drawing.Color.FromArgb(mPag.Colore(f))
                ' Moves the colour combo to the matching named entry, or to "Personalizzato"
                ' holding that colour.
                AggiornaSelezioneColore(f)
                ' FindStringExact matches the whole stored ID, ignoring case.
                Dim indice As Integer = (MyCBIng(f).FindStringExact(mPag.IDIngresso(f)))
                If indice > -1 Then
                    MyCBIng(f).SelectedIndex = indice
                Else
                    ' The ID exists in the channel list but not in the combo, so it was hidden by
                    ' the group filter. It is added and the row is locked, so the user cannot
                    ' change it and saving writes the same ID back.
                    If ListaCan.Tipi.Contains(mPag.IDIngresso(f)) Then
                        MyCBIng(f).Items.Add(mPag.IDIngresso(f))
                        MyCBIng(f).SelectedIndex = MyCBIng(f).Items.Count - 1
                        MyCBIng(f).Enabled = False
                        MyCBCol(f).Enabled = False
                        MybCol(f).Enabled = False
                    Else
                        ' An ID absent from the channel list falls back to "none", so saving
                        ' replaces it.
                        MyCBIng(f).SelectedIndex = 0
                    End If

                End If
            Next

            For f = 0 To 3
                MylCol(f + 3).BackColor = Drawing.Color.FromArgb(mPag.AllarmeColore(f))
                AggiornaSelezioneColore(f + 3)



                ' Set before the trend combo on purpose. SelezionaTrendAll fires here but only
                ' updates the label once the trend combo is also set below. An AllarmeIndex
                ' outside 0-4 would make this assignment throw.
                MyCBAll(f).SelectedIndex = mPag.AllarmeIndex(f)
                ' Uses the page's default indexed property for row f. ValidaCampi writes it back
                ' the same way.
                MychAll(f).Checked = mPag(f)


                Dim indiceTr As Integer = (MyCBTr(f).FindStringExact(mPag.AllarmeIng(f)))

                If indiceTr > -1 Then
                    MyCBTr(f).SelectedIndex = indiceTr
                Else
                    If ListaCan.Tipi.Contains(mPag.AllarmeIng(f)) Then
                        MyCBTr(f).Items.Add(mPag.AllarmeIng(f))
                        MyCBTr(f).SelectedIndex = MyCBTr(f).Items.Count - 1
                        MyCBTr(f).Enabled = False
                        MyCBCol(f + 3).Enabled = False
                        MybCol(f + 3).Enabled = False
                        ' The whole alarm row is locked, as for hidden channels above, so the
                        ' stored alarm settings survive unchanged.
                        MyCBAll(f).Enabled = False
                        MychAll(f).Enabled = False
                    Else
                        MyCBTr(f).SelectedIndex = 0
                    End If
                End If
            Next
            ' 0 means automatic refresh. The numeric box still shows 30 so unticking the box
            ' starts from a value.
            If mPag.Aggiornamento = 0 Then
                cbAggAuto.Checked = True
                nudAggiornamento.Value = 30
            Else
                cbAggAuto.Checked = False
                nudAggiornamento.Value = mPag.Aggiornamento
            End If
            If mPag.Zoom = 0 Then
                cbZoomAuto.Checked = True
                cbZoom.SelectedIndex = 0
            Else
                cbZoomAuto.Checked = False
                cbZoom.SelectedIndex = mPag.Zoom - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False and leaves mPag untouched only when the trimmed name is empty. Otherwise it
    ''' overwrites every field of mPag from the controls and returns True.
    ''' </summary>
    Private Function ValidaCampi() As Boolean
        Dim i As Integer

        ValidaCampi = True

        If tbDescr.Text.Trim() = "" Then
            MsgBox(mNomeNullo, MsgBoxStyle.Information, Me.Text)
            ValidaCampi = False
        Else
            With mPag
                .Descrizione = Trim(tbDescr.Text)

                .LimiteBasso = nudLimiteBasso.Value
                .LimiteAlto = nudLimiteAlto.Value
                For i = 0 To 2

                    ' Stores the combo item text, so "no channel" is saved as the current
                    ' "Nessuno" string. On reload FindStringExact finds it at index 0 only if that
                    ' text has not changed. SelectedIndex is never -1 here because Load always
                    ' selects an item.
                    .IDIngresso(i) = MyCBIng(i).Items(MyCBIng(i).SelectedIndex).ToString
                    .Colore(i) = MylCol(i).BackColor().ToArgb()
                Next
                For i = 0 To 3
                    .AllarmeIng(i) = MyCBTr(i).Items(MyCBTr(i).SelectedIndex).ToString
                    .AllarmeIndex(i) = MyCBAll(i).SelectedIndex
                    .AllarmeColore(i) = MylCol(i + 3).BackColor.ToArgb()
                    ' Writes the checkbox into the page's default indexed property, mirroring
                    ' Load.
                    mPag(i) = MychAll(i).Checked
                Next
                If cbAggAuto.Checked Then
                    .Aggiornamento = 0
                Else
                    ' CInt rounds the Decimal value of the numeric box. The stored value 0 is
                    ' reserved for the automatic mode.
                    .Aggiornamento = CInt(nudAggiornamento.Value)
                End If
                If cbZoomAuto.Checked Then
                    .Zoom = 0
                Else
                    .Zoom = cbZoom.SelectedIndex + 1
                End If
            End With
        End If
    End Function

    ''' <summary>
    ''' The dialog edits this object in place. OK and the copy path in Load both modify the instance
    ''' the caller passed in.
    ''' </summary>
    Public Property CustomObj() As cPaginaTrend Implements IMyDlgForm(Of cPaginaTrend).CustomObj
        Get
            Return mPag
        End Get
        Set(ByVal value As cPaginaTrend)
            mPag = value

        End Set
    End Property

    ''' <summary>
    ''' Seeds the colour dialog with the label's current colour. Cancel leaves both the label and
    ''' the combo as they were.
    ''' </summary>
    Private Sub ScegliColore(ByVal num As Integer)
        ColorDialog1.Color = MylCol(num).BackColor

        ColorDialog1.SolidColorOnly = True

        If (ColorDialog1.ShowDialog() = DialogResult.OK) Then
            MylCol(num).BackColor = ColorDialog1.Color
            ' If the picked colour equals a named one, for example pure red (255, 0, 0), whose
            ' ToArgb equals Color.Red.ToArgb, the combo moves to that name (index 0) rather than
            ' "Personalizzato".
            AggiornaSelezioneColore(num)

        End If
    End Sub
    ''' <summary>
    ''' Maps the label colour to a combo index by exact ARGB comparison. Changing the index fires
    ''' SelectedIndexChanged and calls AggiornaColoreSelezione, which repaints the label with the
    ''' same colour.
    ''' </summary>
    Private Sub AggiornaSelezioneColore(ByVal index As Integer)
        Select Case MylCol(index).BackColor.ToArgb
            Case Drawing.Color.Red.ToArgb
                MyCBCol(index).SelectedIndex = 0
            Case Drawing.Color.Lime.ToArgb
                MyCBCol(index).SelectedIndex = 1
            Case Drawing.Color.Yellow.ToArgb
                MyCBCol(index).SelectedIndex = 2
            Case Drawing.Color.Cyan.ToArgb
                MyCBCol(index).SelectedIndex = 3
            Case Drawing.Color.Orange.ToArgb
                MyCBCol(index).SelectedIndex = 4
            Case Drawing.Color.Violet.ToArgb
                MyCBCol(index).SelectedIndex = 5
            Case Drawing.Color.Brown.ToArgb
                MyCBCol(index).SelectedIndex = 6
            Case Else
                ' MyPersCol must be updated before SelectedIndex, because the event fired by that
                ' assignment reads it to repaint the label.
                MyPersCol(index) = MylCol(index).BackColor.ToArgb()
                MyCBCol(index).SelectedIndex = 7
        End Select
    End Sub

    ''' <summary>
    ''' The reverse of AggiornaSelezioneColore: the chosen combo entry sets the label colour. An
    ''' index of -1, as while Items.Clear runs in Load, matches no case and leaves the label
    ''' unchanged.
    ''' </summary>
    Private Sub AggiornaColoreSelezione(ByVal index As Integer)
        Select Case MyCBCol(index).SelectedIndex
            Case 0
                MylCol(index).BackColor = Drawing.Color.Red
            Case 1
                MylCol(index).BackColor = Drawing.Color.Lime
            Case 2
                MylCol(index).BackColor = Drawing.Color.Yellow
            Case 3
                MylCol(index).BackColor = Drawing.Color.Cyan
            Case 4
                MylCol(index).BackColor = Drawing.Color.Orange
            Case 5
                MylCol(index).BackColor = Drawing.Color.Violet
            Case 6
                MylCol(index).BackColor = Drawing.Color.Brown
            Case 7
                ' Picking "Personalizzato" before any custom colour exists shows the Pink default
                ' from Load.
                MylCol(index).BackColor = Drawing.Color.FromArgb(MyPersCol(index))
        End Select
    End Sub

    Private Sub cbColore1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbColore1.SelectedIndexChanged
        AggiornaColoreSelezione(0)
    End Sub

    Private Sub cbColore2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbColore2.SelectedIndexChanged
        AggiornaColoreSelezione(1)
    End Sub

    Private Sub cbColore3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbColore3.SelectedIndexChanged
        AggiornaColoreSelezione(2)
    End Sub

    Private Sub bPersColore1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPersColore1.Click
        ScegliColore(0)
    End Sub

    Private Sub bPersColore2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPersColore2.Click
        ScegliColore(1)
    End Sub

    Private Sub bPersColore3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPersColore3.Click
        ScegliColore(2)
    End Sub


    Private Sub cbColore4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbColore4.SelectedIndexChanged
        AggiornaColoreSelezione(3)
    End Sub

    Private Sub cbColore5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbColore5.SelectedIndexChanged
        AggiornaColoreSelezione(4)
    End Sub

    Private Sub cbColore6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbColore6.SelectedIndexChanged
        AggiornaColoreSelezione(5)
    End Sub

    Private Sub cbColore7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbColore7.SelectedIndexChanged
        AggiornaColoreSelezione(6)
    End Sub

    Private Sub bPersColore4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPersColore4.Click
        ScegliColore(3)
    End Sub

    Private Sub bPersColore5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPersColore5.Click
        ScegliColore(4)
    End Sub

    Private Sub bPersColore6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPersColore6.Click
        ScegliColore(5)
    End Sub

    Private Sub bPersColore7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPersColore7.Click
        ScegliColore(6)
    End Sub

    Private Sub cbAllTrend1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAllTrend1.SelectedIndexChanged
        SelezionaTrendAll(0)
    End Sub

    Private Sub cbAllTrend2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAllTrend2.SelectedIndexChanged
        SelezionaTrendAll(1)
    End Sub

    Private Sub cbAllTrend3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAllTrend3.SelectedIndexChanged
        SelezionaTrendAll(2)
    End Sub

    Private Sub cbAllTrend4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAllTrend4.SelectedIndexChanged
        SelezionaTrendAll(3)
    End Sub

    ''' <summary>
    ''' The label is refreshed only when both a channel and an alarm number are chosen. Choosing
    ''' "none" in either combo leaves the previous label text in place.
    ''' </summary>
    Private Sub SelezionaTrendAll(ByVal index As Integer)
        If MyCBTr(index).SelectedIndex > 0 AndAlso MyCBAll(index).SelectedIndex > 0 Then
            AggiornaLabelAll(index)
        End If
    End Sub
    Private Sub AggiornaLabelAll(ByVal index As Integer)
        Dim myAll As cIngresso.TIPO_ALLARME

        Dim myTr As cIngresso
        Dim myNumAll As Integer

        Try
            ' Looks up the channel by the trend combo's item text, which is a channel ID because
            ' index 0 was excluded by the caller.
            myTr = ListaCan.Tipi(MyCBTr(index).Items(MyCBTr(index).SelectedIndex).ToString)

            ' Alarm combo entry "1" (index 1) becomes alarm index 0 on the channel. Entry "4"
            ' becomes 3.
            myNumAll = MyCBAll(index).SelectedIndex - 1

            myAll = myTr(myNumAll)
            ' For TALL_C the label is left as it was. TALL_NO shows the "NO" text. Any other type
            ' shows its StringaTipoAllarme text followed by that alarm's set point.
            If myAll <> cIngresso.TIPO_ALLARME.TALL_C Then
                If myAll = cIngresso.TIPO_ALLARME.TALL_NO Then
                    MylAll(index).Text = mNo
                Else
                    MylAll(index).Text = StringaTipoAllarme(myAll) & " " & myTr.SetPoint(myNumAll)
                End If

            End If

        Catch ex As Exception
            ' Any exception from the lookup or formatting is reported in a message box, and the
            ' label keeps its previous text.
            MsgBox(mErr & ex.Message, MsgBoxStyle.Exclamation, mMsgBoxCap)
        End Try
    End Sub

    Private Sub cbAll1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAll1.SelectedIndexChanged
        SelezionaTrendAll(0)
    End Sub

    Private Sub cbAll2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAll2.SelectedIndexChanged
        SelezionaTrendAll(1)
    End Sub


    Private Sub cbAll3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAll3.SelectedIndexChanged
        SelezionaTrendAll(2)
    End Sub

    Private Sub cbAll4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAll4.SelectedIndexChanged
        SelezionaTrendAll(3)
    End Sub

    Private Sub cbAggAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAggAuto.CheckedChanged
        ' Automatic refresh disables manual entry. Load's Checked assignments fire this too, so
        ' the enabled states follow the loaded values.
        nudAggiornamento.Enabled = Not cbAggAuto.Checked
    End Sub

    Private Sub cbZoomAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbZoomAuto.CheckedChanged
        cbZoom.Enabled = Not cbZoomAuto.Checked
    End Sub

    ''' <summary>
    ''' Each CercaVoce call passes the current text as the fallback, so entries missing from the
    ''' language data keep their existing wording.
    ''' </summary>
    Public Sub UpdateLanguage(ByVal Lang As cLanguage) Implements IMyDlgForm(Of cPaginaTrend).UpdateLanguage

        ' Form-specific texts come from section "fNuovaPagina". The shared button caption and
        ' message strings come from "Generali" below. Each section is applied only if SetSection
        ' finds it.
        If Lang.SetSection("fNuovaPagina") Then

            lAlto.Text = Lang.CercaVoce("lAlto", lAlto.Text)

            lBasso.Text = Lang.CercaVoce("lBasso", lBasso.Text)

            lNomePagina.Text = Lang.CercaVoce("lNomePagina", lNomePagina.Text)

            Label4.Text = Lang.CercaVoce("label4", Label4.Text)
            Label5.Text = Lang.CercaVoce("label5", Label5.Text)

            Label11.Text = Lang.CercaVoce("label11", Label11.Text)
            Label12.Text = Lang.CercaVoce("label12", Label12.Text)
            Label13.Text = Lang.CercaVoce("label13", Label13.Text)
            Label14.Text = Lang.CercaVoce("label14", Label14.Text)
            Label15.Text = Lang.CercaVoce("label15", Label15.Text)
            Label20.Text = Lang.CercaVoce("label20", Label20.Text)

            Label21.Text = Lang.CercaVoce("label21", Label21.Text)
            Label22.Text = Lang.CercaVoce("label22", Label22.Text)

            cbAggAuto.Text = Lang.CercaVoce("cbAggAuto", cbAggAuto.Text)
            cbZoomAuto.Text = Lang.CercaVoce("cbZoomAuto", cbZoomAuto.Text)

            mNuovaPagina = Lang.CercaVoce("NuovaPagina", mNuovaPagina)
            mModificaPagina = Lang.CercaVoce("ModificaPagina", mModificaPagina)
            mNomeNullo = Lang.CercaVoce("NomeNullo", mNomeNullo)
            mRosso = Lang.CercaVoce("Rosso", mRosso)
            mVerde = Lang.CercaVoce("Verde", mVerde)
            mGiallo = Lang.CercaVoce("Giallo", mGiallo)
            mCeleste = Lang.CercaVoce("Celeste", mCeleste)
            mArancione = Lang.CercaVoce("Arancione", mArancione)
            mViola = Lang.CercaVoce("Viola", mViola)
            mMarrone = Lang.CercaVoce("Marrone", mMarrone)
            mPers = Lang.CercaVoce("Pers", mPers)
        End If

        ' mNessuno also decides which text is stored for "no channel" by ValidaCampi, so changing
        ' languages changes what saved pages contain.
        If Lang.SetSection("Generali") Then
            Cancel_Button.Text = Lang.CercaVoce("bCancel", Cancel_Button.Text)

            mNessuno = Lang.CercaVoce("Nessuno", mNessuno)
            mNo = Lang.CercaVoce("No", mNo)
            mErr = Lang.CercaVoce("Errore", mErr)
            mMsgBoxCap = Lang.CercaVoce("MsgBoxCap", mMsgBoxCap)
        End If
    End Sub
End Class
