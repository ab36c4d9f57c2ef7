<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRicalcolaTrasportato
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
        Me.cmdRicalcola = New System.Windows.Forms.Button()
        Me.selData = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdInfo = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdRicalcola
        '
        Me.cmdRicalcola.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRicalcola.Location = New System.Drawing.Point(12, 50)
        Me.cmdRicalcola.Name = "cmdRicalcola"
        Me.cmdRicalcola.Size = New System.Drawing.Size(124, 45)
        Me.cmdRicalcola.TabIndex = 1
        Me.cmdRicalcola.Text = "Ricalcola"
        Me.cmdRicalcola.UseVisualStyleBackColor = True
        '
        'selData
        '
        Me.selData.Location = New System.Drawing.Point(74, 15)
        Me.selData.Name = "selData"
        Me.selData.Size = New System.Drawing.Size(183, 20)
        Me.selData.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Giorno"
        '
        'cmdInfo
        '
        Me.cmdInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInfo.Location = New System.Drawing.Point(154, 50)
        Me.cmdInfo.Name = "cmdInfo"
        Me.cmdInfo.Size = New System.Drawing.Size(124, 45)
        Me.cmdInfo.TabIndex = 5
        Me.cmdInfo.Text = "Info"
        Me.cmdInfo.UseVisualStyleBackColor = True
        '
        'frmRicalcolaTrasportato
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(291, 105)
        Me.Controls.Add(Me.cmdInfo)
        Me.Controls.Add(Me.selData)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdRicalcola)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRicalcolaTrasportato"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ricalcola Trasportato"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdRicalcola As System.Windows.Forms.Button
    Friend WithEvents selData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdInfo As System.Windows.Forms.Button
End Class
