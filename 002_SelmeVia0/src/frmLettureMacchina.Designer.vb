<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLettureMacchina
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
    'Non modificarla mediante editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtDescrizione = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMacchina = New System.Windows.Forms.Label()
        Me.cmdNuovo = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.cmdInserisci = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdLetture = New System.Windows.Forms.DataGridView()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdLetture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtDescrizione)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblMacchina)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(529, 71)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Lettura"
        '
        'txtDescrizione
        '
        Me.txtDescrizione.Location = New System.Drawing.Point(109, 40)
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.Size = New System.Drawing.Size(411, 20)
        Me.txtDescrizione.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Descrizione lettura:"
        '
        'lblMacchina
        '
        Me.lblMacchina.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMacchina.Location = New System.Drawing.Point(6, 16)
        Me.lblMacchina.Name = "lblMacchina"
        Me.lblMacchina.Size = New System.Drawing.Size(517, 23)
        Me.lblMacchina.TabIndex = 0
        Me.lblMacchina.Text = "DESCRIZIONE MACCHINA"
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Location = New System.Drawing.Point(375, 83)
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Size = New System.Drawing.Size(103, 32)
        Me.cmdNuovo.TabIndex = 23
        Me.cmdNuovo.Text = "Nuovo"
        Me.cmdNuovo.UseVisualStyleBackColor = True
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(266, 83)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(103, 32)
        Me.cmdElimina.TabIndex = 22
        Me.cmdElimina.Text = "Elimina"
        Me.cmdElimina.UseVisualStyleBackColor = True
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(157, 83)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(103, 32)
        Me.cmdModifica.TabIndex = 21
        Me.cmdModifica.Text = "Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'cmdInserisci
        '
        Me.cmdInserisci.Location = New System.Drawing.Point(48, 83)
        Me.cmdInserisci.Name = "cmdInserisci"
        Me.cmdInserisci.Size = New System.Drawing.Size(103, 32)
        Me.cmdInserisci.TabIndex = 20
        Me.cmdInserisci.Text = "Inserisci"
        Me.cmdInserisci.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdLetture)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 123)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(526, 277)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Letture inserite per la macchina"
        '
        'grdLetture
        '
        Me.grdLetture.AllowUserToAddRows = False
        Me.grdLetture.AllowUserToDeleteRows = False
        Me.grdLetture.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdLetture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdLetture.Location = New System.Drawing.Point(3, 16)
        Me.grdLetture.Name = "grdLetture"
        Me.grdLetture.ReadOnly = True
        Me.grdLetture.Size = New System.Drawing.Size(520, 258)
        Me.grdLetture.TabIndex = 0
        '
        'frmLettureMacchina
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 407)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdNuovo)
        Me.Controls.Add(Me.cmdElimina)
        Me.Controls.Add(Me.cmdModifica)
        Me.Controls.Add(Me.cmdInserisci)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLettureMacchina"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Letture Macchina"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdLetture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMacchina As System.Windows.Forms.Label
    Friend WithEvents cmdNuovo As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdInserisci As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdLetture As System.Windows.Forms.DataGridView
End Class
