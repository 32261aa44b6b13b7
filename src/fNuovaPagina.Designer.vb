<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fNuovaPagina
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbZoom = New System.Windows.Forms.ComboBox()
        Me.cbZoomAuto = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.nudAggiornamento = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cbAggAuto = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.chAll4 = New System.Windows.Forms.CheckBox()
        Me.chAll3 = New System.Windows.Forms.CheckBox()
        Me.chAll2 = New System.Windows.Forms.CheckBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lCol7 = New System.Windows.Forms.Label()
        Me.bPersColore7 = New System.Windows.Forms.Button()
        Me.cbColore7 = New System.Windows.Forms.ComboBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lCol6 = New System.Windows.Forms.Label()
        Me.bPersColore6 = New System.Windows.Forms.Button()
        Me.cbColore6 = New System.Windows.Forms.ComboBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lCol5 = New System.Windows.Forms.Label()
        Me.bPersColore5 = New System.Windows.Forms.Button()
        Me.cbColore5 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cbAllTrend1 = New System.Windows.Forms.ComboBox()
        Me.cbAllTrend2 = New System.Windows.Forms.ComboBox()
        Me.cbAllTrend3 = New System.Windows.Forms.ComboBox()
        Me.cbAllTrend4 = New System.Windows.Forms.ComboBox()
        Me.cbAll1 = New System.Windows.Forms.ComboBox()
        Me.cbAll2 = New System.Windows.Forms.ComboBox()
        Me.cbAll3 = New System.Windows.Forms.ComboBox()
        Me.cbAll4 = New System.Windows.Forms.ComboBox()
        Me.lAll1 = New System.Windows.Forms.Label()
        Me.lAll2 = New System.Windows.Forms.Label()
        Me.lAll3 = New System.Windows.Forms.Label()
        Me.lAll4 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lCol4 = New System.Windows.Forms.Label()
        Me.bPersColore4 = New System.Windows.Forms.Button()
        Me.cbColore4 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chAll1 = New System.Windows.Forms.CheckBox()
        Me.tbDescr = New System.Windows.Forms.TextBox()
        Me.lNomePagina = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lCol3 = New System.Windows.Forms.Label()
        Me.bPersColore3 = New System.Windows.Forms.Button()
        Me.cbColore3 = New System.Windows.Forms.ComboBox()
        Me.cbIng3 = New System.Windows.Forms.ComboBox()
        Me.cbIng2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbIng1 = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lCol1 = New System.Windows.Forms.Label()
        Me.bPersColore1 = New System.Windows.Forms.Button()
        Me.cbColore1 = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lCol2 = New System.Windows.Forms.Label()
        Me.bPersColore2 = New System.Windows.Forms.Button()
        Me.cbColore2 = New System.Windows.Forms.ComboBox()
        Me.nudLimiteBasso = New System.Windows.Forms.NumericUpDown()
        Me.nudLimiteAlto = New System.Windows.Forms.NumericUpDown()
        Me.lBasso = New System.Windows.Forms.Label()
        Me.lAlto = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudAggiornamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.nudLimiteBasso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLimiteAlto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(422, 477)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 10
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 11
        Me.Cancel_Button.Text = "Annulla"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.cbZoom)
        Me.Panel1.Controls.Add(Me.cbZoomAuto)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.nudAggiornamento)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.cbAggAuto)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel1.Controls.Add(Me.tbDescr)
        Me.Panel1.Controls.Add(Me.lNomePagina)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Controls.Add(Me.nudLimiteBasso)
        Me.Panel1.Controls.Add(Me.nudLimiteAlto)
        Me.Panel1.Controls.Add(Me.lBasso)
        Me.Panel1.Controls.Add(Me.lAlto)
        Me.Panel1.Location = New System.Drawing.Point(12, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(557, 463)
        Me.Panel1.TabIndex = 6
        '
        'cbZoom
        '
        Me.cbZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbZoom.FormattingEnabled = True
        Me.cbZoom.Location = New System.Drawing.Point(274, 428)
        Me.cbZoom.Name = "cbZoom"
        Me.cbZoom.Size = New System.Drawing.Size(100, 21)
        Me.cbZoom.TabIndex = 24
        '
        'cbZoomAuto
        '
        Me.cbZoomAuto.AutoSize = True
        Me.cbZoomAuto.Location = New System.Drawing.Point(413, 430)
        Me.cbZoomAuto.Name = "cbZoomAuto"
        Me.cbZoomAuto.Size = New System.Drawing.Size(79, 17)
        Me.cbZoomAuto.TabIndex = 23
        Me.cbZoomAuto.Text = "Automatico"
        Me.cbZoomAuto.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(19, 431)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(249, 13)
        Me.Label22.TabIndex = 22
        Me.Label22.Text = "Imposta Zoom Predefinito (sec/pixel):"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudAggiornamento
        '
        Me.nudAggiornamento.Location = New System.Drawing.Point(274, 401)
        Me.nudAggiornamento.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudAggiornamento.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAggiornamento.Name = "nudAggiornamento"
        Me.nudAggiornamento.Size = New System.Drawing.Size(100, 20)
        Me.nudAggiornamento.TabIndex = 21
        Me.nudAggiornamento.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(19, 404)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(249, 13)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "Imposta Intervallo Aggiornamento RT (sec):"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbAggAuto
        '
        Me.cbAggAuto.AutoSize = True
        Me.cbAggAuto.Location = New System.Drawing.Point(413, 403)
        Me.cbAggAuto.Name = "cbAggAuto"
        Me.cbAggAuto.Size = New System.Drawing.Size(79, 17)
        Me.cbAggAuto.TabIndex = 19
        Me.cbAggAuto.Text = "Automatico"
        Me.cbAggAuto.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 187.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.chAll4, 5, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.chAll3, 5, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.chAll2, 5, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel9, 4, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel8, 4, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel7, 4, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label16, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label15, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label14, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label13, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label12, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label17, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label18, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label19, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.cbAllTrend1, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.cbAllTrend2, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cbAllTrend3, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.cbAllTrend4, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.cbAll1, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.cbAll2, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cbAll3, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.cbAll4, 2, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lAll1, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lAll2, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lAll3, 3, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lAll4, 3, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel6, 4, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label20, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.chAll1, 5, 1)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(12, 225)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 5
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(531, 166)
        Me.TableLayoutPanel4.TabIndex = 18
        '
        'chAll4
        '
        Me.chAll4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chAll4.AutoSize = True
        Me.chAll4.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chAll4.Location = New System.Drawing.Point(488, 142)
        Me.chAll4.Name = "chAll4"
        Me.chAll4.Size = New System.Drawing.Size(40, 14)
        Me.chAll4.TabIndex = 25
        Me.chAll4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chAll4.UseVisualStyleBackColor = True
        '
        'chAll3
        '
        Me.chAll3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chAll3.AutoSize = True
        Me.chAll3.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chAll3.Location = New System.Drawing.Point(488, 109)
        Me.chAll3.Name = "chAll3"
        Me.chAll3.Size = New System.Drawing.Size(40, 14)
        Me.chAll3.TabIndex = 24
        Me.chAll3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chAll3.UseVisualStyleBackColor = True
        '
        'chAll2
        '
        Me.chAll2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chAll2.AutoSize = True
        Me.chAll2.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chAll2.Location = New System.Drawing.Point(488, 76)
        Me.chAll2.Name = "chAll2"
        Me.chAll2.Size = New System.Drawing.Size(40, 14)
        Me.chAll2.TabIndex = 23
        Me.chAll2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chAll2.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.lCol7)
        Me.Panel9.Controls.Add(Me.bPersColore7)
        Me.Panel9.Controls.Add(Me.cbColore7)
        Me.Panel9.Location = New System.Drawing.Point(300, 136)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(178, 26)
        Me.Panel9.TabIndex = 13
        '
        'lCol7
        '
        Me.lCol7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lCol7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lCol7.Location = New System.Drawing.Point(4, 5)
        Me.lCol7.Name = "lCol7"
        Me.lCol7.Size = New System.Drawing.Size(18, 18)
        Me.lCol7.TabIndex = 2
        '
        'bPersColore7
        '
        Me.bPersColore7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPersColore7.Location = New System.Drawing.Point(149, 2)
        Me.bPersColore7.Name = "bPersColore7"
        Me.bPersColore7.Size = New System.Drawing.Size(26, 23)
        Me.bPersColore7.TabIndex = 1
        Me.bPersColore7.Text = "..."
        Me.bPersColore7.UseVisualStyleBackColor = True
        '
        'cbColore7
        '
        Me.cbColore7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbColore7.FormattingEnabled = True
        Me.cbColore7.Location = New System.Drawing.Point(27, 3)
        Me.cbColore7.Name = "cbColore7"
        Me.cbColore7.Size = New System.Drawing.Size(116, 21)
        Me.cbColore7.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.lCol6)
        Me.Panel8.Controls.Add(Me.bPersColore6)
        Me.Panel8.Controls.Add(Me.cbColore6)
        Me.Panel8.Location = New System.Drawing.Point(300, 103)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(178, 26)
        Me.Panel8.TabIndex = 13
        '
        'lCol6
        '
        Me.lCol6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lCol6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lCol6.Location = New System.Drawing.Point(4, 5)
        Me.lCol6.Name = "lCol6"
        Me.lCol6.Size = New System.Drawing.Size(18, 18)
        Me.lCol6.TabIndex = 2
        '
        'bPersColore6
        '
        Me.bPersColore6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPersColore6.Location = New System.Drawing.Point(149, 2)
        Me.bPersColore6.Name = "bPersColore6"
        Me.bPersColore6.Size = New System.Drawing.Size(26, 23)
        Me.bPersColore6.TabIndex = 1
        Me.bPersColore6.Text = "..."
        Me.bPersColore6.UseVisualStyleBackColor = True
        '
        'cbColore6
        '
        Me.cbColore6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbColore6.FormattingEnabled = True
        Me.cbColore6.Location = New System.Drawing.Point(27, 3)
        Me.cbColore6.Name = "cbColore6"
        Me.cbColore6.Size = New System.Drawing.Size(116, 21)
        Me.cbColore6.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.lCol5)
        Me.Panel7.Controls.Add(Me.bPersColore5)
        Me.Panel7.Controls.Add(Me.cbColore5)
        Me.Panel7.Location = New System.Drawing.Point(300, 70)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(178, 26)
        Me.Panel7.TabIndex = 13
        '
        'lCol5
        '
        Me.lCol5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lCol5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lCol5.Location = New System.Drawing.Point(4, 5)
        Me.lCol5.Name = "lCol5"
        Me.lCol5.Size = New System.Drawing.Size(18, 18)
        Me.lCol5.TabIndex = 2
        '
        'bPersColore5
        '
        Me.bPersColore5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPersColore5.Location = New System.Drawing.Point(149, 2)
        Me.bPersColore5.Name = "bPersColore5"
        Me.bPersColore5.Size = New System.Drawing.Size(26, 23)
        Me.bPersColore5.TabIndex = 1
        Me.bPersColore5.Text = "..."
        Me.bPersColore5.UseVisualStyleBackColor = True
        '
        'cbColore5
        '
        Me.cbColore5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbColore5.FormattingEnabled = True
        Me.cbColore5.Location = New System.Drawing.Point(27, 3)
        Me.cbColore5.Name = "cbColore5"
        Me.cbColore5.Size = New System.Drawing.Size(116, 21)
        Me.cbColore5.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(4, 43)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 13)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "1"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(300, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(181, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Colore"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(242, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Valore"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(189, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "N° All."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "All."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(38, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(144, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "ID Ingresso"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 76)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "2"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(4, 109)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 13)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "3"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(4, 142)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(27, 13)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "4"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbAllTrend1
        '
        Me.cbAllTrend1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAllTrend1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAllTrend1.FormattingEnabled = True
        Me.cbAllTrend1.Location = New System.Drawing.Point(38, 39)
        Me.cbAllTrend1.Name = "cbAllTrend1"
        Me.cbAllTrend1.Size = New System.Drawing.Size(144, 21)
        Me.cbAllTrend1.TabIndex = 9
        '
        'cbAllTrend2
        '
        Me.cbAllTrend2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAllTrend2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAllTrend2.FormattingEnabled = True
        Me.cbAllTrend2.Location = New System.Drawing.Point(38, 72)
        Me.cbAllTrend2.Name = "cbAllTrend2"
        Me.cbAllTrend2.Size = New System.Drawing.Size(144, 21)
        Me.cbAllTrend2.TabIndex = 10
        '
        'cbAllTrend3
        '
        Me.cbAllTrend3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAllTrend3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAllTrend3.FormattingEnabled = True
        Me.cbAllTrend3.Location = New System.Drawing.Point(38, 105)
        Me.cbAllTrend3.Name = "cbAllTrend3"
        Me.cbAllTrend3.Size = New System.Drawing.Size(144, 21)
        Me.cbAllTrend3.TabIndex = 11
        '
        'cbAllTrend4
        '
        Me.cbAllTrend4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAllTrend4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAllTrend4.FormattingEnabled = True
        Me.cbAllTrend4.Location = New System.Drawing.Point(38, 138)
        Me.cbAllTrend4.Name = "cbAllTrend4"
        Me.cbAllTrend4.Size = New System.Drawing.Size(144, 21)
        Me.cbAllTrend4.TabIndex = 12
        '
        'cbAll1
        '
        Me.cbAll1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAll1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAll1.FormattingEnabled = True
        Me.cbAll1.Location = New System.Drawing.Point(189, 39)
        Me.cbAll1.Name = "cbAll1"
        Me.cbAll1.Size = New System.Drawing.Size(46, 21)
        Me.cbAll1.TabIndex = 13
        '
        'cbAll2
        '
        Me.cbAll2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAll2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAll2.FormattingEnabled = True
        Me.cbAll2.Location = New System.Drawing.Point(189, 72)
        Me.cbAll2.Name = "cbAll2"
        Me.cbAll2.Size = New System.Drawing.Size(46, 21)
        Me.cbAll2.TabIndex = 14
        '
        'cbAll3
        '
        Me.cbAll3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAll3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAll3.FormattingEnabled = True
        Me.cbAll3.Location = New System.Drawing.Point(189, 105)
        Me.cbAll3.Name = "cbAll3"
        Me.cbAll3.Size = New System.Drawing.Size(46, 21)
        Me.cbAll3.TabIndex = 15
        '
        'cbAll4
        '
        Me.cbAll4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAll4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAll4.FormattingEnabled = True
        Me.cbAll4.Location = New System.Drawing.Point(189, 138)
        Me.cbAll4.Name = "cbAll4"
        Me.cbAll4.Size = New System.Drawing.Size(46, 21)
        Me.cbAll4.TabIndex = 16
        '
        'lAll1
        '
        Me.lAll1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lAll1.AutoSize = True
        Me.lAll1.Location = New System.Drawing.Point(242, 43)
        Me.lAll1.Name = "lAll1"
        Me.lAll1.Size = New System.Drawing.Size(51, 13)
        Me.lAll1.TabIndex = 17
        Me.lAll1.Text = "No"
        Me.lAll1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lAll2
        '
        Me.lAll2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lAll2.AutoSize = True
        Me.lAll2.Location = New System.Drawing.Point(242, 76)
        Me.lAll2.Name = "lAll2"
        Me.lAll2.Size = New System.Drawing.Size(51, 13)
        Me.lAll2.TabIndex = 18
        Me.lAll2.Text = "No"
        Me.lAll2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lAll3
        '
        Me.lAll3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lAll3.AutoSize = True
        Me.lAll3.Location = New System.Drawing.Point(242, 109)
        Me.lAll3.Name = "lAll3"
        Me.lAll3.Size = New System.Drawing.Size(51, 13)
        Me.lAll3.TabIndex = 19
        Me.lAll3.Text = "No"
        Me.lAll3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lAll4
        '
        Me.lAll4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lAll4.AutoSize = True
        Me.lAll4.Location = New System.Drawing.Point(242, 142)
        Me.lAll4.Name = "lAll4"
        Me.lAll4.Size = New System.Drawing.Size(51, 13)
        Me.lAll4.TabIndex = 20
        Me.lAll4.Text = "No"
        Me.lAll4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lCol4)
        Me.Panel6.Controls.Add(Me.bPersColore4)
        Me.Panel6.Controls.Add(Me.cbColore4)
        Me.Panel6.Location = New System.Drawing.Point(300, 37)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(178, 26)
        Me.Panel6.TabIndex = 12
        '
        'lCol4
        '
        Me.lCol4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lCol4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lCol4.Location = New System.Drawing.Point(4, 5)
        Me.lCol4.Name = "lCol4"
        Me.lCol4.Size = New System.Drawing.Size(18, 18)
        Me.lCol4.TabIndex = 2
        '
        'bPersColore4
        '
        Me.bPersColore4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPersColore4.Location = New System.Drawing.Point(149, 2)
        Me.bPersColore4.Name = "bPersColore4"
        Me.bPersColore4.Size = New System.Drawing.Size(26, 23)
        Me.bPersColore4.TabIndex = 1
        Me.bPersColore4.Text = "..."
        Me.bPersColore4.UseVisualStyleBackColor = True
        '
        'cbColore4
        '
        Me.cbColore4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbColore4.FormattingEnabled = True
        Me.cbColore4.Location = New System.Drawing.Point(27, 3)
        Me.cbColore4.Name = "cbColore4"
        Me.cbColore4.Size = New System.Drawing.Size(116, 21)
        Me.cbColore4.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(488, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 13)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "Vis RT"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chAll1
        '
        Me.chAll1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chAll1.AutoSize = True
        Me.chAll1.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chAll1.Location = New System.Drawing.Point(488, 43)
        Me.chAll1.Name = "chAll1"
        Me.chAll1.Size = New System.Drawing.Size(40, 14)
        Me.chAll1.TabIndex = 22
        Me.chAll1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chAll1.UseVisualStyleBackColor = True
        '
        'tbDescr
        '
        Me.tbDescr.Location = New System.Drawing.Point(190, 15)
        Me.tbDescr.MaxLength = 50
        Me.tbDescr.Name = "tbDescr"
        Me.tbDescr.Size = New System.Drawing.Size(248, 20)
        Me.tbDescr.TabIndex = 0
        '
        'lNomePagina
        '
        Me.lNomePagina.Location = New System.Drawing.Point(82, 18)
        Me.lNomePagina.Name = "lNomePagina"
        Me.lNomePagina.Size = New System.Drawing.Size(102, 13)
        Me.lNomePagina.TabIndex = 17
        Me.lNomePagina.Text = "Nome Pagina:"
        Me.lNomePagina.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.39583!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 77.60416!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 202.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cbIng3, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cbIng2, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cbIng1, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 2, 2)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(53, 82)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(443, 137)
        Me.TableLayoutPanel2.TabIndex = 14
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lCol3)
        Me.Panel4.Controls.Add(Me.bPersColore3)
        Me.Panel4.Controls.Add(Me.cbColore3)
        Me.Panel4.Location = New System.Drawing.Point(242, 106)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(178, 27)
        Me.Panel4.TabIndex = 13
        '
        'lCol3
        '
        Me.lCol3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lCol3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lCol3.Location = New System.Drawing.Point(4, 5)
        Me.lCol3.Name = "lCol3"
        Me.lCol3.Size = New System.Drawing.Size(18, 18)
        Me.lCol3.TabIndex = 4
        '
        'bPersColore3
        '
        Me.bPersColore3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPersColore3.Location = New System.Drawing.Point(149, 2)
        Me.bPersColore3.Name = "bPersColore3"
        Me.bPersColore3.Size = New System.Drawing.Size(26, 23)
        Me.bPersColore3.TabIndex = 1
        Me.bPersColore3.Text = "..."
        Me.bPersColore3.UseVisualStyleBackColor = True
        '
        'cbColore3
        '
        Me.cbColore3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbColore3.FormattingEnabled = True
        Me.cbColore3.Location = New System.Drawing.Point(27, 3)
        Me.cbColore3.Name = "cbColore3"
        Me.cbColore3.Size = New System.Drawing.Size(116, 21)
        Me.cbColore3.TabIndex = 0
        '
        'cbIng3
        '
        Me.cbIng3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbIng3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIng3.FormattingEnabled = True
        Me.cbIng3.Location = New System.Drawing.Point(58, 109)
        Me.cbIng3.Name = "cbIng3"
        Me.cbIng3.Size = New System.Drawing.Size(177, 21)
        Me.cbIng3.TabIndex = 7
        '
        'cbIng2
        '
        Me.cbIng2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbIng2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIng2.FormattingEnabled = True
        Me.cbIng2.Location = New System.Drawing.Point(58, 75)
        Me.cbIng2.Name = "cbIng2"
        Me.cbIng2.Size = New System.Drawing.Size(177, 21)
        Me.cbIng2.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Trend"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(58, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(177, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "ID Ingresso"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(242, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(197, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Colore"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "1"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 79)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "2"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 113)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "3"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbIng1
        '
        Me.cbIng1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbIng1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIng1.FormattingEnabled = True
        Me.cbIng1.Location = New System.Drawing.Point(58, 41)
        Me.cbIng1.Name = "cbIng1"
        Me.cbIng1.Size = New System.Drawing.Size(177, 21)
        Me.cbIng1.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lCol1)
        Me.Panel2.Controls.Add(Me.bPersColore1)
        Me.Panel2.Controls.Add(Me.cbColore1)
        Me.Panel2.Location = New System.Drawing.Point(242, 38)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(178, 27)
        Me.Panel2.TabIndex = 11
        '
        'lCol1
        '
        Me.lCol1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lCol1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lCol1.Location = New System.Drawing.Point(4, 5)
        Me.lCol1.Name = "lCol1"
        Me.lCol1.Size = New System.Drawing.Size(18, 18)
        Me.lCol1.TabIndex = 2
        '
        'bPersColore1
        '
        Me.bPersColore1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPersColore1.Location = New System.Drawing.Point(149, 2)
        Me.bPersColore1.Name = "bPersColore1"
        Me.bPersColore1.Size = New System.Drawing.Size(26, 23)
        Me.bPersColore1.TabIndex = 1
        Me.bPersColore1.Text = "..."
        Me.bPersColore1.UseVisualStyleBackColor = True
        '
        'cbColore1
        '
        Me.cbColore1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbColore1.FormattingEnabled = True
        Me.cbColore1.Location = New System.Drawing.Point(27, 3)
        Me.cbColore1.Name = "cbColore1"
        Me.cbColore1.Size = New System.Drawing.Size(116, 21)
        Me.cbColore1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lCol2)
        Me.Panel3.Controls.Add(Me.bPersColore2)
        Me.Panel3.Controls.Add(Me.cbColore2)
        Me.Panel3.Location = New System.Drawing.Point(242, 72)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(178, 27)
        Me.Panel3.TabIndex = 12
        '
        'lCol2
        '
        Me.lCol2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lCol2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lCol2.Location = New System.Drawing.Point(4, 5)
        Me.lCol2.Name = "lCol2"
        Me.lCol2.Size = New System.Drawing.Size(18, 18)
        Me.lCol2.TabIndex = 3
        '
        'bPersColore2
        '
        Me.bPersColore2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPersColore2.Location = New System.Drawing.Point(149, 2)
        Me.bPersColore2.Name = "bPersColore2"
        Me.bPersColore2.Size = New System.Drawing.Size(26, 23)
        Me.bPersColore2.TabIndex = 1
        Me.bPersColore2.Text = "..."
        Me.bPersColore2.UseVisualStyleBackColor = True
        '
        'cbColore2
        '
        Me.cbColore2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbColore2.FormattingEnabled = True
        Me.cbColore2.Location = New System.Drawing.Point(27, 3)
        Me.cbColore2.Name = "cbColore2"
        Me.cbColore2.Size = New System.Drawing.Size(116, 21)
        Me.cbColore2.TabIndex = 0
        '
        'nudLimiteBasso
        '
        Me.nudLimiteBasso.Location = New System.Drawing.Point(362, 46)
        Me.nudLimiteBasso.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudLimiteBasso.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.nudLimiteBasso.Name = "nudLimiteBasso"
        Me.nudLimiteBasso.Size = New System.Drawing.Size(76, 20)
        Me.nudLimiteBasso.TabIndex = 2
        '
        'nudLimiteAlto
        '
        Me.nudLimiteAlto.Location = New System.Drawing.Point(174, 46)
        Me.nudLimiteAlto.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudLimiteAlto.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.nudLimiteAlto.Name = "nudLimiteAlto"
        Me.nudLimiteAlto.Size = New System.Drawing.Size(76, 20)
        Me.nudLimiteAlto.TabIndex = 1
        '
        'lBasso
        '
        Me.lBasso.Location = New System.Drawing.Point(257, 48)
        Me.lBasso.Name = "lBasso"
        Me.lBasso.Size = New System.Drawing.Size(99, 13)
        Me.lBasso.TabIndex = 13
        Me.lBasso.Text = "Limite Basso:"
        Me.lBasso.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lAlto
        '
        Me.lAlto.Location = New System.Drawing.Point(85, 48)
        Me.lAlto.Name = "lAlto"
        Me.lAlto.Size = New System.Drawing.Size(83, 13)
        Me.lAlto.TabIndex = 12
        Me.lAlto.Text = "Limite Alto:"
        Me.lAlto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.39583!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 77.60416!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 183.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel5, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBox2, 1, 3)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.ComboBox1)
        Me.Panel5.Location = New System.Drawing.Point(18, 67)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(178, 27)
        Me.Panel5.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(3, -8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 18)
        Me.Label9.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(149, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(27, 3)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(116, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'ComboBox2
        '
        Me.ComboBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(7, 71)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(4, 21)
        Me.ComboBox2.TabIndex = 7
        '
        'ComboBox3
        '
        Me.ComboBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(-27, 12)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(1, 21)
        Me.ComboBox3.TabIndex = 5
        '
        'fNuovaPagina
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(580, 518)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fNuovaPagina"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nuova Pagina"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudAggiornamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.nudLimiteBasso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLimiteAlto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbIng3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbIng2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbIng1 As System.Windows.Forms.ComboBox
    Friend WithEvents nudLimiteBasso As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLimiteAlto As System.Windows.Forms.NumericUpDown
    Friend WithEvents lBasso As System.Windows.Forms.Label
    Friend WithEvents lAlto As System.Windows.Forms.Label
    Friend WithEvents tbDescr As System.Windows.Forms.TextBox
    Friend WithEvents lNomePagina As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents bPersColore1 As System.Windows.Forms.Button
    Friend WithEvents cbColore1 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents bPersColore3 As System.Windows.Forms.Button
    Friend WithEvents cbColore3 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents bPersColore2 As System.Windows.Forms.Button
    Friend WithEvents cbColore2 As System.Windows.Forms.ComboBox
    Friend WithEvents lCol3 As System.Windows.Forms.Label
    Friend WithEvents lCol1 As System.Windows.Forms.Label
    Friend WithEvents lCol2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cbAllTrend1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbAllTrend2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbAllTrend3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbAllTrend4 As System.Windows.Forms.ComboBox
    Friend WithEvents cbAll1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbAll2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbAll3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbAll4 As System.Windows.Forms.ComboBox
    Friend WithEvents lAll1 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents lCol7 As System.Windows.Forms.Label
    Friend WithEvents bPersColore7 As System.Windows.Forms.Button
    Friend WithEvents cbColore7 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents lCol6 As System.Windows.Forms.Label
    Friend WithEvents bPersColore6 As System.Windows.Forms.Button
    Friend WithEvents cbColore6 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents lCol5 As System.Windows.Forms.Label
    Friend WithEvents bPersColore5 As System.Windows.Forms.Button
    Friend WithEvents cbColore5 As System.Windows.Forms.ComboBox
    Friend WithEvents lAll2 As System.Windows.Forms.Label
    Friend WithEvents lAll3 As System.Windows.Forms.Label
    Friend WithEvents lAll4 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents lCol4 As System.Windows.Forms.Label
    Friend WithEvents bPersColore4 As System.Windows.Forms.Button
    Friend WithEvents cbColore4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chAll4 As System.Windows.Forms.CheckBox
    Friend WithEvents chAll3 As System.Windows.Forms.CheckBox
    Friend WithEvents chAll2 As System.Windows.Forms.CheckBox
    Friend WithEvents chAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cbAggAuto As System.Windows.Forms.CheckBox
    Friend WithEvents nudAggiornamento As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbZoom As System.Windows.Forms.ComboBox
    Friend WithEvents cbZoomAuto As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
End Class
