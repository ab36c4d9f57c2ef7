<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportGasolioParziali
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdIntervalli = New System.Windows.Forms.DataGridView()
        Me.cmdRimuoviIntervallo = New System.Windows.Forms.Button()
        Me.cmdAggiungiIntervallo = New System.Windows.Forms.Button()
        Me.dtpGiorno = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdGeneraReport = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdIntervalli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.cmdRimuoviIntervallo)
        Me.GroupBox1.Controls.Add(Me.cmdAggiungiIntervallo)
        Me.GroupBox1.Controls.Add(Me.dtpGiorno)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 83)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(390, 261)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Intervalli report"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdIntervalli)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 98)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(372, 157)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervalli scelti"
        '
        'grdIntervalli
        '
        Me.grdIntervalli.AllowUserToAddRows = False
        Me.grdIntervalli.AllowUserToDeleteRows = False
        Me.grdIntervalli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdIntervalli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdIntervalli.Location = New System.Drawing.Point(3, 16)
        Me.grdIntervalli.Name = "grdIntervalli"
        Me.grdIntervalli.ReadOnly = True
        Me.grdIntervalli.Size = New System.Drawing.Size(366, 138)
        Me.grdIntervalli.TabIndex = 0
        '
        'cmdRimuoviIntervallo
        '
        Me.cmdRimuoviIntervallo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRimuoviIntervallo.ForeColor = System.Drawing.Color.Maroon
        Me.cmdRimuoviIntervallo.Location = New System.Drawing.Point(216, 54)
        Me.cmdRimuoviIntervallo.Name = "cmdRimuoviIntervallo"
        Me.cmdRimuoviIntervallo.Size = New System.Drawing.Size(134, 32)
        Me.cmdRimuoviIntervallo.TabIndex = 5
        Me.cmdRimuoviIntervallo.Text = "Rimuovi Giorno"
        Me.cmdRimuoviIntervallo.UseVisualStyleBackColor = True
        '
        'cmdAggiungiIntervallo
        '
        Me.cmdAggiungiIntervallo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAggiungiIntervallo.ForeColor = System.Drawing.Color.Green
        Me.cmdAggiungiIntervallo.Location = New System.Drawing.Point(30, 54)
        Me.cmdAggiungiIntervallo.Name = "cmdAggiungiIntervallo"
        Me.cmdAggiungiIntervallo.Size = New System.Drawing.Size(134, 32)
        Me.cmdAggiungiIntervallo.TabIndex = 4
        Me.cmdAggiungiIntervallo.Text = "Aggiungi Giorno"
        Me.cmdAggiungiIntervallo.UseVisualStyleBackColor = True
        '
        'dtpGiorno
        '
        Me.dtpGiorno.Location = New System.Drawing.Point(202, 21)
        Me.dtpGiorno.Name = "dtpGiorno"
        Me.dtpGiorno.Size = New System.Drawing.Size(177, 20)
        Me.dtpGiorno.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(166, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Giorno da aggiungere all'intervallo"
        '
        'cmdGeneraReport
        '
        Me.cmdGeneraReport.Enabled = False
        Me.cmdGeneraReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGeneraReport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdGeneraReport.Location = New System.Drawing.Point(4, 350)
        Me.cmdGeneraReport.Name = "cmdGeneraReport"
        Me.cmdGeneraReport.Size = New System.Drawing.Size(388, 52)
        Me.cmdGeneraReport.TabIndex = 1
        Me.cmdGeneraReport.Text = "Genera Report"
        Me.cmdGeneraReport.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(391, 75)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Selezionare gli interavalli entro cui suddividere i consumi di gasolio." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "I da" & _
            "ti che verranno indicati nei vari intervalli saranno cumulativi."
        '
        'frmReportGasolioParziali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 407)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdGeneraReport)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportGasolioParziali"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report parziale gasolio per CDC"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdIntervalli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdIntervalli As System.Windows.Forms.DataGridView
    Friend WithEvents cmdRimuoviIntervallo As System.Windows.Forms.Button
    Friend WithEvents cmdAggiungiIntervallo As System.Windows.Forms.Button
    Friend WithEvents dtpGiorno As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdGeneraReport As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
End Class
