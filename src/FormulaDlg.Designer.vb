<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class FormulaDlg
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.tbFormula = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button0 = New System.Windows.Forms.Button
        Me.ButtonVirg = New System.Windows.Forms.Button
        Me.ButtonPiu = New System.Windows.Forms.Button
        Me.ButtonMeno = New System.Windows.Forms.Button
        Me.ButtonPer = New System.Windows.Forms.Button
        Me.ButtonDiv = New System.Windows.Forms.Button
        Me.ButtonBack = New System.Windows.Forms.Button
        Me.ButtonCanc = New System.Windows.Forms.Button
        Me.ButtonApPar = New System.Windows.Forms.Button
        Me.ButtonChPar = New System.Windows.Forms.Button
        Me.cbOperatori = New System.Windows.Forms.ComboBox
        Me.cbIngressi = New System.Windows.Forms.ComboBox
        Me.ButtonInsOp = New System.Windows.Forms.Button
        Me.ButtonInsIngr = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 217)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Annulla"
        '
        'tbFormula
        '
        Me.tbFormula.Location = New System.Drawing.Point(12, 12)
        Me.tbFormula.MaxLength = 255
        Me.tbFormula.Name = "tbFormula"
        Me.tbFormula.Size = New System.Drawing.Size(411, 20)
        Me.tbFormula.TabIndex = 1
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(11, 57)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(33, 27)
        Me.Button7.TabIndex = 2
        Me.Button7.Text = "7"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(50, 57)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(33, 27)
        Me.Button8.TabIndex = 3
        Me.Button8.Text = "8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(89, 57)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(33, 27)
        Me.Button9.TabIndex = 4
        Me.Button9.Text = "9"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(11, 90)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(33, 27)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(50, 90)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(33, 27)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(89, 90)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(33, 27)
        Me.Button6.TabIndex = 7
        Me.Button6.Text = "6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(11, 123)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(33, 27)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(50, 123)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(33, 27)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(89, 123)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(33, 27)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button0
        '
        Me.Button0.Location = New System.Drawing.Point(11, 156)
        Me.Button0.Name = "Button0"
        Me.Button0.Size = New System.Drawing.Size(33, 27)
        Me.Button0.TabIndex = 11
        Me.Button0.Text = "0"
        Me.Button0.UseVisualStyleBackColor = True
        '
        'ButtonVirg
        '
        Me.ButtonVirg.Location = New System.Drawing.Point(50, 156)
        Me.ButtonVirg.Name = "ButtonVirg"
        Me.ButtonVirg.Size = New System.Drawing.Size(33, 27)
        Me.ButtonVirg.TabIndex = 12
        Me.ButtonVirg.Text = ","
        Me.ButtonVirg.UseVisualStyleBackColor = True
        '
        'ButtonPiu
        '
        Me.ButtonPiu.Location = New System.Drawing.Point(128, 57)
        Me.ButtonPiu.Name = "ButtonPiu"
        Me.ButtonPiu.Size = New System.Drawing.Size(33, 27)
        Me.ButtonPiu.TabIndex = 13
        Me.ButtonPiu.Text = "+"
        Me.ButtonPiu.UseVisualStyleBackColor = True
        '
        'ButtonMeno
        '
        Me.ButtonMeno.Location = New System.Drawing.Point(167, 57)
        Me.ButtonMeno.Name = "ButtonMeno"
        Me.ButtonMeno.Size = New System.Drawing.Size(33, 27)
        Me.ButtonMeno.TabIndex = 14
        Me.ButtonMeno.Text = "-"
        Me.ButtonMeno.UseVisualStyleBackColor = True
        '
        'ButtonPer
        '
        Me.ButtonPer.Location = New System.Drawing.Point(128, 90)
        Me.ButtonPer.Name = "ButtonPer"
        Me.ButtonPer.Size = New System.Drawing.Size(33, 27)
        Me.ButtonPer.TabIndex = 15
        Me.ButtonPer.Text = "*"
        Me.ButtonPer.UseVisualStyleBackColor = True
        '
        'ButtonDiv
        '
        Me.ButtonDiv.Location = New System.Drawing.Point(167, 90)
        Me.ButtonDiv.Name = "ButtonDiv"
        Me.ButtonDiv.Size = New System.Drawing.Size(33, 27)
        Me.ButtonDiv.TabIndex = 16
        Me.ButtonDiv.Text = "/"
        Me.ButtonDiv.UseVisualStyleBackColor = True
        '
        'ButtonBack
        '
        Me.ButtonBack.Location = New System.Drawing.Point(89, 156)
        Me.ButtonBack.Name = "ButtonBack"
        Me.ButtonBack.Size = New System.Drawing.Size(72, 27)
        Me.ButtonBack.TabIndex = 17
        Me.ButtonBack.Text = "Back"
        Me.ButtonBack.UseVisualStyleBackColor = True
        '
        'ButtonCanc
        '
        Me.ButtonCanc.Location = New System.Drawing.Point(167, 156)
        Me.ButtonCanc.Name = "ButtonCanc"
        Me.ButtonCanc.Size = New System.Drawing.Size(33, 27)
        Me.ButtonCanc.TabIndex = 18
        Me.ButtonCanc.Text = "C"
        Me.ButtonCanc.UseVisualStyleBackColor = True
        '
        'ButtonApPar
        '
        Me.ButtonApPar.Location = New System.Drawing.Point(128, 123)
        Me.ButtonApPar.Name = "ButtonApPar"
        Me.ButtonApPar.Size = New System.Drawing.Size(33, 27)
        Me.ButtonApPar.TabIndex = 19
        Me.ButtonApPar.Text = "("
        Me.ButtonApPar.UseVisualStyleBackColor = True
        '
        'ButtonChPar
        '
        Me.ButtonChPar.Location = New System.Drawing.Point(167, 123)
        Me.ButtonChPar.Name = "ButtonChPar"
        Me.ButtonChPar.Size = New System.Drawing.Size(33, 27)
        Me.ButtonChPar.TabIndex = 20
        Me.ButtonChPar.Text = ")"
        Me.ButtonChPar.UseVisualStyleBackColor = True
        '
        'cbOperatori
        '
        Me.cbOperatori.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOperatori.FormattingEnabled = True
        Me.cbOperatori.Location = New System.Drawing.Point(247, 63)
        Me.cbOperatori.Name = "cbOperatori"
        Me.cbOperatori.Size = New System.Drawing.Size(176, 21)
        Me.cbOperatori.TabIndex = 22
        '
        'cbIngressi
        '
        Me.cbIngressi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIngressi.DropDownWidth = 200
        Me.cbIngressi.FormattingEnabled = True
        Me.cbIngressi.Location = New System.Drawing.Point(247, 129)
        Me.cbIngressi.Name = "cbIngressi"
        Me.cbIngressi.Size = New System.Drawing.Size(176, 21)
        Me.cbIngressi.TabIndex = 24
        '
        'ButtonInsOp
        '
        Me.ButtonInsOp.Location = New System.Drawing.Point(277, 90)
        Me.ButtonInsOp.Name = "ButtonInsOp"
        Me.ButtonInsOp.Size = New System.Drawing.Size(121, 27)
        Me.ButtonInsOp.TabIndex = 25
        Me.ButtonInsOp.Text = "Inserisci Operatore"
        Me.ButtonInsOp.UseVisualStyleBackColor = True
        '
        'ButtonInsIngr
        '
        Me.ButtonInsIngr.Location = New System.Drawing.Point(277, 156)
        Me.ButtonInsIngr.Name = "ButtonInsIngr"
        Me.ButtonInsIngr.Size = New System.Drawing.Size(121, 27)
        Me.ButtonInsIngr.TabIndex = 26
        Me.ButtonInsIngr.Text = "Inserisci Ingresso"
        Me.ButtonInsIngr.UseVisualStyleBackColor = True
        '
        'FormulaDlg
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 258)
        Me.Controls.Add(Me.ButtonInsIngr)
        Me.Controls.Add(Me.ButtonInsOp)
        Me.Controls.Add(Me.cbIngressi)
        Me.Controls.Add(Me.cbOperatori)
        Me.Controls.Add(Me.ButtonChPar)
        Me.Controls.Add(Me.ButtonApPar)
        Me.Controls.Add(Me.ButtonCanc)
        Me.Controls.Add(Me.ButtonBack)
        Me.Controls.Add(Me.ButtonDiv)
        Me.Controls.Add(Me.ButtonPer)
        Me.Controls.Add(Me.ButtonMeno)
        Me.Controls.Add(Me.ButtonPiu)
        Me.Controls.Add(Me.ButtonVirg)
        Me.Controls.Add(Me.Button0)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.tbFormula)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormulaDlg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Formula"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbFormula As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button0 As System.Windows.Forms.Button
    Friend WithEvents ButtonVirg As System.Windows.Forms.Button
    Friend WithEvents ButtonPiu As System.Windows.Forms.Button
    Friend WithEvents ButtonMeno As System.Windows.Forms.Button
    Friend WithEvents ButtonPer As System.Windows.Forms.Button
    Friend WithEvents ButtonDiv As System.Windows.Forms.Button
    Friend WithEvents ButtonBack As System.Windows.Forms.Button
    Friend WithEvents ButtonCanc As System.Windows.Forms.Button
    Friend WithEvents ButtonApPar As System.Windows.Forms.Button
    Friend WithEvents ButtonChPar As System.Windows.Forms.Button
    Friend WithEvents cbOperatori As System.Windows.Forms.ComboBox
    Friend WithEvents cbIngressi As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonInsOp As System.Windows.Forms.Button
    Friend WithEvents ButtonInsIngr As System.Windows.Forms.Button

End Class
