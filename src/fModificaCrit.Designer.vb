<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fModificaCrit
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lNome = New System.Windows.Forms.Label()
        Me.tbNome = New System.Windows.Forms.TextBox()
        Me.lInvio = New System.Windows.Forms.Label()
        Me.cbInvio = New System.Windows.Forms.ComboBox()
        Me.lRipeti = New System.Windows.Forms.Label()
        Me.cbRipeti = New System.Windows.Forms.ComboBox()
        Me.lMinRipeti = New System.Windows.Forms.Label()
        Me.nudMinRipeti = New System.Windows.Forms.NumericUpDown()
        Me.lAccetta = New System.Windows.Forms.Label()
        Me.cbAccetta = New System.Windows.Forms.ComboBox()
        Me.cbNotaAcc = New System.Windows.Forms.CheckBox()
        Me.bOK = New System.Windows.Forms.Button()
        Me.bAnnulla = New System.Windows.Forms.Button()
        CType(Me.nudMinRipeti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lNome
        '
        Me.lNome.Location = New System.Drawing.Point(12, 15)
        Me.lNome.Name = "lNome"
        Me.lNome.Size = New System.Drawing.Size(170, 13)
        Me.lNome.TabIndex = 0
        Me.lNome.Text = "Livello"
        '
        'tbNome
        '
        Me.tbNome.Location = New System.Drawing.Point(188, 12)
        Me.tbNome.MaxLength = 20
        Me.tbNome.Name = "tbNome"
        Me.tbNome.Size = New System.Drawing.Size(200, 20)
        Me.tbNome.TabIndex = 1
        '
        'lInvio
        '
        Me.lInvio.Location = New System.Drawing.Point(12, 42)
        Me.lInvio.Name = "lInvio"
        Me.lInvio.Size = New System.Drawing.Size(170, 13)
        Me.lInvio.TabIndex = 2
        Me.lInvio.Text = "Invio Mail/Sms Aggiuntivi"
        '
        'cbInvio
        '
        Me.cbInvio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbInvio.Location = New System.Drawing.Point(188, 39)
        Me.cbInvio.Name = "cbInvio"
        Me.cbInvio.Size = New System.Drawing.Size(200, 21)
        Me.cbInvio.TabIndex = 3
        '
        'lRipeti
        '
        Me.lRipeti.Location = New System.Drawing.Point(12, 69)
        Me.lRipeti.Name = "lRipeti"
        Me.lRipeti.Size = New System.Drawing.Size(170, 13)
        Me.lRipeti.TabIndex = 4
        Me.lRipeti.Text = "Ripeti Invio Mail/Sms Fino A"
        '
        'cbRipeti
        '
        Me.cbRipeti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRipeti.Location = New System.Drawing.Point(188, 66)
        Me.cbRipeti.Name = "cbRipeti"
        Me.cbRipeti.Size = New System.Drawing.Size(200, 21)
        Me.cbRipeti.TabIndex = 5
        '
        'lMinRipeti
        '
        Me.lMinRipeti.Location = New System.Drawing.Point(12, 96)
        Me.lMinRipeti.Name = "lMinRipeti"
        Me.lMinRipeti.Size = New System.Drawing.Size(170, 13)
        Me.lMinRipeti.TabIndex = 6
        Me.lMinRipeti.Text = "Ripeti Ogni (Min)"
        '
        'nudMinRipeti
        '
        Me.nudMinRipeti.Location = New System.Drawing.Point(188, 94)
        Me.nudMinRipeti.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nudMinRipeti.Name = "nudMinRipeti"
        Me.nudMinRipeti.Size = New System.Drawing.Size(80, 20)
        Me.nudMinRipeti.TabIndex = 7
        '
        'lAccetta
        '
        Me.lAccetta.Location = New System.Drawing.Point(12, 123)
        Me.lAccetta.Name = "lAccetta"
        Me.lAccetta.Size = New System.Drawing.Size(170, 13)
        Me.lAccetta.TabIndex = 8
        Me.lAccetta.Text = "Accetta Da"
        '
        'cbAccetta
        '
        Me.cbAccetta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAccetta.Location = New System.Drawing.Point(188, 120)
        Me.cbAccetta.Name = "cbAccetta"
        Me.cbAccetta.Size = New System.Drawing.Size(200, 21)
        Me.cbAccetta.TabIndex = 9
        '
        'cbNotaAcc
        '
        Me.cbNotaAcc.Location = New System.Drawing.Point(12, 148)
        Me.cbNotaAcc.Name = "cbNotaAcc"
        Me.cbNotaAcc.Size = New System.Drawing.Size(376, 20)
        Me.cbNotaAcc.TabIndex = 10
        Me.cbNotaAcc.Text = "Richiedi nota di accettazione"
        Me.cbNotaAcc.UseVisualStyleBackColor = True
        '
        'bOK
        '
        Me.bOK.Location = New System.Drawing.Point(232, 180)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 11
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bAnnulla
        '
        Me.bAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bAnnulla.Location = New System.Drawing.Point(313, 180)
        Me.bAnnulla.Name = "bAnnulla"
        Me.bAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.bAnnulla.TabIndex = 12
        Me.bAnnulla.Text = "Annulla"
        Me.bAnnulla.UseVisualStyleBackColor = True
        '
        'fModificaCrit
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bAnnulla
        Me.ClientSize = New System.Drawing.Size(400, 215)
        Me.Controls.Add(Me.lNome)
        Me.Controls.Add(Me.tbNome)
        Me.Controls.Add(Me.lInvio)
        Me.Controls.Add(Me.cbInvio)
        Me.Controls.Add(Me.lRipeti)
        Me.Controls.Add(Me.cbRipeti)
        Me.Controls.Add(Me.lMinRipeti)
        Me.Controls.Add(Me.nudMinRipeti)
        Me.Controls.Add(Me.lAccetta)
        Me.Controls.Add(Me.cbAccetta)
        Me.Controls.Add(Me.cbNotaAcc)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fModificaCrit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modifica Criticità"
        CType(Me.nudMinRipeti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lNome As System.Windows.Forms.Label
    Friend WithEvents tbNome As System.Windows.Forms.TextBox
    Friend WithEvents lInvio As System.Windows.Forms.Label
    Friend WithEvents cbInvio As System.Windows.Forms.ComboBox
    Friend WithEvents lRipeti As System.Windows.Forms.Label
    Friend WithEvents cbRipeti As System.Windows.Forms.ComboBox
    Friend WithEvents lMinRipeti As System.Windows.Forms.Label
    Friend WithEvents nudMinRipeti As System.Windows.Forms.NumericUpDown
    Friend WithEvents lAccetta As System.Windows.Forms.Label
    Friend WithEvents cbAccetta As System.Windows.Forms.ComboBox
    Friend WithEvents cbNotaAcc As System.Windows.Forms.CheckBox
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bAnnulla As System.Windows.Forms.Button
End Class
