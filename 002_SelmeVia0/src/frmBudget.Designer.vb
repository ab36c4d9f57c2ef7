<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBudget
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
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.grdBudget = New System.Windows.Forms.DataGridView
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.txtRipSud = New System.Windows.Forms.TextBox
		Me.txtRipNord = New System.Windows.Forms.TextBox
		Me.txtProdTV = New System.Windows.Forms.TextBox
		Me.txtProdTalco = New System.Windows.Forms.TextBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.cmdNuovo = New System.Windows.Forms.Button
		Me.cmdElimina = New System.Windows.Forms.Button
		Me.cmdModifica = New System.Windows.Forms.Button
		Me.cmdInserisci = New System.Windows.Forms.Button
		Me.txtAnno = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.cmbMese = New System.Windows.Forms.ComboBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.GroupBox2.SuspendLayout()
		CType(Me.grdBudget, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.grdBudget)
		Me.GroupBox2.Location = New System.Drawing.Point(7, 178)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(414, 258)
		Me.GroupBox2.TabIndex = 5
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Dati inseriti"
		'
		'grdBudget
		'
		Me.grdBudget.AllowUserToAddRows = False
		Me.grdBudget.AllowUserToDeleteRows = False
		Me.grdBudget.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.grdBudget.Dock = System.Windows.Forms.DockStyle.Fill
		Me.grdBudget.Location = New System.Drawing.Point(3, 16)
		Me.grdBudget.Name = "grdBudget"
		Me.grdBudget.ReadOnly = True
		Me.grdBudget.Size = New System.Drawing.Size(408, 239)
		Me.grdBudget.TabIndex = 0
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.txtRipSud)
		Me.GroupBox1.Controls.Add(Me.txtRipNord)
		Me.GroupBox1.Controls.Add(Me.txtProdTV)
		Me.GroupBox1.Controls.Add(Me.txtProdTalco)
		Me.GroupBox1.Controls.Add(Me.Label6)
		Me.GroupBox1.Controls.Add(Me.Label5)
		Me.GroupBox1.Controls.Add(Me.Label4)
		Me.GroupBox1.Controls.Add(Me.Label1)
		Me.GroupBox1.Controls.Add(Me.cmdNuovo)
		Me.GroupBox1.Controls.Add(Me.cmdElimina)
		Me.GroupBox1.Controls.Add(Me.cmdModifica)
		Me.GroupBox1.Controls.Add(Me.cmdInserisci)
		Me.GroupBox1.Controls.Add(Me.txtAnno)
		Me.GroupBox1.Controls.Add(Me.Label3)
		Me.GroupBox1.Controls.Add(Me.cmbMese)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Location = New System.Drawing.Point(7, 7)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(417, 164)
		Me.GroupBox1.TabIndex = 4
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Modifica dati"
		'
		'txtRipSud
		'
		Me.txtRipSud.Location = New System.Drawing.Point(309, 95)
		Me.txtRipSud.Name = "txtRipSud"
		Me.txtRipSud.Size = New System.Drawing.Size(90, 20)
		Me.txtRipSud.TabIndex = 23
		Me.txtRipSud.Text = "0"
		Me.txtRipSud.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtRipNord
		'
		Me.txtRipNord.Location = New System.Drawing.Point(101, 95)
		Me.txtRipNord.Name = "txtRipNord"
		Me.txtRipNord.Size = New System.Drawing.Size(90, 20)
		Me.txtRipNord.TabIndex = 22
		Me.txtRipNord.Text = "0"
		Me.txtRipNord.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtProdTV
		'
		Me.txtProdTV.Location = New System.Drawing.Point(309, 58)
		Me.txtProdTV.Name = "txtProdTV"
		Me.txtProdTV.Size = New System.Drawing.Size(90, 20)
		Me.txtProdTV.TabIndex = 21
		Me.txtProdTV.Text = "0"
		Me.txtProdTV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtProdTalco
		'
		Me.txtProdTalco.Location = New System.Drawing.Point(101, 58)
		Me.txtProdTalco.Name = "txtProdTalco"
		Me.txtProdTalco.Size = New System.Drawing.Size(90, 20)
		Me.txtProdTalco.TabIndex = 20
		Me.txtProdTalco.Text = "0"
		Me.txtProdTalco.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(199, 98)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(63, 13)
		Me.Label6.TabIndex = 19
		Me.Label6.Text = "Ripiena sud"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(10, 98)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(69, 13)
		Me.Label5.TabIndex = 18
		Me.Label5.Text = "Ripiena Nord"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(199, 61)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(83, 13)
		Me.Label4.TabIndex = 17
		Me.Label4.Text = "Produzione T.V."
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(8, 61)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(90, 13)
		Me.Label1.TabIndex = 16
		Me.Label1.Text = "Produzione Talco"
		'
		'cmdNuovo
		'
		Me.cmdNuovo.Location = New System.Drawing.Point(11, 125)
		Me.cmdNuovo.Name = "cmdNuovo"
		Me.cmdNuovo.Size = New System.Drawing.Size(94, 27)
		Me.cmdNuovo.TabIndex = 15
		Me.cmdNuovo.Text = "Nuovo"
		Me.cmdNuovo.UseVisualStyleBackColor = True
		'
		'cmdElimina
		'
		Me.cmdElimina.Location = New System.Drawing.Point(311, 125)
		Me.cmdElimina.Name = "cmdElimina"
		Me.cmdElimina.Size = New System.Drawing.Size(94, 27)
		Me.cmdElimina.TabIndex = 14
		Me.cmdElimina.Text = "Elimina"
		Me.cmdElimina.UseVisualStyleBackColor = True
		'
		'cmdModifica
		'
		Me.cmdModifica.Location = New System.Drawing.Point(211, 125)
		Me.cmdModifica.Name = "cmdModifica"
		Me.cmdModifica.Size = New System.Drawing.Size(94, 27)
		Me.cmdModifica.TabIndex = 13
		Me.cmdModifica.Text = "Modifica"
		Me.cmdModifica.UseVisualStyleBackColor = True
		'
		'cmdInserisci
		'
		Me.cmdInserisci.Location = New System.Drawing.Point(111, 125)
		Me.cmdInserisci.Name = "cmdInserisci"
		Me.cmdInserisci.Size = New System.Drawing.Size(94, 27)
		Me.cmdInserisci.TabIndex = 12
		Me.cmdInserisci.Text = "Inserisci"
		Me.cmdInserisci.UseVisualStyleBackColor = True
		'
		'txtAnno
		'
		Me.txtAnno.Location = New System.Drawing.Point(257, 24)
		Me.txtAnno.MaxLength = 4
		Me.txtAnno.Name = "txtAnno"
		Me.txtAnno.Size = New System.Drawing.Size(76, 20)
		Me.txtAnno.TabIndex = 5
		Me.txtAnno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(199, 28)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(32, 13)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Anno"
		'
		'cmbMese
		'
		Me.cmbMese.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbMese.FormattingEnabled = True
		Me.cmbMese.Items.AddRange(New Object() {"Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre"})
		Me.cmbMese.Location = New System.Drawing.Point(73, 25)
		Me.cmbMese.Name = "cmbMese"
		Me.cmbMese.Size = New System.Drawing.Size(105, 21)
		Me.cmbMese.TabIndex = 3
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(10, 29)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(33, 13)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Mese"
		'
		'frmBudget
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(431, 448)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.GroupBox1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmBudget"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Budget produzione / ripiena"
		Me.GroupBox2.ResumeLayout(False)
		CType(Me.grdBudget, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdBudget As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdNuovo As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdInserisci As System.Windows.Forms.Button
    Friend WithEvents txtAnno As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbMese As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRipSud As System.Windows.Forms.TextBox
    Friend WithEvents txtRipNord As System.Windows.Forms.TextBox
    Friend WithEvents txtProdTV As System.Windows.Forms.TextBox
    Friend WithEvents txtProdTalco As System.Windows.Forms.TextBox
End Class
