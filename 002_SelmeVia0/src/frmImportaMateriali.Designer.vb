<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportaMateriali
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grpUtilizzo = New System.Windows.Forms.GroupBox()
        Me.chkOfficina = New System.Windows.Forms.CheckBox()
        Me.chkManutenzione = New System.Windows.Forms.CheckBox()
        Me.chkRipiena = New System.Windows.Forms.CheckBox()
        Me.chkColtivazione = New System.Windows.Forms.CheckBox()
        Me.chkPreparazione = New System.Windows.Forms.CheckBox()
        Me.txtColCodice = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdCarica = New System.Windows.Forms.Button()
        Me.txtColUnita = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtColSelezione = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtColDescrizione = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdSfoglia = New System.Windows.Forms.Button()
        Me.txtPercorso = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblWait = New System.Windows.Forms.Label()
        Me.caricaFile = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdImporta = New System.Windows.Forms.Button()
        Me.lstMateriali = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox1.SuspendLayout()
        Me.grpUtilizzo.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grpUtilizzo)
        Me.GroupBox1.Controls.Add(Me.txtColCodice)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmdCarica)
        Me.GroupBox1.Controls.Add(Me.txtColUnita)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtColSelezione)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtColDescrizione)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmdSfoglia)
        Me.GroupBox1.Controls.Add(Me.txtPercorso)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblWait)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(426, 349)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Impostazioni importazione dati"
        '
        'grpUtilizzo
        '
        Me.grpUtilizzo.Controls.Add(Me.chkOfficina)
        Me.grpUtilizzo.Controls.Add(Me.chkManutenzione)
        Me.grpUtilizzo.Controls.Add(Me.chkRipiena)
        Me.grpUtilizzo.Controls.Add(Me.chkColtivazione)
        Me.grpUtilizzo.Controls.Add(Me.chkPreparazione)
        Me.grpUtilizzo.Location = New System.Drawing.Point(47, 190)
        Me.grpUtilizzo.Name = "grpUtilizzo"
        Me.grpUtilizzo.Size = New System.Drawing.Size(321, 93)
        Me.grpUtilizzo.TabIndex = 13
        Me.grpUtilizzo.TabStop = False
        Me.grpUtilizzo.Text = "Utilizzo"
        '
        'chkOfficina
        '
        Me.chkOfficina.AutoSize = True
        Me.chkOfficina.Location = New System.Drawing.Point(197, 58)
        Me.chkOfficina.Name = "chkOfficina"
        Me.chkOfficina.Size = New System.Drawing.Size(118, 17)
        Me.chkOfficina.TabIndex = 6
        Me.chkOfficina.Text = "Officina Meccanica"
        Me.chkOfficina.UseVisualStyleBackColor = True
        '
        'chkManutenzione
        '
        Me.chkManutenzione.AutoSize = True
        Me.chkManutenzione.Location = New System.Drawing.Point(14, 58)
        Me.chkManutenzione.Name = "chkManutenzione"
        Me.chkManutenzione.Size = New System.Drawing.Size(173, 17)
        Me.chkManutenzione.TabIndex = 5
        Me.chkManutenzione.Text = "Manutenzione / Pulizia Vasche"
        Me.chkManutenzione.UseVisualStyleBackColor = True
        '
        'chkRipiena
        '
        Me.chkRipiena.AutoSize = True
        Me.chkRipiena.Location = New System.Drawing.Point(197, 26)
        Me.chkRipiena.Name = "chkRipiena"
        Me.chkRipiena.Size = New System.Drawing.Size(62, 17)
        Me.chkRipiena.TabIndex = 4
        Me.chkRipiena.Text = "Ripiena"
        Me.chkRipiena.UseVisualStyleBackColor = True
        '
        'chkColtivazione
        '
        Me.chkColtivazione.AutoSize = True
        Me.chkColtivazione.Location = New System.Drawing.Point(108, 26)
        Me.chkColtivazione.Name = "chkColtivazione"
        Me.chkColtivazione.Size = New System.Drawing.Size(83, 17)
        Me.chkColtivazione.TabIndex = 3
        Me.chkColtivazione.Text = "Coltivazione"
        Me.chkColtivazione.UseVisualStyleBackColor = True
        '
        'chkPreparazione
        '
        Me.chkPreparazione.AutoSize = True
        Me.chkPreparazione.Location = New System.Drawing.Point(14, 26)
        Me.chkPreparazione.Name = "chkPreparazione"
        Me.chkPreparazione.Size = New System.Drawing.Size(88, 17)
        Me.chkPreparazione.TabIndex = 2
        Me.chkPreparazione.Text = "Preparazione"
        Me.chkPreparazione.UseVisualStyleBackColor = True
        '
        'txtColCodice
        '
        Me.txtColCodice.Location = New System.Drawing.Point(352, 162)
        Me.txtColCodice.Name = "txtColCodice"
        Me.txtColCodice.Size = New System.Drawing.Size(65, 20)
        Me.txtColCodice.TabIndex = 12
        Me.txtColCodice.Text = "2"
        Me.txtColCodice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 165)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(295, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Indice colonna codice magazzino materiale (numero colonna)"
        '
        'cmdCarica
        '
        Me.cmdCarica.Location = New System.Drawing.Point(13, 292)
        Me.cmdCarica.Name = "cmdCarica"
        Me.cmdCarica.Size = New System.Drawing.Size(400, 49)
        Me.cmdCarica.TabIndex = 9
        Me.cmdCarica.Text = "Avvia caricamento materiali"
        Me.cmdCarica.UseVisualStyleBackColor = True
        '
        'txtColUnita
        '
        Me.txtColUnita.Location = New System.Drawing.Point(352, 128)
        Me.txtColUnita.Name = "txtColUnita"
        Me.txtColUnita.Size = New System.Drawing.Size(65, 20)
        Me.txtColUnita.TabIndex = 8
        Me.txtColUnita.Text = "8"
        Me.txtColUnita.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(277, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Indice colonna unità di misura materiale (numero colonna)"
        '
        'txtColSelezione
        '
        Me.txtColSelezione.Location = New System.Drawing.Point(352, 90)
        Me.txtColSelezione.Name = "txtColSelezione"
        Me.txtColSelezione.Size = New System.Drawing.Size(65, 20)
        Me.txtColSelezione.TabIndex = 6
        Me.txtColSelezione.Text = "7"
        Me.txtColSelezione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(286, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Colonna ""Type of data"" in cui verificare riga da considerare"
        '
        'txtColDescrizione
        '
        Me.txtColDescrizione.Location = New System.Drawing.Point(352, 54)
        Me.txtColDescrizione.Name = "txtColDescrizione"
        Me.txtColDescrizione.Size = New System.Drawing.Size(65, 20)
        Me.txtColDescrizione.TabIndex = 4
        Me.txtColDescrizione.Text = "3"
        Me.txtColDescrizione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(263, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Indice colonna descrizione materiale (numero colonna)"
        '
        'cmdSfoglia
        '
        Me.cmdSfoglia.Location = New System.Drawing.Point(370, 19)
        Me.cmdSfoglia.Name = "cmdSfoglia"
        Me.cmdSfoglia.Size = New System.Drawing.Size(47, 22)
        Me.cmdSfoglia.TabIndex = 2
        Me.cmdSfoglia.Text = "Sfoglia"
        Me.cmdSfoglia.UseVisualStyleBackColor = True
        '
        'txtPercorso
        '
        Me.txtPercorso.Location = New System.Drawing.Point(130, 20)
        Me.txtPercorso.Name = "txtPercorso"
        Me.txtPercorso.Size = New System.Drawing.Size(234, 20)
        Me.txtPercorso.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Percorso file materiali"
        '
        'lblWait
        '
        Me.lblWait.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWait.ForeColor = System.Drawing.Color.DarkRed
        Me.lblWait.Location = New System.Drawing.Point(15, 295)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(402, 42)
        Me.lblWait.TabIndex = 10
        Me.lblWait.Text = "Attendere, caricamento dati in corso..."
        Me.lblWait.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblWait.Visible = False
        '
        'caricaFile
        '
        Me.caricaFile.FileName = "OpenFileDialog1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdImporta)
        Me.GroupBox2.Controls.Add(Me.lstMateriali)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 362)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(424, 296)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dati Individuati"
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(9, 242)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(404, 43)
        Me.cmdImporta.TabIndex = 1
        Me.cmdImporta.Text = "Conferma Importazione materiali selezionati"
        Me.cmdImporta.UseVisualStyleBackColor = True
        '
        'lstMateriali
        '
        Me.lstMateriali.CheckOnClick = True
        Me.lstMateriali.Enabled = False
        Me.lstMateriali.FormattingEnabled = True
        Me.lstMateriali.Location = New System.Drawing.Point(9, 21)
        Me.lstMateriali.Name = "lstMateriali"
        Me.lstMateriali.Size = New System.Drawing.Size(405, 214)
        Me.lstMateriali.Sorted = True
        Me.lstMateriali.TabIndex = 0
        '
        'frmImportaMateriali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 360)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportaMateriali"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmImportaMateriali"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpUtilizzo.ResumeLayout(False)
        Me.grpUtilizzo.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSfoglia As System.Windows.Forms.Button
    Friend WithEvents txtPercorso As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents caricaFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdCarica As System.Windows.Forms.Button
    Friend WithEvents txtColUnita As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtColSelezione As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtColDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdImporta As System.Windows.Forms.Button
    Friend WithEvents lstMateriali As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblWait As System.Windows.Forms.Label
    Friend WithEvents txtColCodice As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grpUtilizzo As System.Windows.Forms.GroupBox
    Friend WithEvents chkOfficina As System.Windows.Forms.CheckBox
    Friend WithEvents chkManutenzione As System.Windows.Forms.CheckBox
    Friend WithEvents chkRipiena As System.Windows.Forms.CheckBox
    Friend WithEvents chkColtivazione As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreparazione As System.Windows.Forms.CheckBox
End Class
