<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUtenti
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
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdCambiaPassword = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdAggiornaElenco = New System.Windows.Forms.Button()
        Me.chkCapiturno = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbCapiturno = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdAggiungiUtente = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.txtPassword2 = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUtente = New System.Windows.Forms.TextBox()
        Me.grdUtenti = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.grdUtenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.chkCapiturno, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbCapiturno, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdAggiungiUtente, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdAnnulla, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPassword2, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPassword, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUtente, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.grdUtenti, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.08318!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.08318!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.08318!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.08318!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.08318!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.584087!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(938, 470)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Controls.Add(Me.cmdCambiaPassword, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdElimina, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdAggiornaElenco, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 423)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(556, 44)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'cmdCambiaPassword
        '
        Me.cmdCambiaPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCambiaPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCambiaPassword.Location = New System.Drawing.Point(3, 3)
        Me.cmdCambiaPassword.Name = "cmdCambiaPassword"
        Me.cmdCambiaPassword.Size = New System.Drawing.Size(179, 38)
        Me.cmdCambiaPassword.TabIndex = 4
        Me.cmdCambiaPassword.Text = "Cambia Password"
        Me.cmdCambiaPassword.UseVisualStyleBackColor = True
        '
        'cmdElimina
        '
        Me.cmdElimina.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdElimina.Location = New System.Drawing.Point(188, 3)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(179, 38)
        Me.cmdElimina.TabIndex = 2
        Me.cmdElimina.Text = "Elimina Utente"
        Me.cmdElimina.UseVisualStyleBackColor = True
        '
        'cmdAggiornaElenco
        '
        Me.cmdAggiornaElenco.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdAggiornaElenco.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAggiornaElenco.Location = New System.Drawing.Point(373, 3)
        Me.cmdAggiornaElenco.Name = "cmdAggiornaElenco"
        Me.cmdAggiornaElenco.Size = New System.Drawing.Size(180, 38)
        Me.cmdAggiornaElenco.TabIndex = 3
        Me.cmdAggiornaElenco.Text = "Aggiorna Elenco"
        Me.cmdAggiornaElenco.UseVisualStyleBackColor = True
        '
        'chkCapiturno
        '
        Me.chkCapiturno.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkCapiturno, 2)
        Me.chkCapiturno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkCapiturno.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCapiturno.Location = New System.Drawing.Point(565, 3)
        Me.chkCapiturno.Name = "chkCapiturno"
        Me.chkCapiturno.Size = New System.Drawing.Size(370, 78)
        Me.chkCapiturno.TabIndex = 4
        Me.chkCapiturno.Text = "L'utente è presente tra i capiturno"
        Me.chkCapiturno.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(565, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(181, 84)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nome utente"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(565, 252)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(181, 84)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Password"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCapiturno
        '
        Me.cmbCapiturno.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbCapiturno, 2)
        Me.cmbCapiturno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCapiturno.Enabled = False
        Me.cmbCapiturno.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCapiturno.FormattingEnabled = True
        Me.cmbCapiturno.Location = New System.Drawing.Point(565, 113)
        Me.cmbCapiturno.Name = "cmbCapiturno"
        Me.cmbCapiturno.Size = New System.Drawing.Size(370, 26)
        Me.cmbCapiturno.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(565, 336)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(181, 84)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Ripeti password"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAggiungiUtente
        '
        Me.cmdAggiungiUtente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdAggiungiUtente.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAggiungiUtente.Location = New System.Drawing.Point(565, 423)
        Me.cmdAggiungiUtente.Name = "cmdAggiungiUtente"
        Me.cmdAggiungiUtente.Size = New System.Drawing.Size(181, 44)
        Me.cmdAggiungiUtente.TabIndex = 9
        Me.cmdAggiungiUtente.Text = "Aggiungi"
        Me.cmdAggiungiUtente.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAnnulla.Location = New System.Drawing.Point(752, 423)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(183, 44)
        Me.cmdAnnulla.TabIndex = 10
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'txtPassword2
        '
        Me.txtPassword2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword2.Location = New System.Drawing.Point(752, 366)
        Me.txtPassword2.Name = "txtPassword2"
        Me.txtPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword2.Size = New System.Drawing.Size(183, 24)
        Me.txtPassword2.TabIndex = 8
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(752, 282)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(183, 24)
        Me.txtPassword.TabIndex = 7
        '
        'txtUtente
        '
        Me.txtUtente.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUtente.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUtente.Location = New System.Drawing.Point(752, 198)
        Me.txtUtente.Name = "txtUtente"
        Me.txtUtente.Size = New System.Drawing.Size(183, 24)
        Me.txtUtente.TabIndex = 6
        '
        'grdUtenti
        '
        Me.grdUtenti.AllowUserToAddRows = False
        Me.grdUtenti.AllowUserToDeleteRows = False
        Me.grdUtenti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdUtenti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdUtenti.Location = New System.Drawing.Point(3, 3)
        Me.grdUtenti.Name = "grdUtenti"
        Me.grdUtenti.ReadOnly = True
        Me.TableLayoutPanel1.SetRowSpan(Me.grdUtenti, 5)
        Me.grdUtenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdUtenti.Size = New System.Drawing.Size(556, 414)
        Me.grdUtenti.TabIndex = 11
        '
        'frmUtenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(938, 470)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUtenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione utenti"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.grdUtenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdAggiornaElenco As System.Windows.Forms.Button
    Friend WithEvents chkCapiturno As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbCapiturno As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdAggiungiUtente As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents txtPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUtente As System.Windows.Forms.TextBox
    Friend WithEvents grdUtenti As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCambiaPassword As System.Windows.Forms.Button
End Class
