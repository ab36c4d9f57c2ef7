<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnomalie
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDataDal = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDataAl = New System.Windows.Forms.DateTimePicker()
        Me.cmdVerifica = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdAnomalie = New System.Windows.Forms.DataGridView()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdAnomalie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdVerifica)
        Me.GroupBox1.Controls.Add(Me.dtpDataAl)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtpDataDal)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(639, 127)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parametri per la verifica"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(146, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Verifica inserimenti dal giorno "
        '
        'dtpDataDal
        '
        Me.dtpDataDal.Location = New System.Drawing.Point(168, 24)
        Me.dtpDataDal.Name = "dtpDataDal"
        Me.dtpDataDal.Size = New System.Drawing.Size(171, 20)
        Me.dtpDataDal.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(358, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "al giorno"
        '
        'dtpDataAl
        '
        Me.dtpDataAl.Location = New System.Drawing.Point(423, 24)
        Me.dtpDataAl.Name = "dtpDataAl"
        Me.dtpDataAl.Size = New System.Drawing.Size(171, 20)
        Me.dtpDataAl.TabIndex = 3
        '
        'cmdVerifica
        '
        Me.cmdVerifica.Location = New System.Drawing.Point(223, 66)
        Me.cmdVerifica.Name = "cmdVerifica"
        Me.cmdVerifica.Size = New System.Drawing.Size(191, 39)
        Me.cmdVerifica.TabIndex = 4
        Me.cmdVerifica.Text = "Verifica Anomalie"
        Me.cmdVerifica.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdAnomalie)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 138)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(638, 280)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Anomalie riscontrate"
        '
        'grdAnomalie
        '
        Me.grdAnomalie.AllowUserToAddRows = False
        Me.grdAnomalie.AllowUserToDeleteRows = False
        Me.grdAnomalie.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAnomalie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAnomalie.Location = New System.Drawing.Point(3, 16)
        Me.grdAnomalie.Name = "grdAnomalie"
        Me.grdAnomalie.ReadOnly = True
        Me.grdAnomalie.Size = New System.Drawing.Size(632, 261)
        Me.grdAnomalie.TabIndex = 0
        '
        'frmAnomalie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(657, 425)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAnomalie"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verifiche anomalie inserimento dati"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdAnomalie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdVerifica As System.Windows.Forms.Button
    Friend WithEvents dtpDataAl As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDataDal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdAnomalie As System.Windows.Forms.DataGridView
End Class
