<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRipristina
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
        Me.lstElementi = New System.Windows.Forms.CheckedListBox()
        Me.cmdRipristina = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstElementi
        '
        Me.lstElementi.CheckOnClick = True
        Me.lstElementi.FormattingEnabled = True
        Me.lstElementi.Location = New System.Drawing.Point(5, 5)
        Me.lstElementi.Name = "lstElementi"
        Me.lstElementi.Size = New System.Drawing.Size(361, 349)
        Me.lstElementi.Sorted = True
        Me.lstElementi.TabIndex = 0
        '
        'cmdRipristina
        '
        Me.cmdRipristina.Location = New System.Drawing.Point(40, 360)
        Me.cmdRipristina.Name = "cmdRipristina"
        Me.cmdRipristina.Size = New System.Drawing.Size(302, 44)
        Me.cmdRipristina.TabIndex = 1
        Me.cmdRipristina.Text = "Ripristina elementi selezionati"
        Me.cmdRipristina.UseVisualStyleBackColor = True
        '
        'frmRipristina
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 413)
        Me.Controls.Add(Me.cmdRipristina)
        Me.Controls.Add(Me.lstElementi)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRipristina"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmRipristina"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstElementi As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdRipristina As System.Windows.Forms.Button
End Class
