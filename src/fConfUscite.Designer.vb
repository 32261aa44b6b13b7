<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fConfUscite
    Inherits ClassiBase.fCollPlus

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

    'NOTA: la procedura che segue è richiesta da Progettazione di Windows Form
    'Può essere modificata in Progettazione di Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fConfUscite))
        Me.dgwConfCanali = New System.Windows.Forms.DataGridView
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NomeIngresso = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Abilitata = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.InMan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.InCal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Dispositivo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TipoCom = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Porta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IpNodo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Indirizzo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NumBit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgwConfCanali, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgwConfCanali
        '
        Me.dgwConfCanali.AllowUserToAddRows = False
        Me.dgwConfCanali.AllowUserToDeleteRows = False
        Me.dgwConfCanali.AllowUserToResizeRows = False
        Me.dgwConfCanali.ColumnHeadersHeight = 25
        Me.dgwConfCanali.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgwConfCanali.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.NomeIngresso, Me.Abilitata, Me.InMan, Me.InCal, Me.Dispositivo, Me.TipoCom, Me.Porta, Me.IpNodo, Me.Indirizzo, Me.NumBit, Me.Column1, Me.Column2, Me.Column3})
        Me.dgwConfCanali.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgwConfCanali.Location = New System.Drawing.Point(0, 49)
        Me.dgwConfCanali.MultiSelect = False
        Me.dgwConfCanali.Name = "dgwConfCanali"
        Me.dgwConfCanali.ReadOnly = True
        Me.dgwConfCanali.RowHeadersVisible = False
        Me.dgwConfCanali.RowHeadersWidth = 10
        Me.dgwConfCanali.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgwConfCanali.Size = New System.Drawing.Size(554, 251)
        Me.dgwConfCanali.TabIndex = 8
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
        'Abilitata
        '
        Me.Abilitata.HeaderText = "Abilitata"
        Me.Abilitata.Name = "Abilitata"
        Me.Abilitata.ReadOnly = True
        Me.Abilitata.Width = 50
        '
        'InMan
        '
        Me.InMan.HeaderText = "In Man."
        Me.InMan.Name = "InMan"
        Me.InMan.ReadOnly = True
        Me.InMan.Width = 50
        '
        'InCal
        '
        Me.InCal.HeaderText = "In Cal."
        Me.InCal.Name = "InCal"
        Me.InCal.ReadOnly = True
        Me.InCal.Width = 50
        '
        'Dispositivo
        '
        Me.Dispositivo.HeaderText = "Dispositivo"
        Me.Dispositivo.Name = "Dispositivo"
        Me.Dispositivo.ReadOnly = True
        Me.Dispositivo.Width = 180
        '
        'TipoCom
        '
        Me.TipoCom.HeaderText = "Comunicazione"
        Me.TipoCom.Name = "TipoCom"
        Me.TipoCom.ReadOnly = True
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
        'Column1
        '
        Me.Column1.HeaderText = "T. Rip. Com. (s)"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "Mail Fall."
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 70
        '
        'Column3
        '
        Me.Column3.HeaderText = "Sms Fall."
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 70
        '
        'fConfUscite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(554, 322)
        Me.Controls.Add(Me.dgwConfCanali)
        Me.CopiaVisible = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MenuText = "Uscite"
        Me.Name = "fConfUscite"
        Me.Text = "Configurazione Uscite"
        Me.Controls.SetChildIndex(Me.dgwConfCanali, 0)
        CType(Me.dgwConfCanali, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgwConfCanali As System.Windows.Forms.DataGridView
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NomeIngresso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Abilitata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InMan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InCal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dispositivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TipoCom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Porta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IpNodo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Indirizzo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumBit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
