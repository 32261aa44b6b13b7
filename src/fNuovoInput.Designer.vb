Partial Class fNuovoInput
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.gbInput = New System.Windows.Forms.GroupBox
        Me.cbInCalibr = New System.Windows.Forms.CheckBox
        Me.cbInManut = New System.Windows.Forms.CheckBox
        Me.cbSorgente = New System.Windows.Forms.ComboBox
        Me.tbFormula = New System.Windows.Forms.TextBox
        Me.cbAbilitato = New System.Windows.Forms.CheckBox
        Me.cbPorta = New System.Windows.Forms.ComboBox
        Me.bAvanzate = New System.Windows.Forms.Button
        Me.Label25 = New System.Windows.Forms.Label
        Me.cbVariabile = New System.Windows.Forms.ComboBox
        Me.nudTCamp = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.tbId = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbSonda = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudPorta = New System.Windows.Forms.NumericUpDown
        Me.nudIndirizzo = New System.Windows.Forms.NumericUpDown
        Me.nudNodoSeriale = New System.Windows.Forms.NumericUpDown
        Me.tbNodoIp = New System.Windows.Forms.TextBox
        Me.cbCom = New System.Windows.Forms.ComboBox
        Me.cbTipoIngresso = New System.Windows.Forms.ComboBox
        Me.tbNome = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.gbEng = New System.Windows.Forms.GroupBox
        Me.nudDecimali = New System.Windows.Forms.NumericUpDown
        Me.nudScalaB = New System.Windows.Forms.NumericUpDown
        Me.nudScalaA = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.tbUM = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.gbAlarm = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.nudSp4 = New System.Windows.Forms.NumericUpDown
        Me.nudSp3 = New System.Windows.Forms.NumericUpDown
        Me.nudSp2 = New System.Windows.Forms.NumericUpDown
        Me.cbAz12 = New System.Windows.Forms.ComboBox
        Me.cbAz42 = New System.Windows.Forms.ComboBox
        Me.cbAz32 = New System.Windows.Forms.ComboBox
        Me.cbAz22 = New System.Windows.Forms.ComboBox
        Me.cbAz21 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cbAll4 = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cbAll3 = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cbAll2 = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cbAll1 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cbAz11 = New System.Windows.Forms.ComboBox
        Me.cbAz31 = New System.Windows.Forms.ComboBox
        Me.cbAz41 = New System.Windows.Forms.ComboBox
        Me.nudSp1 = New System.Windows.Forms.NumericUpDown
        Me.cbAz51 = New System.Windows.Forms.ComboBox
        Me.cbAz52 = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.nudRit1 = New System.Windows.Forms.NumericUpDown
        Me.nudRit2 = New System.Windows.Forms.NumericUpDown
        Me.nudRit3 = New System.Windows.Forms.NumericUpDown
        Me.nudRit4 = New System.Windows.Forms.NumericUpDown
        Me.nudRit5 = New System.Windows.Forms.NumericUpDown
        Me.Label27 = New System.Windows.Forms.Label
        Me.cbCrit1 = New System.Windows.Forms.ComboBox
        Me.cbCrit2 = New System.Windows.Forms.ComboBox
        Me.cbCrit3 = New System.Windows.Forms.ComboBox
        Me.cbCrit4 = New System.Windows.Forms.ComboBox
        Me.cbCrit5 = New System.Windows.Forms.ComboBox
        Me.cbUscita11 = New System.Windows.Forms.ComboBox
        Me.cbUscita21 = New System.Windows.Forms.ComboBox
        Me.cbUscita31 = New System.Windows.Forms.ComboBox
        Me.cbUscita41 = New System.Windows.Forms.ComboBox
        Me.cbUscita51 = New System.Windows.Forms.ComboBox
        Me.cbUscita12 = New System.Windows.Forms.ComboBox
        Me.cbUscita22 = New System.Windows.Forms.ComboBox
        Me.cbUscita32 = New System.Windows.Forms.ComboBox
        Me.cbUscita42 = New System.Windows.Forms.ComboBox
        Me.cbUscita52 = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.bAnteprima = New System.Windows.Forms.Button
        Me.bCanc = New System.Windows.Forms.Button
        Me.bImmagine = New System.Windows.Forms.Button
        Me.lImmagine = New System.Windows.Forms.Label
        Me.ofdCanali = New System.Windows.Forms.OpenFileDialog
        Me.gbDataLogger = New System.Windows.Forms.GroupBox
        Me.nudDownload = New System.Windows.Forms.NumericUpDown
        Me.Label24 = New System.Windows.Forms.Label
        Me.cbDataLogger = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.bAnteProc = New System.Windows.Forms.Button
        Me.bCancProc = New System.Windows.Forms.Button
        Me.bProc = New System.Windows.Forms.Button
        Me.lProcedura = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.bAnteVarie = New System.Windows.Forms.Button
        Me.bCancVarie = New System.Windows.Forms.Button
        Me.bVarie = New System.Windows.Forms.Button
        Me.lVarie = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbInput.SuspendLayout()
        CType(Me.nudTCamp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPorta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIndirizzo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNodoSeriale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEng.SuspendLayout()
        CType(Me.nudDecimali, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudScalaB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudScalaA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarm.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nudSp4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSp3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRit5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.gbDataLogger.SuspendLayout()
        CType(Me.nudDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(543, 494)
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
        Me.gbInput.Controls.Add(Me.cbSorgente)
        Me.gbInput.Controls.Add(Me.tbFormula)
        Me.gbInput.Controls.Add(Me.cbAbilitato)
        Me.gbInput.Controls.Add(Me.cbPorta)
        Me.gbInput.Controls.Add(Me.bAvanzate)
        Me.gbInput.Controls.Add(Me.Label25)
        Me.gbInput.Controls.Add(Me.cbVariabile)
        Me.gbInput.Controls.Add(Me.nudTCamp)
        Me.gbInput.Controls.Add(Me.Label22)
        Me.gbInput.Controls.Add(Me.tbId)
        Me.gbInput.Controls.Add(Me.Label8)
        Me.gbInput.Controls.Add(Me.cbSonda)
        Me.gbInput.Controls.Add(Me.Label7)
        Me.gbInput.Controls.Add(Me.nudPorta)
        Me.gbInput.Controls.Add(Me.nudIndirizzo)
        Me.gbInput.Controls.Add(Me.nudNodoSeriale)
        Me.gbInput.Controls.Add(Me.tbNodoIp)
        Me.gbInput.Controls.Add(Me.cbCom)
        Me.gbInput.Controls.Add(Me.cbTipoIngresso)
        Me.gbInput.Controls.Add(Me.tbNome)
        Me.gbInput.Controls.Add(Me.Label6)
        Me.gbInput.Controls.Add(Me.Label5)
        Me.gbInput.Controls.Add(Me.Label4)
        Me.gbInput.Controls.Add(Me.Label3)
        Me.gbInput.Controls.Add(Me.Label2)
        Me.gbInput.Controls.Add(Me.Label1)
        Me.gbInput.Location = New System.Drawing.Point(12, 5)
        Me.gbInput.Name = "gbInput"
        Me.gbInput.Size = New System.Drawing.Size(289, 289)
        Me.gbInput.TabIndex = 1
        Me.gbInput.TabStop = False
        Me.gbInput.Text = "Dati Ingresso"
        '
        'cbInCalibr
        '
        Me.cbInCalibr.AutoSize = True
        Me.cbInCalibr.Location = New System.Drawing.Point(149, 51)
        Me.cbInCalibr.Name = "cbInCalibr"
        Me.cbInCalibr.Size = New System.Drawing.Size(95, 17)
        Me.cbInCalibr.TabIndex = 25
        Me.cbInCalibr.Text = "In Calibrazione"
        Me.cbInCalibr.UseVisualStyleBackColor = True
        '
        'cbInManut
        '
        Me.cbInManut.AutoSize = True
        Me.cbInManut.Location = New System.Drawing.Point(15, 51)
        Me.cbInManut.Name = "cbInManut"
        Me.cbInManut.Size = New System.Drawing.Size(105, 17)
        Me.cbInManut.TabIndex = 24
        Me.cbInManut.Text = "In Manutenzione"
        Me.cbInManut.UseVisualStyleBackColor = True
        '
        'cbSorgente
        '
        Me.cbSorgente.FormattingEnabled = True
        Me.cbSorgente.Location = New System.Drawing.Point(13, 268)
        Me.cbSorgente.Name = "cbSorgente"
        Me.cbSorgente.Size = New System.Drawing.Size(121, 21)
        Me.cbSorgente.TabIndex = 23
        '
        'tbFormula
        '
        Me.tbFormula.Location = New System.Drawing.Point(17, 7)
        Me.tbFormula.MaxLength = 255
        Me.tbFormula.Name = "tbFormula"
        Me.tbFormula.Size = New System.Drawing.Size(257, 20)
        Me.tbFormula.TabIndex = 6
        '
        'cbAbilitato
        '
        Me.cbAbilitato.AutoSize = True
        Me.cbAbilitato.Location = New System.Drawing.Point(211, 29)
        Me.cbAbilitato.Name = "cbAbilitato"
        Me.cbAbilitato.Size = New System.Drawing.Size(63, 17)
        Me.cbAbilitato.TabIndex = 22
        Me.cbAbilitato.Text = "Abilitato"
        Me.cbAbilitato.UseVisualStyleBackColor = True
        '
        'cbPorta
        '
        Me.cbPorta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPorta.FormattingEnabled = True
        Me.cbPorta.Location = New System.Drawing.Point(207, 208)
        Me.cbPorta.Name = "cbPorta"
        Me.cbPorta.Size = New System.Drawing.Size(65, 21)
        Me.cbPorta.TabIndex = 13
        '
        'bAvanzate
        '
        Me.bAvanzate.Location = New System.Drawing.Point(197, 260)
        Me.bAvanzate.Name = "bAvanzate"
        Me.bAvanzate.Size = New System.Drawing.Size(75, 23)
        Me.bAvanzate.TabIndex = 16
        Me.bAvanzate.Text = "Avanzate"
        Me.bAvanzate.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(12, 257)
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
        Me.cbVariabile.Location = New System.Drawing.Point(68, 231)
        Me.cbVariabile.Name = "cbVariabile"
        Me.cbVariabile.Size = New System.Drawing.Size(204, 21)
        Me.cbVariabile.TabIndex = 14
        '
        'nudTCamp
        '
        Me.nudTCamp.Location = New System.Drawing.Point(169, 116)
        Me.nudTCamp.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.nudTCamp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTCamp.Name = "nudTCamp"
        Me.nudTCamp.Size = New System.Drawing.Size(103, 20)
        Me.nudTCamp.TabIndex = 5
        Me.nudTCamp.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(12, 119)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(151, 13)
        Me.Label22.TabIndex = 16
        Me.Label22.Text = "Tempo Campionamento (sec.):"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbId
        '
        Me.tbId.Location = New System.Drawing.Point(39, 27)
        Me.tbId.MaxLength = 20
        Me.tbId.Name = "tbId"
        Me.tbId.Size = New System.Drawing.Size(151, 20)
        Me.tbId.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 30)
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
        Me.cbSonda.Location = New System.Drawing.Point(79, 139)
        Me.cbSonda.Name = "cbSonda"
        Me.cbSonda.Size = New System.Drawing.Size(193, 21)
        Me.cbSonda.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 142)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Dispositivo:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudPorta
        '
        Me.nudPorta.Location = New System.Drawing.Point(100, 186)
        Me.nudPorta.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudPorta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPorta.Name = "nudPorta"
        Me.nudPorta.Size = New System.Drawing.Size(53, 20)
        Me.nudPorta.TabIndex = 10
        Me.nudPorta.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudIndirizzo
        '
        Me.nudIndirizzo.Location = New System.Drawing.Point(109, 255)
        Me.nudIndirizzo.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudIndirizzo.Name = "nudIndirizzo"
        Me.nudIndirizzo.Size = New System.Drawing.Size(81, 20)
        Me.nudIndirizzo.TabIndex = 15
        '
        'nudNodoSeriale
        '
        Me.nudNodoSeriale.Location = New System.Drawing.Point(131, 208)
        Me.nudNodoSeriale.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudNodoSeriale.Name = "nudNodoSeriale"
        Me.nudNodoSeriale.Size = New System.Drawing.Size(68, 20)
        Me.nudNodoSeriale.TabIndex = 12
        '
        'tbNodoIp
        '
        Me.tbNodoIp.Location = New System.Drawing.Point(159, 186)
        Me.tbNodoIp.MaxLength = 15
        Me.tbNodoIp.Name = "tbNodoIp"
        Me.tbNodoIp.Size = New System.Drawing.Size(113, 20)
        Me.tbNodoIp.TabIndex = 11
        '
        'cbCom
        '
        Me.cbCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCom.FormattingEnabled = True
        Me.cbCom.Location = New System.Drawing.Point(100, 162)
        Me.cbCom.Name = "cbCom"
        Me.cbCom.Size = New System.Drawing.Size(172, 21)
        Me.cbCom.TabIndex = 7
        '
        'cbTipoIngresso
        '
        Me.cbTipoIngresso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoIngresso.FormattingEnabled = True
        Me.cbTipoIngresso.Location = New System.Drawing.Point(59, 93)
        Me.cbTipoIngresso.Name = "cbTipoIngresso"
        Me.cbTipoIngresso.Size = New System.Drawing.Size(213, 21)
        Me.cbTipoIngresso.TabIndex = 4
        '
        'tbNome
        '
        Me.tbNome.Location = New System.Drawing.Point(83, 70)
        Me.tbNome.MaxLength = 50
        Me.tbNome.Name = "tbNome"
        Me.tbNome.Size = New System.Drawing.Size(189, 20)
        Me.tbNome.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 234)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Variabile:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 211)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Indirizzo/Porta Seriale:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 188)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Porta/Ip Nodo:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 165)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Comunicazione:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Tipo:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Descrizione:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbEng
        '
        Me.gbEng.Controls.Add(Me.nudDecimali)
        Me.gbEng.Controls.Add(Me.nudScalaB)
        Me.gbEng.Controls.Add(Me.nudScalaA)
        Me.gbEng.Controls.Add(Me.Label12)
        Me.gbEng.Controls.Add(Me.Label11)
        Me.gbEng.Controls.Add(Me.Label10)
        Me.gbEng.Controls.Add(Me.tbUM)
        Me.gbEng.Controls.Add(Me.Label9)
        Me.gbEng.Location = New System.Drawing.Point(486, 5)
        Me.gbEng.Name = "gbEng"
        Me.gbEng.Size = New System.Drawing.Size(200, 156)
        Me.gbEng.TabIndex = 2
        Me.gbEng.TabStop = False
        Me.gbEng.Text = "Conversione"
        '
        'nudDecimali
        '
        Me.nudDecimali.Location = New System.Drawing.Point(72, 107)
        Me.nudDecimali.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudDecimali.Name = "nudDecimali"
        Me.nudDecimali.Size = New System.Drawing.Size(43, 20)
        Me.nudDecimali.TabIndex = 4
        '
        'nudScalaB
        '
        Me.nudScalaB.Location = New System.Drawing.Point(86, 82)
        Me.nudScalaB.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudScalaB.Minimum = New Decimal(New Integer() {65535, 0, 0, -2147483648})
        Me.nudScalaB.Name = "nudScalaB"
        Me.nudScalaB.Size = New System.Drawing.Size(86, 20)
        Me.nudScalaB.TabIndex = 3
        '
        'nudScalaA
        '
        Me.nudScalaA.Location = New System.Drawing.Point(86, 57)
        Me.nudScalaA.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudScalaA.Minimum = New Decimal(New Integer() {65535, 0, 0, -2147483648})
        Me.nudScalaA.Name = "nudScalaA"
        Me.nudScalaA.Size = New System.Drawing.Size(86, 20)
        Me.nudScalaA.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(11, 109)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Decimali:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(11, 84)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Scala Bassa:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(11, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Scala Alta:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbUM
        '
        Me.tbUM.Location = New System.Drawing.Point(97, 31)
        Me.tbUM.MaxLength = 10
        Me.tbUM.Name = "tbUM"
        Me.tbUM.Size = New System.Drawing.Size(89, 20)
        Me.tbUM.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(11, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Unità di Misura:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbAlarm
        '
        Me.gbAlarm.Controls.Add(Me.TableLayoutPanel2)
        Me.gbAlarm.Location = New System.Drawing.Point(12, 300)
        Me.gbAlarm.Name = "gbAlarm"
        Me.gbAlarm.Size = New System.Drawing.Size(674, 183)
        Me.gbAlarm.TabIndex = 3
        Me.gbAlarm.TabStop = False
        Me.gbAlarm.Text = "Allarmi"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 9
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.337361!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.056395!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.07049!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.07049!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.07049!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.09869!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.09869!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.09869!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.09869!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label23, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label21, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.nudSp4, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.nudSp3, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.nudSp2, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAz12, 7, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAz42, 7, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAz32, 7, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAz22, 7, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAz21, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAll4, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAll3, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAll2, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label17, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAll1, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label18, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label19, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label20, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAz11, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAz31, 5, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAz41, 5, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.nudSp1, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAz51, 5, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAz52, 7, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label26, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.nudRit1, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.nudRit2, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.nudRit3, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.nudRit4, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.nudRit5, 3, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label27, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cbCrit1, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cbCrit2, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cbCrit3, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cbCrit4, 4, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cbCrit5, 4, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.cbUscita11, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cbUscita21, 6, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cbUscita31, 6, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cbUscita41, 6, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cbUscita51, 6, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.cbUscita12, 8, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cbUscita22, 8, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cbUscita32, 8, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cbUscita42, 8, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cbUscita52, 8, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label28, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label29, 8, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(662, 158)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(4, 137)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(28, 13)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Com"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(474, 7)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(85, 13)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "Azione 2"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudSp4
        '
        Me.nudSp4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudSp4.Location = New System.Drawing.Point(92, 108)
        Me.nudSp4.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudSp4.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.nudSp4.Name = "nudSp4"
        Me.nudSp4.Size = New System.Drawing.Size(59, 20)
        Me.nudSp4.TabIndex = 26
        '
        'nudSp3
        '
        Me.nudSp3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudSp3.Location = New System.Drawing.Point(92, 82)
        Me.nudSp3.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudSp3.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.nudSp3.Name = "nudSp3"
        Me.nudSp3.Size = New System.Drawing.Size(59, 20)
        Me.nudSp3.TabIndex = 18
        '
        'nudSp2
        '
        Me.nudSp2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudSp2.Location = New System.Drawing.Point(92, 56)
        Me.nudSp2.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudSp2.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.nudSp2.Name = "nudSp2"
        Me.nudSp2.Size = New System.Drawing.Size(59, 20)
        Me.nudSp2.TabIndex = 10
        '
        'cbAz12
        '
        Me.cbAz12.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAz12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAz12.FormattingEnabled = True
        Me.cbAz12.Location = New System.Drawing.Point(474, 30)
        Me.cbAz12.Name = "cbAz12"
        Me.cbAz12.Size = New System.Drawing.Size(85, 21)
        Me.cbAz12.TabIndex = 7
        '
        'cbAz42
        '
        Me.cbAz42.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAz42.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAz42.FormattingEnabled = True
        Me.cbAz42.Location = New System.Drawing.Point(474, 108)
        Me.cbAz42.Name = "cbAz42"
        Me.cbAz42.Size = New System.Drawing.Size(85, 21)
        Me.cbAz42.TabIndex = 31
        '
        'cbAz32
        '
        Me.cbAz32.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAz32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAz32.FormattingEnabled = True
        Me.cbAz32.Location = New System.Drawing.Point(474, 82)
        Me.cbAz32.Name = "cbAz32"
        Me.cbAz32.Size = New System.Drawing.Size(85, 21)
        Me.cbAz32.TabIndex = 23
        '
        'cbAz22
        '
        Me.cbAz22.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAz22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAz22.FormattingEnabled = True
        Me.cbAz22.Location = New System.Drawing.Point(474, 56)
        Me.cbAz22.Name = "cbAz22"
        Me.cbAz22.Size = New System.Drawing.Size(85, 21)
        Me.cbAz22.TabIndex = 15
        '
        'cbAz21
        '
        Me.cbAz21.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAz21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAz21.FormattingEnabled = True
        Me.cbAz21.Location = New System.Drawing.Point(290, 56)
        Me.cbAz21.Name = "cbAz21"
        Me.cbAz21.Size = New System.Drawing.Size(85, 21)
        Me.cbAz21.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "All."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 33)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(28, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "1"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbAll4
        '
        Me.cbAll4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAll4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAll4.FormattingEnabled = True
        Me.cbAll4.Location = New System.Drawing.Point(39, 108)
        Me.cbAll4.Name = "cbAll4"
        Me.cbAll4.Size = New System.Drawing.Size(46, 21)
        Me.cbAll4.TabIndex = 25
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(4, 59)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "2"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbAll3
        '
        Me.cbAll3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAll3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAll3.FormattingEnabled = True
        Me.cbAll3.Location = New System.Drawing.Point(39, 82)
        Me.cbAll3.Name = "cbAll3"
        Me.cbAll3.Size = New System.Drawing.Size(46, 21)
        Me.cbAll3.TabIndex = 17
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(4, 85)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "3"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbAll2
        '
        Me.cbAll2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAll2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAll2.FormattingEnabled = True
        Me.cbAll2.Location = New System.Drawing.Point(39, 56)
        Me.cbAll2.Name = "cbAll2"
        Me.cbAll2.Size = New System.Drawing.Size(46, 21)
        Me.cbAll2.TabIndex = 9
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 111)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 13)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "4"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbAll1
        '
        Me.cbAll1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAll1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAll1.FormattingEnabled = True
        Me.cbAll1.Location = New System.Drawing.Point(39, 30)
        Me.cbAll1.Name = "cbAll1"
        Me.cbAll1.Size = New System.Drawing.Size(46, 21)
        Me.cbAll1.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(39, 7)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 13)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Tipo"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(92, 7)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 13)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "SetPoint"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(290, 7)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 13)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Azione 1"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbAz11
        '
        Me.cbAz11.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAz11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAz11.DropDownWidth = 85
        Me.cbAz11.FormattingEnabled = True
        Me.cbAz11.Location = New System.Drawing.Point(290, 30)
        Me.cbAz11.Name = "cbAz11"
        Me.cbAz11.Size = New System.Drawing.Size(85, 21)
        Me.cbAz11.TabIndex = 5
        '
        'cbAz31
        '
        Me.cbAz31.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAz31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAz31.FormattingEnabled = True
        Me.cbAz31.Location = New System.Drawing.Point(290, 82)
        Me.cbAz31.Name = "cbAz31"
        Me.cbAz31.Size = New System.Drawing.Size(85, 21)
        Me.cbAz31.TabIndex = 21
        '
        'cbAz41
        '
        Me.cbAz41.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAz41.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAz41.FormattingEnabled = True
        Me.cbAz41.Location = New System.Drawing.Point(290, 108)
        Me.cbAz41.Name = "cbAz41"
        Me.cbAz41.Size = New System.Drawing.Size(85, 21)
        Me.cbAz41.TabIndex = 29
        '
        'nudSp1
        '
        Me.nudSp1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudSp1.Location = New System.Drawing.Point(92, 30)
        Me.nudSp1.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudSp1.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.nudSp1.Name = "nudSp1"
        Me.nudSp1.Size = New System.Drawing.Size(59, 20)
        Me.nudSp1.TabIndex = 2
        '
        'cbAz51
        '
        Me.cbAz51.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAz51.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAz51.FormattingEnabled = True
        Me.cbAz51.Location = New System.Drawing.Point(290, 134)
        Me.cbAz51.Name = "cbAz51"
        Me.cbAz51.Size = New System.Drawing.Size(85, 21)
        Me.cbAz51.TabIndex = 35
        '
        'cbAz52
        '
        Me.cbAz52.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAz52.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAz52.FormattingEnabled = True
        Me.cbAz52.Location = New System.Drawing.Point(474, 134)
        Me.cbAz52.Name = "cbAz52"
        Me.cbAz52.Size = New System.Drawing.Size(85, 21)
        Me.cbAz52.TabIndex = 37
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(158, 7)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 13)
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "Rit. Inn. (s)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudRit1
        '
        Me.nudRit1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudRit1.Location = New System.Drawing.Point(158, 30)
        Me.nudRit1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudRit1.Name = "nudRit1"
        Me.nudRit1.Size = New System.Drawing.Size(59, 20)
        Me.nudRit1.TabIndex = 3
        '
        'nudRit2
        '
        Me.nudRit2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudRit2.Location = New System.Drawing.Point(158, 56)
        Me.nudRit2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudRit2.Name = "nudRit2"
        Me.nudRit2.Size = New System.Drawing.Size(59, 20)
        Me.nudRit2.TabIndex = 11
        '
        'nudRit3
        '
        Me.nudRit3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudRit3.Location = New System.Drawing.Point(158, 82)
        Me.nudRit3.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudRit3.Name = "nudRit3"
        Me.nudRit3.Size = New System.Drawing.Size(59, 20)
        Me.nudRit3.TabIndex = 19
        '
        'nudRit4
        '
        Me.nudRit4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudRit4.Location = New System.Drawing.Point(158, 108)
        Me.nudRit4.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudRit4.Name = "nudRit4"
        Me.nudRit4.Size = New System.Drawing.Size(59, 20)
        Me.nudRit4.TabIndex = 27
        '
        'nudRit5
        '
        Me.nudRit5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudRit5.Location = New System.Drawing.Point(158, 134)
        Me.nudRit5.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudRit5.Name = "nudRit5"
        Me.nudRit5.Size = New System.Drawing.Size(59, 20)
        Me.nudRit5.TabIndex = 33
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(224, 7)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(59, 13)
        Me.Label27.TabIndex = 24
        Me.Label27.Text = "Criticità"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbCrit1
        '
        Me.cbCrit1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCrit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCrit1.FormattingEnabled = True
        Me.cbCrit1.Location = New System.Drawing.Point(224, 30)
        Me.cbCrit1.Name = "cbCrit1"
        Me.cbCrit1.Size = New System.Drawing.Size(59, 21)
        Me.cbCrit1.TabIndex = 4
        '
        'cbCrit2
        '
        Me.cbCrit2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCrit2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCrit2.FormattingEnabled = True
        Me.cbCrit2.Location = New System.Drawing.Point(224, 56)
        Me.cbCrit2.Name = "cbCrit2"
        Me.cbCrit2.Size = New System.Drawing.Size(59, 21)
        Me.cbCrit2.TabIndex = 12
        '
        'cbCrit3
        '
        Me.cbCrit3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCrit3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCrit3.FormattingEnabled = True
        Me.cbCrit3.Location = New System.Drawing.Point(224, 82)
        Me.cbCrit3.Name = "cbCrit3"
        Me.cbCrit3.Size = New System.Drawing.Size(59, 21)
        Me.cbCrit3.TabIndex = 20
        '
        'cbCrit4
        '
        Me.cbCrit4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCrit4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCrit4.FormattingEnabled = True
        Me.cbCrit4.Location = New System.Drawing.Point(224, 108)
        Me.cbCrit4.Name = "cbCrit4"
        Me.cbCrit4.Size = New System.Drawing.Size(59, 21)
        Me.cbCrit4.TabIndex = 28
        '
        'cbCrit5
        '
        Me.cbCrit5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCrit5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCrit5.FormattingEnabled = True
        Me.cbCrit5.Location = New System.Drawing.Point(224, 134)
        Me.cbCrit5.Name = "cbCrit5"
        Me.cbCrit5.Size = New System.Drawing.Size(59, 21)
        Me.cbCrit5.TabIndex = 34
        '
        'cbUscita11
        '
        Me.cbUscita11.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbUscita11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUscita11.DropDownWidth = 170
        Me.cbUscita11.FormattingEnabled = True
        Me.cbUscita11.Location = New System.Drawing.Point(382, 30)
        Me.cbUscita11.Name = "cbUscita11"
        Me.cbUscita11.Size = New System.Drawing.Size(85, 21)
        Me.cbUscita11.TabIndex = 6
        '
        'cbUscita21
        '
        Me.cbUscita21.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbUscita21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUscita21.DropDownWidth = 170
        Me.cbUscita21.FormattingEnabled = True
        Me.cbUscita21.Location = New System.Drawing.Point(382, 56)
        Me.cbUscita21.Name = "cbUscita21"
        Me.cbUscita21.Size = New System.Drawing.Size(85, 21)
        Me.cbUscita21.TabIndex = 14
        '
        'cbUscita31
        '
        Me.cbUscita31.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbUscita31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUscita31.DropDownWidth = 170
        Me.cbUscita31.FormattingEnabled = True
        Me.cbUscita31.Location = New System.Drawing.Point(382, 82)
        Me.cbUscita31.Name = "cbUscita31"
        Me.cbUscita31.Size = New System.Drawing.Size(85, 21)
        Me.cbUscita31.TabIndex = 22
        '
        'cbUscita41
        '
        Me.cbUscita41.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbUscita41.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUscita41.DropDownWidth = 170
        Me.cbUscita41.FormattingEnabled = True
        Me.cbUscita41.Location = New System.Drawing.Point(382, 108)
        Me.cbUscita41.Name = "cbUscita41"
        Me.cbUscita41.Size = New System.Drawing.Size(85, 21)
        Me.cbUscita41.TabIndex = 30
        '
        'cbUscita51
        '
        Me.cbUscita51.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbUscita51.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUscita51.DropDownWidth = 170
        Me.cbUscita51.FormattingEnabled = True
        Me.cbUscita51.Location = New System.Drawing.Point(382, 134)
        Me.cbUscita51.Name = "cbUscita51"
        Me.cbUscita51.Size = New System.Drawing.Size(85, 21)
        Me.cbUscita51.TabIndex = 36
        '
        'cbUscita12
        '
        Me.cbUscita12.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbUscita12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUscita12.DropDownWidth = 170
        Me.cbUscita12.FormattingEnabled = True
        Me.cbUscita12.Location = New System.Drawing.Point(566, 30)
        Me.cbUscita12.Name = "cbUscita12"
        Me.cbUscita12.Size = New System.Drawing.Size(92, 21)
        Me.cbUscita12.TabIndex = 8
        '
        'cbUscita22
        '
        Me.cbUscita22.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbUscita22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUscita22.DropDownWidth = 170
        Me.cbUscita22.FormattingEnabled = True
        Me.cbUscita22.Location = New System.Drawing.Point(566, 56)
        Me.cbUscita22.Name = "cbUscita22"
        Me.cbUscita22.Size = New System.Drawing.Size(92, 21)
        Me.cbUscita22.TabIndex = 16
        '
        'cbUscita32
        '
        Me.cbUscita32.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbUscita32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUscita32.DropDownWidth = 170
        Me.cbUscita32.FormattingEnabled = True
        Me.cbUscita32.Location = New System.Drawing.Point(566, 82)
        Me.cbUscita32.Name = "cbUscita32"
        Me.cbUscita32.Size = New System.Drawing.Size(92, 21)
        Me.cbUscita32.TabIndex = 24
        '
        'cbUscita42
        '
        Me.cbUscita42.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbUscita42.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUscita42.DropDownWidth = 170
        Me.cbUscita42.FormattingEnabled = True
        Me.cbUscita42.Location = New System.Drawing.Point(566, 108)
        Me.cbUscita42.Name = "cbUscita42"
        Me.cbUscita42.Size = New System.Drawing.Size(92, 21)
        Me.cbUscita42.TabIndex = 32
        '
        'cbUscita52
        '
        Me.cbUscita52.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbUscita52.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUscita52.DropDownWidth = 170
        Me.cbUscita52.FormattingEnabled = True
        Me.cbUscita52.Location = New System.Drawing.Point(566, 134)
        Me.cbUscita52.Name = "cbUscita52"
        Me.cbUscita52.Size = New System.Drawing.Size(92, 21)
        Me.cbUscita52.TabIndex = 38
        '
        'Label28
        '
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(382, 7)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(85, 13)
        Me.Label28.TabIndex = 39
        Me.Label28.Text = "Uscita 1"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(566, 7)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(92, 13)
        Me.Label29.TabIndex = 40
        Me.Label29.Text = "Uscita 2"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.bAnteprima)
        Me.GroupBox1.Controls.Add(Me.bCanc)
        Me.GroupBox1.Controls.Add(Me.bImmagine)
        Me.GroupBox1.Controls.Add(Me.lImmagine)
        Me.GroupBox1.Location = New System.Drawing.Point(306, 167)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(122, 127)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Localizzazione"
        '
        'bAnteprima
        '
        Me.bAnteprima.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAnteprima.Location = New System.Drawing.Point(3, 98)
        Me.bAnteprima.Name = "bAnteprima"
        Me.bAnteprima.Size = New System.Drawing.Size(116, 23)
        Me.bAnteprima.TabIndex = 3
        Me.bAnteprima.Text = "Anteprima"
        Me.bAnteprima.UseVisualStyleBackColor = True
        '
        'bCanc
        '
        Me.bCanc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bCanc.Location = New System.Drawing.Point(62, 72)
        Me.bCanc.Name = "bCanc"
        Me.bCanc.Size = New System.Drawing.Size(57, 23)
        Me.bCanc.TabIndex = 2
        Me.bCanc.Text = "Cancella"
        Me.bCanc.UseVisualStyleBackColor = True
        '
        'bImmagine
        '
        Me.bImmagine.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bImmagine.Location = New System.Drawing.Point(3, 72)
        Me.bImmagine.Name = "bImmagine"
        Me.bImmagine.Size = New System.Drawing.Size(57, 23)
        Me.bImmagine.TabIndex = 1
        Me.bImmagine.Text = "Imposta"
        Me.bImmagine.UseVisualStyleBackColor = True
        '
        'lImmagine
        '
        Me.lImmagine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lImmagine.Location = New System.Drawing.Point(6, 16)
        Me.lImmagine.Name = "lImmagine"
        Me.lImmagine.Size = New System.Drawing.Size(110, 50)
        Me.lImmagine.TabIndex = 0
        Me.lImmagine.Text = "Nessuna immagine associata"
        Me.lImmagine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ofdCanali
        '
        Me.ofdCanali.FileName = "OpenFileDialog1"
        '
        'gbDataLogger
        '
        Me.gbDataLogger.Controls.Add(Me.nudDownload)
        Me.gbDataLogger.Controls.Add(Me.Label24)
        Me.gbDataLogger.Controls.Add(Me.cbDataLogger)
        Me.gbDataLogger.Location = New System.Drawing.Point(307, 5)
        Me.gbDataLogger.Name = "gbDataLogger"
        Me.gbDataLogger.Size = New System.Drawing.Size(173, 156)
        Me.gbDataLogger.TabIndex = 5
        Me.gbDataLogger.TabStop = False
        Me.gbDataLogger.Text = "Data-Logger"
        '
        'nudDownload
        '
        Me.nudDownload.Location = New System.Drawing.Point(30, 106)
        Me.nudDownload.Maximum = New Decimal(New Integer() {15000, 0, 0, 0})
        Me.nudDownload.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDownload.Name = "nudDownload"
        Me.nudDownload.Size = New System.Drawing.Size(112, 20)
        Me.nudDownload.TabIndex = 2
        Me.nudDownload.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(27, 87)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(122, 13)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Tempo Download (min.):"
        '
        'cbDataLogger
        '
        Me.cbDataLogger.Location = New System.Drawing.Point(41, 36)
        Me.cbDataLogger.Name = "cbDataLogger"
        Me.cbDataLogger.Size = New System.Drawing.Size(112, 41)
        Me.cbDataLogger.TabIndex = 0
        Me.cbDataLogger.Text = "Abilita Funzione Data-Logger"
        Me.cbDataLogger.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.bAnteProc)
        Me.GroupBox2.Controls.Add(Me.bCancProc)
        Me.GroupBox2.Controls.Add(Me.bProc)
        Me.GroupBox2.Controls.Add(Me.lProcedura)
        Me.GroupBox2.Location = New System.Drawing.Point(434, 167)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(123, 127)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Procedura"
        '
        'bAnteProc
        '
        Me.bAnteProc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAnteProc.Location = New System.Drawing.Point(4, 98)
        Me.bAnteProc.Name = "bAnteProc"
        Me.bAnteProc.Size = New System.Drawing.Size(116, 23)
        Me.bAnteProc.TabIndex = 3
        Me.bAnteProc.Text = "Anteprima"
        Me.bAnteProc.UseVisualStyleBackColor = True
        '
        'bCancProc
        '
        Me.bCancProc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bCancProc.Location = New System.Drawing.Point(63, 72)
        Me.bCancProc.Name = "bCancProc"
        Me.bCancProc.Size = New System.Drawing.Size(57, 23)
        Me.bCancProc.TabIndex = 2
        Me.bCancProc.Text = "Cancella"
        Me.bCancProc.UseVisualStyleBackColor = True
        '
        'bProc
        '
        Me.bProc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bProc.Location = New System.Drawing.Point(4, 72)
        Me.bProc.Name = "bProc"
        Me.bProc.Size = New System.Drawing.Size(57, 23)
        Me.bProc.TabIndex = 1
        Me.bProc.Text = "Imposta"
        Me.bProc.UseVisualStyleBackColor = True
        '
        'lProcedura
        '
        Me.lProcedura.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lProcedura.Location = New System.Drawing.Point(6, 16)
        Me.lProcedura.Name = "lProcedura"
        Me.lProcedura.Size = New System.Drawing.Size(111, 46)
        Me.lProcedura.TabIndex = 0
        Me.lProcedura.Text = "Nessun file associato"
        Me.lProcedura.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.bAnteVarie)
        Me.GroupBox3.Controls.Add(Me.bCancVarie)
        Me.GroupBox3.Controls.Add(Me.bVarie)
        Me.GroupBox3.Controls.Add(Me.lVarie)
        Me.GroupBox3.Location = New System.Drawing.Point(563, 167)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(124, 127)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Varie"
        '
        'bAnteVarie
        '
        Me.bAnteVarie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAnteVarie.Location = New System.Drawing.Point(4, 98)
        Me.bAnteVarie.Name = "bAnteVarie"
        Me.bAnteVarie.Size = New System.Drawing.Size(116, 23)
        Me.bAnteVarie.TabIndex = 3
        Me.bAnteVarie.Text = "Anteprima"
        Me.bAnteVarie.UseVisualStyleBackColor = True
        '
        'bCancVarie
        '
        Me.bCancVarie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bCancVarie.Location = New System.Drawing.Point(63, 72)
        Me.bCancVarie.Name = "bCancVarie"
        Me.bCancVarie.Size = New System.Drawing.Size(57, 23)
        Me.bCancVarie.TabIndex = 2
        Me.bCancVarie.Text = "Cancella"
        Me.bCancVarie.UseVisualStyleBackColor = True
        '
        'bVarie
        '
        Me.bVarie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bVarie.Location = New System.Drawing.Point(4, 72)
        Me.bVarie.Name = "bVarie"
        Me.bVarie.Size = New System.Drawing.Size(57, 23)
        Me.bVarie.TabIndex = 1
        Me.bVarie.Text = "Imposta"
        Me.bVarie.UseVisualStyleBackColor = True
        '
        'lVarie
        '
        Me.lVarie.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lVarie.Location = New System.Drawing.Point(6, 16)
        Me.lVarie.Name = "lVarie"
        Me.lVarie.Size = New System.Drawing.Size(112, 47)
        Me.lVarie.TabIndex = 0
        Me.lVarie.Text = "Nessun file associato"
        Me.lVarie.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fNuovoInput
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(701, 535)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.gbDataLogger)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbAlarm)
        Me.Controls.Add(Me.gbEng)
        Me.Controls.Add(Me.gbInput)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fNuovoInput"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nuovo Ingresso"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbInput.ResumeLayout(False)
        Me.gbInput.PerformLayout()
        CType(Me.nudTCamp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPorta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIndirizzo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNodoSeriale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEng.ResumeLayout(False)
        Me.gbEng.PerformLayout()
        CType(Me.nudDecimali, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudScalaB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudScalaA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarm.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nudSp4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSp3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRit5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.gbDataLogger.ResumeLayout(False)
        Me.gbDataLogger.PerformLayout()
        CType(Me.nudDownload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
