<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrasportato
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtTraspS = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtStockEN = New System.Windows.Forms.TextBox()
        Me.txtTraspEN = New System.Windows.Forms.TextBox()
        Me.txtProdEN = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtStockES = New System.Windows.Forms.TextBox()
        Me.txtTraspES = New System.Windows.Forms.TextBox()
        Me.txtProdES = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmdNuovo = New System.Windows.Forms.Button()
        Me.txtStockTot = New System.Windows.Forms.TextBox()
        Me.txtTraspTot = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPTot = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.selData = New System.Windows.Forms.DateTimePicker()
        Me.chkFisso = New System.Windows.Forms.CheckBox()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.cmdInserisci = New System.Windows.Forms.Button()
        Me.txtStockS = New System.Windows.Forms.TextBox()
        Me.txtProdS = New System.Windows.Forms.TextBox()
        Me.txtStockN = New System.Windows.Forms.TextBox()
        Me.txtTraspN = New System.Windows.Forms.TextBox()
        Me.txtProdN = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdTrasportato = New System.Windows.Forms.DataGridView()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdTrasportato, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.txtStockEN)
        Me.GroupBox1.Controls.Add(Me.txtTraspEN)
        Me.GroupBox1.Controls.Add(Me.txtProdEN)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtStockES)
        Me.GroupBox1.Controls.Add(Me.txtTraspES)
        Me.GroupBox1.Controls.Add(Me.txtProdES)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.cmdNuovo)
        Me.GroupBox1.Controls.Add(Me.txtStockTot)
        Me.GroupBox1.Controls.Add(Me.txtTraspTot)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtPTot)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.selData)
        Me.GroupBox1.Controls.Add(Me.chkFisso)
        Me.GroupBox1.Controls.Add(Me.cmdElimina)
        Me.GroupBox1.Controls.Add(Me.cmdModifica)
        Me.GroupBox1.Controls.Add(Me.cmdInserisci)
        Me.GroupBox1.Controls.Add(Me.txtStockS)
        Me.GroupBox1.Controls.Add(Me.txtProdS)
        Me.GroupBox1.Controls.Add(Me.txtStockN)
        Me.GroupBox1.Controls.Add(Me.txtTraspN)
        Me.GroupBox1.Controls.Add(Me.txtProdN)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(937, 205)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dati trasportato"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtTraspS)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(213, 75)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 44)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Inserire valore"
        '
        'txtTraspS
        '
        Me.txtTraspS.BackColor = System.Drawing.Color.Yellow
        Me.txtTraspS.Location = New System.Drawing.Point(97, 16)
        Me.txtTraspS.Name = "txtTraspS"
        Me.txtTraspS.Size = New System.Drawing.Size(97, 20)
        Me.txtTraspS.TabIndex = 11
        Me.txtTraspS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Trasportato Sud"
        '
        'txtStockEN
        '
        Me.txtStockEN.Location = New System.Drawing.Point(657, 125)
        Me.txtStockEN.Name = "txtStockEN"
        Me.txtStockEN.Size = New System.Drawing.Size(90, 20)
        Me.txtStockEN.TabIndex = 36
        Me.txtStockEN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTraspEN
        '
        Me.txtTraspEN.Location = New System.Drawing.Point(664, 80)
        Me.txtTraspEN.Name = "txtTraspEN"
        Me.txtTraspEN.Size = New System.Drawing.Size(83, 20)
        Me.txtTraspEN.TabIndex = 35
        Me.txtTraspEN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProdEN
        '
        Me.txtProdEN.Location = New System.Drawing.Point(657, 48)
        Me.txtProdEN.Name = "txtProdEN"
        Me.txtProdEN.ReadOnly = True
        Me.txtProdEN.Size = New System.Drawing.Size(90, 20)
        Me.txtProdEN.TabIndex = 34
        Me.txtProdEN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(581, 128)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(78, 13)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Stock est.Nord"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(581, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(83, 13)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Trasp. est. Nord"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(581, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 13)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Prod. est. Nord"
        '
        'txtStockES
        '
        Me.txtStockES.Location = New System.Drawing.Point(482, 125)
        Me.txtStockES.Name = "txtStockES"
        Me.txtStockES.Size = New System.Drawing.Size(97, 20)
        Me.txtStockES.TabIndex = 30
        Me.txtStockES.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTraspES
        '
        Me.txtTraspES.Location = New System.Drawing.Point(504, 80)
        Me.txtTraspES.Name = "txtTraspES"
        Me.txtTraspES.Size = New System.Drawing.Size(75, 20)
        Me.txtTraspES.TabIndex = 29
        Me.txtTraspES.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProdES
        '
        Me.txtProdES.Location = New System.Drawing.Point(482, 49)
        Me.txtProdES.Name = "txtProdES"
        Me.txtProdES.ReadOnly = True
        Me.txtProdES.Size = New System.Drawing.Size(97, 20)
        Me.txtProdES.TabIndex = 28
        Me.txtProdES.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(402, 128)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Stock est.sud"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(419, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Trasp. est. Sud"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(402, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 13)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Prod. est. Sud"
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Location = New System.Drawing.Point(49, 166)
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Size = New System.Drawing.Size(141, 32)
        Me.cmdNuovo.TabIndex = 24
        Me.cmdNuovo.Text = "Nuovo"
        Me.cmdNuovo.UseVisualStyleBackColor = True
        '
        'txtStockTot
        '
        Me.txtStockTot.Location = New System.Drawing.Point(846, 125)
        Me.txtStockTot.Name = "txtStockTot"
        Me.txtStockTot.ReadOnly = True
        Me.txtStockTot.Size = New System.Drawing.Size(85, 20)
        Me.txtStockTot.TabIndex = 23
        Me.txtStockTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTraspTot
        '
        Me.txtTraspTot.Location = New System.Drawing.Point(846, 78)
        Me.txtTraspTot.Name = "txtTraspTot"
        Me.txtTraspTot.ReadOnly = True
        Me.txtTraspTot.Size = New System.Drawing.Size(85, 20)
        Me.txtTraspTot.TabIndex = 22
        Me.txtTraspTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(747, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Stock Totale"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(746, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Trasportato Totale"
        '
        'txtPTot
        '
        Me.txtPTot.Location = New System.Drawing.Point(846, 47)
        Me.txtPTot.Name = "txtPTot"
        Me.txtPTot.ReadOnly = True
        Me.txtPTot.Size = New System.Drawing.Size(85, 20)
        Me.txtPTot.TabIndex = 19
        Me.txtPTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(747, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Produzione Totale"
        '
        'selData
        '
        Me.selData.Location = New System.Drawing.Point(117, 17)
        Me.selData.Name = "selData"
        Me.selData.Size = New System.Drawing.Size(170, 20)
        Me.selData.TabIndex = 17
        '
        'chkFisso
        '
        Me.chkFisso.AutoSize = True
        Me.chkFisso.Location = New System.Drawing.Point(16, 145)
        Me.chkFisso.Name = "chkFisso"
        Me.chkFisso.Size = New System.Drawing.Size(391, 17)
        Me.chkFisso.TabIndex = 16
        Me.chkFisso.Text = "Stock impostato manualmente. Valore fisso, stimato direttamente nel deposito."
        Me.chkFisso.UseVisualStyleBackColor = True
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(490, 166)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(141, 32)
        Me.cmdElimina.TabIndex = 15
        Me.cmdElimina.Text = "Elimina"
        Me.cmdElimina.UseVisualStyleBackColor = True
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(343, 166)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(141, 32)
        Me.cmdModifica.TabIndex = 14
        Me.cmdModifica.Text = "Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'cmdInserisci
        '
        Me.cmdInserisci.Location = New System.Drawing.Point(196, 166)
        Me.cmdInserisci.Name = "cmdInserisci"
        Me.cmdInserisci.Size = New System.Drawing.Size(141, 32)
        Me.cmdInserisci.TabIndex = 13
        Me.cmdInserisci.Text = "Inserisci"
        Me.cmdInserisci.UseVisualStyleBackColor = True
        '
        'txtStockS
        '
        Me.txtStockS.Location = New System.Drawing.Point(298, 125)
        Me.txtStockS.Name = "txtStockS"
        Me.txtStockS.Size = New System.Drawing.Size(98, 20)
        Me.txtStockS.TabIndex = 12
        Me.txtStockS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProdS
        '
        Me.txtProdS.Location = New System.Drawing.Point(296, 49)
        Me.txtProdS.Name = "txtProdS"
        Me.txtProdS.ReadOnly = True
        Me.txtProdS.Size = New System.Drawing.Size(100, 20)
        Me.txtProdS.TabIndex = 10
        Me.txtProdS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStockN
        '
        Me.txtStockN.Location = New System.Drawing.Point(111, 125)
        Me.txtStockN.Name = "txtStockN"
        Me.txtStockN.Size = New System.Drawing.Size(93, 20)
        Me.txtStockN.TabIndex = 9
        Me.txtStockN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTraspN
        '
        Me.txtTraspN.Location = New System.Drawing.Point(108, 79)
        Me.txtTraspN.Name = "txtTraspN"
        Me.txtTraspN.Size = New System.Drawing.Size(96, 20)
        Me.txtTraspN.TabIndex = 8
        Me.txtTraspN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProdN
        '
        Me.txtProdN.Location = New System.Drawing.Point(107, 48)
        Me.txtProdN.Name = "txtProdN"
        Me.txtProdN.ReadOnly = True
        Me.txtProdN.Size = New System.Drawing.Size(97, 20)
        Me.txtProdN.TabIndex = 7
        Me.txtProdN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(210, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Stock Sud"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Stock Nord"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Trasportato Nord"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(210, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Produzione Sud"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Produzione Nord"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Giorno"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdTrasportato)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 213)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(670, 258)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dati esistenti"
        '
        'grdTrasportato
        '
        Me.grdTrasportato.AllowUserToAddRows = False
        Me.grdTrasportato.AllowUserToDeleteRows = False
        Me.grdTrasportato.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTrasportato.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdTrasportato.Location = New System.Drawing.Point(3, 16)
        Me.grdTrasportato.Name = "grdTrasportato"
        Me.grdTrasportato.ReadOnly = True
        Me.grdTrasportato.Size = New System.Drawing.Size(664, 239)
        Me.grdTrasportato.TabIndex = 0
        '
        'frmTrasportato
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(953, 474)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrasportato"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dati Trasportato"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdTrasportato, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtStockS As System.Windows.Forms.TextBox
    Friend WithEvents txtTraspS As System.Windows.Forms.TextBox
    Friend WithEvents txtProdS As System.Windows.Forms.TextBox
    Friend WithEvents txtStockN As System.Windows.Forms.TextBox
    Friend WithEvents txtTraspN As System.Windows.Forms.TextBox
    Friend WithEvents txtProdN As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdInserisci As System.Windows.Forms.Button
    Friend WithEvents chkFisso As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdTrasportato As System.Windows.Forms.DataGridView
    Friend WithEvents selData As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtStockTot As System.Windows.Forms.TextBox
    Friend WithEvents txtTraspTot As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPTot As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdNuovo As System.Windows.Forms.Button
    Friend WithEvents txtStockES As System.Windows.Forms.TextBox
    Friend WithEvents txtTraspES As System.Windows.Forms.TextBox
    Friend WithEvents txtProdES As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtStockEN As System.Windows.Forms.TextBox
    Friend WithEvents txtTraspEN As System.Windows.Forms.TextBox
    Friend WithEvents txtProdEN As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
End Class
