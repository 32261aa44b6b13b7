<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fAllarmiDlg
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgwAllarmi = New System.Windows.Forms.DataGridView
        Me.Num = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SetPoint = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ritardo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Criticita = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Azione1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Uscita1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Azione2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Uscita2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgwAllarmi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgwAllarmi
        '
        Me.dgwAllarmi.AllowUserToAddRows = False
        Me.dgwAllarmi.AllowUserToDeleteRows = False
        Me.dgwAllarmi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwAllarmi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Num, Me.Tipo, Me.SetPoint, Me.Ritardo, Me.Criticita, Me.Azione1, Me.Uscita1, Me.Azione2, Me.Uscita2})
        Me.dgwAllarmi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgwAllarmi.Location = New System.Drawing.Point(0, 0)
        Me.dgwAllarmi.Name = "dgwAllarmi"
        Me.dgwAllarmi.ReadOnly = True
        Me.dgwAllarmi.RowHeadersVisible = False
        Me.dgwAllarmi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgwAllarmi.Size = New System.Drawing.Size(712, 136)
        Me.dgwAllarmi.TabIndex = 0
        '
        'Num
        '
        Me.Num.HeaderText = "All."
        Me.Num.Name = "Num"
        Me.Num.ReadOnly = True
        Me.Num.Width = 40
        '
        'Tipo
        '
        Me.Tipo.HeaderText = "Tipo"
        Me.Tipo.Name = "Tipo"
        Me.Tipo.ReadOnly = True
        Me.Tipo.Width = 40
        '
        'SetPoint
        '
        Me.SetPoint.HeaderText = "SetPoint"
        Me.SetPoint.Name = "SetPoint"
        Me.SetPoint.ReadOnly = True
        Me.SetPoint.Width = 70
        '
        'Ritardo
        '
        Me.Ritardo.HeaderText = "Rit. Inn. (s)"
        Me.Ritardo.Name = "Ritardo"
        Me.Ritardo.ReadOnly = True
        Me.Ritardo.Width = 85
        '
        'Criticita
        '
        Me.Criticita.HeaderText = "Criticità"
        Me.Criticita.Name = "Criticita"
        Me.Criticita.ReadOnly = True
        Me.Criticita.Width = 70
        '
        'Azione1
        '
        Me.Azione1.HeaderText = "Azione 1"
        Me.Azione1.Name = "Azione1"
        Me.Azione1.ReadOnly = True
        '
        'Uscita1
        '
        Me.Uscita1.HeaderText = "Uscita 1"
        Me.Uscita1.Name = "Uscita1"
        Me.Uscita1.ReadOnly = True
        '
        'Azione2
        '
        Me.Azione2.HeaderText = "Azione 2"
        Me.Azione2.Name = "Azione2"
        Me.Azione2.ReadOnly = True
        '
        'Uscita2
        '
        Me.Uscita2.HeaderText = "Uscita 2"
        Me.Uscita2.Name = "Uscita2"
        Me.Uscita2.ReadOnly = True
        '
        'fAllarmiDlg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 136)
        Me.Controls.Add(Me.dgwAllarmi)
        Me.Name = "fAllarmiDlg"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configurazione Allarmi"
        CType(Me.dgwAllarmi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgwAllarmi As System.Windows.Forms.DataGridView
    Friend WithEvents Num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SetPoint As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ritardo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Criticita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Azione1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Uscita1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Azione2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Uscita2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
