Imports ClassiBase

''' <summary>
''' Edits one alarm criticality level. The caller hands over a clone in Crit; OK writes the edited
''' fields back into that object, Cancel leaves it as it was. The ID is not editable.
''' </summary>
Public Class fModificaCrit
    Implements ClassiBase.ILanguage

    Private mCrit As Criticita
    Private mNomeVuoto As String = "Il nome del livello non può essere vuoto."

    Sub New()
        InitializeComponent()
    End Sub

    Public Property Crit() As Criticita
        Get
            Return mCrit
        End Get
        Set(ByVal value As Criticita)
            mCrit = value
        End Set
    End Property

    ''' <summary>
    ''' The combos hold the same texts as the criticality grid, in enum order, so an item's index is
    ''' the enum value. A stored value outside the enum leaves its combo unselected and is kept.
    ''' </summary>
    Private Sub fModificaCrit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cbInvio.Items.AddRange(cListaCriticita.STRINGA_INVIOAGGIUNTIVO)
        cbRipeti.Items.AddRange(cListaCriticita.STRINGA_RIPETIINVIO)
        cbAccetta.Items.AddRange(cListaCriticita.STRINGA_ACCETTADA)
        With mCrit
            tbNome.Text = .Nome
            Seleziona(cbInvio, .Invio)
            Seleziona(cbRipeti, .TipoRipeti)
            nudMinRipeti.Value = Math.Max(nudMinRipeti.Minimum, Math.Min(nudMinRipeti.Maximum, .MinRipeti))
            Seleziona(cbAccetta, .Accetta)
            cbNotaAcc.Checked = .RichiediNotaAcc
        End With
    End Sub

    Private Sub Seleziona(ByVal cb As ComboBox, ByVal valore As Integer)
        If valore >= 0 AndAlso valore < cb.Items.Count Then cb.SelectedIndex = valore
    End Sub

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        If Trim(tbNome.Text) = "" Then
            MsgBox(mNomeVuoto, MsgBoxStyle.Information, Me.Text)
            tbNome.Select()
            Exit Sub
        End If
        With mCrit
            .Nome = Trim(tbNome.Text)
            If cbInvio.SelectedIndex >= 0 Then .Invio = CType(cbInvio.SelectedIndex, Criticita.INVIOAGGIUNTIVO)
            If cbRipeti.SelectedIndex >= 0 Then .TipoRipeti = CType(cbRipeti.SelectedIndex, Criticita.RIPETIINVIO)
            .MinRipeti = CShort(nudMinRipeti.Value)
            If cbAccetta.SelectedIndex >= 0 Then .Accetta = CType(cbAccetta.SelectedIndex, Criticita.ACCETTADA)
            .RichiediNotaAcc = cbNotaAcc.Checked
        End With
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Public Sub UpdateLanguage(ByVal Lang As cLanguage) Implements ClassiBase.ILanguage.UpdateLanguage
        If Lang.SetSection("fModificaCrit") Then
            Me.Text = Lang.CercaVoce("Title", Me.Text)
            lNome.Text = Lang.CercaVoce("lNome", lNome.Text)
            lInvio.Text = Lang.CercaVoce("lInvio", lInvio.Text)
            lRipeti.Text = Lang.CercaVoce("lRipeti", lRipeti.Text)
            lMinRipeti.Text = Lang.CercaVoce("lMinRipeti", lMinRipeti.Text)
            lAccetta.Text = Lang.CercaVoce("lAccetta", lAccetta.Text)
            cbNotaAcc.Text = Lang.CercaVoce("cbNotaAcc", cbNotaAcc.Text)
            bOK.Text = Lang.CercaVoce("bOK", bOK.Text)
            bAnnulla.Text = Lang.CercaVoce("bAnnulla", bAnnulla.Text)
            mNomeVuoto = Lang.CercaVoce("NomeVuoto", mNomeVuoto)
        End If
    End Sub
End Class
