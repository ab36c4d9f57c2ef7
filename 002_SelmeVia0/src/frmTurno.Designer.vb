<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTurno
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
        Me.chkRettificaDati = New System.Windows.Forms.CheckBox()
        Me.chkVisibileCapiturno = New System.Windows.Forms.CheckBox()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdTurni = New System.Windows.Forms.DataGridView()
        Me.cmdRipristina = New System.Windows.Forms.Button()
        Me.cmdNuovo = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.cmdInserisci = New System.Windows.Forms.Button()
        Me.chkVisibileCapiturnoIndennita = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdTurni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkVisibileCapiturnoIndennita)
        Me.GroupBox1.Controls.Add(Me.chkRettificaDati)
        Me.GroupBox1.Controls.Add(Me.chkVisibileCapiturno)
        Me.GroupBox1.Controls.Add(Me.txtNome)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(519, 106)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dettagli Turno"
        '
        'chkRettificaDati
        '
        Me.chkRettificaDati.AutoSize = True
        Me.chkRettificaDati.Location = New System.Drawing.Point(193, 52)
        Me.chkRettificaDati.Name = "chkRettificaDati"
        Me.chkRettificaDati.Size = New System.Drawing.Size(85, 17)
        Me.chkRettificaDati.TabIndex = 4
        Me.chkRettificaDati.Text = "Rettifica dati"
        Me.chkRettificaDati.UseVisualStyleBackColor = True
        '
        'chkVisibileCapiturno
        '
        Me.chkVisibileCapiturno.AutoSize = True
        Me.chkVisibileCapiturno.Location = New System.Drawing.Point(9, 52)
        Me.chkVisibileCapiturno.Name = "chkVisibileCapiturno"
        Me.chkVisibileCapiturno.Size = New System.Drawing.Size(178, 17)
        Me.chkVisibileCapiturno.TabIndex = 3
        Me.chkVisibileCapiturno.Text = "Visibile capiturno per produzione"
        Me.chkVisibileCapiturno.UseVisualStyleBackColor = True
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(74, 22)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(439, 20)
        Me.txtNome.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nome turno"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdTurni)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 111)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(519, 230)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Turni Esistenti"
        '
        'grdTurni
        '
        Me.grdTurni.AllowUserToAddRows = False
        Me.grdTurni.AllowUserToDeleteRows = False
        Me.grdTurni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTurni.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdTurni.Location = New System.Drawing.Point(3, 16)
        Me.grdTurni.Name = "grdTurni"
        Me.grdTurni.ReadOnly = True
        Me.grdTurni.Size = New System.Drawing.Size(513, 211)
        Me.grdTurni.TabIndex = 0
        '
        'cmdRipristina
        '
        Me.cmdRipristina.Location = New System.Drawing.Point(6, 387)
        Me.cmdRipristina.Name = "cmdRipristina"
        Me.cmdRipristina.Size = New System.Drawing.Size(519, 37)
        Me.cmdRipristina.TabIndex = 11
        Me.cmdRipristina.Text = "Ripristina turni eliminati..."
        Me.cmdRipristina.UseVisualStyleBackColor = True
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Location = New System.Drawing.Point(402, 349)
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Size = New System.Drawing.Size(122, 32)
        Me.cmdNuovo.TabIndex = 10
        Me.cmdNuovo.Text = "Nuovo"
        Me.cmdNuovo.UseVisualStyleBackColor = True
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(270, 349)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(122, 32)
        Me.cmdElimina.TabIndex = 9
        Me.cmdElimina.Text = "Elimina"
        Me.cmdElimina.UseVisualStyleBackColor = True
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(138, 349)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(122, 32)
        Me.cmdModifica.TabIndex = 8
        Me.cmdModifica.Text = "Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'cmdInserisci
        '
        Me.cmdInserisci.Location = New System.Drawing.Point(6, 349)
        Me.cmdInserisci.Name = "cmdInserisci"
        Me.cmdInserisci.Size = New System.Drawing.Size(122, 32)
        Me.cmdInserisci.TabIndex = 7
        Me.cmdInserisci.Text = "Inserisci"
        Me.cmdInserisci.UseVisualStyleBackColor = True
        '
        'chkVisibileCapiturnoIndennita
        '
        Me.chkVisibileCapiturnoIndennita.AutoSize = True
        Me.chkVisibileCapiturnoIndennita.Location = New System.Drawing.Point(9, 75)
        Me.chkVisibileCapiturnoIndennita.Name = "chkVisibileCapiturnoIndennita"
        Me.chkVisibileCapiturnoIndennita.Size = New System.Drawing.Size(301, 17)
        Me.chkVisibileCapiturnoIndennita.TabIndex = 5
        Me.chkVisibileCapiturnoIndennita.Text = "Visibile capiturno per caricamento dati assenze e indennità"
        Me.chkVisibileCapiturnoIndennita.UseVisualStyleBackColor = True
        '
        'frmTurno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(537, 429)
        Me.Controls.Add(Me.cmdRipristina)
        Me.Controls.Add(Me.cmdNuovo)
        Me.Controls.Add(Me.cmdElimina)
        Me.Controls.Add(Me.cmdModifica)
        Me.Controls.Add(Me.cmdInserisci)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTurno"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione turni"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdTurni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRipristina As System.Windows.Forms.Button
    Friend WithEvents cmdNuovo As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdInserisci As System.Windows.Forms.Button
    Friend WithEvents grdTurni As System.Windows.Forms.DataGridView
    Friend WithEvents chkVisibileCapiturno As System.Windows.Forms.CheckBox
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkRettificaDati As System.Windows.Forms.CheckBox
    Friend WithEvents chkVisibileCapiturnoIndennita As System.Windows.Forms.CheckBox
End Class
