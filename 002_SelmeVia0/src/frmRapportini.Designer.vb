<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRapportini
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.selData = New System.Windows.Forms.DateTimePicker()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.grpModifica = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblProdRiga = New System.Windows.Forms.Label()
        Me.lblOreTot = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbDettaglio = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbCantiere = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbLavoro = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblProdTot = New System.Windows.Forms.Label()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdDettagli = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbTurno = New System.Windows.Forms.ComboBox()
        Me.cmbCapoturno = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.optSottoTalco = New System.Windows.Forms.RadioButton()
        Me.optSottoCemento = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.optEstSud = New System.Windows.Forms.RadioButton()
        Me.optNord = New System.Windows.Forms.RadioButton()
        Me.optSud = New System.Windows.Forms.RadioButton()
        Me.optGenerale = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.nudMetri = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.nudCoefficiente = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.grpRapportini = New System.Windows.Forms.GroupBox()
        Me.grdRapportini = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.grdPersonale = New System.Windows.Forms.DataGridView()
        Me.cmdModPersonale = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.grdPale = New System.Windows.Forms.DataGridView()
        Me.cmdModPale = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.grdMacchine = New System.Windows.Forms.DataGridView()
        Me.cmdModMacchine = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.grdMezzi = New System.Windows.Forms.DataGridView()
        Me.cmdModMezzi = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.grdEsplosivo = New System.Windows.Forms.DataGridView()
        Me.cmdModEsplosivo = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.grdMateriali = New System.Windows.Forms.DataGridView()
        Me.cmdModMateriali = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTotRiga1 = New System.Windows.Forms.Label()
        Me.lblTotGen1 = New System.Windows.Forms.Label()
        Me.chkEffettuatoAvanzamento = New System.Windows.Forms.CheckBox()
        Me.optEstNord = New System.Windows.Forms.RadioButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.grpModifica.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        CType(Me.nudMetri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel15.SuspendLayout()
        CType(Me.nudCoefficiente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRapportini.SuspendLayout()
        CType(Me.grdRapportini, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.grdPersonale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.grdPale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.grdMacchine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.grdMezzi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        CType(Me.grdEsplosivo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        CType(Me.grdMateriali, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1141, 735)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1133, 702)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Ricerca / modifica dati rapportino"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1127, 696)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.selData, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1121, 63)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(554, 63)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Modificare i consumi o la produzione sui rapportini del giorno: "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'selData
        '
        Me.selData.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.selData.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selData.Location = New System.Drawing.Point(563, 18)
        Me.selData.Name = "selData"
        Me.selData.Size = New System.Drawing.Size(555, 26)
        Me.selData.TabIndex = 1
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.grpModifica, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.grpRapportini, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 72)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1121, 621)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'grpModifica
        '
        Me.grpModifica.Controls.Add(Me.TableLayoutPanel4)
        Me.grpModifica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpModifica.Location = New System.Drawing.Point(3, 313)
        Me.grpModifica.Name = "grpModifica"
        Me.grpModifica.Size = New System.Drawing.Size(1115, 305)
        Me.grpModifica.TabIndex = 1
        Me.grpModifica.TabStop = False
        Me.grpModifica.Text = "Modifica dati rapportino"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label9, 3, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblProdRiga, 5, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblOreTot, 5, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label10, 4, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label6, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbDettaglio, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label7, 4, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbCantiere, 5, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label5, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbLavoro, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label8, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblProdTot, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.cmdModifica, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.cmdElimina, 2, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.cmdDettagli, 4, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label3, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbTurno, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbCapoturno, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox2, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel14, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel15, 3, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 22)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 5
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1109, 280)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label9, 2)
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(555, 196)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(362, 42)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "Produzione riga selezionata"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProdRiga
        '
        Me.lblProdRiga.AutoSize = True
        Me.lblProdRiga.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProdRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdRiga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProdRiga.Location = New System.Drawing.Point(923, 196)
        Me.lblProdRiga.Name = "lblProdRiga"
        Me.lblProdRiga.Size = New System.Drawing.Size(183, 42)
        Me.lblProdRiga.TabIndex = 58
        Me.lblProdRiga.Text = "0 tonnellate"
        Me.lblProdRiga.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOreTot
        '
        Me.lblOreTot.AutoSize = True
        Me.lblOreTot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOreTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOreTot.Location = New System.Drawing.Point(923, 140)
        Me.lblOreTot.Name = "lblOreTot"
        Me.lblOreTot.Size = New System.Drawing.Size(183, 56)
        Me.lblOreTot.TabIndex = 52
        Me.lblOreTot.Text = "0 ore"
        Me.lblOreTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(739, 140)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(178, 56)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "Totale Ore operai"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 158)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(178, 20)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Dettaglio turno"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbDettaglio
        '
        Me.cmbDettaglio.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDettaglio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDettaglio.FormattingEnabled = True
        Me.cmbDettaglio.Items.AddRange(New Object() {"Mattino", "Pomeriggio", "Notte"})
        Me.cmbDettaglio.Location = New System.Drawing.Point(187, 157)
        Me.cmbDettaglio.Name = "cmbDettaglio"
        Me.cmbDettaglio.Size = New System.Drawing.Size(178, 28)
        Me.cmbDettaglio.TabIndex = 48
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(739, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(178, 20)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Cantiere"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCantiere
        '
        Me.cmbCantiere.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCantiere.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCantiere.FormattingEnabled = True
        Me.cmbCantiere.Location = New System.Drawing.Point(923, 87)
        Me.cmbCantiere.Name = "cmbCantiere"
        Me.cmbCantiere.Size = New System.Drawing.Size(183, 28)
        Me.cmbCantiere.TabIndex = 43
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(739, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(178, 20)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Lavoro"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbLavoro
        '
        Me.cmbLavoro.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLavoro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLavoro.FormattingEnabled = True
        Me.cmbLavoro.Location = New System.Drawing.Point(923, 17)
        Me.cmbLavoro.Name = "cmbLavoro"
        Me.cmbLavoro.Size = New System.Drawing.Size(183, 28)
        Me.cmbLavoro.TabIndex = 39
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label8, 2)
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(3, 196)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(362, 42)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Produzione giornaliera totale"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProdTot
        '
        Me.lblProdTot.AutoSize = True
        Me.lblProdTot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProdTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdTot.ForeColor = System.Drawing.Color.Red
        Me.lblProdTot.Location = New System.Drawing.Point(371, 196)
        Me.lblProdTot.Name = "lblProdTot"
        Me.lblProdTot.Size = New System.Drawing.Size(178, 42)
        Me.lblProdTot.TabIndex = 34
        Me.lblProdTot.Text = "0 tonnellate"
        Me.lblProdTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdModifica
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.cmdModifica, 2)
        Me.cmdModifica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdModifica.Location = New System.Drawing.Point(3, 241)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(362, 36)
        Me.cmdModifica.TabIndex = 25
        Me.cmdModifica.Text = "Modifica rapportino"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'cmdElimina
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.cmdElimina, 2)
        Me.cmdElimina.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdElimina.Location = New System.Drawing.Point(371, 241)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(362, 36)
        Me.cmdElimina.TabIndex = 26
        Me.cmdElimina.Text = "Elimina rapportino"
        Me.cmdElimina.UseVisualStyleBackColor = True
        '
        'cmdDettagli
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.cmdDettagli, 2)
        Me.cmdDettagli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdDettagli.Location = New System.Drawing.Point(739, 241)
        Me.cmdDettagli.Name = "cmdDettagli"
        Me.cmdDettagli.Size = New System.Drawing.Size(367, 36)
        Me.cmdDettagli.TabIndex = 27
        Me.cmdDettagli.Text = "Modifica dettagli (pale, materiali, ecc...)"
        Me.cmdDettagli.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(178, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Turno"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(371, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(178, 20)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Capoturno"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbTurno
        '
        Me.cmbTurno.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTurno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTurno.FormattingEnabled = True
        Me.cmbTurno.Location = New System.Drawing.Point(187, 17)
        Me.cmbTurno.Name = "cmbTurno"
        Me.cmbTurno.Size = New System.Drawing.Size(178, 28)
        Me.cmbTurno.TabIndex = 7
        '
        'cmbCapoturno
        '
        Me.cmbCapoturno.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCapoturno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCapoturno.FormattingEnabled = True
        Me.cmbCapoturno.Location = New System.Drawing.Point(555, 17)
        Me.cmbCapoturno.Name = "cmbCapoturno"
        Me.cmbCapoturno.Size = New System.Drawing.Size(178, 28)
        Me.cmbCapoturno.TabIndex = 8
        '
        'GroupBox2
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.GroupBox2, 2)
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(375, 63)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(354, 70)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dettaglio cantiere"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.optSottoTalco, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.optSottoCemento, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 22)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(348, 45)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'optSottoTalco
        '
        Me.optSottoTalco.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optSottoTalco.AutoSize = True
        Me.optSottoTalco.Location = New System.Drawing.Point(177, 10)
        Me.optSottoTalco.Name = "optSottoTalco"
        Me.optSottoTalco.Size = New System.Drawing.Size(168, 24)
        Me.optSottoTalco.TabIndex = 8
        Me.optSottoTalco.TabStop = True
        Me.optSottoTalco.Text = "Sotto talco"
        Me.optSottoTalco.UseVisualStyleBackColor = True
        '
        'optSottoCemento
        '
        Me.optSottoCemento.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optSottoCemento.AutoSize = True
        Me.optSottoCemento.Location = New System.Drawing.Point(3, 10)
        Me.optSottoCemento.Name = "optSottoCemento"
        Me.optSottoCemento.Size = New System.Drawing.Size(168, 24)
        Me.optSottoCemento.TabIndex = 9
        Me.optSottoCemento.TabStop = True
        Me.optSottoCemento.Text = "Sotto cemento"
        Me.optSottoCemento.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.GroupBox1, 2)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(7, 63)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(354, 70)
        Me.GroupBox1.TabIndex = 49
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zona Cantiere"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 5
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.optEstNord, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.optEstSud, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.optNord, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.optSud, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.optGenerale, 2, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 22)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(348, 45)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'optEstSud
        '
        Me.optEstSud.AutoSize = True
        Me.optEstSud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optEstSud.Location = New System.Drawing.Point(70, 3)
        Me.optEstSud.Name = "optEstSud"
        Me.optEstSud.Size = New System.Drawing.Size(71, 39)
        Me.optEstSud.TabIndex = 8
        Me.optEstSud.TabStop = True
        Me.optEstSud.Text = "E.Sud"
        Me.optEstSud.UseVisualStyleBackColor = True
        '
        'optNord
        '
        Me.optNord.AutoSize = True
        Me.optNord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optNord.Location = New System.Drawing.Point(3, 3)
        Me.optNord.Name = "optNord"
        Me.optNord.Size = New System.Drawing.Size(61, 39)
        Me.optNord.TabIndex = 0
        Me.optNord.TabStop = True
        Me.optNord.Text = "Nord"
        Me.optNord.UseVisualStyleBackColor = True
        '
        'optSud
        '
        Me.optSud.AutoSize = True
        Me.optSud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optSud.Location = New System.Drawing.Point(229, 3)
        Me.optSud.Name = "optSud"
        Me.optSud.Size = New System.Drawing.Size(56, 39)
        Me.optSud.TabIndex = 1
        Me.optSud.TabStop = True
        Me.optSud.Text = "Sud"
        Me.optSud.UseVisualStyleBackColor = True
        '
        'optGenerale
        '
        Me.optGenerale.AutoSize = True
        Me.optGenerale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optGenerale.Location = New System.Drawing.Point(291, 3)
        Me.optGenerale.Name = "optGenerale"
        Me.optGenerale.Size = New System.Drawing.Size(62, 39)
        Me.optGenerale.TabIndex = 2
        Me.optGenerale.TabStop = True
        Me.optGenerale.Text = "Gen."
        Me.optGenerale.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 2
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.nudMetri, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(371, 143)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(178, 50)
        Me.TableLayoutPanel14.TabIndex = 62
        '
        'nudMetri
        '
        Me.nudMetri.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudMetri.DecimalPlaces = 2
        Me.nudMetri.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMetri.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMetri.Location = New System.Drawing.Point(76, 10)
        Me.nudMetri.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.nudMetri.Name = "nudMetri"
        Me.nudMetri.Size = New System.Drawing.Size(97, 29)
        Me.nudMetri.TabIndex = 61
        Me.nudMetri.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 50)
        Me.Label11.TabIndex = 61
        Me.Label11.Text = "Metri rampa"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.nudCoefficiente, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(555, 143)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(178, 50)
        Me.TableLayoutPanel15.TabIndex = 63
        '
        'nudCoefficiente
        '
        Me.nudCoefficiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudCoefficiente.DecimalPlaces = 2
        Me.nudCoefficiente.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCoefficiente.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudCoefficiente.Location = New System.Drawing.Point(76, 10)
        Me.nudCoefficiente.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.nudCoefficiente.Name = "nudCoefficiente"
        Me.nudCoefficiente.Size = New System.Drawing.Size(97, 29)
        Me.nudCoefficiente.TabIndex = 62
        Me.nudCoefficiente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 20)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Coeff."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpRapportini
        '
        Me.grpRapportini.Controls.Add(Me.grdRapportini)
        Me.grpRapportini.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpRapportini.Location = New System.Drawing.Point(3, 3)
        Me.grpRapportini.Name = "grpRapportini"
        Me.grpRapportini.Size = New System.Drawing.Size(1115, 304)
        Me.grpRapportini.TabIndex = 2
        Me.grpRapportini.TabStop = False
        Me.grpRapportini.Text = "Rapportini presenti per il giorno..."
        '
        'grdRapportini
        '
        Me.grdRapportini.AllowUserToAddRows = False
        Me.grdRapportini.AllowUserToDeleteRows = False
        Me.grdRapportini.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRapportini.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdRapportini.Location = New System.Drawing.Point(3, 22)
        Me.grdRapportini.Name = "grdRapportini"
        Me.grdRapportini.ReadOnly = True
        Me.grdRapportini.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdRapportini.Size = New System.Drawing.Size(1109, 279)
        Me.grdRapportini.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1133, 702)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Modifica dettagli produzione e consumi per il rapportino selezionato"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 3
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33332!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel7.Controls.Add(Me.GroupBox3, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupBox4, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupBox5, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupBox6, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupBox7, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupBox8, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.lblTotRiga1, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.lblTotGen1, 2, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.chkEffettuatoAvanzamento, 0, 2)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 4
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(1127, 696)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel8)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(369, 307)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ore Personale"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.grdPersonale, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdModPersonale, 0, 1)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 22)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(363, 282)
        Me.TableLayoutPanel8.TabIndex = 0
        '
        'grdPersonale
        '
        Me.grdPersonale.AllowUserToAddRows = False
        Me.grdPersonale.AllowUserToDeleteRows = False
        Me.grdPersonale.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPersonale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdPersonale.Location = New System.Drawing.Point(3, 3)
        Me.grdPersonale.Name = "grdPersonale"
        Me.grdPersonale.ReadOnly = True
        Me.grdPersonale.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdPersonale.Size = New System.Drawing.Size(357, 219)
        Me.grdPersonale.TabIndex = 0
        '
        'cmdModPersonale
        '
        Me.cmdModPersonale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdModPersonale.Location = New System.Drawing.Point(3, 228)
        Me.cmdModPersonale.Name = "cmdModPersonale"
        Me.cmdModPersonale.Size = New System.Drawing.Size(357, 51)
        Me.cmdModPersonale.TabIndex = 1
        Me.cmdModPersonale.Text = "Modifica dati..."
        Me.cmdModPersonale.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel9)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(378, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(369, 307)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Utilizzo Pale"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.grdPale, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.cmdModPale, 0, 1)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 22)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(363, 282)
        Me.TableLayoutPanel9.TabIndex = 1
        '
        'grdPale
        '
        Me.grdPale.AllowUserToAddRows = False
        Me.grdPale.AllowUserToDeleteRows = False
        Me.grdPale.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdPale.Location = New System.Drawing.Point(3, 3)
        Me.grdPale.Name = "grdPale"
        Me.grdPale.ReadOnly = True
        Me.grdPale.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdPale.Size = New System.Drawing.Size(357, 219)
        Me.grdPale.TabIndex = 0
        '
        'cmdModPale
        '
        Me.cmdModPale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdModPale.Location = New System.Drawing.Point(3, 228)
        Me.cmdModPale.Name = "cmdModPale"
        Me.cmdModPale.Size = New System.Drawing.Size(357, 51)
        Me.cmdModPale.TabIndex = 1
        Me.cmdModPale.Text = "Modifica dati..."
        Me.cmdModPale.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TableLayoutPanel10)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(753, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(371, 307)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Utilizzo macchine"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.grdMacchine, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.cmdModMacchine, 0, 1)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 22)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(365, 282)
        Me.TableLayoutPanel10.TabIndex = 1
        '
        'grdMacchine
        '
        Me.grdMacchine.AllowUserToAddRows = False
        Me.grdMacchine.AllowUserToDeleteRows = False
        Me.grdMacchine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMacchine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdMacchine.Location = New System.Drawing.Point(3, 3)
        Me.grdMacchine.Name = "grdMacchine"
        Me.grdMacchine.ReadOnly = True
        Me.grdMacchine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMacchine.Size = New System.Drawing.Size(359, 219)
        Me.grdMacchine.TabIndex = 0
        '
        'cmdModMacchine
        '
        Me.cmdModMacchine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdModMacchine.Location = New System.Drawing.Point(3, 228)
        Me.cmdModMacchine.Name = "cmdModMacchine"
        Me.cmdModMacchine.Size = New System.Drawing.Size(359, 51)
        Me.cmdModMacchine.TabIndex = 1
        Me.cmdModMacchine.Text = "Modifica dati..."
        Me.cmdModMacchine.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TableLayoutPanel11)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Location = New System.Drawing.Point(3, 316)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(369, 307)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Utilizzo Mezzi"
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 1
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.grdMezzi, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.cmdModMezzi, 0, 1)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 22)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(363, 282)
        Me.TableLayoutPanel11.TabIndex = 1
        '
        'grdMezzi
        '
        Me.grdMezzi.AllowUserToAddRows = False
        Me.grdMezzi.AllowUserToDeleteRows = False
        Me.grdMezzi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMezzi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdMezzi.Location = New System.Drawing.Point(3, 3)
        Me.grdMezzi.Name = "grdMezzi"
        Me.grdMezzi.ReadOnly = True
        Me.grdMezzi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMezzi.Size = New System.Drawing.Size(357, 219)
        Me.grdMezzi.TabIndex = 0
        '
        'cmdModMezzi
        '
        Me.cmdModMezzi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdModMezzi.Location = New System.Drawing.Point(3, 228)
        Me.cmdModMezzi.Name = "cmdModMezzi"
        Me.cmdModMezzi.Size = New System.Drawing.Size(357, 51)
        Me.cmdModMezzi.TabIndex = 1
        Me.cmdModMezzi.Text = "Modifica dati..."
        Me.cmdModMezzi.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TableLayoutPanel12)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Location = New System.Drawing.Point(378, 316)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(369, 307)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Utilizzo Esplosivo"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 1
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.grdEsplosivo, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.cmdModEsplosivo, 0, 1)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(3, 22)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(363, 282)
        Me.TableLayoutPanel12.TabIndex = 1
        '
        'grdEsplosivo
        '
        Me.grdEsplosivo.AllowUserToAddRows = False
        Me.grdEsplosivo.AllowUserToDeleteRows = False
        Me.grdEsplosivo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdEsplosivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdEsplosivo.Location = New System.Drawing.Point(3, 3)
        Me.grdEsplosivo.Name = "grdEsplosivo"
        Me.grdEsplosivo.ReadOnly = True
        Me.grdEsplosivo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdEsplosivo.Size = New System.Drawing.Size(357, 219)
        Me.grdEsplosivo.TabIndex = 0
        '
        'cmdModEsplosivo
        '
        Me.cmdModEsplosivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdModEsplosivo.Location = New System.Drawing.Point(3, 228)
        Me.cmdModEsplosivo.Name = "cmdModEsplosivo"
        Me.cmdModEsplosivo.Size = New System.Drawing.Size(357, 51)
        Me.cmdModEsplosivo.TabIndex = 1
        Me.cmdModEsplosivo.Text = "Modifica dati..."
        Me.cmdModEsplosivo.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.TableLayoutPanel13)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Location = New System.Drawing.Point(753, 316)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(371, 307)
        Me.GroupBox8.TabIndex = 5
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Utilizzo Materiali"
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 1
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.grdMateriali, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.cmdModMateriali, 0, 1)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(3, 22)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 2
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(365, 282)
        Me.TableLayoutPanel13.TabIndex = 1
        '
        'grdMateriali
        '
        Me.grdMateriali.AllowUserToAddRows = False
        Me.grdMateriali.AllowUserToDeleteRows = False
        Me.grdMateriali.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMateriali.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdMateriali.Location = New System.Drawing.Point(3, 3)
        Me.grdMateriali.Name = "grdMateriali"
        Me.grdMateriali.ReadOnly = True
        Me.grdMateriali.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMateriali.Size = New System.Drawing.Size(359, 219)
        Me.grdMateriali.TabIndex = 0
        '
        'cmdModMateriali
        '
        Me.cmdModMateriali.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdModMateriali.Location = New System.Drawing.Point(3, 228)
        Me.cmdModMateriali.Name = "cmdModMateriali"
        Me.cmdModMateriali.Size = New System.Drawing.Size(359, 51)
        Me.cmdModMateriali.TabIndex = 1
        Me.cmdModMateriali.Text = "Modifica dati..."
        Me.cmdModMateriali.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 660)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(369, 36)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "PRODUZIONE"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotRiga1
        '
        Me.lblTotRiga1.AutoSize = True
        Me.lblTotRiga1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotRiga1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotRiga1.ForeColor = System.Drawing.Color.Blue
        Me.lblTotRiga1.Location = New System.Drawing.Point(378, 660)
        Me.lblTotRiga1.Name = "lblTotRiga1"
        Me.lblTotRiga1.Size = New System.Drawing.Size(369, 36)
        Me.lblTotRiga1.TabIndex = 7
        Me.lblTotRiga1.Text = "0 tonnellate"
        Me.lblTotRiga1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotGen1
        '
        Me.lblTotGen1.AutoSize = True
        Me.lblTotGen1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotGen1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotGen1.ForeColor = System.Drawing.Color.Red
        Me.lblTotGen1.Location = New System.Drawing.Point(753, 660)
        Me.lblTotGen1.Name = "lblTotGen1"
        Me.lblTotGen1.Size = New System.Drawing.Size(371, 36)
        Me.lblTotGen1.TabIndex = 8
        Me.lblTotGen1.Text = "su 0 tonnellate totali"
        Me.lblTotGen1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkEffettuatoAvanzamento
        '
        Me.chkEffettuatoAvanzamento.AutoSize = True
        Me.chkEffettuatoAvanzamento.Location = New System.Drawing.Point(3, 629)
        Me.chkEffettuatoAvanzamento.Name = "chkEffettuatoAvanzamento"
        Me.chkEffettuatoAvanzamento.Size = New System.Drawing.Size(200, 24)
        Me.chkEffettuatoAvanzamento.TabIndex = 9
        Me.chkEffettuatoAvanzamento.Text = "Effettuato avanzamento"
        Me.chkEffettuatoAvanzamento.UseVisualStyleBackColor = True
        '
        'optEstNord
        '
        Me.optEstNord.AutoSize = True
        Me.optEstNord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optEstNord.Location = New System.Drawing.Point(147, 3)
        Me.optEstNord.Name = "optEstNord"
        Me.optEstNord.Size = New System.Drawing.Size(76, 39)
        Me.optEstNord.TabIndex = 9
        Me.optEstNord.TabStop = True
        Me.optEstNord.Text = "E.Nord"
        Me.optEstNord.UseVisualStyleBackColor = True
        '
        'frmRapportini
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1141, 735)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmRapportini"
        Me.Text = "Modifica rapportini Produzione"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.grpModifica.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        CType(Me.nudMetri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        CType(Me.nudCoefficiente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRapportini.ResumeLayout(False)
        CType(Me.grdRapportini, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        CType(Me.grdPersonale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        CType(Me.grdPale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        CType(Me.grdMacchine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        CType(Me.grdMezzi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        CType(Me.grdEsplosivo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        CType(Me.grdMateriali, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents selData As System.Windows.Forms.DateTimePicker
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grpModifica As System.Windows.Forms.GroupBox
    Friend WithEvents grpRapportini As System.Windows.Forms.GroupBox
    Friend WithEvents grdRapportini As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbTurno As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCapoturno As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents optSottoTalco As System.Windows.Forms.RadioButton
    Friend WithEvents optSottoCemento As System.Windows.Forms.RadioButton
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdDettagli As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbCantiere As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbLavoro As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblProdTot As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbDettaglio As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents optNord As System.Windows.Forms.RadioButton
    Friend WithEvents optSud As System.Windows.Forms.RadioButton
    Friend WithEvents optGenerale As System.Windows.Forms.RadioButton
    Friend WithEvents lblOreTot As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblProdRiga As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdPersonale As System.Windows.Forms.DataGridView
    Friend WithEvents cmdModPersonale As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdPale As System.Windows.Forms.DataGridView
    Friend WithEvents cmdModPale As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdMacchine As System.Windows.Forms.DataGridView
    Friend WithEvents cmdModMacchine As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdMezzi As System.Windows.Forms.DataGridView
    Friend WithEvents cmdModMezzi As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdEsplosivo As System.Windows.Forms.DataGridView
    Friend WithEvents cmdModEsplosivo As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdMateriali As System.Windows.Forms.DataGridView
    Friend WithEvents cmdModMateriali As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblTotRiga1 As System.Windows.Forms.Label
    Friend WithEvents lblTotGen1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nudMetri As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nudCoefficiente As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkEffettuatoAvanzamento As System.Windows.Forms.CheckBox
    Friend WithEvents optEstSud As System.Windows.Forms.RadioButton
    Friend WithEvents optEstNord As System.Windows.Forms.RadioButton
End Class
