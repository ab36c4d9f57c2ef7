<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttivitaMacchine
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
        Me.cmdRipristina = New System.Windows.Forms.Button()
        Me.cmdNuovo = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.cmdInserisci = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdAttivita = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtDescrizione = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkAvanzamento = New System.Windows.Forms.CheckBox()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdAttivita, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdRipristina
        '
        Me.cmdRipristina.Location = New System.Drawing.Point(11, 400)
        Me.cmdRipristina.Name = "cmdRipristina"
        Me.cmdRipristina.Size = New System.Drawing.Size(423, 40)
        Me.cmdRipristina.TabIndex = 18
        Me.cmdRipristina.Text = "Ripristina attività macchine eliminate..."
        Me.cmdRipristina.UseVisualStyleBackColor = True
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Location = New System.Drawing.Point(232, 362)
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Size = New System.Drawing.Size(202, 32)
        Me.cmdNuovo.TabIndex = 17
        Me.cmdNuovo.Text = "Nuovo"
        Me.cmdNuovo.UseVisualStyleBackColor = True
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(11, 362)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(203, 32)
        Me.cmdElimina.TabIndex = 16
        Me.cmdElimina.Text = "Elimina"
        Me.cmdElimina.UseVisualStyleBackColor = True
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(232, 324)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(203, 32)
        Me.cmdModifica.TabIndex = 15
        Me.cmdModifica.Text = "Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'cmdInserisci
        '
        Me.cmdInserisci.Location = New System.Drawing.Point(11, 324)
        Me.cmdInserisci.Name = "cmdInserisci"
        Me.cmdInserisci.Size = New System.Drawing.Size(203, 32)
        Me.cmdInserisci.TabIndex = 14
        Me.cmdInserisci.Text = "Inserisci"
        Me.cmdInserisci.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdAttivita)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 93)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(429, 225)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Attività esistenti"
        '
        'grdAttivita
        '
        Me.grdAttivita.AllowUserToAddRows = False
        Me.grdAttivita.AllowUserToDeleteRows = False
        Me.grdAttivita.AllowUserToOrderColumns = True
        Me.grdAttivita.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAttivita.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAttivita.Location = New System.Drawing.Point(3, 16)
        Me.grdAttivita.Name = "grdAttivita"
        Me.grdAttivita.ReadOnly = True
        Me.grdAttivita.Size = New System.Drawing.Size(423, 206)
        Me.grdAttivita.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkAvanzamento)
        Me.GroupBox1.Controls.Add(Me.txtDescrizione)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(429, 83)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dettaglio attività"
        '
        'txtDescrizione
        '
        Me.txtDescrizione.Location = New System.Drawing.Point(99, 23)
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.Size = New System.Drawing.Size(322, 20)
        Me.txtDescrizione.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Descrizione"
        '
        'chkAvanzamento
        '
        Me.chkAvanzamento.AutoSize = True
        Me.chkAvanzamento.Location = New System.Drawing.Point(12, 55)
        Me.chkAvanzamento.Name = "chkAvanzamento"
        Me.chkAvanzamento.Size = New System.Drawing.Size(321, 17)
        Me.chkAvanzamento.TabIndex = 4
        Me.chkAvanzamento.Text = "Quando l'attività è selezionata conteggia avanzamento cantieri"
        Me.chkAvanzamento.UseVisualStyleBackColor = True
        '
        'frmAttivitaMacchine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 448)
        Me.Controls.Add(Me.cmdRipristina)
        Me.Controls.Add(Me.cmdNuovo)
        Me.Controls.Add(Me.cmdElimina)
        Me.Controls.Add(Me.cmdModifica)
        Me.Controls.Add(Me.cmdInserisci)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAttivitaMacchine"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attività macchina"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdAttivita, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdRipristina As System.Windows.Forms.Button
    Friend WithEvents cmdNuovo As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdInserisci As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdAttivita As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkAvanzamento As System.Windows.Forms.CheckBox
End Class
