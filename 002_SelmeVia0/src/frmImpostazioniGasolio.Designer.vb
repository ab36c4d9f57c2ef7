<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpostazioniGasolio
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpProduzione = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPercProduzione = New System.Windows.Forms.TextBox()
        Me.cmbSalva = New System.Windows.Forms.Button()
        Me.grpRipiena = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPercRipiena2 = New System.Windows.Forms.TextBox()
        Me.txtPercRipiena1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMinRipiena2 = New System.Windows.Forms.TextBox()
        Me.txtMaxRipiena1 = New System.Windows.Forms.TextBox()
        Me.txtMinRipiena1 = New System.Windows.Forms.TextBox()
        Me.grpRampe = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPercRampe2 = New System.Windows.Forms.TextBox()
        Me.txtPercRampe1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtMinRampe2 = New System.Windows.Forms.TextBox()
        Me.txtMaxRampe1 = New System.Windows.Forms.TextBox()
        Me.txtMinRampe1 = New System.Windows.Forms.TextBox()
        Me.grpProduzione.SuspendLayout()
        Me.grpRipiena.SuspendLayout()
        Me.grpRampe.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpProduzione
        '
        Me.grpProduzione.Controls.Add(Me.Label2)
        Me.grpProduzione.Controls.Add(Me.Label1)
        Me.grpProduzione.Controls.Add(Me.txtPercProduzione)
        Me.grpProduzione.Location = New System.Drawing.Point(3, 3)
        Me.grpProduzione.Name = "grpProduzione"
        Me.grpProduzione.Size = New System.Drawing.Size(358, 91)
        Me.grpProduzione.TabIndex = 0
        Me.grpProduzione.TabStop = False
        Me.grpProduzione.Text = "Produzione"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(106, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(243, 62)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "del gasolio ripartito" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in modo proporzionale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alla produzione"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(68, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 33)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "%"
        '
        'txtPercProduzione
        '
        Me.txtPercProduzione.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPercProduzione.Location = New System.Drawing.Point(21, 29)
        Me.txtPercProduzione.Name = "txtPercProduzione"
        Me.txtPercProduzione.Size = New System.Drawing.Size(46, 40)
        Me.txtPercProduzione.TabIndex = 0
        Me.txtPercProduzione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbSalva
        '
        Me.cmbSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSalva.Location = New System.Drawing.Point(89, 460)
        Me.cmbSalva.Name = "cmbSalva"
        Me.cmbSalva.Size = New System.Drawing.Size(188, 36)
        Me.cmbSalva.TabIndex = 1
        Me.cmbSalva.Text = "Salva Impostazioni"
        Me.cmbSalva.UseVisualStyleBackColor = True
        '
        'grpRipiena
        '
        Me.grpRipiena.Controls.Add(Me.Label8)
        Me.grpRipiena.Controls.Add(Me.Label9)
        Me.grpRipiena.Controls.Add(Me.txtPercRipiena2)
        Me.grpRipiena.Controls.Add(Me.txtPercRipiena1)
        Me.grpRipiena.Controls.Add(Me.Label7)
        Me.grpRipiena.Controls.Add(Me.Label6)
        Me.grpRipiena.Controls.Add(Me.Label4)
        Me.grpRipiena.Controls.Add(Me.Label3)
        Me.grpRipiena.Controls.Add(Me.txtMinRipiena2)
        Me.grpRipiena.Controls.Add(Me.txtMaxRipiena1)
        Me.grpRipiena.Controls.Add(Me.txtMinRipiena1)
        Me.grpRipiena.Location = New System.Drawing.Point(4, 95)
        Me.grpRipiena.Name = "grpRipiena"
        Me.grpRipiena.Size = New System.Drawing.Size(356, 177)
        Me.grpRipiena.TabIndex = 2
        Me.grpRipiena.TabStop = False
        Me.grpRipiena.Text = "Ripiena"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(312, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 25)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "%"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(312, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 25)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "%"
        '
        'txtPercRipiena2
        '
        Me.txtPercRipiena2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPercRipiena2.Location = New System.Drawing.Point(259, 88)
        Me.txtPercRipiena2.Name = "txtPercRipiena2"
        Me.txtPercRipiena2.Size = New System.Drawing.Size(53, 31)
        Me.txtPercRipiena2.TabIndex = 5
        Me.txtPercRipiena2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPercRipiena1
        '
        Me.txtPercRipiena1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPercRipiena1.Location = New System.Drawing.Point(259, 27)
        Me.txtPercRipiena1.Name = "txtPercRipiena1"
        Me.txtPercRipiena1.Size = New System.Drawing.Size(53, 31)
        Me.txtPercRipiena1.TabIndex = 3
        Me.txtPercRipiena1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(340, 47)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Del gasolio ripartito in modo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "proporzionale ai metri cubi di ripiena"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(17, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 25)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "da"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(108, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 25)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "a"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 25)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "da"
        '
        'txtMinRipiena2
        '
        Me.txtMinRipiena2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinRipiena2.Location = New System.Drawing.Point(55, 88)
        Me.txtMinRipiena2.Name = "txtMinRipiena2"
        Me.txtMinRipiena2.Size = New System.Drawing.Size(53, 31)
        Me.txtMinRipiena2.TabIndex = 4
        Me.txtMinRipiena2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaxRipiena1
        '
        Me.txtMaxRipiena1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxRipiena1.Location = New System.Drawing.Point(136, 27)
        Me.txtMaxRipiena1.Name = "txtMaxRipiena1"
        Me.txtMaxRipiena1.Size = New System.Drawing.Size(53, 31)
        Me.txtMaxRipiena1.TabIndex = 2
        Me.txtMaxRipiena1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMinRipiena1
        '
        Me.txtMinRipiena1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinRipiena1.Location = New System.Drawing.Point(55, 27)
        Me.txtMinRipiena1.Name = "txtMinRipiena1"
        Me.txtMinRipiena1.Size = New System.Drawing.Size(53, 31)
        Me.txtMinRipiena1.TabIndex = 1
        Me.txtMinRipiena1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpRampe
        '
        Me.grpRampe.Controls.Add(Me.Label10)
        Me.grpRampe.Controls.Add(Me.Label11)
        Me.grpRampe.Controls.Add(Me.txtPercRampe2)
        Me.grpRampe.Controls.Add(Me.txtPercRampe1)
        Me.grpRampe.Controls.Add(Me.Label12)
        Me.grpRampe.Controls.Add(Me.Label14)
        Me.grpRampe.Controls.Add(Me.Label15)
        Me.grpRampe.Controls.Add(Me.Label16)
        Me.grpRampe.Controls.Add(Me.txtMinRampe2)
        Me.grpRampe.Controls.Add(Me.txtMaxRampe1)
        Me.grpRampe.Controls.Add(Me.txtMinRampe1)
        Me.grpRampe.Location = New System.Drawing.Point(3, 278)
        Me.grpRampe.Name = "grpRampe"
        Me.grpRampe.Size = New System.Drawing.Size(356, 176)
        Me.grpRampe.TabIndex = 3
        Me.grpRampe.TabStop = False
        Me.grpRampe.Text = "Scavo Rampe"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(314, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 25)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "%"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(314, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 25)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "%"
        '
        'txtPercRampe2
        '
        Me.txtPercRampe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPercRampe2.Location = New System.Drawing.Point(261, 89)
        Me.txtPercRampe2.Name = "txtPercRampe2"
        Me.txtPercRampe2.Size = New System.Drawing.Size(53, 31)
        Me.txtPercRampe2.TabIndex = 10
        Me.txtPercRampe2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPercRampe1
        '
        Me.txtPercRampe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPercRampe1.Location = New System.Drawing.Point(261, 28)
        Me.txtPercRampe1.Name = "txtPercRampe1"
        Me.txtPercRampe1.Size = New System.Drawing.Size(53, 31)
        Me.txtPercRampe1.TabIndex = 8
        Me.txtPercRampe1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 127)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(340, 47)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Del gasolio ripartito in modo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "proporzionale alle tonnellate di scavo rampe"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(19, 92)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 25)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "da"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(110, 31)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 25)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "a"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(19, 31)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 25)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "da"
        '
        'txtMinRampe2
        '
        Me.txtMinRampe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinRampe2.Location = New System.Drawing.Point(57, 89)
        Me.txtMinRampe2.Name = "txtMinRampe2"
        Me.txtMinRampe2.Size = New System.Drawing.Size(53, 31)
        Me.txtMinRampe2.TabIndex = 9
        Me.txtMinRampe2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaxRampe1
        '
        Me.txtMaxRampe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxRampe1.Location = New System.Drawing.Point(138, 28)
        Me.txtMaxRampe1.Name = "txtMaxRampe1"
        Me.txtMaxRampe1.Size = New System.Drawing.Size(53, 31)
        Me.txtMaxRampe1.TabIndex = 7
        Me.txtMaxRampe1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMinRampe1
        '
        Me.txtMinRampe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinRampe1.Location = New System.Drawing.Point(57, 28)
        Me.txtMinRampe1.Name = "txtMinRampe1"
        Me.txtMinRampe1.Size = New System.Drawing.Size(53, 31)
        Me.txtMinRampe1.TabIndex = 6
        Me.txtMinRampe1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmImpostazioniGasolio
        '
        Me.AcceptButton = Me.cmbSalva
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 503)
        Me.Controls.Add(Me.grpRampe)
        Me.Controls.Add(Me.grpRipiena)
        Me.Controls.Add(Me.cmbSalva)
        Me.Controls.Add(Me.grpProduzione)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImpostazioniGasolio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impostazioni Gasolio"
        Me.grpProduzione.ResumeLayout(False)
        Me.grpProduzione.PerformLayout()
        Me.grpRipiena.ResumeLayout(False)
        Me.grpRipiena.PerformLayout()
        Me.grpRampe.ResumeLayout(False)
        Me.grpRampe.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpProduzione As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSalva As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPercProduzione As System.Windows.Forms.TextBox
    Friend WithEvents grpRipiena As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMinRipiena2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxRipiena1 As System.Windows.Forms.TextBox
    Friend WithEvents txtMinRipiena1 As System.Windows.Forms.TextBox
    Friend WithEvents grpRampe As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPercRipiena2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPercRipiena1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPercRampe2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPercRampe1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtMinRampe2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxRampe1 As System.Windows.Forms.TextBox
    Friend WithEvents txtMinRampe1 As System.Windows.Forms.TextBox
End Class
