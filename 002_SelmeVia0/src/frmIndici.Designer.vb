<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIndici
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.selDataAl = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.selDataDal = New System.Windows.Forms.DateTimePicker()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbMateriale = New System.Windows.Forms.ComboBox()
        Me.chkPreparazione = New System.Windows.Forms.CheckBox()
        Me.chkEsplorazione = New System.Windows.Forms.CheckBox()
        Me.chkManutenzione = New System.Windows.Forms.CheckBox()
        Me.cmdCalcMatProd = New System.Windows.Forms.Button()
        Me.chkTousVenent = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbMatRipiena = New System.Windows.Forms.ComboBox()
        Me.cmdCalcolaMatRip = New System.Windows.Forms.Button()
        Me.chkBattuti = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbMatScavo = New System.Windows.Forms.ComboBox()
        Me.cmdCalcolaMatScavo = New System.Windows.Forms.Button()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblUnita = New System.Windows.Forms.Label()
        Me.lblValore = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbEsplosivoProduzione = New System.Windows.Forms.ComboBox()
        Me.chkPreparazioneEsp = New System.Windows.Forms.CheckBox()
        Me.chkEsplorazioneEsp = New System.Windows.Forms.CheckBox()
        Me.chkManutenzioneEsp = New System.Windows.Forms.CheckBox()
        Me.cmdCalcEspProd = New System.Windows.Forms.Button()
        Me.chkTousVenentEsp = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbEsplosivoRipiena = New System.Windows.Forms.ComboBox()
        Me.cmdCalcEspRip = New System.Windows.Forms.Button()
        Me.chkBattutiEsp = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbEsplosivoScavo = New System.Windows.Forms.ComboBox()
        Me.cmdCalcEspScavo = New System.Windows.Forms.Button()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblUnitaEsp = New System.Windows.Forms.Label()
        Me.lblValoreEsp = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkPreparazioneOperai = New System.Windows.Forms.CheckBox()
        Me.chkEsplorazioneOperai = New System.Windows.Forms.CheckBox()
        Me.chkManutenzioneOperai = New System.Windows.Forms.CheckBox()
        Me.cmdCalcProdOperai = New System.Windows.Forms.Button()
        Me.chkTousVenentOperai = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdCalcRipOperai = New System.Windows.Forms.Button()
        Me.chkBattutiOperai = New System.Windows.Forms.CheckBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdCalcScavoOperai = New System.Windows.Forms.Button()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblUnitaOperai = New System.Windows.Forms.Label()
        Me.lblValoreOperai = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.optSottoCemento = New System.Windows.Forms.RadioButton()
        Me.optSottoTalco = New System.Windows.Forms.RadioButton()
        Me.optTutte = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.03236!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 94.96764!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(790, 667)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.selDataAl, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.selDataDal, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(784, 27)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(395, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 27)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "al giorno"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'selDataAl
        '
        Me.selDataAl.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.selDataAl.Location = New System.Drawing.Point(591, 3)
        Me.selDataAl.Name = "selDataAl"
        Me.selDataAl.Size = New System.Drawing.Size(190, 20)
        Me.selDataAl.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(190, 27)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Considera dati dal giorno"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'selDataDal
        '
        Me.selDataDal.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.selDataDal.Location = New System.Drawing.Point(199, 3)
        Me.selDataDal.Name = "selDataDal"
        Me.selDataDal.Size = New System.Drawing.Size(190, 20)
        Me.selDataDal.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox4, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 36)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(784, 628)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(3, 65)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(778, 560)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(770, 531)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Materiali"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox3, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel8, 0, 3)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(764, 525)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(758, 125)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Materiali / tonnellata di produzione"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cmbMateriale, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.chkPreparazione, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.chkEsplorazione, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.chkManutenzione, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.cmdCalcMatProd, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.chkTousVenent, 1, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(752, 104)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(294, 52)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Selezionare il materiale"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbMateriale
        '
        Me.cmbMateriale.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMateriale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMateriale.FormattingEnabled = True
        Me.cmbMateriale.Location = New System.Drawing.Point(3, 67)
        Me.cmbMateriale.Name = "cmbMateriale"
        Me.cmbMateriale.Size = New System.Drawing.Size(294, 24)
        Me.cmbMateriale.TabIndex = 1
        '
        'chkPreparazione
        '
        Me.chkPreparazione.AutoSize = True
        Me.chkPreparazione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkPreparazione.Location = New System.Drawing.Point(453, 3)
        Me.chkPreparazione.Name = "chkPreparazione"
        Me.chkPreparazione.Size = New System.Drawing.Size(144, 46)
        Me.chkPreparazione.TabIndex = 3
        Me.chkPreparazione.Text = "Includi preparazione"
        Me.chkPreparazione.UseVisualStyleBackColor = True
        '
        'chkEsplorazione
        '
        Me.chkEsplorazione.AutoSize = True
        Me.chkEsplorazione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkEsplorazione.Location = New System.Drawing.Point(303, 55)
        Me.chkEsplorazione.Name = "chkEsplorazione"
        Me.chkEsplorazione.Size = New System.Drawing.Size(144, 46)
        Me.chkEsplorazione.TabIndex = 4
        Me.chkEsplorazione.Text = "Includi esplorazione"
        Me.chkEsplorazione.UseVisualStyleBackColor = True
        '
        'chkManutenzione
        '
        Me.chkManutenzione.AutoSize = True
        Me.chkManutenzione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkManutenzione.Location = New System.Drawing.Point(453, 55)
        Me.chkManutenzione.Name = "chkManutenzione"
        Me.chkManutenzione.Size = New System.Drawing.Size(144, 46)
        Me.chkManutenzione.TabIndex = 5
        Me.chkManutenzione.Text = "Includi manutenzione"
        Me.chkManutenzione.UseVisualStyleBackColor = True
        '
        'cmdCalcMatProd
        '
        Me.cmdCalcMatProd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCalcMatProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcMatProd.Location = New System.Drawing.Point(603, 15)
        Me.cmdCalcMatProd.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.cmdCalcMatProd.Name = "cmdCalcMatProd"
        Me.TableLayoutPanel5.SetRowSpan(Me.cmdCalcMatProd, 2)
        Me.cmdCalcMatProd.Size = New System.Drawing.Size(146, 74)
        Me.cmdCalcMatProd.TabIndex = 6
        Me.cmdCalcMatProd.Text = "CALCOLA"
        Me.cmdCalcMatProd.UseVisualStyleBackColor = True
        '
        'chkTousVenent
        '
        Me.chkTousVenent.AutoSize = True
        Me.chkTousVenent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkTousVenent.Location = New System.Drawing.Point(303, 3)
        Me.chkTousVenent.Name = "chkTousVenent"
        Me.chkTousVenent.Size = New System.Drawing.Size(144, 46)
        Me.chkTousVenent.TabIndex = 7
        Me.chkTousVenent.Text = "Tous Venent"
        Me.chkTousVenent.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 134)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(758, 125)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Materiali / mq di ripiena"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.cmbMatRipiena, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdCalcolaMatRip, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.chkBattuti, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(752, 104)
        Me.TableLayoutPanel6.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(294, 52)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Selezionare il materiale"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbMatRipiena
        '
        Me.cmbMatRipiena.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMatRipiena.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMatRipiena.FormattingEnabled = True
        Me.cmbMatRipiena.Location = New System.Drawing.Point(3, 66)
        Me.cmbMatRipiena.Name = "cmbMatRipiena"
        Me.cmbMatRipiena.Size = New System.Drawing.Size(294, 24)
        Me.cmbMatRipiena.TabIndex = 1
        '
        'cmdCalcolaMatRip
        '
        Me.cmdCalcolaMatRip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCalcolaMatRip.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcolaMatRip.Location = New System.Drawing.Point(603, 15)
        Me.cmdCalcolaMatRip.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.cmdCalcolaMatRip.Name = "cmdCalcolaMatRip"
        Me.TableLayoutPanel6.SetRowSpan(Me.cmdCalcolaMatRip, 2)
        Me.cmdCalcolaMatRip.Size = New System.Drawing.Size(146, 74)
        Me.cmdCalcolaMatRip.TabIndex = 6
        Me.cmdCalcolaMatRip.Text = "CALCOLA"
        Me.cmdCalcolaMatRip.UseVisualStyleBackColor = True
        '
        'chkBattuti
        '
        Me.chkBattuti.AutoSize = True
        Me.chkBattuti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkBattuti.Location = New System.Drawing.Point(303, 3)
        Me.chkBattuti.Name = "chkBattuti"
        Me.chkBattuti.Size = New System.Drawing.Size(144, 46)
        Me.chkBattuti.TabIndex = 7
        Me.chkBattuti.Text = "Includi battuti"
        Me.chkBattuti.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel7)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(3, 265)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(758, 125)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Materiali / tonnellata di sterile scavo rampe"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.cmbMatScavo, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.cmdCalcolaMatScavo, 3, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(752, 104)
        Me.TableLayoutPanel7.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(294, 52)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Selezionare il materiale"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbMatScavo
        '
        Me.cmbMatScavo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMatScavo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMatScavo.FormattingEnabled = True
        Me.cmbMatScavo.Location = New System.Drawing.Point(3, 66)
        Me.cmbMatScavo.Name = "cmbMatScavo"
        Me.cmbMatScavo.Size = New System.Drawing.Size(294, 24)
        Me.cmbMatScavo.TabIndex = 1
        '
        'cmdCalcolaMatScavo
        '
        Me.cmdCalcolaMatScavo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCalcolaMatScavo.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcolaMatScavo.Location = New System.Drawing.Point(603, 15)
        Me.cmdCalcolaMatScavo.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.cmdCalcolaMatScavo.Name = "cmdCalcolaMatScavo"
        Me.TableLayoutPanel7.SetRowSpan(Me.cmdCalcolaMatScavo, 2)
        Me.cmdCalcolaMatScavo.Size = New System.Drawing.Size(146, 74)
        Me.cmdCalcolaMatScavo.TabIndex = 6
        Me.cmdCalcolaMatScavo.Text = "CALCOLA"
        Me.cmdCalcolaMatScavo.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.lblUnita, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblValore, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 396)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(758, 126)
        Me.TableLayoutPanel8.TabIndex = 3
        '
        'lblUnita
        '
        Me.lblUnita.AutoSize = True
        Me.lblUnita.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUnita.Font = New System.Drawing.Font("Calibri", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnita.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUnita.Location = New System.Drawing.Point(306, 0)
        Me.lblUnita.Name = "lblUnita"
        Me.lblUnita.Size = New System.Drawing.Size(449, 126)
        Me.lblUnita.TabIndex = 1
        Me.lblUnita.Text = "unità / tonnellata"
        Me.lblUnita.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValore
        '
        Me.lblValore.AutoSize = True
        Me.lblValore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValore.Font = New System.Drawing.Font("Calibri", 39.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblValore.Location = New System.Drawing.Point(3, 0)
        Me.lblValore.Name = "lblValore"
        Me.lblValore.Size = New System.Drawing.Size(297, 126)
        Me.lblValore.TabIndex = 0
        Me.lblValore.Text = "0"
        Me.lblValore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel9)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(770, 531)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Esplosivi"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.GroupBox5, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.GroupBox6, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.GroupBox7, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel13, 0, 3)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 4
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(764, 525)
        Me.TableLayoutPanel9.TabIndex = 1
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TableLayoutPanel10)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(758, 125)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Esplosivi / tonnellata di produzione"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 4
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbEsplosivoProduzione, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.chkPreparazioneEsp, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.chkEsplorazioneEsp, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.chkManutenzioneEsp, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.cmdCalcEspProd, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.chkTousVenentEsp, 1, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(752, 104)
        Me.TableLayoutPanel10.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(294, 52)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Selezionare il tipo di esplosivo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbEsplosivoProduzione
        '
        Me.cmbEsplosivoProduzione.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbEsplosivoProduzione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEsplosivoProduzione.FormattingEnabled = True
        Me.cmbEsplosivoProduzione.Location = New System.Drawing.Point(3, 66)
        Me.cmbEsplosivoProduzione.Name = "cmbEsplosivoProduzione"
        Me.cmbEsplosivoProduzione.Size = New System.Drawing.Size(294, 24)
        Me.cmbEsplosivoProduzione.TabIndex = 1
        '
        'chkPreparazioneEsp
        '
        Me.chkPreparazioneEsp.AutoSize = True
        Me.chkPreparazioneEsp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkPreparazioneEsp.Location = New System.Drawing.Point(453, 3)
        Me.chkPreparazioneEsp.Name = "chkPreparazioneEsp"
        Me.chkPreparazioneEsp.Size = New System.Drawing.Size(144, 46)
        Me.chkPreparazioneEsp.TabIndex = 3
        Me.chkPreparazioneEsp.Text = "Includi preparazione"
        Me.chkPreparazioneEsp.UseVisualStyleBackColor = True
        '
        'chkEsplorazioneEsp
        '
        Me.chkEsplorazioneEsp.AutoSize = True
        Me.chkEsplorazioneEsp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkEsplorazioneEsp.Location = New System.Drawing.Point(303, 55)
        Me.chkEsplorazioneEsp.Name = "chkEsplorazioneEsp"
        Me.chkEsplorazioneEsp.Size = New System.Drawing.Size(144, 46)
        Me.chkEsplorazioneEsp.TabIndex = 4
        Me.chkEsplorazioneEsp.Text = "Includi esplorazione"
        Me.chkEsplorazioneEsp.UseVisualStyleBackColor = True
        '
        'chkManutenzioneEsp
        '
        Me.chkManutenzioneEsp.AutoSize = True
        Me.chkManutenzioneEsp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkManutenzioneEsp.Location = New System.Drawing.Point(453, 55)
        Me.chkManutenzioneEsp.Name = "chkManutenzioneEsp"
        Me.chkManutenzioneEsp.Size = New System.Drawing.Size(144, 46)
        Me.chkManutenzioneEsp.TabIndex = 5
        Me.chkManutenzioneEsp.Text = "Includi manutenzione"
        Me.chkManutenzioneEsp.UseVisualStyleBackColor = True
        '
        'cmdCalcEspProd
        '
        Me.cmdCalcEspProd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCalcEspProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcEspProd.Location = New System.Drawing.Point(603, 15)
        Me.cmdCalcEspProd.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.cmdCalcEspProd.Name = "cmdCalcEspProd"
        Me.TableLayoutPanel10.SetRowSpan(Me.cmdCalcEspProd, 2)
        Me.cmdCalcEspProd.Size = New System.Drawing.Size(146, 74)
        Me.cmdCalcEspProd.TabIndex = 6
        Me.cmdCalcEspProd.Text = "CALCOLA"
        Me.cmdCalcEspProd.UseVisualStyleBackColor = True
        '
        'chkTousVenentEsp
        '
        Me.chkTousVenentEsp.AutoSize = True
        Me.chkTousVenentEsp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkTousVenentEsp.Location = New System.Drawing.Point(303, 3)
        Me.chkTousVenentEsp.Name = "chkTousVenentEsp"
        Me.chkTousVenentEsp.Size = New System.Drawing.Size(144, 46)
        Me.chkTousVenentEsp.TabIndex = 7
        Me.chkTousVenentEsp.Text = "Tous Venent"
        Me.chkTousVenentEsp.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TableLayoutPanel11)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Location = New System.Drawing.Point(3, 134)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(758, 125)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Esplosivi / mq di ripiena"
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 4
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.cmbEsplosivoRipiena, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.cmdCalcEspRip, 3, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.chkBattutiEsp, 1, 0)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(752, 104)
        Me.TableLayoutPanel11.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(294, 52)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Selezionare il tipo di esplosivo"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbEsplosivoRipiena
        '
        Me.cmbEsplosivoRipiena.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbEsplosivoRipiena.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEsplosivoRipiena.FormattingEnabled = True
        Me.cmbEsplosivoRipiena.Location = New System.Drawing.Point(3, 67)
        Me.cmbEsplosivoRipiena.Name = "cmbEsplosivoRipiena"
        Me.cmbEsplosivoRipiena.Size = New System.Drawing.Size(294, 24)
        Me.cmbEsplosivoRipiena.TabIndex = 1
        '
        'cmdCalcEspRip
        '
        Me.cmdCalcEspRip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCalcEspRip.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcEspRip.Location = New System.Drawing.Point(603, 15)
        Me.cmdCalcEspRip.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.cmdCalcEspRip.Name = "cmdCalcEspRip"
        Me.TableLayoutPanel11.SetRowSpan(Me.cmdCalcEspRip, 2)
        Me.cmdCalcEspRip.Size = New System.Drawing.Size(146, 74)
        Me.cmdCalcEspRip.TabIndex = 6
        Me.cmdCalcEspRip.Text = "CALCOLA"
        Me.cmdCalcEspRip.UseVisualStyleBackColor = True
        '
        'chkBattutiEsp
        '
        Me.chkBattutiEsp.AutoSize = True
        Me.chkBattutiEsp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkBattutiEsp.Location = New System.Drawing.Point(303, 3)
        Me.chkBattutiEsp.Name = "chkBattutiEsp"
        Me.chkBattutiEsp.Size = New System.Drawing.Size(144, 46)
        Me.chkBattutiEsp.TabIndex = 7
        Me.chkBattutiEsp.Text = "Includi battuti"
        Me.chkBattutiEsp.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TableLayoutPanel12)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Location = New System.Drawing.Point(3, 265)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(758, 125)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Esplosivi / tonnellata di sterile scavo rampe"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 4
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.cmbEsplosivoScavo, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.cmdCalcEspScavo, 3, 0)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(752, 104)
        Me.TableLayoutPanel12.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(294, 52)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Selezionare il tipo di esplosivo"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbEsplosivoScavo
        '
        Me.cmbEsplosivoScavo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbEsplosivoScavo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEsplosivoScavo.FormattingEnabled = True
        Me.cmbEsplosivoScavo.Location = New System.Drawing.Point(3, 67)
        Me.cmbEsplosivoScavo.Name = "cmbEsplosivoScavo"
        Me.cmbEsplosivoScavo.Size = New System.Drawing.Size(294, 24)
        Me.cmbEsplosivoScavo.TabIndex = 1
        '
        'cmdCalcEspScavo
        '
        Me.cmdCalcEspScavo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCalcEspScavo.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcEspScavo.Location = New System.Drawing.Point(603, 15)
        Me.cmdCalcEspScavo.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.cmdCalcEspScavo.Name = "cmdCalcEspScavo"
        Me.TableLayoutPanel12.SetRowSpan(Me.cmdCalcEspScavo, 2)
        Me.cmdCalcEspScavo.Size = New System.Drawing.Size(146, 74)
        Me.cmdCalcEspScavo.TabIndex = 6
        Me.cmdCalcEspScavo.Text = "CALCOLA"
        Me.cmdCalcEspScavo.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 2
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.lblUnitaEsp, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.lblValoreEsp, 0, 0)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(3, 396)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(758, 126)
        Me.TableLayoutPanel13.TabIndex = 3
        '
        'lblUnitaEsp
        '
        Me.lblUnitaEsp.AutoSize = True
        Me.lblUnitaEsp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUnitaEsp.Font = New System.Drawing.Font("Calibri", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnitaEsp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUnitaEsp.Location = New System.Drawing.Point(306, 0)
        Me.lblUnitaEsp.Name = "lblUnitaEsp"
        Me.lblUnitaEsp.Size = New System.Drawing.Size(449, 126)
        Me.lblUnitaEsp.TabIndex = 1
        Me.lblUnitaEsp.Text = "unità / tonnellata"
        Me.lblUnitaEsp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValoreEsp
        '
        Me.lblValoreEsp.AutoSize = True
        Me.lblValoreEsp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValoreEsp.Font = New System.Drawing.Font("Calibri", 39.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValoreEsp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblValoreEsp.Location = New System.Drawing.Point(3, 0)
        Me.lblValoreEsp.Name = "lblValoreEsp"
        Me.lblValoreEsp.Size = New System.Drawing.Size(297, 126)
        Me.lblValoreEsp.TabIndex = 0
        Me.lblValoreEsp.Text = "0"
        Me.lblValoreEsp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel14)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(770, 531)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Ore operai"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.GroupBox8, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.GroupBox9, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.GroupBox10, 0, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel18, 0, 3)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 4
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(770, 531)
        Me.TableLayoutPanel14.TabIndex = 1
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.TableLayoutPanel15)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(764, 126)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Ore operai / tonnellata di produzione"
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 4
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel15.Controls.Add(Me.chkPreparazioneOperai, 2, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.chkEsplorazioneOperai, 1, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.chkManutenzioneOperai, 2, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.cmdCalcProdOperai, 3, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.chkTousVenentOperai, 1, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 2
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(758, 105)
        Me.TableLayoutPanel15.TabIndex = 0
        '
        'chkPreparazioneOperai
        '
        Me.chkPreparazioneOperai.AutoSize = True
        Me.chkPreparazioneOperai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkPreparazioneOperai.Location = New System.Drawing.Point(255, 3)
        Me.chkPreparazioneOperai.Name = "chkPreparazioneOperai"
        Me.chkPreparazioneOperai.Size = New System.Drawing.Size(246, 46)
        Me.chkPreparazioneOperai.TabIndex = 3
        Me.chkPreparazioneOperai.Text = "Includi preparazione"
        Me.chkPreparazioneOperai.UseVisualStyleBackColor = True
        '
        'chkEsplorazioneOperai
        '
        Me.chkEsplorazioneOperai.AutoSize = True
        Me.chkEsplorazioneOperai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkEsplorazioneOperai.Location = New System.Drawing.Point(3, 55)
        Me.chkEsplorazioneOperai.Name = "chkEsplorazioneOperai"
        Me.chkEsplorazioneOperai.Size = New System.Drawing.Size(246, 47)
        Me.chkEsplorazioneOperai.TabIndex = 4
        Me.chkEsplorazioneOperai.Text = "Includi esplorazione"
        Me.chkEsplorazioneOperai.UseVisualStyleBackColor = True
        '
        'chkManutenzioneOperai
        '
        Me.chkManutenzioneOperai.AutoSize = True
        Me.chkManutenzioneOperai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkManutenzioneOperai.Location = New System.Drawing.Point(255, 55)
        Me.chkManutenzioneOperai.Name = "chkManutenzioneOperai"
        Me.chkManutenzioneOperai.Size = New System.Drawing.Size(246, 47)
        Me.chkManutenzioneOperai.TabIndex = 5
        Me.chkManutenzioneOperai.Text = "Includi manutenzione"
        Me.chkManutenzioneOperai.UseVisualStyleBackColor = True
        '
        'cmdCalcProdOperai
        '
        Me.cmdCalcProdOperai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCalcProdOperai.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcProdOperai.Location = New System.Drawing.Point(519, 15)
        Me.cmdCalcProdOperai.Margin = New System.Windows.Forms.Padding(15)
        Me.cmdCalcProdOperai.Name = "cmdCalcProdOperai"
        Me.TableLayoutPanel15.SetRowSpan(Me.cmdCalcProdOperai, 2)
        Me.cmdCalcProdOperai.Size = New System.Drawing.Size(224, 75)
        Me.cmdCalcProdOperai.TabIndex = 6
        Me.cmdCalcProdOperai.Text = "CALCOLA"
        Me.cmdCalcProdOperai.UseVisualStyleBackColor = True
        '
        'chkTousVenentOperai
        '
        Me.chkTousVenentOperai.AutoSize = True
        Me.chkTousVenentOperai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkTousVenentOperai.Location = New System.Drawing.Point(3, 3)
        Me.chkTousVenentOperai.Name = "chkTousVenentOperai"
        Me.chkTousVenentOperai.Size = New System.Drawing.Size(246, 46)
        Me.chkTousVenentOperai.TabIndex = 7
        Me.chkTousVenentOperai.Text = "Tous Venent"
        Me.chkTousVenentOperai.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.TableLayoutPanel16)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox9.Location = New System.Drawing.Point(3, 135)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(764, 126)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Ore operai / mq di ripiena"
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 4
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel16.Controls.Add(Me.cmdCalcRipOperai, 2, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.chkBattutiOperai, 1, 0)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 2
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(758, 105)
        Me.TableLayoutPanel16.TabIndex = 1
        '
        'cmdCalcRipOperai
        '
        Me.TableLayoutPanel16.SetColumnSpan(Me.cmdCalcRipOperai, 2)
        Me.cmdCalcRipOperai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCalcRipOperai.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcRipOperai.Location = New System.Drawing.Point(267, 15)
        Me.cmdCalcRipOperai.Margin = New System.Windows.Forms.Padding(15)
        Me.cmdCalcRipOperai.Name = "cmdCalcRipOperai"
        Me.TableLayoutPanel16.SetRowSpan(Me.cmdCalcRipOperai, 2)
        Me.cmdCalcRipOperai.Size = New System.Drawing.Size(476, 75)
        Me.cmdCalcRipOperai.TabIndex = 6
        Me.cmdCalcRipOperai.Text = "CALCOLA"
        Me.cmdCalcRipOperai.UseVisualStyleBackColor = True
        '
        'chkBattutiOperai
        '
        Me.chkBattutiOperai.AutoSize = True
        Me.chkBattutiOperai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkBattutiOperai.Location = New System.Drawing.Point(3, 3)
        Me.chkBattutiOperai.Name = "chkBattutiOperai"
        Me.chkBattutiOperai.Size = New System.Drawing.Size(246, 46)
        Me.chkBattutiOperai.TabIndex = 7
        Me.chkBattutiOperai.Text = "Includi battuti"
        Me.chkBattutiOperai.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TableLayoutPanel17)
        Me.GroupBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox10.Location = New System.Drawing.Point(3, 267)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(764, 126)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Ore operai / tonnellata di sterile scavo rampe"
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 4
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.cmdCalcScavoOperai, 0, 0)
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 2
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(758, 105)
        Me.TableLayoutPanel17.TabIndex = 1
        '
        'cmdCalcScavoOperai
        '
        Me.TableLayoutPanel17.SetColumnSpan(Me.cmdCalcScavoOperai, 4)
        Me.cmdCalcScavoOperai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCalcScavoOperai.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcScavoOperai.Location = New System.Drawing.Point(15, 15)
        Me.cmdCalcScavoOperai.Margin = New System.Windows.Forms.Padding(15)
        Me.cmdCalcScavoOperai.Name = "cmdCalcScavoOperai"
        Me.TableLayoutPanel17.SetRowSpan(Me.cmdCalcScavoOperai, 2)
        Me.cmdCalcScavoOperai.Size = New System.Drawing.Size(728, 75)
        Me.cmdCalcScavoOperai.TabIndex = 6
        Me.cmdCalcScavoOperai.Text = "CALCOLA"
        Me.cmdCalcScavoOperai.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.ColumnCount = 2
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel18.Controls.Add(Me.lblUnitaOperai, 1, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.lblValoreOperai, 0, 0)
        Me.TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(3, 399)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 1
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(764, 129)
        Me.TableLayoutPanel18.TabIndex = 3
        '
        'lblUnitaOperai
        '
        Me.lblUnitaOperai.AutoSize = True
        Me.lblUnitaOperai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUnitaOperai.Font = New System.Drawing.Font("Calibri", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnitaOperai.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUnitaOperai.Location = New System.Drawing.Point(308, 0)
        Me.lblUnitaOperai.Name = "lblUnitaOperai"
        Me.lblUnitaOperai.Size = New System.Drawing.Size(453, 129)
        Me.lblUnitaOperai.TabIndex = 1
        Me.lblUnitaOperai.Text = "unità / tonnellata"
        Me.lblUnitaOperai.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValoreOperai
        '
        Me.lblValoreOperai.AutoSize = True
        Me.lblValoreOperai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValoreOperai.Font = New System.Drawing.Font("Calibri", 39.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValoreOperai.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblValoreOperai.Location = New System.Drawing.Point(3, 0)
        Me.lblValoreOperai.Name = "lblValoreOperai"
        Me.lblValoreOperai.Size = New System.Drawing.Size(299, 129)
        Me.lblValoreOperai.TabIndex = 0
        Me.lblValoreOperai.Text = "0"
        Me.lblValoreOperai.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.optSottoCemento)
        Me.GroupBox4.Controls.Add(Me.optSottoTalco)
        Me.GroupBox4.Controls.Add(Me.optTutte)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(778, 56)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Filtro tipologia zona estrattiva"
        '
        'optSottoCemento
        '
        Me.optSottoCemento.AutoSize = True
        Me.optSottoCemento.Location = New System.Drawing.Point(616, 25)
        Me.optSottoCemento.Name = "optSottoCemento"
        Me.optSottoCemento.Size = New System.Drawing.Size(135, 24)
        Me.optSottoCemento.TabIndex = 2
        Me.optSottoCemento.Text = "Sotto Cemento"
        Me.optSottoCemento.UseVisualStyleBackColor = True
        '
        'optSottoTalco
        '
        Me.optSottoTalco.AutoSize = True
        Me.optSottoTalco.Location = New System.Drawing.Point(324, 25)
        Me.optSottoTalco.Name = "optSottoTalco"
        Me.optSottoTalco.Size = New System.Drawing.Size(108, 24)
        Me.optSottoTalco.TabIndex = 1
        Me.optSottoTalco.Text = "Sotto Talco"
        Me.optSottoTalco.UseVisualStyleBackColor = True
        '
        'optTutte
        '
        Me.optTutte.AutoSize = True
        Me.optTutte.Checked = True
        Me.optTutte.Location = New System.Drawing.Point(16, 25)
        Me.optTutte.Name = "optTutte"
        Me.optTutte.Size = New System.Drawing.Size(64, 24)
        Me.optTutte.TabIndex = 0
        Me.optTutte.TabStop = True
        Me.optTutte.Text = "Tutte"
        Me.optTutte.UseVisualStyleBackColor = True
        '
        'frmIndici
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 667)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIndici"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Indici di consumo"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel18.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents selDataAl As System.Windows.Forms.DateTimePicker
    Friend WithEvents selDataDal As System.Windows.Forms.DateTimePicker
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbMateriale As System.Windows.Forms.ComboBox
    Friend WithEvents chkPreparazione As System.Windows.Forms.CheckBox
    Friend WithEvents chkEsplorazione As System.Windows.Forms.CheckBox
    Friend WithEvents chkManutenzione As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCalcMatProd As System.Windows.Forms.Button
    Friend WithEvents chkTousVenent As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbMatRipiena As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCalcolaMatRip As System.Windows.Forms.Button
    Friend WithEvents chkBattuti As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbMatScavo As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCalcolaMatScavo As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblUnita As System.Windows.Forms.Label
    Friend WithEvents lblValore As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents optSottoCemento As System.Windows.Forms.RadioButton
    Friend WithEvents optSottoTalco As System.Windows.Forms.RadioButton
    Friend WithEvents optTutte As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbEsplosivoProduzione As System.Windows.Forms.ComboBox
    Friend WithEvents chkPreparazioneEsp As System.Windows.Forms.CheckBox
    Friend WithEvents chkEsplorazioneEsp As System.Windows.Forms.CheckBox
    Friend WithEvents chkManutenzioneEsp As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCalcEspProd As System.Windows.Forms.Button
    Friend WithEvents chkTousVenentEsp As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbEsplosivoRipiena As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCalcEspRip As System.Windows.Forms.Button
    Friend WithEvents chkBattutiEsp As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbEsplosivoScavo As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCalcEspScavo As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblUnitaEsp As System.Windows.Forms.Label
    Friend WithEvents lblValoreEsp As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkPreparazioneOperai As System.Windows.Forms.CheckBox
    Friend WithEvents chkEsplorazioneOperai As System.Windows.Forms.CheckBox
    Friend WithEvents chkManutenzioneOperai As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCalcProdOperai As System.Windows.Forms.Button
    Friend WithEvents chkTousVenentOperai As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdCalcRipOperai As System.Windows.Forms.Button
    Friend WithEvents chkBattutiOperai As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdCalcScavoOperai As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblUnitaOperai As System.Windows.Forms.Label
    Friend WithEvents lblValoreOperai As System.Windows.Forms.Label

End Class
