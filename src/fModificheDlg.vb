''' <summary>
''' A modal dialog that reports the user's choice to its caller through DialogResult: OK for the
''' save button, No for the load button, and Cancel for the cancel button. Each handler sets the
''' result and then closes the form. UpdateLanguage relabels the title, label and buttons from
''' language sections.
''' </summary>
Public Class fModificheDlg
    Implements ClassiBase.ILanguage

    Private Sub Salva_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Salva_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Carica_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Carica_Button.Click
        'OK ignore my changes.

        Me.DialogResult = Windows.Forms.DialogResult.No
        ' The caller must tell No apart from Cancel, since both leave the changes unsaved.
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub UpdateLanguage(ByVal Lang As ClassiBase.cLanguage) Implements ClassiBase.ILanguage.UpdateLanguage
        If Lang.SetSection("fCanModificheDlg") Then
            Me.Text = Lang.CercaVoce("Title", Me.Text)
            Me.Label1.Text = Lang.CercaVoce("label1", Me.Label1.Text)
            Me.Salva_Button.Text = Lang.CercaVoce("bSalva", Me.Salva_Button.Text)
            Me.Carica_Button.Text = Lang.CercaVoce("bCarica", Me.Carica_Button.Text)
        End If
        ' This section is checked separately, so the cancel label is set even when the dialog's
        ' own section is absent.
        If Lang.SetSection("Generali") Then
            Me.Cancel_Button.Text = Lang.CercaVoce("bCancel", Me.Cancel_Button.Text)
        End If
    End Sub

End Class
