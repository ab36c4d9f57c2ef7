<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLavori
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbCdc = New System.Windows.Forms.ComboBox()
        Me.cmdRipristina = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDb = New System.Windows.Forms.TextBox()
        Me.txtDescrizione = New System.Windows.Forms.TextBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lblFluidificante1 = New System.Windows.Forms.Label()
        Me.txtFluidificante = New System.Windows.Forms.TextBox()
        Me.lblFluidificante = New System.Windows.Forms.Label()
        Me.lblCemento = New System.Windows.Forms.Label()
        Me.txtCemento = New System.Windows.Forms.TextBox()
        Me.chkCemento = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.optEstensioneSud = New System.Windows.Forms.RadioButton()
        Me.optGenerale = New System.Windows.Forms.RadioButton()
        Me.optSud = New System.Windows.Forms.RadioButton()
        Me.optNord = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdNuovo = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.cmdInserisci = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkOfficina = New System.Windows.Forms.CheckBox()
        Me.chkManutenzione = New System.Windows.Forms.CheckBox()
        Me.chkEsplorazione = New System.Windows.Forms.CheckBox()
        Me.chkRampe = New System.Windows.Forms.CheckBox()
        Me.chkBattuti = New System.Windows.Forms.CheckBox()
        Me.chkRipiena = New System.Windows.Forms.CheckBox()
        Me.chkColtivazione = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdLavori = New System.Windows.Forms.DataGridView()
        Me.optEstensioneNord = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdLavori, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbCdc)
        Me.GroupBox1.Controls.Add(Me.cmdRipristina)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtDb)
        Me.GroupBox1.Controls.Add(Me.txtDescrizione)
        Me.GroupBox1.Controls.Add(Me.txtDescription)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmdNuovo)
        Me.GroupBox1.Controls.Add(Me.cmdElimina)
        Me.GroupBox1.Controls.Add(Me.cmdModifica)
        Me.GroupBox1.Controls.Add(Me.cmdInserisci)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(577, 282)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dati Lavoro"
        '
        'cmbCdc
        '
        Me.cmbCdc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCdc.FormattingEnabled = True
        Me.cmbCdc.Location = New System.Drawing.Point(119, 79)
        Me.cmbCdc.Name = "cmbCdc"
        Me.cmbCdc.Size = New System.Drawing.Size(241, 21)
        Me.cmbCdc.TabIndex = 21
        '
        'cmdRipristina
        '
        Me.cmdRipristina.Location = New System.Drawing.Point(458, 242)
        Me.cmdRipristina.Name = "cmdRipristina"
        Me.cmdRipristina.Size = New System.Drawing.Size(111, 36)
        Me.cmdRipristina.TabIndex = 7
        Me.cmdRipristina.Text = "Ripristina lavori eliminati..."
        Me.cmdRipristina.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(193, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "dB"
        '
        'txtDb
        '
        Me.txtDb.Location = New System.Drawing.Point(119, 107)
        Me.txtDb.Name = "txtDb"
        Me.txtDb.Size = New System.Drawing.Size(68, 20)
        Me.txtDb.TabIndex = 19
        Me.txtDb.Text = "0"
        Me.txtDb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDescrizione
        '
        Me.txtDescrizione.Location = New System.Drawing.Point(119, 22)
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.Size = New System.Drawing.Size(241, 20)
        Me.txtDescrizione.TabIndex = 18
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(119, 51)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(241, 20)
        Me.txtDescription.TabIndex = 17
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblFluidificante1)
        Me.GroupBox5.Controls.Add(Me.txtFluidificante)
        Me.GroupBox5.Controls.Add(Me.lblFluidificante)
        Me.GroupBox5.Controls.Add(Me.lblCemento)
        Me.GroupBox5.Controls.Add(Me.txtCemento)
        Me.GroupBox5.Controls.Add(Me.chkCemento)
        Me.GroupBox5.Location = New System.Drawing.Point(13, 137)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(216, 88)
        Me.GroupBox5.TabIndex = 15
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Cemento"
        '
        'lblFluidificante1
        '
        Me.lblFluidificante1.AutoSize = True
        Me.lblFluidificante1.Location = New System.Drawing.Point(167, 54)
        Me.lblFluidificante1.Name = "lblFluidificante1"
        Me.lblFluidificante1.Size = New System.Drawing.Size(28, 13)
        Me.lblFluidificante1.TabIndex = 5
        Me.lblFluidificante1.Text = "l/mc"
        Me.lblFluidificante1.Visible = False
        '
        'txtFluidificante
        '
        Me.txtFluidificante.Location = New System.Drawing.Point(90, 52)
        Me.txtFluidificante.Name = "txtFluidificante"
        Me.txtFluidificante.Size = New System.Drawing.Size(70, 20)
        Me.txtFluidificante.TabIndex = 4
        Me.txtFluidificante.Text = "0"
        Me.txtFluidificante.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFluidificante.Visible = False
        '
        'lblFluidificante
        '
        Me.lblFluidificante.AutoSize = True
        Me.lblFluidificante.Location = New System.Drawing.Point(12, 54)
        Me.lblFluidificante.Name = "lblFluidificante"
        Me.lblFluidificante.Size = New System.Drawing.Size(63, 13)
        Me.lblFluidificante.TabIndex = 3
        Me.lblFluidificante.Text = "Fluidificante"
        Me.lblFluidificante.Visible = False
        '
        'lblCemento
        '
        Me.lblCemento.AutoSize = True
        Me.lblCemento.Location = New System.Drawing.Point(167, 20)
        Me.lblCemento.Name = "lblCemento"
        Me.lblCemento.Size = New System.Drawing.Size(39, 13)
        Me.lblCemento.TabIndex = 2
        Me.lblCemento.Text = "Kg/mc"
        Me.lblCemento.Visible = False
        '
        'txtCemento
        '
        Me.txtCemento.Location = New System.Drawing.Point(89, 17)
        Me.txtCemento.Name = "txtCemento"
        Me.txtCemento.Size = New System.Drawing.Size(72, 20)
        Me.txtCemento.TabIndex = 1
        Me.txtCemento.Text = "0"
        Me.txtCemento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCemento.Visible = False
        '
        'chkCemento
        '
        Me.chkCemento.AutoSize = True
        Me.chkCemento.Location = New System.Drawing.Point(10, 19)
        Me.chkCemento.Name = "chkCemento"
        Me.chkCemento.Size = New System.Drawing.Size(68, 17)
        Me.chkCemento.TabIndex = 0
        Me.chkCemento.Text = "Cemento"
        Me.chkCemento.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.optEstensioneNord)
        Me.GroupBox4.Controls.Add(Me.optEstensioneSud)
        Me.GroupBox4.Controls.Add(Me.optGenerale)
        Me.GroupBox4.Controls.Add(Me.optSud)
        Me.GroupBox4.Controls.Add(Me.optNord)
        Me.GroupBox4.Location = New System.Drawing.Point(237, 106)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(123, 130)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Zona"
        '
        'optEstensioneSud
        '
        Me.optEstensioneSud.AutoSize = True
        Me.optEstensioneSud.Location = New System.Drawing.Point(13, 64)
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
        Me.optGenerale.Location = New System.Drawing.Point(13, 108)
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
        Me.optSud.Location = New System.Drawing.Point(13, 42)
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
        Me.optNord.Location = New System.Drawing.Point(13, 19)
        Me.optNord.Name = "optNord"
        Me.optNord.Size = New System.Drawing.Size(98, 17)
        Me.optNord.TabIndex = 0
        Me.optNord.TabStop = True
        Me.optNord.Text = "Rodoretto Nord"
        Me.optNord.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Rumore"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Centro di costo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Work description"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Descrizione lavoro"
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Location = New System.Drawing.Point(345, 242)
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Size = New System.Drawing.Size(111, 36)
        Me.cmdNuovo.TabIndex = 9
        Me.cmdNuovo.Text = "Nuovo"
        Me.cmdNuovo.UseVisualStyleBackColor = True
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(233, 242)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(111, 36)
        Me.cmdElimina.TabIndex = 8
        Me.cmdElimina.Text = "Elimina"
        Me.cmdElimina.UseVisualStyleBackColor = True
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(120, 242)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(111, 36)
        Me.cmdModifica.TabIndex = 7
        Me.cmdModifica.Text = "Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'cmdInserisci
        '
        Me.cmdInserisci.Location = New System.Drawing.Point(8, 242)
        Me.cmdInserisci.Name = "cmdInserisci"
        Me.cmdInserisci.Size = New System.Drawing.Size(111, 36)
        Me.cmdInserisci.TabIndex = 6
        Me.cmdInserisci.Text = "Inserisci"
        Me.cmdInserisci.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkOfficina)
        Me.GroupBox3.Controls.Add(Me.chkManutenzione)
        Me.GroupBox3.Controls.Add(Me.chkEsplorazione)
        Me.GroupBox3.Controls.Add(Me.chkRampe)
        Me.GroupBox3.Controls.Add(Me.chkBattuti)
        Me.GroupBox3.Controls.Add(Me.chkRipiena)
        Me.GroupBox3.Controls.Add(Me.chkColtivazione)
        Me.GroupBox3.Location = New System.Drawing.Point(382, 13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(187, 212)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Tipo di lavoro"
        '
        'chkOfficina
        '
        Me.chkOfficina.AutoSize = True
        Me.chkOfficina.Location = New System.Drawing.Point(10, 188)
        Me.chkOfficina.Name = "chkOfficina"
        Me.chkOfficina.Size = New System.Drawing.Size(117, 17)
        Me.chkOfficina.TabIndex = 6
        Me.chkOfficina.Text = "Officina meccanica"
        Me.chkOfficina.UseVisualStyleBackColor = True
        '
        'chkManutenzione
        '
        Me.chkManutenzione.AutoSize = True
        Me.chkManutenzione.Location = New System.Drawing.Point(10, 160)
        Me.chkManutenzione.Name = "chkManutenzione"
        Me.chkManutenzione.Size = New System.Drawing.Size(129, 17)
        Me.chkManutenzione.TabIndex = 5
        Me.chkManutenzione.Text = "Manutenzione miniera"
        Me.chkManutenzione.UseVisualStyleBackColor = True
        '
        'chkEsplorazione
        '
        Me.chkEsplorazione.AutoSize = True
        Me.chkEsplorazione.Location = New System.Drawing.Point(10, 132)
        Me.chkEsplorazione.Name = "chkEsplorazione"
        Me.chkEsplorazione.Size = New System.Drawing.Size(120, 17)
        Me.chkEsplorazione.TabIndex = 4
        Me.chkEsplorazione.Text = "Scavo Esplorazione"
        Me.chkEsplorazione.UseVisualStyleBackColor = True
        '
        'chkRampe
        '
        Me.chkRampe.AutoSize = True
        Me.chkRampe.Location = New System.Drawing.Point(10, 104)
        Me.chkRampe.Name = "chkRampe"
        Me.chkRampe.Size = New System.Drawing.Size(94, 17)
        Me.chkRampe.TabIndex = 3
        Me.chkRampe.Text = "Scavo Rampe"
        Me.chkRampe.UseVisualStyleBackColor = True
        '
        'chkBattuti
        '
        Me.chkBattuti.AutoSize = True
        Me.chkBattuti.Location = New System.Drawing.Point(10, 76)
        Me.chkBattuti.Name = "chkBattuti"
        Me.chkBattuti.Size = New System.Drawing.Size(101, 17)
        Me.chkBattuti.TabIndex = 2
        Me.chkBattuti.Text = "Ripiena - Battuti"
        Me.chkBattuti.UseVisualStyleBackColor = True
        '
        'chkRipiena
        '
        Me.chkRipiena.AutoSize = True
        Me.chkRipiena.Location = New System.Drawing.Point(10, 48)
        Me.chkRipiena.Name = "chkRipiena"
        Me.chkRipiena.Size = New System.Drawing.Size(62, 17)
        Me.chkRipiena.TabIndex = 1
        Me.chkRipiena.Text = "Ripiena"
        Me.chkRipiena.UseVisualStyleBackColor = True
        '
        'chkColtivazione
        '
        Me.chkColtivazione.AutoSize = True
        Me.chkColtivazione.Location = New System.Drawing.Point(10, 20)
        Me.chkColtivazione.Name = "chkColtivazione"
        Me.chkColtivazione.Size = New System.Drawing.Size(83, 17)
        Me.chkColtivazione.TabIndex = 0
        Me.chkColtivazione.Text = "Coltivazione"
        Me.chkColtivazione.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdLavori)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 287)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(577, 245)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Lavori esistenti"
        '
        'grdLavori
        '
        Me.grdLavori.AllowUserToAddRows = False
        Me.grdLavori.AllowUserToDeleteRows = False
        Me.grdLavori.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdLavori.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdLavori.Location = New System.Drawing.Point(3, 16)
        Me.grdLavori.Name = "grdLavori"
        Me.grdLavori.ReadOnly = True
        Me.grdLavori.Size = New System.Drawing.Size(571, 226)
        Me.grdLavori.TabIndex = 0
        '
        'optEstensioneNord
        '
        Me.optEstensioneNord.AutoSize = True
        Me.optEstensioneNord.Location = New System.Drawing.Point(13, 87)
        Me.optEstensioneNord.Name = "optEstensioneNord"
        Me.optEstensioneNord.Size = New System.Drawing.Size(103, 17)
        Me.optEstensioneNord.TabIndex = 4
        Me.optEstensioneNord.TabStop = True
        Me.optEstensioneNord.Text = "Estensione Nord"
        Me.optEstensioneNord.UseVisualStyleBackColor = True
        '
        'frmLavori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 546)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLavori"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Lavori"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdLavori, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkOfficina As System.Windows.Forms.CheckBox
    Friend WithEvents chkManutenzione As System.Windows.Forms.CheckBox
    Friend WithEvents chkEsplorazione As System.Windows.Forms.CheckBox
    Friend WithEvents chkRampe As System.Windows.Forms.CheckBox
    Friend WithEvents chkBattuti As System.Windows.Forms.CheckBox
    Friend WithEvents chkRipiena As System.Windows.Forms.CheckBox
    Friend WithEvents chkColtivazione As System.Windows.Forms.CheckBox
    Friend WithEvents cmdNuovo As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdInserisci As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblFluidificante1 As System.Windows.Forms.Label
    Friend WithEvents txtFluidificante As System.Windows.Forms.TextBox
    Friend WithEvents lblFluidificante As System.Windows.Forms.Label
    Friend WithEvents lblCemento As System.Windows.Forms.Label
    Friend WithEvents txtCemento As System.Windows.Forms.TextBox
    Friend WithEvents chkCemento As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdLavori As System.Windows.Forms.DataGridView
    Friend WithEvents txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDb As System.Windows.Forms.TextBox
    Friend WithEvents optGenerale As System.Windows.Forms.RadioButton
    Friend WithEvents optSud As System.Windows.Forms.RadioButton
    Friend WithEvents optNord As System.Windows.Forms.RadioButton
    Friend WithEvents cmdRipristina As System.Windows.Forms.Button
    Friend WithEvents cmbCdc As System.Windows.Forms.ComboBox
    Friend WithEvents optEstensioneSud As System.Windows.Forms.RadioButton
    Friend WithEvents optEstensioneNord As System.Windows.Forms.RadioButton
End Class
