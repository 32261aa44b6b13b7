<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fImpostazioniAvanzate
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpGruppi = New System.Windows.Forms.TabPage()
        Me.clbGruppi = New System.Windows.Forms.CheckedListBox()
        Me.tpSeriale = New System.Windows.Forms.TabPage()
        Me.tpManutenzione = New System.Windows.Forms.TabPage()
        Me.tpWebCam = New System.Windows.Forms.TabPage()
        Me.lBaudRate = New System.Windows.Forms.Label()
        Me.cbBaudRate = New System.Windows.Forms.ComboBox()
        Me.lDataBit = New System.Windows.Forms.Label()
        Me.cbDataBit = New System.Windows.Forms.ComboBox()
        Me.lParita = New System.Windows.Forms.Label()
        Me.cbParita = New System.Windows.Forms.ComboBox()
        Me.lBitStop = New System.Windows.Forms.Label()
        Me.cbBitStop = New System.Windows.Forms.ComboBox()
        Me.cbAbilitaManut = New System.Windows.Forms.CheckBox()
        Me.cbAbilitaCalibr = New System.Windows.Forms.CheckBox()
        Me.cbInviaMail = New System.Windows.Forms.CheckBox()
        Me.cbInviaSms = New System.Windows.Forms.CheckBox()
        Me.lPrimaNotifica = New System.Windows.Forms.Label()
        Me.nudPrimaNotifica = New System.Windows.Forms.NumericUpDown()
        Me.lOgniNotifica = New System.Windows.Forms.Label()
        Me.nudOgniNotifica = New System.Windows.Forms.NumericUpDown()
        Me.lMTBM = New System.Windows.Forms.Label()
        Me.nudMTBM = New System.Windows.Forms.NumericUpDown()
        Me.lWebCam = New System.Windows.Forms.Label()
        Me.cbWebCam = New System.Windows.Forms.ComboBox()
        Me.lStato = New System.Windows.Forms.Label()
        Me.cbStato = New System.Windows.Forms.ComboBox()
        Me.lDevice = New System.Windows.Forms.Label()
        Me.tbDevice = New System.Windows.Forms.TextBox()
        Me.lUri = New System.Windows.Forms.Label()
        Me.tbUri = New System.Windows.Forms.TextBox()
        Me.lRate = New System.Windows.Forms.Label()
        Me.nudRate = New System.Windows.Forms.NumericUpDown()
        Me.cbCredenziali = New System.Windows.Forms.CheckBox()
        Me.lUtente = New System.Windows.Forms.Label()
        Me.tbUtente = New System.Windows.Forms.TextBox()
        Me.lPassword = New System.Windows.Forms.Label()
        Me.tbPassword = New System.Windows.Forms.TextBox()
        Me.lDominio = New System.Windows.Forms.Label()
        Me.tbDominio = New System.Windows.Forms.TextBox()
        Me.bOK = New System.Windows.Forms.Button()
        Me.bAnnulla = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tpGruppi.SuspendLayout()
        Me.tpSeriale.SuspendLayout()
        Me.tpManutenzione.SuspendLayout()
        Me.tpWebCam.SuspendLayout()
        CType(Me.nudPrimaNotifica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOgniNotifica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMTBM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(360, 270)
        Me.TabControl1.TabIndex = 0
        '
        'tpGruppi
        '
        Me.tpGruppi.Location = New System.Drawing.Point(4, 22)
        Me.tpGruppi.Name = "tpGruppi"
        Me.tpGruppi.Size = New System.Drawing.Size(352, 244)
        Me.tpGruppi.TabIndex = 0
        Me.tpGruppi.Text = "Gruppi"
        Me.tpGruppi.UseVisualStyleBackColor = True
        '
        'clbGruppi
        '
        Me.clbGruppi.CheckOnClick = True
        Me.clbGruppi.IntegralHeight = False
        Me.clbGruppi.Location = New System.Drawing.Point(6, 6)
        Me.clbGruppi.Name = "clbGruppi"
        Me.clbGruppi.Size = New System.Drawing.Size(340, 229)
        Me.clbGruppi.TabIndex = 0
        '
        'tpSeriale
        '
        Me.tpSeriale.Location = New System.Drawing.Point(4, 22)
        Me.tpSeriale.Name = "tpSeriale"
        Me.tpSeriale.Size = New System.Drawing.Size(352, 244)
        Me.tpSeriale.TabIndex = 1
        Me.tpSeriale.Text = "Seriale"
        Me.tpSeriale.UseVisualStyleBackColor = True
        '
        'tpManutenzione
        '
        Me.tpManutenzione.Location = New System.Drawing.Point(4, 22)
        Me.tpManutenzione.Name = "tpManutenzione"
        Me.tpManutenzione.Size = New System.Drawing.Size(352, 244)
        Me.tpManutenzione.TabIndex = 2
        Me.tpManutenzione.Text = "Manutenzione"
        Me.tpManutenzione.UseVisualStyleBackColor = True
        '
        'tpWebCam
        '
        Me.tpWebCam.Location = New System.Drawing.Point(4, 22)
        Me.tpWebCam.Name = "tpWebCam"
        Me.tpWebCam.Size = New System.Drawing.Size(352, 244)
        Me.tpWebCam.TabIndex = 3
        Me.tpWebCam.Text = "WebCam"
        Me.tpWebCam.UseVisualStyleBackColor = True
        '
        'lBaudRate
        '
        Me.lBaudRate.Location = New System.Drawing.Point(6, 15)
        Me.lBaudRate.Name = "lBaudRate"
        Me.lBaudRate.Size = New System.Drawing.Size(150, 13)
        Me.lBaudRate.TabIndex = 0
        Me.lBaudRate.Text = "Baud rate"
        '
        'cbBaudRate
        '
        Me.cbBaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBaudRate.Location = New System.Drawing.Point(160, 12)
        Me.cbBaudRate.Name = "cbBaudRate"
        Me.cbBaudRate.Size = New System.Drawing.Size(120, 21)
        Me.cbBaudRate.TabIndex = 1
        '
        'lDataBit
        '
        Me.lDataBit.Location = New System.Drawing.Point(6, 42)
        Me.lDataBit.Name = "lDataBit"
        Me.lDataBit.Size = New System.Drawing.Size(150, 13)
        Me.lDataBit.TabIndex = 2
        Me.lDataBit.Text = "Bit di dati"
        '
        'cbDataBit
        '
        Me.cbDataBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDataBit.Location = New System.Drawing.Point(160, 39)
        Me.cbDataBit.Name = "cbDataBit"
        Me.cbDataBit.Size = New System.Drawing.Size(120, 21)
        Me.cbDataBit.TabIndex = 3
        '
        'lParita
        '
        Me.lParita.Location = New System.Drawing.Point(6, 69)
        Me.lParita.Name = "lParita"
        Me.lParita.Size = New System.Drawing.Size(150, 13)
        Me.lParita.TabIndex = 4
        Me.lParita.Text = "Parità"
        '
        'cbParita
        '
        Me.cbParita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbParita.Location = New System.Drawing.Point(160, 66)
        Me.cbParita.Name = "cbParita"
        Me.cbParita.Size = New System.Drawing.Size(120, 21)
        Me.cbParita.TabIndex = 5
        '
        'lBitStop
        '
        Me.lBitStop.Location = New System.Drawing.Point(6, 96)
        Me.lBitStop.Name = "lBitStop"
        Me.lBitStop.Size = New System.Drawing.Size(150, 13)
        Me.lBitStop.TabIndex = 6
        Me.lBitStop.Text = "Bit di stop"
        '
        'cbBitStop
        '
        Me.cbBitStop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitStop.Location = New System.Drawing.Point(160, 93)
        Me.cbBitStop.Name = "cbBitStop"
        Me.cbBitStop.Size = New System.Drawing.Size(120, 21)
        Me.cbBitStop.TabIndex = 7
        '
        'cbAbilitaManut
        '
        Me.cbAbilitaManut.Location = New System.Drawing.Point(6, 8)
        Me.cbAbilitaManut.Name = "cbAbilitaManut"
        Me.cbAbilitaManut.Size = New System.Drawing.Size(330, 20)
        Me.cbAbilitaManut.TabIndex = 0
        Me.cbAbilitaManut.Text = "Abilita manutenzione"
        Me.cbAbilitaManut.UseVisualStyleBackColor = True
        '
        'cbAbilitaCalibr
        '
        Me.cbAbilitaCalibr.Location = New System.Drawing.Point(6, 31)
        Me.cbAbilitaCalibr.Name = "cbAbilitaCalibr"
        Me.cbAbilitaCalibr.Size = New System.Drawing.Size(330, 20)
        Me.cbAbilitaCalibr.TabIndex = 1
        Me.cbAbilitaCalibr.Text = "Abilita calibrazione"
        Me.cbAbilitaCalibr.UseVisualStyleBackColor = True
        '
        'cbInviaMail
        '
        Me.cbInviaMail.Location = New System.Drawing.Point(6, 54)
        Me.cbInviaMail.Name = "cbInviaMail"
        Me.cbInviaMail.Size = New System.Drawing.Size(330, 20)
        Me.cbInviaMail.TabIndex = 2
        Me.cbInviaMail.Text = "Invia mail di manutenzione"
        Me.cbInviaMail.UseVisualStyleBackColor = True
        '
        'cbInviaSms
        '
        Me.cbInviaSms.Location = New System.Drawing.Point(6, 77)
        Me.cbInviaSms.Name = "cbInviaSms"
        Me.cbInviaSms.Size = New System.Drawing.Size(330, 20)
        Me.cbInviaSms.TabIndex = 3
        Me.cbInviaSms.Text = "Invia sms di manutenzione"
        Me.cbInviaSms.UseVisualStyleBackColor = True
        '
        'lPrimaNotifica
        '
        Me.lPrimaNotifica.Location = New System.Drawing.Point(6, 106)
        Me.lPrimaNotifica.Name = "lPrimaNotifica"
        Me.lPrimaNotifica.Size = New System.Drawing.Size(230, 13)
        Me.lPrimaNotifica.TabIndex = 4
        Me.lPrimaNotifica.Text = "Prima notifica (giorni prima, 0 = mai)"
        '
        'nudPrimaNotifica
        '
        Me.nudPrimaNotifica.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nudPrimaNotifica.Location = New System.Drawing.Point(240, 104)
        Me.nudPrimaNotifica.Name = "nudPrimaNotifica"
        Me.nudPrimaNotifica.Size = New System.Drawing.Size(100, 20)
        Me.nudPrimaNotifica.TabIndex = 5
        '
        'lOgniNotifica
        '
        Me.lOgniNotifica.Location = New System.Drawing.Point(6, 133)
        Me.lOgniNotifica.Name = "lOgniNotifica"
        Me.lOgniNotifica.Size = New System.Drawing.Size(230, 13)
        Me.lOgniNotifica.TabIndex = 6
        Me.lOgniNotifica.Text = "Notifica ogni (giorni, 0 = mai)"
        '
        'nudOgniNotifica
        '
        Me.nudOgniNotifica.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nudOgniNotifica.Location = New System.Drawing.Point(240, 131)
        Me.nudOgniNotifica.Name = "nudOgniNotifica"
        Me.nudOgniNotifica.Size = New System.Drawing.Size(100, 20)
        Me.nudOgniNotifica.TabIndex = 7
        '
        'lMTBM
        '
        Me.lMTBM.Location = New System.Drawing.Point(6, 160)
        Me.lMTBM.Name = "lMTBM"
        Me.lMTBM.Size = New System.Drawing.Size(230, 13)
        Me.lMTBM.TabIndex = 8
        Me.lMTBM.Text = "Tempo medio tra manutenzioni (MTBM)"
        '
        'nudMTBM
        '
        Me.nudMTBM.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudMTBM.Location = New System.Drawing.Point(240, 158)
        Me.nudMTBM.Name = "nudMTBM"
        Me.nudMTBM.Size = New System.Drawing.Size(100, 20)
        Me.nudMTBM.TabIndex = 9
        '
        'lWebCam
        '
        Me.lWebCam.Location = New System.Drawing.Point(6, 11)
        Me.lWebCam.Name = "lWebCam"
        Me.lWebCam.Size = New System.Drawing.Size(110, 13)
        Me.lWebCam.TabIndex = 0
        Me.lWebCam.Text = "WebCam"
        '
        'cbWebCam
        '
        Me.cbWebCam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbWebCam.Location = New System.Drawing.Point(120, 8)
        Me.cbWebCam.Name = "cbWebCam"
        Me.cbWebCam.Size = New System.Drawing.Size(80, 21)
        Me.cbWebCam.TabIndex = 1
        '
        'lStato
        '
        Me.lStato.Location = New System.Drawing.Point(6, 37)
        Me.lStato.Name = "lStato"
        Me.lStato.Size = New System.Drawing.Size(110, 13)
        Me.lStato.TabIndex = 2
        Me.lStato.Text = "Stato"
        '
        'cbStato
        '
        Me.cbStato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStato.Location = New System.Drawing.Point(120, 34)
        Me.cbStato.Name = "cbStato"
        Me.cbStato.Size = New System.Drawing.Size(220, 21)
        Me.cbStato.TabIndex = 3
        '
        'lDevice
        '
        Me.lDevice.Location = New System.Drawing.Point(6, 63)
        Me.lDevice.Name = "lDevice"
        Me.lDevice.Size = New System.Drawing.Size(110, 13)
        Me.lDevice.TabIndex = 4
        Me.lDevice.Text = "Dispositivo"
        '
        'tbDevice
        '
        Me.tbDevice.MaxLength = 500
        Me.tbDevice.Location = New System.Drawing.Point(120, 60)
        Me.tbDevice.Name = "tbDevice"
        Me.tbDevice.Size = New System.Drawing.Size(220, 20)
        Me.tbDevice.TabIndex = 5
        '
        'lUri
        '
        Me.lUri.Location = New System.Drawing.Point(6, 89)
        Me.lUri.Name = "lUri"
        Me.lUri.Size = New System.Drawing.Size(110, 13)
        Me.lUri.TabIndex = 6
        Me.lUri.Text = "URI immagine"
        '
        'tbUri
        '
        Me.tbUri.MaxLength = 500
        Me.tbUri.Location = New System.Drawing.Point(120, 86)
        Me.tbUri.Name = "tbUri"
        Me.tbUri.Size = New System.Drawing.Size(220, 20)
        Me.tbUri.TabIndex = 7
        '
        'lRate
        '
        Me.lRate.Location = New System.Drawing.Point(6, 115)
        Me.lRate.Name = "lRate"
        Me.lRate.Size = New System.Drawing.Size(110, 13)
        Me.lRate.TabIndex = 8
        Me.lRate.Text = "Intervallo (ms)"
        '
        'nudRate
        '
        Me.nudRate.Maximum = New Decimal(New Integer() {86400000, 0, 0, 0})
        Me.nudRate.Location = New System.Drawing.Point(120, 112)
        Me.nudRate.Name = "nudRate"
        Me.nudRate.Size = New System.Drawing.Size(100, 20)
        Me.nudRate.TabIndex = 9
        '
        'cbCredenziali
        '
        Me.cbCredenziali.Location = New System.Drawing.Point(6, 138)
        Me.cbCredenziali.Name = "cbCredenziali"
        Me.cbCredenziali.Size = New System.Drawing.Size(330, 20)
        Me.cbCredenziali.TabIndex = 10
        Me.cbCredenziali.Text = "Usa credenziali"
        Me.cbCredenziali.UseVisualStyleBackColor = True
        '
        'lUtente
        '
        Me.lUtente.Location = New System.Drawing.Point(6, 167)
        Me.lUtente.Name = "lUtente"
        Me.lUtente.Size = New System.Drawing.Size(110, 13)
        Me.lUtente.TabIndex = 11
        Me.lUtente.Text = "Nome utente"
        '
        'tbUtente
        '
        Me.tbUtente.MaxLength = 100
        Me.tbUtente.Location = New System.Drawing.Point(120, 164)
        Me.tbUtente.Name = "tbUtente"
        Me.tbUtente.Size = New System.Drawing.Size(220, 20)
        Me.tbUtente.TabIndex = 12
        '
        'lPassword
        '
        Me.lPassword.Location = New System.Drawing.Point(6, 193)
        Me.lPassword.Name = "lPassword"
        Me.lPassword.Size = New System.Drawing.Size(110, 13)
        Me.lPassword.TabIndex = 13
        Me.lPassword.Text = "Password"
        '
        'tbPassword
        '
        Me.tbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPassword.Location = New System.Drawing.Point(120, 190)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.Size = New System.Drawing.Size(220, 20)
        Me.tbPassword.TabIndex = 14
        '
        'lDominio
        '
        Me.lDominio.Location = New System.Drawing.Point(6, 219)
        Me.lDominio.Name = "lDominio"
        Me.lDominio.Size = New System.Drawing.Size(110, 13)
        Me.lDominio.TabIndex = 15
        Me.lDominio.Text = "Dominio"
        '
        'tbDominio
        '
        Me.tbDominio.MaxLength = 100
        Me.tbDominio.Location = New System.Drawing.Point(120, 216)
        Me.tbDominio.Name = "tbDominio"
        Me.tbDominio.Size = New System.Drawing.Size(220, 20)
        Me.tbDominio.TabIndex = 16
        '
        'bOK
        '
        Me.bOK.Location = New System.Drawing.Point(216, 292)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 1
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bAnnulla
        '
        Me.bAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bAnnulla.Location = New System.Drawing.Point(297, 292)
        Me.bAnnulla.Name = "bAnnulla"
        Me.bAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.bAnnulla.TabIndex = 2
        Me.bAnnulla.Text = "Annulla"
        Me.bAnnulla.UseVisualStyleBackColor = True
        Me.TabControl1.Controls.Add(Me.tpGruppi)
        Me.TabControl1.Controls.Add(Me.tpSeriale)
        Me.TabControl1.Controls.Add(Me.tpManutenzione)
        Me.TabControl1.Controls.Add(Me.tpWebCam)
        Me.tpGruppi.Controls.Add(Me.clbGruppi)
        Me.tpSeriale.Controls.Add(Me.lBaudRate)
        Me.tpSeriale.Controls.Add(Me.cbBaudRate)
        Me.tpSeriale.Controls.Add(Me.lDataBit)
        Me.tpSeriale.Controls.Add(Me.cbDataBit)
        Me.tpSeriale.Controls.Add(Me.lParita)
        Me.tpSeriale.Controls.Add(Me.cbParita)
        Me.tpSeriale.Controls.Add(Me.lBitStop)
        Me.tpSeriale.Controls.Add(Me.cbBitStop)
        Me.tpManutenzione.Controls.Add(Me.cbAbilitaManut)
        Me.tpManutenzione.Controls.Add(Me.cbAbilitaCalibr)
        Me.tpManutenzione.Controls.Add(Me.cbInviaMail)
        Me.tpManutenzione.Controls.Add(Me.cbInviaSms)
        Me.tpManutenzione.Controls.Add(Me.lPrimaNotifica)
        Me.tpManutenzione.Controls.Add(Me.nudPrimaNotifica)
        Me.tpManutenzione.Controls.Add(Me.lOgniNotifica)
        Me.tpManutenzione.Controls.Add(Me.nudOgniNotifica)
        Me.tpManutenzione.Controls.Add(Me.lMTBM)
        Me.tpManutenzione.Controls.Add(Me.nudMTBM)
        Me.tpWebCam.Controls.Add(Me.lWebCam)
        Me.tpWebCam.Controls.Add(Me.cbWebCam)
        Me.tpWebCam.Controls.Add(Me.lStato)
        Me.tpWebCam.Controls.Add(Me.cbStato)
        Me.tpWebCam.Controls.Add(Me.lDevice)
        Me.tpWebCam.Controls.Add(Me.tbDevice)
        Me.tpWebCam.Controls.Add(Me.lUri)
        Me.tpWebCam.Controls.Add(Me.tbUri)
        Me.tpWebCam.Controls.Add(Me.lRate)
        Me.tpWebCam.Controls.Add(Me.nudRate)
        Me.tpWebCam.Controls.Add(Me.cbCredenziali)
        Me.tpWebCam.Controls.Add(Me.lUtente)
        Me.tpWebCam.Controls.Add(Me.tbUtente)
        Me.tpWebCam.Controls.Add(Me.lPassword)
        Me.tpWebCam.Controls.Add(Me.tbPassword)
        Me.tpWebCam.Controls.Add(Me.lDominio)
        Me.tpWebCam.Controls.Add(Me.tbDominio)
        '
        'fImpostazioniAvanzate
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bAnnulla
        Me.ClientSize = New System.Drawing.Size(384, 327)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fImpostazioniAvanzate"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Impostazioni Avanzate"
        CType(Me.nudPrimaNotifica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOgniNotifica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMTBM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tpGruppi.ResumeLayout(False)
        Me.tpSeriale.ResumeLayout(False)
        Me.tpSeriale.PerformLayout()
        Me.tpManutenzione.ResumeLayout(False)
        Me.tpManutenzione.PerformLayout()
        Me.tpWebCam.ResumeLayout(False)
        Me.tpWebCam.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpGruppi As System.Windows.Forms.TabPage
    Friend WithEvents clbGruppi As System.Windows.Forms.CheckedListBox
    Friend WithEvents tpSeriale As System.Windows.Forms.TabPage
    Friend WithEvents tpManutenzione As System.Windows.Forms.TabPage
    Friend WithEvents tpWebCam As System.Windows.Forms.TabPage
    Friend WithEvents lBaudRate As System.Windows.Forms.Label
    Friend WithEvents cbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents lDataBit As System.Windows.Forms.Label
    Friend WithEvents cbDataBit As System.Windows.Forms.ComboBox
    Friend WithEvents lParita As System.Windows.Forms.Label
    Friend WithEvents cbParita As System.Windows.Forms.ComboBox
    Friend WithEvents lBitStop As System.Windows.Forms.Label
    Friend WithEvents cbBitStop As System.Windows.Forms.ComboBox
    Friend WithEvents cbAbilitaManut As System.Windows.Forms.CheckBox
    Friend WithEvents cbAbilitaCalibr As System.Windows.Forms.CheckBox
    Friend WithEvents cbInviaMail As System.Windows.Forms.CheckBox
    Friend WithEvents cbInviaSms As System.Windows.Forms.CheckBox
    Friend WithEvents lPrimaNotifica As System.Windows.Forms.Label
    Friend WithEvents nudPrimaNotifica As System.Windows.Forms.NumericUpDown
    Friend WithEvents lOgniNotifica As System.Windows.Forms.Label
    Friend WithEvents nudOgniNotifica As System.Windows.Forms.NumericUpDown
    Friend WithEvents lMTBM As System.Windows.Forms.Label
    Friend WithEvents nudMTBM As System.Windows.Forms.NumericUpDown
    Friend WithEvents lWebCam As System.Windows.Forms.Label
    Friend WithEvents cbWebCam As System.Windows.Forms.ComboBox
    Friend WithEvents lStato As System.Windows.Forms.Label
    Friend WithEvents cbStato As System.Windows.Forms.ComboBox
    Friend WithEvents lDevice As System.Windows.Forms.Label
    Friend WithEvents tbDevice As System.Windows.Forms.TextBox
    Friend WithEvents lUri As System.Windows.Forms.Label
    Friend WithEvents tbUri As System.Windows.Forms.TextBox
    Friend WithEvents lRate As System.Windows.Forms.Label
    Friend WithEvents nudRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbCredenziali As System.Windows.Forms.CheckBox
    Friend WithEvents lUtente As System.Windows.Forms.Label
    Friend WithEvents tbUtente As System.Windows.Forms.TextBox
    Friend WithEvents lPassword As System.Windows.Forms.Label
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
    Friend WithEvents lDominio As System.Windows.Forms.Label
    Friend WithEvents tbDominio As System.Windows.Forms.TextBox
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bAnnulla As System.Windows.Forms.Button
End Class
