' A settings dialog that shows and edits the gasolio thresholds and percentages kept by an
' Impostazioni object. On load, AggiornaImpostazioni copies the stored impostazioniGasolio values
' into eleven text boxes. On save, the user confirms first, VerificaDati then checks the boxes,
' and only after both steps are the values read back and passed to SalvaImpostazioniGasolio. The
' one datiImpostazioni instance serves both the read and the write.
Imports PMClasses

Public Class frmImpostazioniGasolio

    ''' <summary>
    ''' Shared by AggiornaImpostazioni (read) and cmbSalva_Click (write), so both work on the same
    ''' settings object.
    ''' </summary>
    Dim datiImpostazioni As New Impostazioni


    Private Sub AggiornaImpostazioni()
        ' The Rampe text boxes hold the Scavo fields, and saving maps them back the same way.
        Dim grandezz As Impostazioni.impostazioniGasolio = datiImpostazioni.getImpostazioniGasolio

        txtMaxRampe1.Text = grandezz.maxScavo1
        txtMaxRipiena1.Text = grandezz.maxRipiena1

        txtMinRampe1.Text = grandezz.minScavo1
        txtMinRampe2.Text = grandezz.minScavo2

        txtMinRipiena1.Text = grandezz.minRipiena1
        txtMinRipiena2.Text = grandezz.minRipiena2

        txtPercProduzione.Text = grandezz.percProduzione

        txtPercRampe1.Text = grandezz.percScavo1
        txtPercRampe2.Text = grandezz.percScavo2

        txtPercRipiena1.Text = grandezz.percRipiena1
        txtPercRipiena2.Text = grandezz.percRipiena2

    End Sub

    Private Sub frmImpostazioniGasolio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AggiornaImpostazioni()
    End Sub

    ''' <summary>
    ''' The groups are checked in the order Produzione, Ripiena, Rampe. The function stops at the
    ''' first empty or non-numeric box, shows one message and moves focus there, so each click
    ''' reports at most one error. Only TextBox controls placed directly in the three group boxes
    ''' are examined.
    ''' </summary>
    Private Function VerificaDati() As Boolean

        Dim s As Control
        Dim tb As TextBox


        For Each s In grpProduzione.Controls

            If TypeOf s Is TextBox Then
                With CType(s, TextBox)

                    If .Text.Length = 0 Then
                        MsgBox("Valore mancante!", MsgBoxStyle.Exclamation)
                        .Focus()
                        Return False
                    ElseIf Not IsNumeric(.Text) Then
                        MsgBox("Valore non valido!", MsgBoxStyle.Exclamation)
                        ' Selecting the bad text lets the user overwrite it by simply typing.
                        .SelectAll()
                        .Focus()
                        Return False

                    End If

                End With

            End If

        Next

        For Each s In grpRipiena.Controls

            If TypeOf s Is TextBox Then
                With CType(s, TextBox)
                    If .Text.Length = 0 Then
                        MsgBox("Valore mancante!", MsgBoxStyle.Exclamation)
                        .Focus()
                        Return False
                    ElseIf Not IsNumeric(.Text) Then
                        MsgBox("Valore non valido!", MsgBoxStyle.Exclamation)
                        .SelectAll()
                        .Focus()
                        Return False

                    End If

                End With

            End If

        Next

        For Each s In grpRampe.Controls

            If TypeOf s Is TextBox Then
                With CType(s, TextBox)
                    If .Text.Length = 0 Then
                        MsgBox("Valore mancante!", MsgBoxStyle.Exclamation)
                        .Focus()
                        Return False
                    ElseIf Not IsNumeric(.Text) Then
                        MsgBox("Valore non valido!", MsgBoxStyle.Exclamation)
                        .SelectAll()
                        .Focus()
                        Return False

                    End If

                End With

            End If

        Next

        Return True

    End Function

    Private Sub cmbSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSalva.Click
        Dim aa As Impostazioni.impostazioniGasolio

        If MsgBox("Modificare le impostazioni per ripartire il gasolio?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.Yes Then

            ' Validation runs only after the user answers Yes. On failure nothing is converted or
            ' saved, and the entered values stay on screen.
            If VerificaDati() Then

                aa.maxRipiena1 = utility.ConvertiAPunto(txtMaxRipiena1.Text)
                aa.maxScavo1 = utility.ConvertiAPunto(txtMaxRampe1.Text)

                aa.minRipiena1 = utility.ConvertiAPunto(txtMinRipiena1.Text)
                aa.minRipiena2 = utility.ConvertiAPunto(txtMinRipiena2.Text)
                aa.minScavo1 = utility.ConvertiAPunto(txtMinRampe1.Text)
                aa.minScavo2 = utility.ConvertiAPunto(txtMinRampe2.Text)

                aa.percProduzione = utility.ConvertiAPunto(txtPercProduzione.Text)

                aa.percRipiena1 = utility.ConvertiAPunto(txtPercRipiena1.Text)
                aa.percRipiena2 = utility.ConvertiAPunto(txtPercRipiena2.Text)
                aa.percScavo1 = utility.ConvertiAPunto(txtPercRampe1.Text)
                aa.percScavo2 = utility.ConvertiAPunto(txtPercRampe2.Text)

                ' If saving throws, the error is shown and logged under this form's name. The
                ' dialog stays open with the user's values, so they can try again.
                Try
                    datiImpostazioni.SalvaImpostazioniGasolio(aa)

                    MsgBox("Impostazioni salvate correttamente.", MsgBoxStyle.Information, "Dati salvati")
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    utility.LogErrore("frmImpostazioniGasolio", ex.Message)
                End Try

            End If
        End If
    End Sub

End Class
