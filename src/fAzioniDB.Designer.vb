<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fAzioniDB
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fAzioniDB))
        Me.pbDB = New System.Windows.Forms.ProgressBar
        Me.lPercent = New System.Windows.Forms.Label
        Me.lDescrizione = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'pbDB
        '
        Me.pbDB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbDB.Location = New System.Drawing.Point(12, 74)
        Me.pbDB.Name = "pbDB"
        Me.pbDB.Size = New System.Drawing.Size(421, 23)
        Me.pbDB.TabIndex = 0
        '
        'lPercent
        '
        Me.lPercent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lPercent.Location = New System.Drawing.Point(176, 48)
        Me.lPercent.Name = "lPercent"
        Me.lPercent.Size = New System.Drawing.Size(100, 23)
        Me.lPercent.TabIndex = 1
        Me.lPercent.Text = "0%"
        Me.lPercent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDescrizione
        '
        Me.lDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lDescrizione.Location = New System.Drawing.Point(12, 13)
        Me.lDescrizione.Name = "lDescrizione"
        Me.lDescrizione.Size = New System.Drawing.Size(421, 33)
        Me.lDescrizione.TabIndex = 2
        Me.lDescrizione.Text = "Boh"
        Me.lDescrizione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fAzioniDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(445, 118)
        Me.ControlBox = False
        Me.Controls.Add(Me.lDescrizione)
        Me.Controls.Add(Me.lPercent)
        Me.Controls.Add(Me.pbDB)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fAzioniDB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gestione Database"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbDB As System.Windows.Forms.ProgressBar
    Friend WithEvents lPercent As System.Windows.Forms.Label
    Friend WithEvents lDescrizione As System.Windows.Forms.Label
End Class
