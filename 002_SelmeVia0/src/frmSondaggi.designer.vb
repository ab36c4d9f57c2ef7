<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSondaggi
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
        Me.nudTurni = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudMetri = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpFineForo = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpInizioForo = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbCantiere = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.grdSondaggi = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpVisDal = New System.Windows.Forms.DateTimePicker()
        Me.dtpVisAl = New System.Windows.Forms.DateTimePicker()
        Me.cmdVisualizza = New System.Windows.Forms.Button()
        Me.cmdNuovo = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.cmdInserisci = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudTurni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMetri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.grdSondaggi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nudTurni)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.nudMetri)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.dtpFineForo)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.dtpInizioForo)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtNome)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbCantiere)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(697, 172)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dettagli sondaggio"
        '
        'nudTurni
        '
        Me.nudTurni.DecimalPlaces = 1
        Me.nudTurni.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudTurni.Location = New System.Drawing.Point(373, 135)
        Me.nudTurni.Name = "nudTurni"
        Me.nudTurni.Size = New System.Drawing.Size(80, 20)
        Me.nudTurni.TabIndex = 11
        Me.nudTurni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudTurni.ThousandsSeparator = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(258, 139)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Turni lavorati"
        '
        'nudMetri
        '
        Me.nudMetri.DecimalPlaces = 1
        Me.nudMetri.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMetri.Location = New System.Drawing.Point(127, 135)
        Me.nudMetri.Name = "nudMetri"
        Me.nudMetri.Size = New System.Drawing.Size(80, 20)
        Me.nudMetri.TabIndex = 9
        Me.nudMetri.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudMetri.ThousandsSeparator = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 139)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Metri"
        '
        'dtpFineForo
        '
        Me.dtpFineForo.Location = New System.Drawing.Point(435, 98)
        Me.dtpFineForo.Name = "dtpFineForo"
        Me.dtpFineForo.Size = New System.Drawing.Size(200, 20)
        Me.dtpFineForo.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(349, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Data fine foro"
        '
        'dtpInizioForo
        '
        Me.dtpInizioForo.Location = New System.Drawing.Point(127, 98)
        Me.dtpInizioForo.Name = "dtpInizioForo"
        Me.dtpInizioForo.Size = New System.Drawing.Size(200, 20)
        Me.dtpInizioForo.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Data inizio foro"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(127, 61)
        Me.txtNome.MaxLength = 200
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(555, 20)
        Me.txtNome.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Nome sondaggio"
        '
        'cmbCantiere
        '
        Me.cmbCantiere.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCantiere.FormattingEnabled = True
        Me.cmbCantiere.Location = New System.Drawing.Point(127, 22)
        Me.cmbCantiere.Name = "cmbCantiere"
        Me.cmbCantiere.Size = New System.Drawing.Size(382, 21)
        Me.cmbCantiere.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Cantiere"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 186)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(700, 277)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dati sondaggi inseriti"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.grdSondaggi, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpVisDal, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpVisAl, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdVisualizza, 4, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 85.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(694, 258)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'grdSondaggi
        '
        Me.grdSondaggi.AllowUserToAddRows = False
        Me.grdSondaggi.AllowUserToDeleteRows = False
        Me.grdSondaggi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel1.SetColumnSpan(Me.grdSondaggi, 5)
        Me.grdSondaggi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSondaggi.Location = New System.Drawing.Point(3, 41)
        Me.grdSondaggi.Name = "grdSondaggi"
        Me.grdSondaggi.ReadOnly = True
        Me.grdSondaggi.Size = New System.Drawing.Size(688, 214)
        Me.grdSondaggi.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(202, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Visualizza dati sondaggi realizzati dal"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(349, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "fino al"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpVisDal
        '
        Me.dtpVisDal.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpVisDal.Location = New System.Drawing.Point(211, 9)
        Me.dtpVisDal.Name = "dtpVisDal"
        Me.dtpVisDal.Size = New System.Drawing.Size(132, 20)
        Me.dtpVisDal.TabIndex = 3
        '
        'dtpVisAl
        '
        Me.dtpVisAl.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpVisAl.Location = New System.Drawing.Point(453, 9)
        Me.dtpVisAl.Name = "dtpVisAl"
        Me.dtpVisAl.Size = New System.Drawing.Size(132, 20)
        Me.dtpVisAl.TabIndex = 4
        '
        'cmdVisualizza
        '
        Me.cmdVisualizza.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdVisualizza.Location = New System.Drawing.Point(591, 3)
        Me.cmdVisualizza.Name = "cmdVisualizza"
        Me.cmdVisualizza.Size = New System.Drawing.Size(100, 32)
        Me.cmdVisualizza.TabIndex = 5
        Me.cmdVisualizza.Text = "Visualizza"
        Me.cmdVisualizza.UseVisualStyleBackColor = True
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Location = New System.Drawing.Point(499, 469)
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Size = New System.Drawing.Size(141, 32)
        Me.cmdNuovo.TabIndex = 9
        Me.cmdNuovo.Text = "Nuovo"
        Me.cmdNuovo.UseVisualStyleBackColor = True
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(357, 469)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(141, 32)
        Me.cmdElimina.TabIndex = 8
        Me.cmdElimina.Text = "Elimina"
        Me.cmdElimina.UseVisualStyleBackColor = True
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(210, 469)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(141, 32)
        Me.cmdModifica.TabIndex = 7
        Me.cmdModifica.Text = "Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'cmdInserisci
        '
        Me.cmdInserisci.Location = New System.Drawing.Point(63, 469)
        Me.cmdInserisci.Name = "cmdInserisci"
        Me.cmdInserisci.Size = New System.Drawing.Size(141, 32)
        Me.cmdInserisci.TabIndex = 6
        Me.cmdInserisci.Text = "Inserisci"
        Me.cmdInserisci.UseVisualStyleBackColor = True
        '
        'frmSondaggi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 510)
        Me.Controls.Add(Me.cmdNuovo)
        Me.Controls.Add(Me.cmdElimina)
        Me.Controls.Add(Me.cmdModifica)
        Me.Controls.Add(Me.cmdInserisci)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSondaggi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sondaggi"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudTurni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMetri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.grdSondaggi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdSondaggi As System.Windows.Forms.DataGridView
    Friend WithEvents cmdNuovo As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdInserisci As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpVisDal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpVisAl As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbCantiere As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudMetri As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpFineForo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpInizioForo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudTurni As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdVisualizza As System.Windows.Forms.Button
End Class
