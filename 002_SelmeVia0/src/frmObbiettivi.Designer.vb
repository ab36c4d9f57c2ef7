<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObbiettivi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmObbiettivi))
        Me.cmbAnno = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbMese = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtProduttivitaProdSC = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtProduttivitaRampe = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtProduttivitaRip = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtProduttivitaProdST = New System.Windows.Forms.TextBox()
        Me.txtBianco_Totale = New System.Windows.Forms.TextBox()
        Me.txtRampe = New System.Windows.Forms.TextBox()
        Me.cmbSalvaModifica = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRipiena = New System.Windows.Forms.TextBox()
        Me.txtNord_Totale = New System.Windows.Forms.TextBox()
        Me.txtSottoTalco_Totale = New System.Windows.Forms.TextBox()
        Me.txtSterile_TousVenent = New System.Windows.Forms.TextBox()
        Me.txtTousVenent = New System.Windows.Forms.TextBox()
        Me.txtEstrazioneTalco = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtProdSTTotAnnuale = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtProdRampeAnnuale = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtProdRipienaAnnuale = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtProdTalcoSCAnnuale = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtProdTalcoSTAnnuale = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbAnno
        '
        Me.cmbAnno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAnno.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAnno.FormattingEnabled = True
        Me.cmbAnno.Location = New System.Drawing.Point(263, 10)
        Me.cmbAnno.Name = "cmbAnno"
        Me.cmbAnno.Size = New System.Drawing.Size(125, 33)
        Me.cmbAnno.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(175, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 25)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ANNO"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.cmbMese)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtProduttivitaProdSC)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtProduttivitaRampe)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtProduttivitaRip)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtProduttivitaProdST)
        Me.GroupBox1.Controls.Add(Me.txtBianco_Totale)
        Me.GroupBox1.Controls.Add(Me.txtRampe)
        Me.GroupBox1.Controls.Add(Me.cmbSalvaModifica)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtRipiena)
        Me.GroupBox1.Controls.Add(Me.txtNord_Totale)
        Me.GroupBox1.Controls.Add(Me.txtSottoTalco_Totale)
        Me.GroupBox1.Controls.Add(Me.txtSterile_TousVenent)
        Me.GroupBox1.Controls.Add(Me.txtTousVenent)
        Me.GroupBox1.Controls.Add(Me.txtEstrazioneTalco)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 181)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(546, 462)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Obbiettivi KPI mensili"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(130, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 25)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "MESE"
        '
        'cmbMese
        '
        Me.cmbMese.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMese.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMese.FormattingEnabled = True
        Me.cmbMese.Items.AddRange(New Object() {"Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre"})
        Me.cmbMese.Location = New System.Drawing.Point(212, 23)
        Me.cmbMese.Name = "cmbMese"
        Me.cmbMese.Size = New System.Drawing.Size(213, 33)
        Me.cmbMese.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(281, 213)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(156, 29)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "Produttività talco [uomo / turno]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sotto cemento" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtProduttivitaProdSC
        '
        Me.txtProduttivitaProdSC.Location = New System.Drawing.Point(449, 217)
        Me.txtProduttivitaProdSC.Name = "txtProduttivitaProdSC"
        Me.txtProduttivitaProdSC.Size = New System.Drawing.Size(87, 20)
        Me.txtProduttivitaProdSC.TabIndex = 24
        Me.txtProduttivitaProdSC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(9, 342)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(527, 59)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = resources.GetString("Label14.Text")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(281, 310)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(162, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Produttività rampe [uomo / turno]"
        '
        'txtProduttivitaRampe
        '
        Me.txtProduttivitaRampe.Location = New System.Drawing.Point(449, 307)
        Me.txtProduttivitaRampe.Name = "txtProduttivitaRampe"
        Me.txtProduttivitaRampe.Size = New System.Drawing.Size(87, 20)
        Me.txtProduttivitaRampe.TabIndex = 21
        Me.txtProduttivitaRampe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(281, 266)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(164, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Produttività ripiena [uomo / turno]"
        '
        'txtProduttivitaRip
        '
        Me.txtProduttivitaRip.Location = New System.Drawing.Point(449, 263)
        Me.txtProduttivitaRip.Name = "txtProduttivitaRip"
        Me.txtProduttivitaRip.Size = New System.Drawing.Size(87, 20)
        Me.txtProduttivitaRip.TabIndex = 19
        Me.txtProduttivitaRip.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(281, 169)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(156, 29)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Produttività talco [uomo / turno]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sotto talco"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(22, 310)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Talco bianco / Totale [%]"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(281, 132)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Scavo rampe [metri]"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(281, 86)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Ripiena [metri cubi]"
        '
        'txtProduttivitaProdST
        '
        Me.txtProduttivitaProdST.Location = New System.Drawing.Point(449, 173)
        Me.txtProduttivitaProdST.Name = "txtProduttivitaProdST"
        Me.txtProduttivitaProdST.Size = New System.Drawing.Size(87, 20)
        Me.txtProduttivitaProdST.TabIndex = 14
        Me.txtProduttivitaProdST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBianco_Totale
        '
        Me.txtBianco_Totale.Location = New System.Drawing.Point(167, 307)
        Me.txtBianco_Totale.Name = "txtBianco_Totale"
        Me.txtBianco_Totale.Size = New System.Drawing.Size(87, 20)
        Me.txtBianco_Totale.TabIndex = 13
        Me.txtBianco_Totale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRampe
        '
        Me.txtRampe.Location = New System.Drawing.Point(449, 129)
        Me.txtRampe.Name = "txtRampe"
        Me.txtRampe.Size = New System.Drawing.Size(87, 20)
        Me.txtRampe.TabIndex = 12
        Me.txtRampe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbSalvaModifica
        '
        Me.cmbSalvaModifica.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSalvaModifica.Location = New System.Drawing.Point(146, 404)
        Me.cmbSalvaModifica.Name = "cmbSalvaModifica"
        Me.cmbSalvaModifica.Size = New System.Drawing.Size(250, 43)
        Me.cmbSalvaModifica.TabIndex = 11
        Me.cmbSalvaModifica.Text = "Salva Modifiche"
        Me.cmbSalvaModifica.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 264)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Talco Nord / Totale [%]"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 220)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Sotto Talco / Totale [%]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Sterile / Tous-venent [%]"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Tous-venent [tonnellate]"
        '
        'txtRipiena
        '
        Me.txtRipiena.Location = New System.Drawing.Point(449, 83)
        Me.txtRipiena.Name = "txtRipiena"
        Me.txtRipiena.Size = New System.Drawing.Size(87, 20)
        Me.txtRipiena.TabIndex = 6
        Me.txtRipiena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNord_Totale
        '
        Me.txtNord_Totale.Location = New System.Drawing.Point(167, 261)
        Me.txtNord_Totale.Name = "txtNord_Totale"
        Me.txtNord_Totale.Size = New System.Drawing.Size(87, 20)
        Me.txtNord_Totale.TabIndex = 5
        Me.txtNord_Totale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSottoTalco_Totale
        '
        Me.txtSottoTalco_Totale.Location = New System.Drawing.Point(167, 217)
        Me.txtSottoTalco_Totale.Name = "txtSottoTalco_Totale"
        Me.txtSottoTalco_Totale.Size = New System.Drawing.Size(87, 20)
        Me.txtSottoTalco_Totale.TabIndex = 4
        Me.txtSottoTalco_Totale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSterile_TousVenent
        '
        Me.txtSterile_TousVenent.Location = New System.Drawing.Point(167, 173)
        Me.txtSterile_TousVenent.Name = "txtSterile_TousVenent"
        Me.txtSterile_TousVenent.Size = New System.Drawing.Size(87, 20)
        Me.txtSterile_TousVenent.TabIndex = 3
        Me.txtSterile_TousVenent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTousVenent
        '
        Me.txtTousVenent.Location = New System.Drawing.Point(167, 129)
        Me.txtTousVenent.Name = "txtTousVenent"
        Me.txtTousVenent.Size = New System.Drawing.Size(87, 20)
        Me.txtTousVenent.TabIndex = 2
        Me.txtTousVenent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEstrazioneTalco
        '
        Me.txtEstrazioneTalco.Location = New System.Drawing.Point(167, 85)
        Me.txtEstrazioneTalco.Name = "txtEstrazioneTalco"
        Me.txtEstrazioneTalco.Size = New System.Drawing.Size(87, 20)
        Me.txtEstrazioneTalco.TabIndex = 1
        Me.txtEstrazioneTalco.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Estrazione talco [tonnellate]"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.txtProdSTTotAnnuale)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txtProdRampeAnnuale)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtProdRipienaAnnuale)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txtProdTalcoSCAnnuale)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtProdTalcoSTAnnuale)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 49)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(545, 126)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Obbiettivi KPI annuali (media)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(12, 90)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 13)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "Sotto Talco / Totale [%]"
        '
        'txtProdSTTotAnnuale
        '
        Me.txtProdSTTotAnnuale.Location = New System.Drawing.Point(177, 87)
        Me.txtProdSTTotAnnuale.Name = "txtProdSTTotAnnuale"
        Me.txtProdSTTotAnnuale.Size = New System.Drawing.Size(87, 20)
        Me.txtProdSTTotAnnuale.TabIndex = 32
        Me.txtProdSTTotAnnuale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(279, 58)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(162, 13)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "Produttività rampe [uomo / turno]"
        '
        'txtProdRampeAnnuale
        '
        Me.txtProdRampeAnnuale.Location = New System.Drawing.Point(447, 55)
        Me.txtProdRampeAnnuale.Name = "txtProdRampeAnnuale"
        Me.txtProdRampeAnnuale.Size = New System.Drawing.Size(87, 20)
        Me.txtProdRampeAnnuale.TabIndex = 30
        Me.txtProdRampeAnnuale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(279, 22)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(164, 13)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "Produttività ripiena [uomo / turno]"
        '
        'txtProdRipienaAnnuale
        '
        Me.txtProdRipienaAnnuale.Location = New System.Drawing.Point(447, 19)
        Me.txtProdRipienaAnnuale.Name = "txtProdRipienaAnnuale"
        Me.txtProdRipienaAnnuale.Size = New System.Drawing.Size(87, 20)
        Me.txtProdRipienaAnnuale.TabIndex = 28
        Me.txtProdRipienaAnnuale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(9, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(156, 29)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "Produttività talco [uomo / turno]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sotto cemento" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtProdTalcoSCAnnuale
        '
        Me.txtProdTalcoSCAnnuale.Location = New System.Drawing.Point(177, 55)
        Me.txtProdTalcoSCAnnuale.Name = "txtProdTalcoSCAnnuale"
        Me.txtProdTalcoSCAnnuale.Size = New System.Drawing.Size(87, 20)
        Me.txtProdTalcoSCAnnuale.TabIndex = 26
        Me.txtProdTalcoSCAnnuale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(9, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(156, 29)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Produttività talco [uomo / turno]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sotto talco"
        '
        'txtProdTalcoSTAnnuale
        '
        Me.txtProdTalcoSTAnnuale.Location = New System.Drawing.Point(177, 20)
        Me.txtProdTalcoSTAnnuale.Name = "txtProdTalcoSTAnnuale"
        Me.txtProdTalcoSTAnnuale.Size = New System.Drawing.Size(87, 20)
        Me.txtProdTalcoSTAnnuale.TabIndex = 19
        Me.txtProdTalcoSTAnnuale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmObbiettivi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 654)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbAnno)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmObbiettivi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Obbiettivi KPI"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbAnno As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbSalvaModifica As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRipiena As System.Windows.Forms.TextBox
    Friend WithEvents txtNord_Totale As System.Windows.Forms.TextBox
    Friend WithEvents txtSottoTalco_Totale As System.Windows.Forms.TextBox
    Friend WithEvents txtSterile_TousVenent As System.Windows.Forms.TextBox
    Friend WithEvents txtTousVenent As System.Windows.Forms.TextBox
    Friend WithEvents txtEstrazioneTalco As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtProduttivitaProdST As System.Windows.Forms.TextBox
    Friend WithEvents txtBianco_Totale As System.Windows.Forms.TextBox
    Friend WithEvents txtRampe As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbMese As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtProduttivitaRip As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtProduttivitaRampe As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtProduttivitaProdSC As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtProdTalcoSTAnnuale As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtProdRampeAnnuale As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtProdRipienaAnnuale As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtProdTalcoSCAnnuale As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtProdSTTotAnnuale As System.Windows.Forms.TextBox
End Class
