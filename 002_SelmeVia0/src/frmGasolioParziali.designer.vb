<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGasolioParziali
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
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.grdPeriodi = New System.Windows.Forms.DataGridView
		Me.cmdCreaReport = New System.Windows.Forms.Button
		Me.dateStart = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.dateEnd = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.dtpInizio = New System.Windows.Forms.DateTimePicker
		Me.dtpFine = New System.Windows.Forms.DateTimePicker
		Me.cmdAggiungiPeriodo = New System.Windows.Forms.Button
		Me.cmdRimuoviPeriodo = New System.Windows.Forms.Button
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		CType(Me.grdPeriodi, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'GroupBox1
		'
		Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox1.Controls.Add(Me.cmdRimuoviPeriodo)
		Me.GroupBox1.Controls.Add(Me.cmdAggiungiPeriodo)
		Me.GroupBox1.Controls.Add(Me.dtpFine)
		Me.GroupBox1.Controls.Add(Me.dtpInizio)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Controls.Add(Me.Label1)
		Me.GroupBox1.Location = New System.Drawing.Point(5, 10)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(291, 143)
		Me.GroupBox1.TabIndex = 0
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Aggiunta nuovo periodo"
		'
		'GroupBox2
		'
		Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox2.Controls.Add(Me.grdPeriodi)
		Me.GroupBox2.Location = New System.Drawing.Point(5, 159)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(291, 135)
		Me.GroupBox2.TabIndex = 1
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Periodi scelti"
		'
		'grdPeriodi
		'
		Me.grdPeriodi.AllowUserToAddRows = False
		Me.grdPeriodi.AllowUserToDeleteRows = False
		Me.grdPeriodi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.grdPeriodi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dateStart, Me.dateEnd})
		Me.grdPeriodi.Dock = System.Windows.Forms.DockStyle.Fill
		Me.grdPeriodi.Location = New System.Drawing.Point(3, 16)
		Me.grdPeriodi.Name = "grdPeriodi"
		Me.grdPeriodi.ReadOnly = True
		Me.grdPeriodi.Size = New System.Drawing.Size(285, 116)
		Me.grdPeriodi.TabIndex = 0
		'
		'cmdCreaReport
		'
		Me.cmdCreaReport.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.cmdCreaReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCreaReport.Location = New System.Drawing.Point(96, 301)
		Me.cmdCreaReport.Name = "cmdCreaReport"
		Me.cmdCreaReport.Size = New System.Drawing.Size(109, 30)
		Me.cmdCreaReport.TabIndex = 2
		Me.cmdCreaReport.Text = "Crea Report"
		Me.cmdCreaReport.UseVisualStyleBackColor = True
		'
		'dateStart
		'
		Me.dateStart.HeaderText = "Data Inizio"
		Me.dateStart.Name = "dateStart"
		Me.dateStart.ReadOnly = True
		'
		'dateEnd
		'
		Me.dateEnd.HeaderText = "DataFine"
		Me.dateEnd.Name = "dateEnd"
		Me.dateEnd.ReadOnly = True
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(14, 28)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(56, 13)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Data inizio"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(14, 67)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(50, 13)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Data fine"
		'
		'dtpInizio
		'
		Me.dtpInizio.Location = New System.Drawing.Point(93, 24)
		Me.dtpInizio.Name = "dtpInizio"
		Me.dtpInizio.Size = New System.Drawing.Size(187, 20)
		Me.dtpInizio.TabIndex = 1
		'
		'dtpFine
		'
		Me.dtpFine.Location = New System.Drawing.Point(93, 63)
		Me.dtpFine.Name = "dtpFine"
		Me.dtpFine.Size = New System.Drawing.Size(187, 20)
		Me.dtpFine.TabIndex = 3
		'
		'cmdAggiungiPeriodo
		'
		Me.cmdAggiungiPeriodo.Location = New System.Drawing.Point(28, 97)
		Me.cmdAggiungiPeriodo.Name = "cmdAggiungiPeriodo"
		Me.cmdAggiungiPeriodo.Size = New System.Drawing.Size(112, 35)
		Me.cmdAggiungiPeriodo.TabIndex = 4
		Me.cmdAggiungiPeriodo.Text = "Aggiungi Periodo"
		Me.cmdAggiungiPeriodo.UseVisualStyleBackColor = True
		'
		'cmdRimuoviPeriodo
		'
		Me.cmdRimuoviPeriodo.Location = New System.Drawing.Point(150, 97)
		Me.cmdRimuoviPeriodo.Name = "cmdRimuoviPeriodo"
		Me.cmdRimuoviPeriodo.Size = New System.Drawing.Size(112, 35)
		Me.cmdRimuoviPeriodo.TabIndex = 5
		Me.cmdRimuoviPeriodo.Text = "Rimuovi Periodo"
		Me.cmdRimuoviPeriodo.UseVisualStyleBackColor = True
		'
		'frmGasolioParziali
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(301, 339)
		Me.Controls.Add(Me.cmdCreaReport)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.GroupBox1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmGasolioParziali"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Report gasolio periodico"
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		CType(Me.grdPeriodi, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents grdPeriodi As System.Windows.Forms.DataGridView
	Friend WithEvents dateStart As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents dateEnd As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents cmdCreaReport As System.Windows.Forms.Button
	Friend WithEvents dtpFine As System.Windows.Forms.DateTimePicker
	Friend WithEvents dtpInizio As System.Windows.Forms.DateTimePicker
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents cmdRimuoviPeriodo As System.Windows.Forms.Button
	Friend WithEvents cmdAggiungiPeriodo As System.Windows.Forms.Button
End Class
