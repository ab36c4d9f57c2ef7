<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStatiPresenza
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
        Me.chkManutenzione = New System.Windows.Forms.CheckBox()
        Me.chkOperaio = New System.Windows.Forms.CheckBox()
        Me.chkCapoturno = New System.Windows.Forms.CheckBox()
        Me.chkStatistiche = New System.Windows.Forms.CheckBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescrizione = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdStatiPresenza = New System.Windows.Forms.DataGridView()
        Me.cmdRipristina = New System.Windows.Forms.Button()
        Me.cmdNuovo = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.cmdInserisci = New System.Windows.Forms.Button()
        Me.chkSostituzioneCapoturno = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdStatiPresenza, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkSostituzioneCapoturno)
        Me.GroupBox1.Controls.Add(Me.chkManutenzione)
        Me.GroupBox1.Controls.Add(Me.chkOperaio)
        Me.GroupBox1.Controls.Add(Me.chkCapoturno)
        Me.GroupBox1.Controls.Add(Me.chkStatistiche)
        Me.GroupBox1.Controls.Add(Me.txtDescription)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtDescrizione)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(430, 164)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dettagli Stato"
        '
        'chkManutenzione
        '
        Me.chkManutenzione.AutoSize = True
        Me.chkManutenzione.Location = New System.Drawing.Point(12, 140)
        Me.chkManutenzione.Name = "chkManutenzione"
        Me.chkManutenzione.Size = New System.Drawing.Size(93, 17)
        Me.chkManutenzione.TabIndex = 7
        Me.chkManutenzione.Text = "Manutenzione"
        Me.chkManutenzione.UseVisualStyleBackColor = True
        '
        'chkOperaio
        '
        Me.chkOperaio.AutoSize = True
        Me.chkOperaio.Location = New System.Drawing.Point(12, 105)
        Me.chkOperaio.Name = "chkOperaio"
        Me.chkOperaio.Size = New System.Drawing.Size(393, 30)
        Me.chkOperaio.TabIndex = 6
        Me.chkOperaio.Text = "Rendi disponibile ai capiturno per la selezione con il programma di inserimento " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dati produzione (Pr" & _
            "oduction Management DI)"
        Me.chkOperaio.UseVisualStyleBackColor = True
        '
        'chkCapoturno
        '
        Me.chkCapoturno.AutoSize = True
        Me.chkCapoturno.Location = New System.Drawing.Point(203, 82)
        Me.chkCapoturno.Name = "chkCapoturno"
        Me.chkCapoturno.Size = New System.Drawing.Size(75, 17)
        Me.chkCapoturno.TabIndex = 5
        Me.chkCapoturno.Text = "Capoturno"
        Me.chkCapoturno.UseVisualStyleBackColor = True
        '
        'chkStatistiche
        '
        Me.chkStatistiche.AutoSize = True
        Me.chkStatistiche.Location = New System.Drawing.Point(12, 82)
        Me.chkStatistiche.Name = "chkStatistiche"
        Me.chkStatistiche.Size = New System.Drawing.Size(185, 17)
        Me.chkStatistiche.TabIndex = 4
        Me.chkStatistiche.Text = "Considera presente per statistiche"
        Me.chkStatistiche.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(83, 46)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(340, 20)
        Me.txtDescription.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Description"
        '
        'txtDescrizione
        '
        Me.txtDescrizione.Location = New System.Drawing.Point(83, 14)
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.Size = New System.Drawing.Size(340, 20)
        Me.txtDescrizione.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Descrizione"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdStatiPresenza)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 174)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(430, 214)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Stati esistenti"
        '
        'grdStatiPresenza
        '
        Me.grdStatiPresenza.AllowUserToAddRows = False
        Me.grdStatiPresenza.AllowUserToDeleteRows = False
        Me.grdStatiPresenza.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdStatiPresenza.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdStatiPresenza.Location = New System.Drawing.Point(3, 16)
        Me.grdStatiPresenza.Name = "grdStatiPresenza"
        Me.grdStatiPresenza.ReadOnly = True
        Me.grdStatiPresenza.Size = New System.Drawing.Size(424, 195)
        Me.grdStatiPresenza.TabIndex = 0
        '
        'cmdRipristina
        '
        Me.cmdRipristina.Location = New System.Drawing.Point(5, 430)
        Me.cmdRipristina.Name = "cmdRipristina"
        Me.cmdRipristina.Size = New System.Drawing.Size(430, 37)
        Me.cmdRipristina.TabIndex = 16
        Me.cmdRipristina.Text = "Ripristina stati presenza eliminati..."
        Me.cmdRipristina.UseVisualStyleBackColor = True
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Location = New System.Drawing.Point(332, 392)
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Size = New System.Drawing.Size(103, 32)
        Me.cmdNuovo.TabIndex = 15
        Me.cmdNuovo.Text = "Nuovo"
        Me.cmdNuovo.UseVisualStyleBackColor = True
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(223, 392)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(103, 32)
        Me.cmdElimina.TabIndex = 14
        Me.cmdElimina.Text = "Elimina"
        Me.cmdElimina.UseVisualStyleBackColor = True
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(114, 392)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(103, 32)
        Me.cmdModifica.TabIndex = 13
        Me.cmdModifica.Text = "Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'cmdInserisci
        '
        Me.cmdInserisci.Location = New System.Drawing.Point(5, 392)
        Me.cmdInserisci.Name = "cmdInserisci"
        Me.cmdInserisci.Size = New System.Drawing.Size(103, 32)
        Me.cmdInserisci.TabIndex = 12
        Me.cmdInserisci.Text = "Inserisci"
        Me.cmdInserisci.UseVisualStyleBackColor = True
        '
        'chkSostituzioneCapoturno
        '
        Me.chkSostituzioneCapoturno.AutoSize = True
        Me.chkSostituzioneCapoturno.Location = New System.Drawing.Point(284, 82)
        Me.chkSostituzioneCapoturno.Name = "chkSostituzioneCapoturno"
        Me.chkSostituzioneCapoturno.Size = New System.Drawing.Size(134, 17)
        Me.chkSostituzioneCapoturno.TabIndex = 8
        Me.chkSostituzioneCapoturno.Text = "Sostituzione capoturno"
        Me.chkSostituzioneCapoturno.UseVisualStyleBackColor = True
        '
        'frmStatiPresenza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 498)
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
        Me.Name = "frmStatiPresenza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Stati Presenza"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdStatiPresenza, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRipristina As System.Windows.Forms.Button
    Friend WithEvents cmdNuovo As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdInserisci As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkOperaio As System.Windows.Forms.CheckBox
    Friend WithEvents chkCapoturno As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatistiche As System.Windows.Forms.CheckBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents grdStatiPresenza As System.Windows.Forms.DataGridView
    Friend WithEvents chkManutenzione As System.Windows.Forms.CheckBox
    Friend WithEvents chkSostituzioneCapoturno As System.Windows.Forms.CheckBox

End Class
