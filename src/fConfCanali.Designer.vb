<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fConfCanali
    Inherits ClassiBase.fCollPlus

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fConfCanali))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgwConfCanali = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgwCrit = New System.Windows.Forms.DataGridView()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NotaAcc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeIngresso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoIngresso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Abilitato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InManut = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InCalibr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dispositivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TempoCampionamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoCom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Porta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IpNodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indirizzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumBit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitaMisura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScalaA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScalaB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Decimali = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Allarme1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SetPoint1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ritardo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Attività1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Attività12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Allarme2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Setpoint2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ritardo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Attivita21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Attivita22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Allarme3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SetPoint3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ritardo3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Attivita31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Attivita32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Allarme4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SetPoint4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ritardo4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Attivita41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Attivita42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RitardoCom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CriticitàCom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComAz1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComAz2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Localizzazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Procedura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Varie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Formula = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sorgente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgwConfCanali, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgwCrit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 53)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(683, 263)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgwConfCanali)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(675, 237)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Ingressi"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgwConfCanali
        '
        Me.dgwConfCanali.AllowUserToAddRows = False
        Me.dgwConfCanali.AllowUserToDeleteRows = False
        Me.dgwConfCanali.AllowUserToResizeRows = False
        Me.dgwConfCanali.ColumnHeadersHeight = 25
        Me.dgwConfCanali.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgwConfCanali.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.NomeIngresso, Me.TipoIngresso, Me.Abilitato, Me.InManut, Me.InCalibr, Me.Dispositivo, Me.TempoCampionamento, Me.TipoCom, Me.Column10, Me.Column11, Me.Porta, Me.IpNodo, Me.Indirizzo, Me.NumBit, Me.UnitaMisura, Me.ScalaA, Me.ScalaB, Me.Decimali, Me.Allarme1, Me.SetPoint1, Me.Ritardo1, Me.Column6, Me.Attività1, Me.Column12, Me.Attività12, Me.Column13, Me.Allarme2, Me.Setpoint2, Me.Ritardo2, Me.Column7, Me.Attivita21, Me.Column14, Me.Attivita22, Me.Column15, Me.Allarme3, Me.SetPoint3, Me.Ritardo3, Me.Column8, Me.Attivita31, Me.Column16, Me.Attivita32, Me.Column17, Me.Allarme4, Me.SetPoint4, Me.Ritardo4, Me.aa, Me.Attivita41, Me.Column18, Me.Attivita42, Me.Column19, Me.RitardoCom, Me.CriticitàCom, Me.ComAz1, Me.Column20, Me.ComAz2, Me.Column21, Me.Localizzazione, Me.Procedura, Me.Varie, Me.Formula, Me.Sorgente})
        Me.dgwConfCanali.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgwConfCanali.Location = New System.Drawing.Point(3, 3)
        Me.dgwConfCanali.MultiSelect = False
        Me.dgwConfCanali.Name = "dgwConfCanali"
        Me.dgwConfCanali.ReadOnly = True
        Me.dgwConfCanali.RowHeadersVisible = False
        Me.dgwConfCanali.RowHeadersWidth = 10
        Me.dgwConfCanali.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgwConfCanali.Size = New System.Drawing.Size(669, 231)
        Me.dgwConfCanali.TabIndex = 7
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgwCrit)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(675, 237)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Criticità Allarmi"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgwCrit
        '
        Me.dgwCrit.AllowUserToAddRows = False
        Me.dgwCrit.AllowUserToDeleteRows = False
        Me.dgwCrit.AllowUserToResizeRows = False
        Me.dgwCrit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgwCrit.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.NotaAcc})
        Me.dgwCrit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgwCrit.Location = New System.Drawing.Point(3, 3)
        Me.dgwCrit.MultiSelect = False
        Me.dgwCrit.Name = "dgwCrit"
        Me.dgwCrit.ReadOnly = True
        Me.dgwCrit.RowHeadersVisible = False
        Me.dgwCrit.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgwCrit.Size = New System.Drawing.Size(669, 231)
        Me.dgwCrit.TabIndex = 0
        '
        'Column9
        '
        Me.Column9.HeaderText = "ID"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Width = 20
        '
        'Column1
        '
        Me.Column1.HeaderText = "Livello"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 50
        '
        'Column2
        '
        Me.Column2.HeaderText = "Invio Mail/Sms Aggiuntivi"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 170
        '
        'Column3
        '
        Me.Column3.HeaderText = "Ripeti Invio Mail/Sms Fino A"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 170
        '
        'Column4
        '
        Me.Column4.HeaderText = "Ripeti Ogni (Min)"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.HeaderText = "Accetta Da"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 150
        '
        'NotaAcc
        '
        Me.NotaAcc.HeaderText = "Nota Acc."
        Me.NotaAcc.Name = "NotaAcc"
        Me.NotaAcc.ReadOnly = True
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Width = 120
        '
        'NomeIngresso
        '
        Me.NomeIngresso.HeaderText = "Nome"
        Me.NomeIngresso.Name = "NomeIngresso"
        Me.NomeIngresso.ReadOnly = True
        Me.NomeIngresso.Width = 200
        '
        'TipoIngresso
        '
        Me.TipoIngresso.HeaderText = "Tipo Ingresso"
        Me.TipoIngresso.Name = "TipoIngresso"
        Me.TipoIngresso.ReadOnly = True
        '
        'Abilitato
        '
        Me.Abilitato.HeaderText = "Abilitato"
        Me.Abilitato.Name = "Abilitato"
        Me.Abilitato.ReadOnly = True
        Me.Abilitato.Width = 50
        '
        'InManut
        '
        Me.InManut.HeaderText = "In Man."
        Me.InManut.Name = "InManut"
        Me.InManut.ReadOnly = True
        Me.InManut.Width = 50
        '
        'InCalibr
        '
        Me.InCalibr.HeaderText = "In Cal."
        Me.InCalibr.Name = "InCalibr"
        Me.InCalibr.ReadOnly = True
        Me.InCalibr.Width = 50
        '
        'Dispositivo
        '
        Me.Dispositivo.HeaderText = "Dispositivo"
        Me.Dispositivo.Name = "Dispositivo"
        Me.Dispositivo.ReadOnly = True
        Me.Dispositivo.Width = 180
        '
        'TempoCampionamento
        '
        Me.TempoCampionamento.HeaderText = "T. Camp. (sec)"
        Me.TempoCampionamento.Name = "TempoCampionamento"
        Me.TempoCampionamento.ReadOnly = True
        '
        'TipoCom
        '
        Me.TipoCom.HeaderText = "Comunicazione"
        Me.TipoCom.Name = "TipoCom"
        Me.TipoCom.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.HeaderText = "Data Logger"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 80
        '
        'Column11
        '
        Me.Column11.HeaderText = "T. Down. (min)"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Porta
        '
        Me.Porta.HeaderText = "Porta"
        Me.Porta.Name = "Porta"
        Me.Porta.ReadOnly = True
        Me.Porta.Width = 40
        '
        'IpNodo
        '
        Me.IpNodo.HeaderText = "IP Nodo"
        Me.IpNodo.Name = "IpNodo"
        Me.IpNodo.ReadOnly = True
        '
        'Indirizzo
        '
        Me.Indirizzo.HeaderText = "Ind. Ser."
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.ReadOnly = True
        Me.Indirizzo.Width = 60
        '
        'NumBit
        '
        Me.NumBit.HeaderText = "Ind. Var."
        Me.NumBit.Name = "NumBit"
        Me.NumBit.ReadOnly = True
        Me.NumBit.Width = 60
        '
        'UnitaMisura
        '
        Me.UnitaMisura.HeaderText = "Unità di Misura"
        Me.UnitaMisura.Name = "UnitaMisura"
        Me.UnitaMisura.ReadOnly = True
        '
        'ScalaA
        '
        Me.ScalaA.HeaderText = "Scala Alta"
        Me.ScalaA.Name = "ScalaA"
        Me.ScalaA.ReadOnly = True
        Me.ScalaA.Width = 80
        '
        'ScalaB
        '
        Me.ScalaB.HeaderText = "Scala Bassa"
        Me.ScalaB.Name = "ScalaB"
        Me.ScalaB.ReadOnly = True
        Me.ScalaB.Width = 80
        '
        'Decimali
        '
        Me.Decimali.HeaderText = "Decimali"
        Me.Decimali.Name = "Decimali"
        Me.Decimali.ReadOnly = True
        Me.Decimali.Width = 30
        '
        'Allarme1
        '
        Me.Allarme1.HeaderText = "All. 1"
        Me.Allarme1.Name = "Allarme1"
        Me.Allarme1.ReadOnly = True
        Me.Allarme1.Width = 50
        '
        'SetPoint1
        '
        Me.SetPoint1.HeaderText = "SetPoint 1"
        Me.SetPoint1.Name = "SetPoint1"
        Me.SetPoint1.ReadOnly = True
        '
        'Ritardo1
        '
        Me.Ritardo1.HeaderText = "Ritardo 1 (Sec)"
        Me.Ritardo1.Name = "Ritardo1"
        Me.Ritardo1.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.HeaderText = "Criticità 1"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Attività1
        '
        Me.Attività1.HeaderText = "All. 1 Azione 1"
        Me.Attività1.Name = "Attività1"
        Me.Attività1.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.HeaderText = "All. 1 Uscita 1"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        '
        'Attività12
        '
        Me.Attività12.HeaderText = "All. 1 Azione 2"
        Me.Attività12.Name = "Attività12"
        Me.Attività12.ReadOnly = True
        '
        'Column13
        '
        Me.Column13.HeaderText = "All. 1 Uscita 2"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        '
        'Allarme2
        '
        Me.Allarme2.HeaderText = "All. 2"
        Me.Allarme2.Name = "Allarme2"
        Me.Allarme2.ReadOnly = True
        Me.Allarme2.Width = 50
        '
        'Setpoint2
        '
        Me.Setpoint2.HeaderText = "SetPoint 2"
        Me.Setpoint2.Name = "Setpoint2"
        Me.Setpoint2.ReadOnly = True
        '
        'Ritardo2
        '
        Me.Ritardo2.HeaderText = "Ritardo 2 (Sec)"
        Me.Ritardo2.Name = "Ritardo2"
        Me.Ritardo2.ReadOnly = True
        '
        'Column7
        '
        Me.Column7.HeaderText = "Criticità 2"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Attivita21
        '
        Me.Attivita21.HeaderText = "All. 2 Azione 1"
        Me.Attivita21.Name = "Attivita21"
        Me.Attivita21.ReadOnly = True
        '
        'Column14
        '
        Me.Column14.HeaderText = "All. 2 Uscita 1"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        '
        'Attivita22
        '
        Me.Attivita22.HeaderText = "All. 2 Azione 2"
        Me.Attivita22.Name = "Attivita22"
        Me.Attivita22.ReadOnly = True
        '
        'Column15
        '
        Me.Column15.HeaderText = "All. 2 Uscita 2"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        '
        'Allarme3
        '
        Me.Allarme3.HeaderText = "All. 3"
        Me.Allarme3.Name = "Allarme3"
        Me.Allarme3.ReadOnly = True
        Me.Allarme3.Width = 50
        '
        'SetPoint3
        '
        Me.SetPoint3.HeaderText = "SetPoint 3"
        Me.SetPoint3.Name = "SetPoint3"
        Me.SetPoint3.ReadOnly = True
        '
        'Ritardo3
        '
        Me.Ritardo3.HeaderText = "Ritardo 3 (Sec)"
        Me.Ritardo3.Name = "Ritardo3"
        Me.Ritardo3.ReadOnly = True
        '
        'Column8
        '
        Me.Column8.HeaderText = "Criticità 3"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'Attivita31
        '
        Me.Attivita31.HeaderText = "All. 3 Azione 1"
        Me.Attivita31.Name = "Attivita31"
        Me.Attivita31.ReadOnly = True
        '
        'Column16
        '
        Me.Column16.HeaderText = "All. 3 Uscita 1"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        '
        'Attivita32
        '
        Me.Attivita32.HeaderText = "All. 3 Azione 2"
        Me.Attivita32.Name = "Attivita32"
        Me.Attivita32.ReadOnly = True
        '
        'Column17
        '
        Me.Column17.HeaderText = "All. 3 Uscita 2"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        '
        'Allarme4
        '
        Me.Allarme4.HeaderText = "All. 4"
        Me.Allarme4.Name = "Allarme4"
        Me.Allarme4.ReadOnly = True
        Me.Allarme4.Width = 50
        '
        'SetPoint4
        '
        Me.SetPoint4.HeaderText = "SetPoint 4"
        Me.SetPoint4.Name = "SetPoint4"
        Me.SetPoint4.ReadOnly = True
        '
        'Ritardo4
        '
        Me.Ritardo4.HeaderText = "Ritardo 4 (Sec)"
        Me.Ritardo4.Name = "Ritardo4"
        Me.Ritardo4.ReadOnly = True
        '
        'aa
        '
        Me.aa.HeaderText = "Criticità 4"
        Me.aa.Name = "aa"
        Me.aa.ReadOnly = True
        '
        'Attivita41
        '
        Me.Attivita41.HeaderText = "All. 4 Azione 1"
        Me.Attivita41.Name = "Attivita41"
        Me.Attivita41.ReadOnly = True
        '
        'Column18
        '
        Me.Column18.HeaderText = "All. 4 Uscita 1"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        '
        'Attivita42
        '
        Me.Attivita42.HeaderText = "All. 4 Azione 2"
        Me.Attivita42.Name = "Attivita42"
        Me.Attivita42.ReadOnly = True
        '
        'Column19
        '
        Me.Column19.HeaderText = "All. 4 Uscita 2"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        '
        'RitardoCom
        '
        Me.RitardoCom.HeaderText = "Ritardo Com (Sec)"
        Me.RitardoCom.Name = "RitardoCom"
        Me.RitardoCom.ReadOnly = True
        '
        'CriticitàCom
        '
        Me.CriticitàCom.HeaderText = "Criticità Com"
        Me.CriticitàCom.Name = "CriticitàCom"
        Me.CriticitàCom.ReadOnly = True
        '
        'ComAz1
        '
        Me.ComAz1.HeaderText = "All. Com. Azione 1"
        Me.ComAz1.Name = "ComAz1"
        Me.ComAz1.ReadOnly = True
        '
        'Column20
        '
        Me.Column20.HeaderText = "All. Com. Uscita 1"
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        '
        'ComAz2
        '
        Me.ComAz2.HeaderText = "All. Com. Azione 2"
        Me.ComAz2.Name = "ComAz2"
        Me.ComAz2.ReadOnly = True
        '
        'Column21
        '
        Me.Column21.HeaderText = "All. Com. Uscita 2"
        Me.Column21.Name = "Column21"
        Me.Column21.ReadOnly = True
        '
        'Localizzazione
        '
        Me.Localizzazione.HeaderText = "Localizzazione"
        Me.Localizzazione.Name = "Localizzazione"
        Me.Localizzazione.ReadOnly = True
        '
        'Procedura
        '
        Me.Procedura.HeaderText = "Procedura"
        Me.Procedura.Name = "Procedura"
        Me.Procedura.ReadOnly = True
        '
        'Varie
        '
        Me.Varie.HeaderText = "Varie"
        Me.Varie.Name = "Varie"
        Me.Varie.ReadOnly = True
        '
        'Formula
        '
        Me.Formula.HeaderText = "Formula"
        Me.Formula.Name = "Formula"
        Me.Formula.ReadOnly = True
        '
        'Sorgente
        '
        Me.Sorgente.HeaderText = "Sorgente"
        Me.Sorgente.Name = "Sorgente"
        Me.Sorgente.ReadOnly = True
        '
        'fConfCanali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(707, 341)
        Me.Controls.Add(Me.TabControl1)
        Me.CopiaVisible = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fConfCanali"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgwConfCanali, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgwCrit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgwConfCanali As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgwCrit As System.Windows.Forms.DataGridView
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NotaAcc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NomeIngresso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TipoIngresso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Abilitato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InManut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InCalibr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dispositivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TempoCampionamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TipoCom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Porta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IpNodo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Indirizzo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumBit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitaMisura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ScalaA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ScalaB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Decimali As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Allarme1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SetPoint1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ritardo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Attività1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Attività12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Allarme2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Setpoint2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ritardo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Attivita21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Attivita22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Allarme3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SetPoint3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ritardo3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Attivita31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Attivita32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Allarme4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SetPoint4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ritardo4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Attivita41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Attivita42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RitardoCom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CriticitàCom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComAz1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComAz2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Localizzazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Procedura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Varie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Formula As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sorgente As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
