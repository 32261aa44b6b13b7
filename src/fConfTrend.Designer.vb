<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fConfTrend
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fConfTrend))
        Me.dgwConfTrend = New System.Windows.Forms.DataGridView
        Me.NomePagina = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LimiteAlto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LimiteBasso = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ingresso1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Colore1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Trend2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Colore2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Trend3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Colore3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgwConfTrend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgwConfTrend
        '
        Me.dgwConfTrend.AllowUserToAddRows = False
        Me.dgwConfTrend.AllowUserToDeleteRows = False
        Me.dgwConfTrend.AllowUserToResizeRows = False
        Me.dgwConfTrend.ColumnHeadersHeight = 25
        Me.dgwConfTrend.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgwConfTrend.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NomePagina, Me.LimiteAlto, Me.LimiteBasso, Me.Ingresso1, Me.Colore1, Me.Trend2, Me.Colore2, Me.Trend3, Me.Colore3, Me.Column1, Me.Column2, Me.Column3, Me.Column13, Me.Column4, Me.Column5, Me.Column6, Me.Column14, Me.Column7, Me.Column8, Me.Column9, Me.Column15, Me.Column10, Me.Column11, Me.Column12, Me.Column16, Me.Column17, Me.Column18})
        Me.dgwConfTrend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgwConfTrend.Location = New System.Drawing.Point(0, 49)
        Me.dgwConfTrend.MultiSelect = False
        Me.dgwConfTrend.Name = "dgwConfTrend"
        Me.dgwConfTrend.ReadOnly = True
        Me.dgwConfTrend.RowHeadersVisible = False
        Me.dgwConfTrend.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgwConfTrend.Size = New System.Drawing.Size(603, 261)
        Me.dgwConfTrend.TabIndex = 6
        '
        'NomePagina
        '
        Me.NomePagina.HeaderText = "Nome Pagina"
        Me.NomePagina.Name = "NomePagina"
        Me.NomePagina.ReadOnly = True
        Me.NomePagina.Width = 190
        '
        'LimiteAlto
        '
        Me.LimiteAlto.HeaderText = "Limite Alto"
        Me.LimiteAlto.Name = "LimiteAlto"
        Me.LimiteAlto.ReadOnly = True
        Me.LimiteAlto.Width = 80
        '
        'LimiteBasso
        '
        Me.LimiteBasso.HeaderText = "Limite Basso"
        Me.LimiteBasso.Name = "LimiteBasso"
        Me.LimiteBasso.ReadOnly = True
        Me.LimiteBasso.Width = 80
        '
        'Ingresso1
        '
        Me.Ingresso1.HeaderText = "Trend 1"
        Me.Ingresso1.Name = "Ingresso1"
        Me.Ingresso1.ReadOnly = True
        Me.Ingresso1.Width = 90
        '
        'Colore1
        '
        Me.Colore1.HeaderText = "Colore 1"
        Me.Colore1.Name = "Colore1"
        Me.Colore1.ReadOnly = True
        Me.Colore1.Width = 70
        '
        'Trend2
        '
        Me.Trend2.HeaderText = "Trend 2"
        Me.Trend2.Name = "Trend2"
        Me.Trend2.ReadOnly = True
        Me.Trend2.Width = 90
        '
        'Colore2
        '
        Me.Colore2.HeaderText = "Colore 2"
        Me.Colore2.Name = "Colore2"
        Me.Colore2.ReadOnly = True
        Me.Colore2.Width = 70
        '
        'Trend3
        '
        Me.Trend3.HeaderText = "Trend 3"
        Me.Trend3.Name = "Trend3"
        Me.Trend3.ReadOnly = True
        Me.Trend3.Width = 90
        '
        'Colore3
        '
        Me.Colore3.HeaderText = "Colore 3"
        Me.Colore3.Name = "Colore3"
        Me.Colore3.ReadOnly = True
        Me.Colore3.Width = 70
        '
        'Column1
        '
        Me.Column1.HeaderText = "All 1 Ingresso"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "All 1 Tipo"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.HeaderText = "All 1 Colore"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column13
        '
        Me.Column13.HeaderText = "All 1 Vis RT"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.HeaderText = "All 2 Ingresso"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.HeaderText = "All 2 Tipo"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.HeaderText = "All 2 Colore"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Column14
        '
        Me.Column14.HeaderText = "All 2 Vis RT"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        '
        'Column7
        '
        Me.Column7.HeaderText = "All 3 Ingresso"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Column8
        '
        Me.Column8.HeaderText = "All 3 Tipo"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'Column9
        '
        Me.Column9.HeaderText = "All 3 Colore"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column15
        '
        Me.Column15.HeaderText = "All 3 Vis RT"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.HeaderText = "All 4 Ingresso"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'Column11
        '
        Me.Column11.HeaderText = "All 4 Tipo"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.HeaderText = "All 4 Colore"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        '
        'Column16
        '
        Me.Column16.HeaderText = "All 4 Vis RT"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        '
        'Column17
        '
        Me.Column17.HeaderText = "Aggiorn. (sec)"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        '
        'Column18
        '
        Me.Column18.HeaderText = "Zoom"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        '
        'fConfTrend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(603, 332)
        Me.Controls.Add(Me.dgwConfTrend)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MenuText = "Pagina"
        Me.Name = "fConfTrend"
        Me.Text = "Configura Visualizzazione Trend"
        Me.Controls.SetChildIndex(Me.dgwConfTrend, 0)
        CType(Me.dgwConfTrend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgwConfTrend As System.Windows.Forms.DataGridView
    Friend WithEvents NomePagina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LimiteAlto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LimiteBasso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ingresso1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colore1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Trend2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colore2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Trend3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colore3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
