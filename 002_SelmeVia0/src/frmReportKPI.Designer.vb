<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportKPI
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
        Me.cmdCrea = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpInizio = New System.Windows.Forms.DateTimePicker()
        Me.dtpFine = New System.Windows.Forms.DateTimePicker()
        Me.chkCoefficiente = New System.Windows.Forms.CheckBox()
        Me.nudCoefficiente = New System.Windows.Forms.NumericUpDown()
        Me.nudDensita = New System.Windows.Forms.NumericUpDown()
        Me.nudSezione = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nudCoefficiente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDensita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSezione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmdCrea, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(508, 358)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'cmdCrea
        '
        Me.cmdCrea.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.cmdCrea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCrea.Location = New System.Drawing.Point(194, 325)
        Me.cmdCrea.Name = "cmdCrea"
        Me.cmdCrea.Size = New System.Drawing.Size(120, 30)
        Me.cmdCrea.TabIndex = 0
        Me.cmdCrea.Text = "Crea Report"
        Me.cmdCrea.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(502, 316)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parametri e opzioni"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.dtpInizio, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.dtpFine, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.chkCoefficiente, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.nudCoefficiente, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.nudDensita, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.nudSezione, 1, 4)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(496, 295)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(242, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data inizio"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(242, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Data fine"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 198)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(242, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Densità talco"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 257)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(242, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Sezione galleria"
        '
        'dtpInizio
        '
        Me.dtpInizio.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpInizio.Location = New System.Drawing.Point(251, 18)
        Me.dtpInizio.Name = "dtpInizio"
        Me.dtpInizio.Size = New System.Drawing.Size(242, 22)
        Me.dtpInizio.TabIndex = 10
        '
        'dtpFine
        '
        Me.dtpFine.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpFine.Location = New System.Drawing.Point(251, 77)
        Me.dtpFine.Name = "dtpFine"
        Me.dtpFine.Size = New System.Drawing.Size(242, 22)
        Me.dtpFine.TabIndex = 11
        '
        'chkCoefficiente
        '
        Me.chkCoefficiente.AutoSize = True
        Me.chkCoefficiente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkCoefficiente.Location = New System.Drawing.Point(3, 121)
        Me.chkCoefficiente.Name = "chkCoefficiente"
        Me.chkCoefficiente.Size = New System.Drawing.Size(242, 53)
        Me.chkCoefficiente.TabIndex = 12
        Me.chkCoefficiente.Text = "Coefficiente grigio"
        Me.chkCoefficiente.UseVisualStyleBackColor = True
        '
        'nudCoefficiente
        '
        Me.nudCoefficiente.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.nudCoefficiente.Location = New System.Drawing.Point(373, 136)
        Me.nudCoefficiente.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudCoefficiente.Name = "nudCoefficiente"
        Me.nudCoefficiente.Size = New System.Drawing.Size(120, 22)
        Me.nudCoefficiente.TabIndex = 13
        Me.nudCoefficiente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudCoefficiente.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'nudDensita
        '
        Me.nudDensita.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.nudDensita.DecimalPlaces = 2
        Me.nudDensita.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudDensita.Location = New System.Drawing.Point(373, 195)
        Me.nudDensita.Name = "nudDensita"
        Me.nudDensita.Size = New System.Drawing.Size(120, 22)
        Me.nudDensita.TabIndex = 14
        Me.nudDensita.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDensita.Value = New Decimal(New Integer() {27, 0, 0, 65536})
        '
        'nudSezione
        '
        Me.nudSezione.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.nudSezione.DecimalPlaces = 2
        Me.nudSezione.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSezione.Location = New System.Drawing.Point(373, 254)
        Me.nudSezione.Name = "nudSezione"
        Me.nudSezione.Size = New System.Drawing.Size(120, 22)
        Me.nudSezione.TabIndex = 15
        Me.nudSezione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSezione.Value = New Decimal(New Integer() {1556, 0, 0, 131072})
        '
        'frmReportKPI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 358)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportKPI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report KPI Avanzato"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nudCoefficiente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDensita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSezione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdCrea As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpInizio As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFine As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkCoefficiente As System.Windows.Forms.CheckBox
    Friend WithEvents nudCoefficiente As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDensita As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSezione As System.Windows.Forms.NumericUpDown
End Class
