<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMateriali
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
        Me.chkFluidificante = New System.Windows.Forms.CheckBox()
        Me.chkCemento = New System.Windows.Forms.CheckBox()
        Me.nudValMQRipiena = New System.Windows.Forms.NumericUpDown()
        Me.chkInsAutoRipiena = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudCosto = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCodice = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPeso = New System.Windows.Forms.TextBox()
        Me.chkConversione = New System.Windows.Forms.CheckBox()
        Me.chkInsMensile = New System.Windows.Forms.CheckBox()
        Me.txtUnita = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpUtilizzo = New System.Windows.Forms.GroupBox()
        Me.chkOfficina = New System.Windows.Forms.CheckBox()
        Me.chkManutenzione = New System.Windows.Forms.CheckBox()
        Me.chkRipiena = New System.Windows.Forms.CheckBox()
        Me.chkColtivazione = New System.Windows.Forms.CheckBox()
        Me.chkPreparazione = New System.Windows.Forms.CheckBox()
        Me.txtDescrizione = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lstMateriali = New System.Windows.Forms.ListBox()
        Me.cmdInserisci = New System.Windows.Forms.Button()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdNuovo = New System.Windows.Forms.Button()
        Me.cmdRipristina = New System.Windows.Forms.Button()
        Me.cmdImporta = New System.Windows.Forms.Button()
        Me.cmdAggiornaCod = New System.Windows.Forms.Button()
        Me.cmdEsporta = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudValMQRipiena, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCosto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpUtilizzo.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkFluidificante)
        Me.GroupBox1.Controls.Add(Me.chkCemento)
        Me.GroupBox1.Controls.Add(Me.nudValMQRipiena)
        Me.GroupBox1.Controls.Add(Me.chkInsAutoRipiena)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.nudCosto)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCodice)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtPeso)
        Me.GroupBox1.Controls.Add(Me.chkConversione)
        Me.GroupBox1.Controls.Add(Me.chkInsMensile)
        Me.GroupBox1.Controls.Add(Me.txtUnita)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.grpUtilizzo)
        Me.GroupBox1.Controls.Add(Me.txtDescrizione)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(586, 223)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dati Materiale"
        '
        'chkFluidificante
        '
        Me.chkFluidificante.AutoSize = True
        Me.chkFluidificante.Location = New System.Drawing.Point(283, 198)
        Me.chkFluidificante.Name = "chkFluidificante"
        Me.chkFluidificante.Size = New System.Drawing.Size(256, 17)
        Me.chkFluidificante.TabIndex = 20
        Me.chkFluidificante.Text = "Fluidificante (prende la quantità dal tipo di lavoro)"
        Me.chkFluidificante.UseVisualStyleBackColor = True
        '
        'chkCemento
        '
        Me.chkCemento.AutoSize = True
        Me.chkCemento.Location = New System.Drawing.Point(18, 198)
        Me.chkCemento.Name = "chkCemento"
        Me.chkCemento.Size = New System.Drawing.Size(242, 17)
        Me.chkCemento.TabIndex = 19
        Me.chkCemento.Text = "Cemento (prende la quantità dal tipo di lavoro)"
        Me.chkCemento.UseVisualStyleBackColor = True
        '
        'nudValMQRipiena
        '
        Me.nudValMQRipiena.DecimalPlaces = 2
        Me.nudValMQRipiena.Location = New System.Drawing.Point(404, 174)
        Me.nudValMQRipiena.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudValMQRipiena.Name = "nudValMQRipiena"
        Me.nudValMQRipiena.Size = New System.Drawing.Size(77, 20)
        Me.nudValMQRipiena.TabIndex = 18
        Me.nudValMQRipiena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudValMQRipiena.ThousandsSeparator = True
        '
        'chkInsAutoRipiena
        '
        Me.chkInsAutoRipiena.AutoSize = True
        Me.chkInsAutoRipiena.Location = New System.Drawing.Point(18, 175)
        Me.chkInsAutoRipiena.Name = "chkInsAutoRipiena"
        Me.chkInsAutoRipiena.Size = New System.Drawing.Size(384, 17)
        Me.chkInsAutoRipiena.TabIndex = 17
        Me.chkInsAutoRipiena.Text = "Inserimento automatico con impianto ripiena. Quantità per ogni mq di ripiena:"
        Me.chkInsAutoRipiena.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(553, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "€"
        '
        'nudCosto
        '
        Me.nudCosto.DecimalPlaces = 2
        Me.nudCosto.Location = New System.Drawing.Point(469, 114)
        Me.nudCosto.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudCosto.Name = "nudCosto"
        Me.nudCosto.Size = New System.Drawing.Size(77, 20)
        Me.nudCosto.TabIndex = 15
        Me.nudCosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudCosto.ThousandsSeparator = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(433, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Costo"
        '
        'txtCodice
        '
        Me.txtCodice.Location = New System.Drawing.Point(292, 114)
        Me.txtCodice.Name = "txtCodice"
        Me.txtCodice.Size = New System.Drawing.Size(120, 20)
        Me.txtCodice.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(184, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Codice magazzino"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(254, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Kg"
        '
        'txtPeso
        '
        Me.txtPeso.Enabled = False
        Me.txtPeso.Location = New System.Drawing.Point(197, 146)
        Me.txtPeso.Name = "txtPeso"
        Me.txtPeso.Size = New System.Drawing.Size(51, 20)
        Me.txtPeso.TabIndex = 10
        Me.txtPeso.Text = "0"
        Me.txtPeso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkConversione
        '
        Me.chkConversione.AutoSize = True
        Me.chkConversione.Location = New System.Drawing.Point(18, 149)
        Me.chkConversione.Name = "chkConversione"
        Me.chkConversione.Size = New System.Drawing.Size(175, 17)
        Me.chkConversione.TabIndex = 9
        Me.chkConversione.Text = "Converti in unità. Peso unitario: "
        Me.chkConversione.UseVisualStyleBackColor = True
        '
        'chkInsMensile
        '
        Me.chkInsMensile.AutoSize = True
        Me.chkInsMensile.Location = New System.Drawing.Point(283, 148)
        Me.chkInsMensile.Name = "chkInsMensile"
        Me.chkInsMensile.Size = New System.Drawing.Size(296, 17)
        Me.chkInsMensile.TabIndex = 8
        Me.chkInsMensile.Text = "Inserimento soltanto a fine mese (non visibile ai capiturno)"
        Me.chkInsMensile.UseVisualStyleBackColor = True
        '
        'txtUnita
        '
        Me.txtUnita.Location = New System.Drawing.Point(97, 114)
        Me.txtUnita.Name = "txtUnita"
        Me.txtUnita.Size = New System.Drawing.Size(77, 20)
        Me.txtUnita.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Unità di misura"
        '
        'grpUtilizzo
        '
        Me.grpUtilizzo.Controls.Add(Me.chkOfficina)
        Me.grpUtilizzo.Controls.Add(Me.chkManutenzione)
        Me.grpUtilizzo.Controls.Add(Me.chkRipiena)
        Me.grpUtilizzo.Controls.Add(Me.chkColtivazione)
        Me.grpUtilizzo.Controls.Add(Me.chkPreparazione)
        Me.grpUtilizzo.Location = New System.Drawing.Point(10, 47)
        Me.grpUtilizzo.Name = "grpUtilizzo"
        Me.grpUtilizzo.Size = New System.Drawing.Size(570, 57)
        Me.grpUtilizzo.TabIndex = 2
        Me.grpUtilizzo.TabStop = False
        Me.grpUtilizzo.Text = "Utilizzo"
        '
        'chkOfficina
        '
        Me.chkOfficina.AutoSize = True
        Me.chkOfficina.Location = New System.Drawing.Point(450, 25)
        Me.chkOfficina.Name = "chkOfficina"
        Me.chkOfficina.Size = New System.Drawing.Size(118, 17)
        Me.chkOfficina.TabIndex = 6
        Me.chkOfficina.Text = "Officina Meccanica"
        Me.chkOfficina.UseVisualStyleBackColor = True
        '
        'chkManutenzione
        '
        Me.chkManutenzione.AutoSize = True
        Me.chkManutenzione.Location = New System.Drawing.Point(265, 26)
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
        'txtDescrizione
        '
        Me.txtDescrizione.Location = New System.Drawing.Point(85, 19)
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.Size = New System.Drawing.Size(495, 20)
        Me.txtDescrizione.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Descrizione"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lstMateriali)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 239)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(587, 306)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Materiali Esistenti"
        '
        'lstMateriali
        '
        Me.lstMateriali.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMateriali.FormattingEnabled = True
        Me.lstMateriali.Location = New System.Drawing.Point(3, 16)
        Me.lstMateriali.Name = "lstMateriali"
        Me.lstMateriali.Size = New System.Drawing.Size(581, 287)
        Me.lstMateriali.Sorted = True
        Me.lstMateriali.TabIndex = 1
        '
        'cmdInserisci
        '
        Me.cmdInserisci.Location = New System.Drawing.Point(10, 551)
        Me.cmdInserisci.Name = "cmdInserisci"
        Me.cmdInserisci.Size = New System.Drawing.Size(141, 32)
        Me.cmdInserisci.TabIndex = 2
        Me.cmdInserisci.Text = "Inserisci"
        Me.cmdInserisci.UseVisualStyleBackColor = True
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(157, 551)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(141, 32)
        Me.cmdModifica.TabIndex = 3
        Me.cmdModifica.Text = "Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(304, 551)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(141, 32)
        Me.cmdElimina.TabIndex = 4
        Me.cmdElimina.Text = "Elimina"
        Me.cmdElimina.UseVisualStyleBackColor = True
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Location = New System.Drawing.Point(446, 551)
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Size = New System.Drawing.Size(141, 32)
        Me.cmdNuovo.TabIndex = 5
        Me.cmdNuovo.Text = "Nuovo"
        Me.cmdNuovo.UseVisualStyleBackColor = True
        '
        'cmdRipristina
        '
        Me.cmdRipristina.Location = New System.Drawing.Point(10, 598)
        Me.cmdRipristina.Name = "cmdRipristina"
        Me.cmdRipristina.Size = New System.Drawing.Size(141, 40)
        Me.cmdRipristina.TabIndex = 6
        Me.cmdRipristina.Text = "Ripristina materiali eliminati..."
        Me.cmdRipristina.UseVisualStyleBackColor = True
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(157, 598)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(141, 40)
        Me.cmdImporta.TabIndex = 7
        Me.cmdImporta.Text = "Importa materiali..."
        Me.cmdImporta.UseVisualStyleBackColor = True
        '
        'cmdAggiornaCod
        '
        Me.cmdAggiornaCod.Location = New System.Drawing.Point(304, 598)
        Me.cmdAggiornaCod.Name = "cmdAggiornaCod"
        Me.cmdAggiornaCod.Size = New System.Drawing.Size(141, 40)
        Me.cmdAggiornaCod.TabIndex = 8
        Me.cmdAggiornaCod.Text = "Aggiorna codici e costi..."
        Me.cmdAggiornaCod.UseVisualStyleBackColor = True
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Location = New System.Drawing.Point(447, 598)
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Size = New System.Drawing.Size(141, 40)
        Me.cmdEsporta.TabIndex = 9
        Me.cmdEsporta.Text = "Esporta..."
        Me.cmdEsporta.UseVisualStyleBackColor = True
        '
        'frmMateriali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(608, 650)
        Me.Controls.Add(Me.cmdEsporta)
        Me.Controls.Add(Me.cmdAggiornaCod)
        Me.Controls.Add(Me.cmdImporta)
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
        Me.Name = "frmMateriali"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Materiali di consumo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudValMQRipiena, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCosto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUtilizzo.ResumeLayout(False)
        Me.grpUtilizzo.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpUtilizzo As System.Windows.Forms.GroupBox
    Friend WithEvents chkColtivazione As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreparazione As System.Windows.Forms.CheckBox
    Friend WithEvents txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkManutenzione As System.Windows.Forms.CheckBox
    Friend WithEvents chkRipiena As System.Windows.Forms.CheckBox
    Friend WithEvents cmdInserisci As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdNuovo As System.Windows.Forms.Button
    Friend WithEvents cmdRipristina As System.Windows.Forms.Button
    Friend WithEvents cmdImporta As System.Windows.Forms.Button
    Friend WithEvents lstMateriali As System.Windows.Forms.ListBox
    Friend WithEvents chkOfficina As System.Windows.Forms.CheckBox
    Friend WithEvents chkInsMensile As System.Windows.Forms.CheckBox
    Friend WithEvents txtUnita As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPeso As System.Windows.Forms.TextBox
    Friend WithEvents chkConversione As System.Windows.Forms.CheckBox
    Friend WithEvents txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdAggiornaCod As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudCosto As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudValMQRipiena As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkInsAutoRipiena As System.Windows.Forms.CheckBox
    Friend WithEvents chkFluidificante As System.Windows.Forms.CheckBox
    Friend WithEvents chkCemento As System.Windows.Forms.CheckBox
    Friend WithEvents cmdEsporta As System.Windows.Forms.Button
End Class
