<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsumiMensili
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdNuovo = New System.Windows.Forms.Button
        Me.cmdModifica = New System.Windows.Forms.Button
        Me.cmdInserisci = New System.Windows.Forms.Button
        Me.lblUnita = New System.Windows.Forms.Label
        Me.txtQuantita = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbMateriale = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.grdConsumi = New System.Windows.Forms.DataGridView
        Me.dtpDataAl = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpDataDal = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdConsumi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dtpDataAl)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtpDataDal)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmdNuovo)
        Me.GroupBox1.Controls.Add(Me.cmdModifica)
        Me.GroupBox1.Controls.Add(Me.cmdInserisci)
        Me.GroupBox1.Controls.Add(Me.lblUnita)
        Me.GroupBox1.Controls.Add(Me.txtQuantita)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbMateriale)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(417, 195)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Modifica dati"
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Location = New System.Drawing.Point(11, 159)
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Size = New System.Drawing.Size(94, 27)
        Me.cmdNuovo.TabIndex = 15
        Me.cmdNuovo.Text = "Nuovo"
        Me.cmdNuovo.UseVisualStyleBackColor = True
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(311, 159)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(94, 27)
        Me.cmdModifica.TabIndex = 13
        Me.cmdModifica.Text = "Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'cmdInserisci
        '
        Me.cmdInserisci.Location = New System.Drawing.Point(158, 159)
        Me.cmdInserisci.Name = "cmdInserisci"
        Me.cmdInserisci.Size = New System.Drawing.Size(94, 27)
        Me.cmdInserisci.TabIndex = 12
        Me.cmdInserisci.Text = "Inserisci"
        Me.cmdInserisci.UseVisualStyleBackColor = True
        '
        'lblUnita
        '
        Me.lblUnita.AutoSize = True
        Me.lblUnita.Location = New System.Drawing.Point(209, 128)
        Me.lblUnita.Name = "lblUnita"
        Me.lblUnita.Size = New System.Drawing.Size(19, 13)
        Me.lblUnita.TabIndex = 8
        Me.lblUnita.Text = "kg"
        '
        'txtQuantita
        '
        Me.txtQuantita.Location = New System.Drawing.Point(120, 124)
        Me.txtQuantita.Name = "txtQuantita"
        Me.txtQuantita.Size = New System.Drawing.Size(82, 20)
        Me.txtQuantita.TabIndex = 7
        Me.txtQuantita.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Quantità utilizzata"
        '
        'cmbMateriale
        '
        Me.cmbMateriale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMateriale.FormattingEnabled = True
        Me.cmbMateriale.Location = New System.Drawing.Point(72, 87)
        Me.cmbMateriale.Name = "cmbMateriale"
        Me.cmbMateriale.Size = New System.Drawing.Size(333, 21)
        Me.cmbMateriale.Sorted = True
        Me.cmbMateriale.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Materiale"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdConsumi)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 212)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(414, 233)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dati inseriti"
        '
        'grdConsumi
        '
        Me.grdConsumi.AllowUserToAddRows = False
        Me.grdConsumi.AllowUserToDeleteRows = False
        Me.grdConsumi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdConsumi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdConsumi.Location = New System.Drawing.Point(3, 16)
        Me.grdConsumi.Name = "grdConsumi"
        Me.grdConsumi.ReadOnly = True
        Me.grdConsumi.Size = New System.Drawing.Size(408, 214)
        Me.grdConsumi.TabIndex = 0
        '
        'dtpDataAl
        '
        Me.dtpDataAl.Location = New System.Drawing.Point(73, 54)
        Me.dtpDataAl.Name = "dtpDataAl"
        Me.dtpDataAl.Size = New System.Drawing.Size(200, 20)
        Me.dtpDataAl.TabIndex = 19
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Al giorno"
        '
        'dtpDataDal
        '
        Me.dtpDataDal.Location = New System.Drawing.Point(73, 21)
        Me.dtpDataDal.Name = "dtpDataDal"
        Me.dtpDataDal.Size = New System.Drawing.Size(200, 20)
        Me.dtpDataDal.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Dal giorno"
        '
        'frmConsumiMensili
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(433, 451)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConsumiMensili"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Consumi mensili"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdConsumi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbMateriale As System.Windows.Forms.ComboBox
    Friend WithEvents lblUnita As System.Windows.Forms.Label
    Friend WithEvents txtQuantita As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdNuovo As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdInserisci As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdConsumi As System.Windows.Forms.DataGridView
    Friend WithEvents dtpDataAl As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDataDal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
