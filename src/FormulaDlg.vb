' Provides a dialog for composing a formula as text in tbFormula. Buttons insert digits,
' operators, parentheses, the culture's decimal separator, a chosen input ID or a chosen function
' name at the caret, and Back and Canc delete text. On load, the input list is filled from
' ListaIngressi and filtered by the user's groups when ListaGruppi enables groups, and the
' function list gets a fixed set of names. Load reads both ListaIngressi and ListaGruppi, so
' callers must set them before showing the form. OK and Cancel only set DialogResult and close,
' and UpdateLanguage relabels controls.
Imports ClassiBase

Public Class FormulaDlg
    Implements ILanguage

    Dim mListaGruppi As GestioneUtenti.cListaGruppi
    Dim mListaIngressi As cConfCanali
    ''' <summary>
    ''' Starts as a new instance, so Load can call AppartieneForza even when the Utente property is
    ''' never assigned.
    ''' </summary>
    Dim mUtente As New GestioneUtenti.cUtente

    Public Property ListaGruppi() As GestioneUtenti.cListaGruppi
        Get
            Return mListaGruppi
        End Get
        Set(ByVal value As GestioneUtenti.cListaGruppi)
            mListaGruppi = value
        End Set
    End Property
    Public Property ListaIngressi() As cConfCanali
        Get
            Return mListaIngressi
        End Get
        Set(ByVal value As cConfCanali)
            mListaIngressi = value
        End Set
    End Property
    Public Property Utente() As GestioneUtenti.cUtente
        Get
            Return mUtente
        End Get
        Set(ByVal value As GestioneUtenti.cUtente)
            mUtente = value
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        InsertChar("0")
    End Sub
    ''' <summary>
    ''' Inserts at SelectionStart without replacing any selected text. Assigning Text resets the
    ''' caret, so it is put back just past the inserted string. For example, with "12+3" and the
    ''' caret at 2, inserting "*" gives "12*+3" with the caret at 3. A multi-character string such
    ''' as "log10" moves the caret by 5. Focus returns to the text box so typing can continue.
    ''' </summary>
    Private Sub InsertChar(ByVal iCh As String)
        Dim PosCursore As Int32 = tbFormula.SelectionStart
        tbFormula.Text = tbFormula.Text.Insert(PosCursore, iCh)
        tbFormula.Focus()
        tbFormula.SelectionLength = 0
        tbFormula.SelectionStart = PosCursore + iCh.Length
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        InsertChar("1")
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        InsertChar("2")
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        InsertChar("3")
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        InsertChar("4")
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        InsertChar("5")
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        InsertChar("6")
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        InsertChar("7")
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        InsertChar("8")
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        InsertChar("9")
    End Sub
    Private Sub ButtonVirg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVirg.Click
        ' Uses the current culture's separator, which matches the label that UpdateLanguage puts
        ' on this button.
        InsertChar(System.Windows.Forms.Application.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Sub
    Private Sub ButtonPiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPiu.Click
        InsertChar("+")
    End Sub
    Private Sub ButtonMeno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMeno.Click
        InsertChar("-")
    End Sub
    Private Sub ButtonPer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPer.Click
        InsertChar("*")
    End Sub
    Private Sub ButtonDiv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDiv.Click
        InsertChar("/")
    End Sub
    Private Sub ButtonBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBack.Click
        Dim PosCursore As Int32 = tbFormula.SelectionStart
        ' Removes the character before the caret, so with "12+3" and the caret at 4 the result is
        ' "12+" with the caret at 3. At position 0 nothing is removed. A selection is ignored.
        If PosCursore > 0 Then
            tbFormula.Text = tbFormula.Text.Remove(PosCursore - 1, 1)
            tbFormula.SelectionStart = PosCursore - 1
        End If
        tbFormula.Focus()
        tbFormula.SelectionLength = 0
    End Sub
    Private Sub ButtonCanc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCanc.Click
        ' After clearing, the caret is at 0, so later inserts start from the beginning.
        tbFormula.Text = ""
        tbFormula.Focus()
    End Sub
    Private Sub ButtonApPar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApPar.Click
        InsertChar("(")
    End Sub
    Private Sub ButtonChPar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonChPar.Click
        InsertChar(")")
    End Sub

    Private Sub FormulaDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ing As cIngresso
        cbIngressi.BeginUpdate()
        cbIngressi.Items.Clear()
        For Each ing In mListaIngressi.Tipi.Values
            ' With groups enabled, only inputs whose Gruppi pass AppartieneForza for the current
            ' user are listed. Otherwise every input is listed. Items are the IDs, and that is the
            ' text ButtonInsIngr inserts.
            If ListaGruppi.AbilitaGruppi Then
                If mUtente.AppartieneForza(ing.Gruppi) Then
                    cbIngressi.Items.Add(ing.ID)
                End If
            Else
                cbIngressi.Items.Add(ing.ID)
            End If
        Next
        cbIngressi.EndUpdate()
        ' Selects the first item only when there is one, because setting index 0 on an empty list
        ' would throw.
        If cbIngressi.Items.Count > 0 Then
            cbIngressi.SelectedIndex = 0
        End If
        cbOperatori.BeginUpdate()
        cbOperatori.Items.Clear()
        cbOperatori.Items.Add("mod")
        cbOperatori.Items.Add("^")
        cbOperatori.Items.Add("exp")
        cbOperatori.Items.Add("log")
        cbOperatori.Items.Add("log10")
        cbOperatori.Items.Add("abs")
        cbOperatori.Items.Add("sqr")
        cbOperatori.Items.Add("sqrt")
        cbOperatori.Items.Add("sin")
        cbOperatori.Items.Add("cos")
        cbOperatori.Items.Add("tan")
        cbOperatori.Items.Add("asin")
        cbOperatori.Items.Add("acos")
        cbOperatori.Items.Add("atan")
        cbOperatori.Items.Add("min")
        cbOperatori.Items.Add("max")
        cbOperatori.EndUpdate()
        ' The list always holds the 16 names added above, so index 0 always exists here.
        cbOperatori.SelectedIndex = 0

        ' Places the caret at the start of any existing formula, with nothing selected.
        tbFormula.Focus()
        tbFormula.Select()
        tbFormula.SelectionLength = 0
        tbFormula.SelectionStart = 0
    End Sub
    Private Sub ButtonInsIngr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInsIngr.Click
        ' Inserts whatever the combo box shows. If no inputs were listed, this may be an empty
        ' string, and then the text is unchanged.
        InsertChar(cbIngressi.Text)
    End Sub
    Private Sub ButtonInsOp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInsOp.Click
        InsertChar(cbOperatori.Text)
    End Sub

    Public Sub UpdateLanguage(ByVal Lang As cLanguage) Implements ILanguage.UpdateLanguage
        ' Set outside any section check, so the separator label updates even when no language
        ' entries are found.
        ButtonVirg.Text = Application.CurrentCulture.NumberFormat.NumberDecimalSeparator

        ' Each section is applied only if SetSection finds it. CercaVoce receives the current text
        ' as the fallback, so missing entries keep their existing labels.
        If (Lang.SetSection("FormulaDlg")) Then
            Text = Lang.CercaVoce("Title", Text)
            ButtonInsOp.Text = Lang.CercaVoce("ButtonInsOp", ButtonInsOp.Text)
            ButtonInsIngr.Text = Lang.CercaVoce("ButtonInsIngr", ButtonInsIngr.Text)

        End If

        ' The Cancel label comes from the shared "Generali" section rather than the dialog's own
        ' section.
        If (Lang.SetSection("Generali")) Then
            Cancel_Button.Text = Lang.CercaVoce("bCancel", Cancel_Button.Text)
        End If
    End Sub

End Class
