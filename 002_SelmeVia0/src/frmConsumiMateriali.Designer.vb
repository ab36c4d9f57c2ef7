<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsumiMateriali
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
        Me.cmdCaricaDati = New System.Windows.Forms.Button
        Me.cmdSfoglia = New System.Windows.Forms.Button
        Me.txtPercorso = New System.Windows.Forms.TextBox
        Me.dateEnd = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.dateStart = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.grdConsumi = New System.Windows.Forms.DataGridView
        Me.cmdCorreggi = New System.Windows.Forms.Button
        Me.cmdAnnulla = New System.Windows.Forms.Button
        Me.caricaFile = New System.Windows.Forms.OpenFileDialog
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCostoTotale = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdConsumi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdCaricaDati)
        Me.GroupBox1.Controls.Add(Me.cmdSfoglia)
        Me.GroupBox1.Controls.Add(Me.txtPercorso)
        Me.GroupBox1.Controls.Add(Me.dateEnd)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dateStart)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(638, 130)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Impostazioni calcolo giacenza / consumi"
        '
        'cmdCaricaDati
        '
        Me.cmdCaricaDati.Location = New System.Drawing.Point(228, 84)
        Me.cmdCaricaDati.Name = "cmdCaricaDati"
        Me.cmdCaricaDati.Size = New System.Drawing.Size(204, 36)
        Me.cmdCaricaDati.TabIndex = 7
        Me.cmdCaricaDati.Text = "Carica dati"
        Me.cmdCaricaDati.UseVisualStyleBackColor = True
        '
        'cmdSfoglia
        '
        Me.cmdSfoglia.Location = New System.Drawing.Point(522, 20)
        Me.cmdSfoglia.Name = "cmdSfoglia"
        Me.cmdSfoglia.Size = New System.Drawing.Size(100, 24)
        Me.cmdSfoglia.TabIndex = 6
        Me.cmdSfoglia.Text = "Cerca..."
        Me.cmdSfoglia.UseVisualStyleBackColor = True
        '
        'txtPercorso
        '
        Me.txtPercorso.Location = New System.Drawing.Point(139, 22)
        Me.txtPercorso.Name = "txtPercorso"
        Me.txtPercorso.Size = New System.Drawing.Size(368, 20)
        Me.txtPercorso.TabIndex = 5
        '
        'dateEnd
        '
        Me.dateEnd.Location = New System.Drawing.Point(423, 58)
        Me.dateEnd.Name = "dateEnd"
        Me.dateEnd.Size = New System.Drawing.Size(200, 20)
        Me.dateEnd.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(404, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "a"
        '
        'dateStart
        '
        Me.dateStart.Location = New System.Drawing.Point(198, 58)
        Me.dateStart.Name = "dateStart"
        Me.dateStart.Size = New System.Drawing.Size(200, 20)
        Me.dateStart.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(185, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "PERIODO CALCOLO CONSUMI:   da"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Percorso file stock report"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdConsumi)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 141)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(635, 274)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Consumi nel periodo selezionato e quantità residue risultanti da stock report"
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
        Me.grdConsumi.Size = New System.Drawing.Size(629, 255)
        Me.grdConsumi.TabIndex = 0
        '
        'cmdCorreggi
        '
        Me.cmdCorreggi.Location = New System.Drawing.Point(84, 455)
        Me.cmdCorreggi.Name = "cmdCorreggi"
        Me.cmdCorreggi.Size = New System.Drawing.Size(208, 32)
        Me.cmdCorreggi.TabIndex = 2
        Me.cmdCorreggi.Text = "Verifica e correggi consumi"
        Me.cmdCorreggi.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Location = New System.Drawing.Point(362, 456)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(189, 30)
        Me.cmdAnnulla.TabIndex = 3
        Me.cmdAnnulla.Tag = "Annulla"
        Me.cmdAnnulla.Text = "Annulla operazione"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'caricaFile
        '
        Me.caricaFile.FileName = "OpenFileDialog1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 429)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(161, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Costo totale materiali di consumo"
        '
        'txtCostoTotale
        '
        Me.txtCostoTotale.Location = New System.Drawing.Point(196, 425)
        Me.txtCostoTotale.Name = "txtCostoTotale"
        Me.txtCostoTotale.ReadOnly = True
        Me.txtCostoTotale.Size = New System.Drawing.Size(95, 20)
        Me.txtCostoTotale.TabIndex = 5
        Me.txtCostoTotale.Text = "0"
        Me.txtCostoTotale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmConsumiMateriali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 499)
        Me.Controls.Add(Me.txtCostoTotale)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdCorreggi)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConsumiMateriali"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verifica dati consumi materiali"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdConsumi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dateEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dateStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdConsumi As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCorreggi As System.Windows.Forms.Button
    Friend WithEvents cmdSfoglia As System.Windows.Forms.Button
    Friend WithEvents txtPercorso As System.Windows.Forms.TextBox
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents cmdCaricaDati As System.Windows.Forms.Button
    Friend WithEvents caricaFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCostoTotale As System.Windows.Forms.TextBox
End Class
