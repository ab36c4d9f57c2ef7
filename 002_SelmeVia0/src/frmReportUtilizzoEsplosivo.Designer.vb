<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportUtilizzoEsplosivo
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdCreaReport = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpInizio = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFine = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudMinOreMacchina = New System.Windows.Forms.NumericUpDown()
        Me.chkFiltraCantiere = New System.Windows.Forms.CheckBox()
        Me.chkFiltraEsplosivo = New System.Windows.Forms.CheckBox()
        Me.cmbCantiere = New System.Windows.Forms.ComboBox()
        Me.cmbEsplosivo = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nudMinOreMacchina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmdCreaReport, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(849, 279)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'cmdCreaReport
        '
        Me.cmdCreaReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCreaReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCreaReport.Location = New System.Drawing.Point(3, 226)
        Me.cmdCreaReport.Name = "cmdCreaReport"
        Me.cmdCreaReport.Size = New System.Drawing.Size(843, 50)
        Me.cmdCreaReport.TabIndex = 0
        Me.cmdCreaReport.Text = "Crea report"
        Me.cmdCreaReport.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(843, 217)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parametri generazione report"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.dtpInizio, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.dtpFine, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.nudMinOreMacchina, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.chkFiltraCantiere, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.chkFiltraEsplosivo, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbCantiere, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbEsplosivo, 1, 3)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(837, 198)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data inizio"
        '
        'dtpInizio
        '
        Me.dtpInizio.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.dtpInizio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpInizio.Location = New System.Drawing.Point(212, 13)
        Me.dtpInizio.Name = "dtpInizio"
        Me.dtpInizio.Size = New System.Drawing.Size(200, 22)
        Me.dtpInizio.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(421, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Data fine"
        '
        'dtpFine
        '
        Me.dtpFine.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.dtpFine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFine.Location = New System.Drawing.Point(630, 13)
        Me.dtpFine.Name = "dtpFine"
        Me.dtpFine.Size = New System.Drawing.Size(200, 22)
        Me.dtpFine.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label3, 2)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(401, 32)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Numero minimo di ore utilizzo macchina per abbattimento al fine di interrompere il" & _
    " periodo"
        '
        'nudMinOreMacchina
        '
        Me.nudMinOreMacchina.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.nudMinOreMacchina.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMinOreMacchina.Location = New System.Drawing.Point(421, 62)
        Me.nudMinOreMacchina.Name = "nudMinOreMacchina"
        Me.nudMinOreMacchina.Size = New System.Drawing.Size(120, 22)
        Me.nudMinOreMacchina.TabIndex = 5
        '
        'chkFiltraCantiere
        '
        Me.chkFiltraCantiere.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkFiltraCantiere.AutoSize = True
        Me.chkFiltraCantiere.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFiltraCantiere.Location = New System.Drawing.Point(3, 112)
        Me.chkFiltraCantiere.Name = "chkFiltraCantiere"
        Me.chkFiltraCantiere.Size = New System.Drawing.Size(130, 20)
        Me.chkFiltraCantiere.TabIndex = 6
        Me.chkFiltraCantiere.Text = "Filtra per cantiere"
        Me.chkFiltraCantiere.UseVisualStyleBackColor = True
        '
        'chkFiltraEsplosivo
        '
        Me.chkFiltraEsplosivo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkFiltraEsplosivo.AutoSize = True
        Me.chkFiltraEsplosivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFiltraEsplosivo.Location = New System.Drawing.Point(3, 162)
        Me.chkFiltraEsplosivo.Name = "chkFiltraEsplosivo"
        Me.chkFiltraEsplosivo.Size = New System.Drawing.Size(141, 20)
        Me.chkFiltraEsplosivo.TabIndex = 7
        Me.chkFiltraEsplosivo.Text = "Filtra per esplosivo"
        Me.chkFiltraEsplosivo.UseVisualStyleBackColor = True
        '
        'cmbCantiere
        '
        Me.cmbCantiere.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.SetColumnSpan(Me.cmbCantiere, 2)
        Me.cmbCantiere.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCantiere.FormattingEnabled = True
        Me.cmbCantiere.Location = New System.Drawing.Point(212, 112)
        Me.cmbCantiere.Name = "cmbCantiere"
        Me.cmbCantiere.Size = New System.Drawing.Size(412, 21)
        Me.cmbCantiere.TabIndex = 8
        '
        'cmbEsplosivo
        '
        Me.cmbEsplosivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.SetColumnSpan(Me.cmbEsplosivo, 2)
        Me.cmbEsplosivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEsplosivo.FormattingEnabled = True
        Me.cmbEsplosivo.Location = New System.Drawing.Point(212, 162)
        Me.cmbEsplosivo.Name = "cmbEsplosivo"
        Me.cmbEsplosivo.Size = New System.Drawing.Size(412, 21)
        Me.cmbEsplosivo.TabIndex = 9
        '
        'frmReportUtilizzoEsplosivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(849, 279)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportUtilizzoEsplosivo"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report utilizzo esplosivo"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nudMinOreMacchina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdCreaReport As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpInizio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpFine As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudMinOreMacchina As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkFiltraCantiere As System.Windows.Forms.CheckBox
    Friend WithEvents chkFiltraEsplosivo As System.Windows.Forms.CheckBox
    Friend WithEvents cmbCantiere As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEsplosivo As System.Windows.Forms.ComboBox
End Class
