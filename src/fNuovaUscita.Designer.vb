<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fNuovaUscita
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.gbInput = New System.Windows.Forms.GroupBox
        Me.cbAbilitato = New System.Windows.Forms.CheckBox
        Me.cbPorta = New System.Windows.Forms.ComboBox
        Me.bAvanzate = New System.Windows.Forms.Button
        Me.Label25 = New System.Windows.Forms.Label
        Me.cbVariabile = New System.Windows.Forms.ComboBox
        Me.tbId = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbSonda = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudPorta = New System.Windows.Forms.NumericUpDown
        Me.nudIndirizzo = New System.Windows.Forms.NumericUpDown
        Me.nudNodoSeriale = New System.Windows.Forms.NumericUpDown
        Me.tbNodoIp = New System.Windows.Forms.TextBox
        Me.cbCom = New System.Windows.Forms.ComboBox
        Me.tbNome = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.gbFall = New System.Windows.Forms.GroupBox
        Me.cbSms = New System.Windows.Forms.CheckBox
        Me.cbMail = New System.Windows.Forms.CheckBox
        Me.nudRipetizione = New System.Windows.Forms.NumericUpDown
        Me.lRip = New System.Windows.Forms.Label
        Me.cbInManut = New System.Windows.Forms.CheckBox
        Me.cbInCalibr = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbInput.SuspendLayout()
        CType(Me.nudPorta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIndirizzo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNodoSeriale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFall.SuspendLayout()
        CType(Me.nudRipetizione, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(156, 354)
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
        'gbInput
        '
        Me.gbInput.Controls.Add(Me.cbInCalibr)
        Me.gbInput.Controls.Add(Me.cbInManut)
        Me.gbInput.Controls.Add(Me.cbAbilitato)
        Me.gbInput.Controls.Add(Me.cbPorta)
        Me.gbInput.Controls.Add(Me.bAvanzate)
        Me.gbInput.Controls.Add(Me.Label25)
        Me.gbInput.Controls.Add(Me.cbVariabile)
        Me.gbInput.Controls.Add(Me.tbId)
        Me.gbInput.Controls.Add(Me.Label8)
        Me.gbInput.Controls.Add(Me.cbSonda)
        Me.gbInput.Controls.Add(Me.Label7)
        Me.gbInput.Controls.Add(Me.nudPorta)
        Me.gbInput.Controls.Add(Me.nudIndirizzo)
        Me.gbInput.Controls.Add(Me.nudNodoSeriale)
        Me.gbInput.Controls.Add(Me.tbNodoIp)
        Me.gbInput.Controls.Add(Me.cbCom)
        Me.gbInput.Controls.Add(Me.tbNome)
        Me.gbInput.Controls.Add(Me.Label6)
        Me.gbInput.Controls.Add(Me.Label5)
        Me.gbInput.Controls.Add(Me.Label4)
        Me.gbInput.Controls.Add(Me.Label3)
        Me.gbInput.Controls.Add(Me.Label1)
        Me.gbInput.Location = New System.Drawing.Point(12, 12)
        Me.gbInput.Name = "gbInput"
        Me.gbInput.Size = New System.Drawing.Size(289, 235)
        Me.gbInput.TabIndex = 2
        Me.gbInput.TabStop = False
        Me.gbInput.Text = "Dati Uscita"
        '
        'cbAbilitato
        '
        Me.cbAbilitato.AutoSize = True
        Me.cbAbilitato.Location = New System.Drawing.Point(211, 22)
        Me.cbAbilitato.Name = "cbAbilitato"
        Me.cbAbilitato.Size = New System.Drawing.Size(63, 17)
        Me.cbAbilitato.TabIndex = 22
        Me.cbAbilitato.Text = "Abilitata"
        Me.cbAbilitato.UseVisualStyleBackColor = True
        '
        'cbPorta
        '
        Me.cbPorta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPorta.FormattingEnabled = True
        Me.cbPorta.Location = New System.Drawing.Point(207, 154)
        Me.cbPorta.Name = "cbPorta"
        Me.cbPorta.Size = New System.Drawing.Size(65, 21)
        Me.cbPorta.TabIndex = 13
        '
        'bAvanzate
        '
        Me.bAvanzate.Location = New System.Drawing.Point(197, 206)
        Me.bAvanzate.Name = "bAvanzate"
        Me.bAvanzate.Size = New System.Drawing.Size(75, 23)
        Me.bAvanzate.TabIndex = 16
        Me.bAvanzate.Text = "Avanzate"
        Me.bAvanzate.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(12, 203)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(91, 13)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "Indirizzo Variabile:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbVariabile
        '
        Me.cbVariabile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbVariabile.FormattingEnabled = True
        Me.cbVariabile.Location = New System.Drawing.Point(68, 177)
        Me.cbVariabile.Name = "cbVariabile"
        Me.cbVariabile.Size = New System.Drawing.Size(204, 21)
        Me.cbVariabile.TabIndex = 14
        '
        'tbId
        '
        Me.tbId.Location = New System.Drawing.Point(39, 20)
        Me.tbId.MaxLength = 20
        Me.tbId.Name = "tbId"
        Me.tbId.Size = New System.Drawing.Size(151, 20)
        Me.tbId.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "ID:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbSonda
        '
        Me.cbSonda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSonda.FormattingEnabled = True
        Me.cbSonda.Location = New System.Drawing.Point(79, 85)
        Me.cbSonda.Name = "cbSonda"
        Me.cbSonda.Size = New System.Drawing.Size(193, 21)
        Me.cbSonda.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Dispositivo:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudPorta
        '
        Me.nudPorta.Location = New System.Drawing.Point(100, 132)
        Me.nudPorta.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudPorta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPorta.Name = "nudPorta"
        Me.nudPorta.Size = New System.Drawing.Size(53, 20)
        Me.nudPorta.TabIndex = 10
        Me.nudPorta.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudIndirizzo
        '
        Me.nudIndirizzo.Location = New System.Drawing.Point(109, 201)
        Me.nudIndirizzo.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudIndirizzo.Name = "nudIndirizzo"
        Me.nudIndirizzo.Size = New System.Drawing.Size(81, 20)
        Me.nudIndirizzo.TabIndex = 15
        '
        'nudNodoSeriale
        '
        Me.nudNodoSeriale.Location = New System.Drawing.Point(131, 154)
        Me.nudNodoSeriale.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudNodoSeriale.Name = "nudNodoSeriale"
        Me.nudNodoSeriale.Size = New System.Drawing.Size(68, 20)
        Me.nudNodoSeriale.TabIndex = 12
        '
        'tbNodoIp
        '
        Me.tbNodoIp.Location = New System.Drawing.Point(159, 132)
        Me.tbNodoIp.MaxLength = 15
        Me.tbNodoIp.Name = "tbNodoIp"
        Me.tbNodoIp.Size = New System.Drawing.Size(113, 20)
        Me.tbNodoIp.TabIndex = 11
        '
        'cbCom
        '
        Me.cbCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCom.FormattingEnabled = True
        Me.cbCom.Location = New System.Drawing.Point(100, 108)
        Me.cbCom.Name = "cbCom"
        Me.cbCom.Size = New System.Drawing.Size(172, 21)
        Me.cbCom.TabIndex = 7
        '
        'tbNome
        '
        Me.tbNome.Location = New System.Drawing.Point(83, 62)
        Me.tbNome.MaxLength = 50
        Me.tbNome.Name = "tbNome"
        Me.tbNome.Size = New System.Drawing.Size(189, 20)
        Me.tbNome.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Variabile:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Indirizzo/Porta Seriale:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Porta/Ip Nodo:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Comunicazione:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Descrizione:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbFall
        '
        Me.gbFall.Controls.Add(Me.cbSms)
        Me.gbFall.Controls.Add(Me.cbMail)
        Me.gbFall.Controls.Add(Me.nudRipetizione)
        Me.gbFall.Controls.Add(Me.lRip)
        Me.gbFall.Location = New System.Drawing.Point(12, 253)
        Me.gbFall.Name = "gbFall"
        Me.gbFall.Size = New System.Drawing.Size(289, 95)
        Me.gbFall.TabIndex = 3
        Me.gbFall.TabStop = False
        Me.gbFall.Text = "Gestione Fallimento Comando"
        '
        'cbSms
        '
        Me.cbSms.AutoSize = True
        Me.cbSms.Location = New System.Drawing.Point(15, 71)
        Me.cbSms.Name = "cbSms"
        Me.cbSms.Size = New System.Drawing.Size(174, 17)
        Me.cbSms.TabIndex = 3
        Me.cbSms.Text = "Invia Sms In Caso Di Fallimento"
        Me.cbSms.UseVisualStyleBackColor = True
        '
        'cbMail
        '
        Me.cbMail.AutoSize = True
        Me.cbMail.Location = New System.Drawing.Point(15, 47)
        Me.cbMail.Name = "cbMail"
        Me.cbMail.Size = New System.Drawing.Size(173, 17)
        Me.cbMail.TabIndex = 2
        Me.cbMail.Text = "Invia Mail In Caso Di Fallimento"
        Me.cbMail.UseVisualStyleBackColor = True
        '
        'nudRipetizione
        '
        Me.nudRipetizione.Location = New System.Drawing.Point(178, 23)
        Me.nudRipetizione.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.nudRipetizione.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRipetizione.Name = "nudRipetizione"
        Me.nudRipetizione.Size = New System.Drawing.Size(94, 20)
        Me.nudRipetizione.TabIndex = 1
        Me.nudRipetizione.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lRip
        '
        Me.lRip.AutoSize = True
        Me.lRip.Location = New System.Drawing.Point(12, 25)
        Me.lRip.Name = "lRip"
        Me.lRip.Size = New System.Drawing.Size(160, 13)
        Me.lRip.TabIndex = 0
        Me.lRip.Text = "Tempo Ripetizione Comando (s):"
        Me.lRip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbInManut
        '
        Me.cbInManut.AutoSize = True
        Me.cbInManut.Enabled = False
        Me.cbInManut.Location = New System.Drawing.Point(15, 44)
        Me.cbInManut.Name = "cbInManut"
        Me.cbInManut.Size = New System.Drawing.Size(105, 17)
        Me.cbInManut.TabIndex = 23
        Me.cbInManut.Text = "In Manutenzione"
        Me.cbInManut.UseVisualStyleBackColor = True
        '
        'cbInCalibr
        '
        Me.cbInCalibr.AutoSize = True
        Me.cbInCalibr.Enabled = False
        Me.cbInCalibr.Location = New System.Drawing.Point(146, 44)
        Me.cbInCalibr.Name = "cbInCalibr"
        Me.cbInCalibr.Size = New System.Drawing.Size(95, 17)
        Me.cbInCalibr.TabIndex = 24
        Me.cbInCalibr.Text = "In Calibrazione"
        Me.cbInCalibr.UseVisualStyleBackColor = True
        '
        'fNuovaUscita
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(314, 395)
        Me.Controls.Add(Me.gbFall)
        Me.Controls.Add(Me.gbInput)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fNuovaUscita"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nuova Uscita"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbInput.ResumeLayout(False)
        Me.gbInput.PerformLayout()
        CType(Me.nudPorta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIndirizzo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNodoSeriale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFall.ResumeLayout(False)
        Me.gbFall.PerformLayout()
        CType(Me.nudRipetizione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents gbInput As System.Windows.Forms.GroupBox
    Friend WithEvents cbAbilitato As System.Windows.Forms.CheckBox
    Friend WithEvents cbPorta As System.Windows.Forms.ComboBox
    Friend WithEvents bAvanzate As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cbVariabile As System.Windows.Forms.ComboBox
    Friend WithEvents tbId As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbSonda As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudPorta As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudIndirizzo As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudNodoSeriale As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbNodoIp As System.Windows.Forms.TextBox
    Friend WithEvents cbCom As System.Windows.Forms.ComboBox
    Friend WithEvents tbNome As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbFall As System.Windows.Forms.GroupBox
    Friend WithEvents cbSms As System.Windows.Forms.CheckBox
    Friend WithEvents cbMail As System.Windows.Forms.CheckBox
    Friend WithEvents nudRipetizione As System.Windows.Forms.NumericUpDown
    Friend WithEvents lRip As System.Windows.Forms.Label
    Friend WithEvents cbInCalibr As System.Windows.Forms.CheckBox
    Friend WithEvents cbInManut As System.Windows.Forms.CheckBox
End Class
