<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportIndennità
    Inherits System.Windows.Forms.Form

    'Form sovrascrive il metodo Dispose per pulire l'elenco dei componenti.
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkCapoturno = New System.Windows.Forms.CheckBox()
        Me.dtpDataAl = New System.Windows.Forms.DateTimePicker()
        Me.dtpDataDal = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdGenera = New System.Windows.Forms.Button()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkCapoturno)
        Me.GroupBox1.Controls.Add(Me.dtpDataAl)
        Me.GroupBox1.Controls.Add(Me.dtpDataDal)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(267, 114)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parametri report"
        '
        'chkCapoturno
        '
        Me.chkCapoturno.Checked = True
        Me.chkCapoturno.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCapoturno.Location = New System.Drawing.Point(10, 75)
        Me.chkCapoturno.Name = "chkCapoturno"
        Me.chkCapoturno.Size = New System.Drawing.Size(246, 38)
        Me.chkCapoturno.TabIndex = 4
        Me.chkCapoturno.Text = "Dettaglio del capoturno che ha assegnato l'indennità"
        Me.chkCapoturno.UseVisualStyleBackColor = True
        '
        'dtpDataAl
        '
        Me.dtpDataAl.Location = New System.Drawing.Point(68, 48)
        Me.dtpDataAl.Name = "dtpDataAl"
        Me.dtpDataAl.Size = New System.Drawing.Size(188, 20)
        Me.dtpDataAl.TabIndex = 3
        '
        'dtpDataDal
        '
        Me.dtpDataDal.Location = New System.Drawing.Point(68, 19)
        Me.dtpDataDal.Name = "dtpDataDal"
        Me.dtpDataDal.Size = New System.Drawing.Size(188, 20)
        Me.dtpDataDal.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Al giorno"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Dal giorno"
        '
        'cmdGenera
        '
        Me.cmdGenera.Location = New System.Drawing.Point(7, 126)
        Me.cmdGenera.Name = "cmdGenera"
        Me.cmdGenera.Size = New System.Drawing.Size(265, 47)
        Me.cmdGenera.TabIndex = 1
        Me.cmdGenera.Text = "Genera Report"
        Me.cmdGenera.UseVisualStyleBackColor = True
        '
        'frmReportIndennità
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(278, 180)
        Me.Controls.Add(Me.cmdGenera)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportIndennità"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report indennità"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDataAl As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDataDal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdGenera As System.Windows.Forms.Button
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chkCapoturno As System.Windows.Forms.CheckBox
End Class
