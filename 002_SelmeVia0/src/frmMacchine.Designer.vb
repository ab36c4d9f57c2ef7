<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMacchine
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
        Me.chkSpecificaAttivita = New System.Windows.Forms.CheckBox()
        Me.cmdLetture = New System.Windows.Forms.Button()
        Me.txtCdcOfficina = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkGasolio = New System.Windows.Forms.CheckBox()
        Me.chkVisibileOfficina = New System.Windows.Forms.CheckBox()
        Me.chkVisibileCapiturno = New System.Windows.Forms.CheckBox()
        Me.txtCaratteristica = New System.Windows.Forms.TextBox()
        Me.lblCaratteristica = New System.Windows.Forms.Label()
        Me.cmbTipo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodice = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpGrid = New System.Windows.Forms.GroupBox()
        Me.grdMacchine = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chklstAttivita = New System.Windows.Forms.CheckedListBox()
        Me.grdDinamics = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdRipristina = New System.Windows.Forms.Button()
        Me.cmdInserisci = New System.Windows.Forms.Button()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdNuovo = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.grpGrid.SuspendLayout()
        CType(Me.grdMacchine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.grdDinamics.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkSpecificaAttivita)
        Me.GroupBox1.Controls.Add(Me.cmdLetture)
        Me.GroupBox1.Controls.Add(Me.txtCdcOfficina)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.chkGasolio)
        Me.GroupBox1.Controls.Add(Me.chkVisibileOfficina)
        Me.GroupBox1.Controls.Add(Me.chkVisibileCapiturno)
        Me.GroupBox1.Controls.Add(Me.txtCaratteristica)
        Me.GroupBox1.Controls.Add(Me.lblCaratteristica)
        Me.GroupBox1.Controls.Add(Me.cmbTipo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtCodice)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtNome)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(433, 240)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dettagli macchina / mezzo"
        '
        'chkSpecificaAttivita
        '
        Me.chkSpecificaAttivita.AutoSize = True
        Me.chkSpecificaAttivita.Location = New System.Drawing.Point(20, 173)
        Me.chkSpecificaAttivita.Name = "chkSpecificaAttivita"
        Me.chkSpecificaAttivita.Size = New System.Drawing.Size(363, 17)
        Me.chkSpecificaAttivita.TabIndex = 14
        Me.chkSpecificaAttivita.Text = "Il capoturno deve specificare l'attività svolta quando questa è impiegata"
        Me.chkSpecificaAttivita.UseVisualStyleBackColor = True
        '
        'cmdLetture
        '
        Me.cmdLetture.Location = New System.Drawing.Point(30, 196)
        Me.cmdLetture.Name = "cmdLetture"
        Me.cmdLetture.Size = New System.Drawing.Size(363, 38)
        Me.cmdLetture.TabIndex = 13
        Me.cmdLetture.Text = "Letture da effettuare sulla macchina..."
        Me.cmdLetture.UseVisualStyleBackColor = True
        '
        'txtCdcOfficina
        '
        Me.txtCdcOfficina.Location = New System.Drawing.Point(92, 84)
        Me.txtCdcOfficina.Name = "txtCdcOfficina"
        Me.txtCdcOfficina.Size = New System.Drawing.Size(326, 20)
        Me.txtCdcOfficina.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Cdc Officina"
        '
        'chkGasolio
        '
        Me.chkGasolio.AutoSize = True
        Me.chkGasolio.Location = New System.Drawing.Point(288, 152)
        Me.chkGasolio.Name = "chkGasolio"
        Me.chkGasolio.Size = New System.Drawing.Size(106, 17)
        Me.chkGasolio.TabIndex = 10
        Me.chkGasolio.Text = "Consumo gasolio"
        Me.chkGasolio.UseVisualStyleBackColor = True
        '
        'chkVisibileOfficina
        '
        Me.chkVisibileOfficina.AutoSize = True
        Me.chkVisibileOfficina.Location = New System.Drawing.Point(160, 152)
        Me.chkVisibileOfficina.Name = "chkVisibileOfficina"
        Me.chkVisibileOfficina.Size = New System.Drawing.Size(95, 17)
        Me.chkVisibileOfficina.TabIndex = 9
        Me.chkVisibileOfficina.Text = "Visibile officina"
        Me.chkVisibileOfficina.UseVisualStyleBackColor = True
        '
        'chkVisibileCapiturno
        '
        Me.chkVisibileCapiturno.AutoSize = True
        Me.chkVisibileCapiturno.Location = New System.Drawing.Point(20, 152)
        Me.chkVisibileCapiturno.Name = "chkVisibileCapiturno"
        Me.chkVisibileCapiturno.Size = New System.Drawing.Size(116, 17)
        Me.chkVisibileCapiturno.TabIndex = 8
        Me.chkVisibileCapiturno.Text = "Visibile ai capiturno"
        Me.chkVisibileCapiturno.UseVisualStyleBackColor = True
        '
        'txtCaratteristica
        '
        Me.txtCaratteristica.Location = New System.Drawing.Point(347, 117)
        Me.txtCaratteristica.Name = "txtCaratteristica"
        Me.txtCaratteristica.Size = New System.Drawing.Size(71, 20)
        Me.txtCaratteristica.TabIndex = 7
        Me.txtCaratteristica.Text = "0"
        Me.txtCaratteristica.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCaratteristica.Visible = False
        '
        'lblCaratteristica
        '
        Me.lblCaratteristica.AutoSize = True
        Me.lblCaratteristica.Location = New System.Drawing.Point(270, 120)
        Me.lblCaratteristica.Name = "lblCaratteristica"
        Me.lblCaratteristica.Size = New System.Drawing.Size(68, 13)
        Me.lblCaratteristica.TabIndex = 6
        Me.lblCaratteristica.Text = "Caratteristica"
        Me.lblCaratteristica.Visible = False
        '
        'cmbTipo
        '
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.FormattingEnabled = True
        Me.cmbTipo.Items.AddRange(New Object() {"Pala", "Ripiena", "Solo Officina", "Altro"})
        Me.cmbTipo.Location = New System.Drawing.Point(92, 117)
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(110, 21)
        Me.cmbTipo.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tipo"
        '
        'txtCodice
        '
        Me.txtCodice.Location = New System.Drawing.Point(92, 52)
        Me.txtCodice.Name = "txtCodice"
        Me.txtCodice.Size = New System.Drawing.Size(326, 20)
        Me.txtCodice.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Codice"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(92, 20)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(326, 20)
        Me.txtNome.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nome"
        '
        'grpGrid
        '
        Me.grdDinamics.SetColumnSpan(Me.grpGrid, 4)
        Me.grpGrid.Controls.Add(Me.grdMacchine)
        Me.grpGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpGrid.Location = New System.Drawing.Point(3, 3)
        Me.grpGrid.Name = "grpGrid"
        Me.grpGrid.Size = New System.Drawing.Size(423, 304)
        Me.grpGrid.TabIndex = 1
        Me.grpGrid.TabStop = False
        Me.grpGrid.Text = "Macchine esistenti"
        '
        'grdMacchine
        '
        Me.grdMacchine.AllowUserToAddRows = False
        Me.grdMacchine.AllowUserToDeleteRows = False
        Me.grdMacchine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMacchine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdMacchine.Location = New System.Drawing.Point(3, 16)
        Me.grdMacchine.Name = "grdMacchine"
        Me.grdMacchine.ReadOnly = True
        Me.grdMacchine.Size = New System.Drawing.Size(417, 285)
        Me.grdMacchine.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chklstAttivita)
        Me.GroupBox2.Location = New System.Drawing.Point(445, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(269, 240)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Attività disponibili per la macchina"
        '
        'chklstAttivita
        '
        Me.chklstAttivita.CheckOnClick = True
        Me.chklstAttivita.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chklstAttivita.FormattingEnabled = True
        Me.chklstAttivita.Location = New System.Drawing.Point(3, 16)
        Me.chklstAttivita.Name = "chklstAttivita"
        Me.chklstAttivita.Size = New System.Drawing.Size(263, 221)
        Me.chklstAttivita.TabIndex = 0
        '
        'grdDinamics
        '
        Me.grdDinamics.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDinamics.ColumnCount = 4
        Me.grdDinamics.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.grdDinamics.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.grdDinamics.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.grdDinamics.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.grdDinamics.Controls.Add(Me.cmdRipristina, 0, 2)
        Me.grdDinamics.Controls.Add(Me.cmdInserisci, 0, 1)
        Me.grdDinamics.Controls.Add(Me.grpGrid, 0, 0)
        Me.grdDinamics.Controls.Add(Me.cmdModifica, 1, 1)
        Me.grdDinamics.Controls.Add(Me.cmdElimina, 2, 1)
        Me.grdDinamics.Controls.Add(Me.cmdNuovo, 3, 1)
        Me.grdDinamics.Location = New System.Drawing.Point(7, 244)
        Me.grdDinamics.Name = "grdDinamics"
        Me.grdDinamics.RowCount = 3
        Me.grdDinamics.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.grdDinamics.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.grdDinamics.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.grdDinamics.Size = New System.Drawing.Size(429, 388)
        Me.grdDinamics.TabIndex = 18
        '
        'cmdRipristina
        '
        Me.cmdRipristina.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grdDinamics.SetColumnSpan(Me.cmdRipristina, 4)
        Me.cmdRipristina.Location = New System.Drawing.Point(3, 351)
        Me.cmdRipristina.Name = "cmdRipristina"
        Me.cmdRipristina.Size = New System.Drawing.Size(423, 34)
        Me.cmdRipristina.TabIndex = 23
        Me.cmdRipristina.Text = "Ripristina macchine eliminate..."
        Me.cmdRipristina.UseVisualStyleBackColor = True
        '
        'cmdInserisci
        '
        Me.cmdInserisci.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdInserisci.Location = New System.Drawing.Point(3, 313)
        Me.cmdInserisci.Name = "cmdInserisci"
        Me.cmdInserisci.Size = New System.Drawing.Size(101, 32)
        Me.cmdInserisci.TabIndex = 19
        Me.cmdInserisci.Text = "Inserisci"
        Me.cmdInserisci.UseVisualStyleBackColor = True
        '
        'cmdModifica
        '
        Me.cmdModifica.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdModifica.Location = New System.Drawing.Point(110, 313)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(101, 32)
        Me.cmdModifica.TabIndex = 20
        Me.cmdModifica.Text = "Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'cmdElimina
        '
        Me.cmdElimina.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdElimina.Location = New System.Drawing.Point(217, 313)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(101, 32)
        Me.cmdElimina.TabIndex = 21
        Me.cmdElimina.Text = "Elimina"
        Me.cmdElimina.UseVisualStyleBackColor = True
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdNuovo.Location = New System.Drawing.Point(324, 313)
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Size = New System.Drawing.Size(102, 32)
        Me.cmdNuovo.TabIndex = 22
        Me.cmdNuovo.Text = "Nuovo"
        Me.cmdNuovo.UseVisualStyleBackColor = True
        '
        'frmMacchine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 637)
        Me.Controls.Add(Me.grdDinamics)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMacchine"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione macchine"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpGrid.ResumeLayout(False)
        CType(Me.grdMacchine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.grdDinamics.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkVisibileOfficina As System.Windows.Forms.CheckBox
    Friend WithEvents chkVisibileCapiturno As System.Windows.Forms.CheckBox
    Friend WithEvents txtCaratteristica As System.Windows.Forms.TextBox
    Friend WithEvents lblCaratteristica As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpGrid As System.Windows.Forms.GroupBox
    Friend WithEvents grdMacchine As System.Windows.Forms.DataGridView
    Friend WithEvents chkGasolio As System.Windows.Forms.CheckBox
    Friend WithEvents txtCdcOfficina As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdLetture As System.Windows.Forms.Button
    Friend WithEvents chkSpecificaAttivita As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdDinamics As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdRipristina As System.Windows.Forms.Button
    Friend WithEvents cmdInserisci As System.Windows.Forms.Button
    Friend WithEvents cmdNuovo As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents chklstAttivita As System.Windows.Forms.CheckedListBox
End Class
