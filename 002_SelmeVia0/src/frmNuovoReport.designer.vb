<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNuovoReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNuovoReport))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkMetriTopografi = New System.Windows.Forms.CheckBox
        Me.chkReportHSE = New System.Windows.Forms.CheckBox
        Me.chkDettaglioMateriali = New System.Windows.Forms.CheckBox
        Me.chkDettaglioMacchine = New System.Windows.Forms.CheckBox
        Me.chkDettaglioPersonale = New System.Windows.Forms.CheckBox
        Me.chkDettaglioProduzione = New System.Windows.Forms.CheckBox
        Me.chkOreOperaiLavoro = New System.Windows.Forms.CheckBox
        Me.chkSabati = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkConsumiCdc = New System.Windows.Forms.CheckBox
        Me.chkStatPersonale = New System.Windows.Forms.CheckBox
        Me.chkDettaglioProd = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dataFine = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dataInizio = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdCrea = New System.Windows.Forms.Button
        Me.cmdAnnulla = New System.Windows.Forms.Button
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkMetriTopografi)
        Me.GroupBox1.Controls.Add(Me.chkReportHSE)
        Me.GroupBox1.Controls.Add(Me.chkDettaglioMateriali)
        Me.GroupBox1.Controls.Add(Me.chkDettaglioMacchine)
        Me.GroupBox1.Controls.Add(Me.chkDettaglioPersonale)
        Me.GroupBox1.Controls.Add(Me.chkDettaglioProduzione)
        Me.GroupBox1.Controls.Add(Me.chkOreOperaiLavoro)
        Me.GroupBox1.Controls.Add(Me.chkSabati)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.chkConsumiCdc)
        Me.GroupBox1.Controls.Add(Me.chkStatPersonale)
        Me.GroupBox1.Controls.Add(Me.chkDettaglioProd)
        Me.GroupBox1.Location = New System.Drawing.Point(342, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(323, 357)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dati Da Esportare"
        '
        'chkMetriTopografi
        '
        Me.chkMetriTopografi.AutoSize = True
        Me.chkMetriTopografi.Location = New System.Drawing.Point(17, 250)
        Me.chkMetriTopografi.Name = "chkMetriTopografi"
        Me.chkMetriTopografi.Size = New System.Drawing.Size(224, 17)
        Me.chkMetriTopografi.TabIndex = 21
        Me.chkMetriTopografi.Text = "Metri Avanzamento Cantieri (ins. topografi)"
        Me.chkMetriTopografi.UseVisualStyleBackColor = True
        '
        'chkReportHSE
        '
        Me.chkReportHSE.AutoSize = True
        Me.chkReportHSE.Location = New System.Drawing.Point(17, 227)
        Me.chkReportHSE.Name = "chkReportHSE"
        Me.chkReportHSE.Size = New System.Drawing.Size(83, 17)
        Me.chkReportHSE.TabIndex = 20
        Me.chkReportHSE.Text = "Report HSE"
        Me.chkReportHSE.UseVisualStyleBackColor = True
        '
        'chkDettaglioMateriali
        '
        Me.chkDettaglioMateriali.AutoSize = True
        Me.chkDettaglioMateriali.Location = New System.Drawing.Point(17, 204)
        Me.chkDettaglioMateriali.Name = "chkDettaglioMateriali"
        Me.chkDettaglioMateriali.Size = New System.Drawing.Size(109, 17)
        Me.chkDettaglioMateriali.TabIndex = 19
        Me.chkDettaglioMateriali.Text = "Dettaglio materiali"
        Me.chkDettaglioMateriali.UseVisualStyleBackColor = True
        '
        'chkDettaglioMacchine
        '
        Me.chkDettaglioMacchine.AutoSize = True
        Me.chkDettaglioMacchine.Location = New System.Drawing.Point(17, 178)
        Me.chkDettaglioMacchine.Name = "chkDettaglioMacchine"
        Me.chkDettaglioMacchine.Size = New System.Drawing.Size(117, 17)
        Me.chkDettaglioMacchine.TabIndex = 18
        Me.chkDettaglioMacchine.Text = "Dettaglio macchine"
        Me.chkDettaglioMacchine.UseVisualStyleBackColor = True
        '
        'chkDettaglioPersonale
        '
        Me.chkDettaglioPersonale.AutoSize = True
        Me.chkDettaglioPersonale.Location = New System.Drawing.Point(17, 152)
        Me.chkDettaglioPersonale.Name = "chkDettaglioPersonale"
        Me.chkDettaglioPersonale.Size = New System.Drawing.Size(117, 17)
        Me.chkDettaglioPersonale.TabIndex = 17
        Me.chkDettaglioPersonale.Text = "Dettaglio personale"
        Me.chkDettaglioPersonale.UseVisualStyleBackColor = True
        '
        'chkDettaglioProduzione
        '
        Me.chkDettaglioProduzione.AutoSize = True
        Me.chkDettaglioProduzione.Location = New System.Drawing.Point(17, 126)
        Me.chkDettaglioProduzione.Name = "chkDettaglioProduzione"
        Me.chkDettaglioProduzione.Size = New System.Drawing.Size(123, 17)
        Me.chkDettaglioProduzione.TabIndex = 16
        Me.chkDettaglioProduzione.Text = "Dettaglio produzione"
        Me.chkDettaglioProduzione.UseVisualStyleBackColor = True
        '
        'chkOreOperaiLavoro
        '
        Me.chkOreOperaiLavoro.AutoSize = True
        Me.chkOreOperaiLavoro.Location = New System.Drawing.Point(17, 100)
        Me.chkOreOperaiLavoro.Name = "chkOreOperaiLavoro"
        Me.chkOreOperaiLavoro.Size = New System.Drawing.Size(203, 17)
        Me.chkOreOperaiLavoro.TabIndex = 15
        Me.chkOreOperaiLavoro.Text = "Ore operai suddivise per tipo di lavoro"
        Me.chkOreOperaiLavoro.UseVisualStyleBackColor = True
        '
        'chkSabati
        '
        Me.chkSabati.AutoSize = True
        Me.chkSabati.Enabled = False
        Me.chkSabati.Location = New System.Drawing.Point(147, 50)
        Me.chkSabati.Name = "chkSabati"
        Me.chkSabati.Size = New System.Drawing.Size(96, 17)
        Me.chkSabati.TabIndex = 13
        Me.chkSabati.Text = "escludi sabati )"
        Me.chkSabati.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(135, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "("
        '
        'chkConsumiCdc
        '
        Me.chkConsumiCdc.AutoSize = True
        Me.chkConsumiCdc.Location = New System.Drawing.Point(17, 76)
        Me.chkConsumiCdc.Name = "chkConsumiCdc"
        Me.chkConsumiCdc.Size = New System.Drawing.Size(191, 17)
        Me.chkConsumiCdc.TabIndex = 7
        Me.chkConsumiCdc.Text = "Consumi materiali e gasolio per cdc"
        Me.chkConsumiCdc.UseVisualStyleBackColor = True
        '
        'chkStatPersonale
        '
        Me.chkStatPersonale.AutoSize = True
        Me.chkStatPersonale.Location = New System.Drawing.Point(17, 50)
        Me.chkStatPersonale.Name = "chkStatPersonale"
        Me.chkStatPersonale.Size = New System.Drawing.Size(125, 17)
        Me.chkStatPersonale.TabIndex = 5
        Me.chkStatPersonale.Text = "Statistiche Personale"
        Me.chkStatPersonale.UseVisualStyleBackColor = True
        '
        'chkDettaglioProd
        '
        Me.chkDettaglioProd.AutoSize = True
        Me.chkDettaglioProd.Location = New System.Drawing.Point(17, 24)
        Me.chkDettaglioProd.Name = "chkDettaglioProd"
        Me.chkDettaglioProd.Size = New System.Drawing.Size(195, 17)
        Me.chkDettaglioProd.TabIndex = 2
        Me.chkDettaglioProd.Text = "Dettaglio dati produzione (nord/sud)"
        Me.chkDettaglioProd.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dataFine)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.dataInizio)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 9)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(326, 92)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervallo di interesse"
        '
        'dataFine
        '
        Me.dataFine.Location = New System.Drawing.Point(116, 55)
        Me.dataFine.Name = "dataFine"
        Me.dataFine.Size = New System.Drawing.Size(198, 20)
        Me.dataFine.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fino al "
        '
        'dataInizio
        '
        Me.dataInizio.Location = New System.Drawing.Point(116, 20)
        Me.dataInizio.Name = "dataInizio"
        Me.dataInizio.Size = New System.Drawing.Size(198, 20)
        Me.dataInizio.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Seleziona dati dal"
        '
        'cmdCrea
        '
        Me.cmdCrea.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCrea.Location = New System.Drawing.Point(178, 382)
        Me.cmdCrea.Name = "cmdCrea"
        Me.cmdCrea.Size = New System.Drawing.Size(148, 49)
        Me.cmdCrea.TabIndex = 3
        Me.cmdCrea.Text = "Crea Report"
        Me.cmdCrea.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAnnulla.ForeColor = System.Drawing.Color.DarkRed
        Me.cmdAnnulla.Location = New System.Drawing.Point(356, 382)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(148, 49)
        Me.cmdAnnulla.TabIndex = 4
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'dlgSave
        '
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 107)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(326, 259)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Nota selezione intervallo di tempo"
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(3, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(320, 240)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'frmNuovoReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(671, 435)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdCrea)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNuovoReport"
        Me.Text = "Opzioni nuovo Report"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dataFine As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dataInizio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdCrea As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents chkDettaglioProd As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatPersonale As System.Windows.Forms.CheckBox
    Friend WithEvents chkConsumiCdc As System.Windows.Forms.CheckBox
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkSabati As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkOreOperaiLavoro As System.Windows.Forms.CheckBox
    Friend WithEvents chkDettaglioMateriali As System.Windows.Forms.CheckBox
    Friend WithEvents chkDettaglioMacchine As System.Windows.Forms.CheckBox
    Friend WithEvents chkDettaglioPersonale As System.Windows.Forms.CheckBox
    Friend WithEvents chkDettaglioProduzione As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportHSE As System.Windows.Forms.CheckBox
    Friend WithEvents chkMetriTopografi As System.Windows.Forms.CheckBox
End Class
