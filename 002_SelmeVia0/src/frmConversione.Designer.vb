<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConversione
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
    'Non modificarla mediante Progettazione codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.progressTotale = New System.Windows.Forms.ProgressBar()
        Me.progressTabella = New System.Windows.Forms.ProgressBar()
        Me.lblTabella = New System.Windows.Forms.Label()
        Me.lblAnno = New System.Windows.Forms.Label()
        Me.cmdAvvia = New System.Windows.Forms.Button()
        Me.bw = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'progressTotale
        '
        Me.progressTotale.Location = New System.Drawing.Point(6, 121)
        Me.progressTotale.Name = "progressTotale"
        Me.progressTotale.Size = New System.Drawing.Size(609, 45)
        Me.progressTotale.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.progressTotale.TabIndex = 0
        '
        'progressTabella
        '
        Me.progressTabella.Location = New System.Drawing.Point(6, 94)
        Me.progressTabella.Name = "progressTabella"
        Me.progressTabella.Size = New System.Drawing.Size(609, 22)
        Me.progressTabella.TabIndex = 1
        Me.progressTabella.Visible = False
        '
        'lblTabella
        '
        Me.lblTabella.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTabella.Location = New System.Drawing.Point(1, 53)
        Me.lblTabella.Name = "lblTabella"
        Me.lblTabella.Size = New System.Drawing.Size(610, 30)
        Me.lblTabella.TabIndex = 2
        Me.lblTabella.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAnno
        '
        Me.lblAnno.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnno.ForeColor = System.Drawing.Color.Blue
        Me.lblAnno.Location = New System.Drawing.Point(6, 6)
        Me.lblAnno.Name = "lblAnno"
        Me.lblAnno.Size = New System.Drawing.Size(606, 47)
        Me.lblAnno.TabIndex = 3
        Me.lblAnno.Text = "Conversione database"
        Me.lblAnno.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdAvvia
        '
        Me.cmdAvvia.Font = New System.Drawing.Font("Broadway", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAvvia.ForeColor = System.Drawing.Color.Brown
        Me.cmdAvvia.Location = New System.Drawing.Point(5, 178)
        Me.cmdAvvia.Name = "cmdAvvia"
        Me.cmdAvvia.Size = New System.Drawing.Size(609, 69)
        Me.cmdAvvia.TabIndex = 4
        Me.cmdAvvia.Text = "Avvia Conversione"
        Me.cmdAvvia.UseVisualStyleBackColor = True
        '
        'frmConversione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 253)
        Me.Controls.Add(Me.cmdAvvia)
        Me.Controls.Add(Me.lblAnno)
        Me.Controls.Add(Me.lblTabella)
        Me.Controls.Add(Me.progressTabella)
        Me.Controls.Add(Me.progressTotale)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConversione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Conversione Database Access -> SQL Server 2005"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents progressTotale As System.Windows.Forms.ProgressBar
    Friend WithEvents progressTabella As System.Windows.Forms.ProgressBar
    Friend WithEvents lblTabella As System.Windows.Forms.Label
    Friend WithEvents lblAnno As System.Windows.Forms.Label
    Friend WithEvents cmdAvvia As System.Windows.Forms.Button
    Friend WithEvents bw As System.ComponentModel.BackgroundWorker
End Class
