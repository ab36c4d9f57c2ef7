<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCantieri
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
        Me.chkEsplorazione = New System.Windows.Forms.CheckBox()
        Me.chkRampa = New System.Windows.Forms.CheckBox()
        Me.cmbSubLedger = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbLivello = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbZona = New System.Windows.Forms.GroupBox()
        Me.optEstensioneSud = New System.Windows.Forms.RadioButton()
        Me.optGenerale = New System.Windows.Forms.RadioButton()
        Me.optSud = New System.Windows.Forms.RadioButton()
        Me.optNord = New System.Windows.Forms.RadioButton()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdCantieri = New System.Windows.Forms.DataGridView()
        Me.cmdRipristina = New System.Windows.Forms.Button()
        Me.cmdNuovo = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.cmdInserisci = New System.Windows.Forms.Button()
        Me.optEstensioneNord = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.gbZona.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdCantieri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkEsplorazione)
        Me.GroupBox1.Controls.Add(Me.chkRampa)
        Me.GroupBox1.Controls.Add(Me.cmbSubLedger)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmbLivello)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.gbZona)
        Me.GroupBox1.Controls.Add(Me.txtNome)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 134)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dati Cantiere"
        '
        'chkEsplorazione
        '
        Me.chkEsplorazione.AutoSize = True
        Me.chkEsplorazione.Location = New System.Drawing.Point(81, 100)
        Me.chkEsplorazione.Name = "chkEsplorazione"
        Me.chkEsplorazione.Size = New System.Drawing.Size(86, 17)
        Me.chkEsplorazione.TabIndex = 8
        Me.chkEsplorazione.Text = "Esplorazione"
        Me.chkEsplorazione.UseVisualStyleBackColor = True
        '
        'chkRampa
        '
        Me.chkRampa.AutoSize = True
        Me.chkRampa.Location = New System.Drawing.Point(13, 100)
        Me.chkRampa.Name = "chkRampa"
        Me.chkRampa.Size = New System.Drawing.Size(60, 17)
        Me.chkRampa.TabIndex = 7
        Me.chkRampa.Text = "Rampa"
        Me.chkRampa.UseVisualStyleBackColor = True
        '
        'cmbSubLedger
        '
        Me.cmbSubLedger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubLedger.FormattingEnabled = True
        Me.cmbSubLedger.Location = New System.Drawing.Point(81, 72)
        Me.cmbSubLedger.Name = "cmbSubLedger"
        Me.cmbSubLedger.Size = New System.Drawing.Size(321, 21)
        Me.cmbSubLedger.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Subledger"
        '
        'cmbLivello
        '
        Me.cmbLivello.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLivello.FormattingEnabled = True
        Me.cmbLivello.Location = New System.Drawing.Point(81, 44)
        Me.cmbLivello.Name = "cmbLivello"
        Me.cmbLivello.Size = New System.Drawing.Size(321, 21)
        Me.cmbLivello.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Livello"
        '
        'gbZona
        '
        Me.gbZona.Controls.Add(Me.optEstensioneNord)
        Me.gbZona.Controls.Add(Me.optEstensioneSud)
        Me.gbZona.Controls.Add(Me.optGenerale)
        Me.gbZona.Controls.Add(Me.optSud)
        Me.gbZona.Controls.Add(Me.optNord)
        Me.gbZona.Location = New System.Drawing.Point(415, 8)
        Me.gbZona.Name = "gbZona"
        Me.gbZona.Size = New System.Drawing.Size(130, 120)
        Me.gbZona.TabIndex = 2
        Me.gbZona.TabStop = False
        Me.gbZona.Text = "Zona"
        '
        'optEstensioneSud
        '
        Me.optEstensioneSud.AutoSize = True
        Me.optEstensioneSud.Location = New System.Drawing.Point(12, 61)
        Me.optEstensioneSud.Name = "optEstensioneSud"
        Me.optEstensioneSud.Size = New System.Drawing.Size(99, 17)
        Me.optEstensioneSud.TabIndex = 3
        Me.optEstensioneSud.TabStop = True
        Me.optEstensioneSud.Text = "Estensione Sud"
        Me.optEstensioneSud.UseVisualStyleBackColor = True
        '
        'optGenerale
        '
        Me.optGenerale.AutoSize = True
        Me.optGenerale.Location = New System.Drawing.Point(12, 100)
        Me.optGenerale.Name = "optGenerale"
        Me.optGenerale.Size = New System.Drawing.Size(68, 17)
        Me.optGenerale.TabIndex = 2
        Me.optGenerale.TabStop = True
        Me.optGenerale.Text = "Generale"
        Me.optGenerale.UseVisualStyleBackColor = True
        '
        'optSud
        '
        Me.optSud.AutoSize = True
        Me.optSud.Location = New System.Drawing.Point(12, 40)
        Me.optSud.Name = "optSud"
        Me.optSud.Size = New System.Drawing.Size(94, 17)
        Me.optSud.TabIndex = 1
        Me.optSud.TabStop = True
        Me.optSud.Text = "Rodoretto Sud"
        Me.optSud.UseVisualStyleBackColor = True
        '
        'optNord
        '
        Me.optNord.AutoSize = True
        Me.optNord.Location = New System.Drawing.Point(12, 19)
        Me.optNord.Name = "optNord"
        Me.optNord.Size = New System.Drawing.Size(98, 17)
        Me.optNord.TabIndex = 0
        Me.optNord.TabStop = True
        Me.optNord.Text = "Rodoretto Nord"
        Me.optNord.UseVisualStyleBackColor = True
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(81, 16)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(321, 20)
        Me.txtNome.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Descrizione"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdCantieri)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 146)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(557, 172)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cantieri esistenti"
        '
        'grdCantieri
        '
        Me.grdCantieri.AllowUserToAddRows = False
        Me.grdCantieri.AllowUserToDeleteRows = False
        Me.grdCantieri.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCantieri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdCantieri.Location = New System.Drawing.Point(3, 16)
        Me.grdCantieri.Name = "grdCantieri"
        Me.grdCantieri.ReadOnly = True
        Me.grdCantieri.Size = New System.Drawing.Size(551, 153)
        Me.grdCantieri.TabIndex = 0
        '
        'cmdRipristina
        '
        Me.cmdRipristina.Location = New System.Drawing.Point(14, 362)
        Me.cmdRipristina.Name = "cmdRipristina"
        Me.cmdRipristina.Size = New System.Drawing.Size(549, 35)
        Me.cmdRipristina.TabIndex = 23
        Me.cmdRipristina.Text = "Ripristina cantieri eliminati..."
        Me.cmdRipristina.UseVisualStyleBackColor = True
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Location = New System.Drawing.Point(437, 324)
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Size = New System.Drawing.Size(126, 32)
        Me.cmdNuovo.TabIndex = 22
        Me.cmdNuovo.Text = "Nuovo"
        Me.cmdNuovo.UseVisualStyleBackColor = True
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(296, 324)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(126, 32)
        Me.cmdElimina.TabIndex = 21
        Me.cmdElimina.Text = "Elimina"
        Me.cmdElimina.UseVisualStyleBackColor = True
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(155, 324)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(126, 32)
        Me.cmdModifica.TabIndex = 20
        Me.cmdModifica.Text = "Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'cmdInserisci
        '
        Me.cmdInserisci.Location = New System.Drawing.Point(14, 324)
        Me.cmdInserisci.Name = "cmdInserisci"
        Me.cmdInserisci.Size = New System.Drawing.Size(126, 32)
        Me.cmdInserisci.TabIndex = 19
        Me.cmdInserisci.Text = "Inserisci"
        Me.cmdInserisci.UseVisualStyleBackColor = True
        '
        'optEstensioneNord
        '
        Me.optEstensioneNord.AutoSize = True
        Me.optEstensioneNord.Location = New System.Drawing.Point(12, 81)
        Me.optEstensioneNord.Name = "optEstensioneNord"
        Me.optEstensioneNord.Size = New System.Drawing.Size(103, 17)
        Me.optEstensioneNord.TabIndex = 4
        Me.optEstensioneNord.TabStop = True
        Me.optEstensioneNord.Text = "Estensione Nord"
        Me.optEstensioneNord.UseVisualStyleBackColor = True
        '
        'frmCantieri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(577, 401)
        Me.Controls.Add(Me.cmdRipristina)
        Me.Controls.Add(Me.cmdNuovo)
        Me.Controls.Add(Me.cmdElimina)
        Me.Controls.Add(Me.cmdModifica)
        Me.Controls.Add(Me.cmdInserisci)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCantieri"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Cantieri"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbZona.ResumeLayout(False)
        Me.gbZona.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdCantieri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbZona As System.Windows.Forms.GroupBox
    Friend WithEvents optGenerale As System.Windows.Forms.RadioButton
    Friend WithEvents optSud As System.Windows.Forms.RadioButton
    Friend WithEvents optNord As System.Windows.Forms.RadioButton
    Friend WithEvents cmbSubLedger As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbLivello As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdCantieri As System.Windows.Forms.DataGridView
    Friend WithEvents cmdRipristina As System.Windows.Forms.Button
    Friend WithEvents cmdNuovo As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdInserisci As System.Windows.Forms.Button
    Friend WithEvents chkRampa As System.Windows.Forms.CheckBox
    Friend WithEvents chkEsplorazione As System.Windows.Forms.CheckBox
    Friend WithEvents optEstensioneSud As System.Windows.Forms.RadioButton
    Friend WithEvents optEstensioneNord As System.Windows.Forms.RadioButton
End Class
