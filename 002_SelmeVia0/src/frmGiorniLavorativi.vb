' Shows one month as a grid of day controls. Each row is one week: column 0 holds the ISO week
' number and columns 1 to 7 hold Monday to Sunday. The month and year start from today, and the
' previous and next buttons step them across year boundaries before AggiornaCalendario rebuilds
' the whole grid. Each day control's StatoCambiato event is wired to SalvaStato, which writes that
' one day to the shared GiorniLavorativi instance at once, while SalvaDati walks every day on the
' grid and writes them all.
Imports PMClasses
Imports PMControls
Public Class frmGiorniLavorativi
    Private meseCorrente As Integer
    Private AnnoCorrente As Integer
    ''' <summary>
    ''' This one instance gives each day its initial state through Lavorativo and takes changes
    ''' through Modifica, so the grid and the stored data meet only here.
    ''' </summary>
    Private datiGiorniLavorativi As New GiorniLavorativi
    Private Sub frmGiorniLavorativi_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        tlpCalendario.Visible = False
    End Sub
    Private Sub frmGiorniLavorativi_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The grid stays hidden while it is first filled, so it only appears once it is complete.
        tlpCalendario.Visible = False

        meseCorrente = Now.Month
        AnnoCorrente = Now.Year
        AggiornaCalendario()
        tlpCalendario.Visible = True
    End Sub
    Private Sub AggiornaCalendario()
        Dim dataLav As Date
        Dim giornoLav As giornoCalendario
        Dim riga As Integer = 0

        ' While False, the next day drawn first adds the week label in column 0, so a row that
        ' starts midweek still gets its label.
        Dim intestazione As Boolean = False
        Try
            tlpCalendario.Visible = False
            ' The controls are enumerated from a copied list because disposing a control removes
            ' it from the collection being walked.
            For Each oldCtrl As Control In tlpCalendario.Controls.Cast(Of Control)().ToList()
                oldCtrl.Dispose()
            Next
            tlpCalendario.Controls.Clear()
            dataLav = New Date(AnnoCorrente, meseCorrente, 1)
            ' Steps one day at a time until the date leaves the month. For example, in a month
            ' starting on a Wednesday the first row fills columns 3 to 7, and the Sunday moves
            ' riga to 1.
            Do While DatePart(DateInterval.Month, dataLav) = meseCorrente
                If intestazione = False Then
                    Dim txt As New Label
                    txt.Text = utility.SettimanaIso(dataLav)
                    txt.TextAlign = ContentAlignment.MiddleCenter
                    txt.ForeColor = Color.DarkRed
                    txt.BackColor = Color.LightBlue
                    txt.Font = lblMese.Font
                    txt.Dock = DockStyle.Fill
                    tlpCalendario.Controls.Add(txt, 0, riga)
                    intestazione = True
                End If
                giornoLav = New giornoCalendario(dataLav, datiGiorniLavorativi.Lavorativo(dataLav))
                AddHandler giornoLav.StatoCambiato, AddressOf SalvaStato
                ' Maps the weekday to a column, with Monday as 1. Only Sunday closes a row: it
                ' advances riga and clears intestazione, so the next Monday starts a new labelled
                ' row.
                Select Case dataLav.DayOfWeek
                    Case DayOfWeek.Monday
                        tlpCalendario.Controls.Add(giornoLav, 1, riga)
                    Case DayOfWeek.Tuesday
                        tlpCalendario.Controls.Add(giornoLav, 2, riga)
                    Case DayOfWeek.Wednesday
                        tlpCalendario.Controls.Add(giornoLav, 3, riga)
                    Case DayOfWeek.Thursday
                        tlpCalendario.Controls.Add(giornoLav, 4, riga)
                    Case DayOfWeek.Friday
                        tlpCalendario.Controls.Add(giornoLav, 5, riga)
                    Case DayOfWeek.Saturday
                        tlpCalendario.Controls.Add(giornoLav, 6, riga)
                    Case DayOfWeek.Sunday
                        tlpCalendario.Controls.Add(giornoLav, 7, riga)
                        intestazione = False
                        riga += 1
                End Select
                giornoLav.Dock = DockStyle.Fill
                dataLav = DateAdd(DateInterval.Day, 1, dataLav)

            Loop
            Select Case meseCorrente
                Case 1
                    lblMese.Text = "Gennaio " & AnnoCorrente
                Case 2
                    lblMese.Text = "Febbraio " & AnnoCorrente
                Case 3
                    lblMese.Text = "Marzo " & AnnoCorrente
                Case 4
                    lblMese.Text = "Aprile " & AnnoCorrente
                Case 5
                    lblMese.Text = "Maggio " & AnnoCorrente
                Case 6
                    lblMese.Text = "Giugno " & AnnoCorrente
                Case 7
                    lblMese.Text = "Luglio " & AnnoCorrente
                Case 8
                    lblMese.Text = "Agosto " & AnnoCorrente
                Case 9
                    lblMese.Text = "Settembre " & AnnoCorrente
                Case 10
                    lblMese.Text = "Ottobre " & AnnoCorrente
                Case 11
                    lblMese.Text = "Novembre " & AnnoCorrente
                Case 12
                    lblMese.Text = "Dicembre " & AnnoCorrente
            End Select
            ' This is reached only when the rebuild succeeds, so after an exception the grid stays
            ' hidden from the start of the method.
            tlpCalendario.Show()
        Catch ex As Exception
            MsgBox("Errore aggiornamento calendario. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmGiorniLavorativi", "Errore aggiornamento calendario. " & ex.Message)
        End Try
    End Sub

    Private Sub cmbPrecedente_Click(sender As System.Object, e As System.EventArgs) Handles cmbPrecedente.Click
        ' Going back from January wraps to December of the previous year, so 1/2024 becomes
        ' 12/2023.
        If meseCorrente > 1 Then
            meseCorrente -= 1
        Else
            meseCorrente = 12
            AnnoCorrente -= 1
        End If
        AggiornaCalendario()
    End Sub

    Private Sub cmdSuccessivo_Click(sender As System.Object, e As System.EventArgs) Handles cmdSuccessivo.Click
        ' Going forward from December wraps to January of the next year, so 12/2024 becomes
        ' 1/2025.
        If meseCorrente = 12 Then
            AnnoCorrente += 1
            meseCorrente = 1
        Else
            meseCorrente += 1
        End If
        AggiornaCalendario()
    End Sub

    Private Sub SalvaDati()
        Try
            For Each ctrl As Control In tlpCalendario.Controls
                ' The type check skips the week-number labels, so only day controls are written.
                If TypeOf (ctrl) Is giornoCalendario Then
                    Dim giorno As giornoCalendario = DirectCast(ctrl, giornoCalendario)
                    datiGiorniLavorativi.Modifica(giorno.giorno, giorno.Lavorativo)
                End If
            Next
        Catch ex As Exception
            MsgBox("Errore salvataggio giorni lavorativi. " & ex.Message)
            utility.LogErrore("frmGiorniLavorativi", "Errore salvataggio giorni lavorativi. " & ex.Message)
        End Try
        ' This sits after the Try block, so it runs whether or not the Catch ran.
        MsgBox("Dati salvati correttamente", vbInformation, "Dati salvati")

    End Sub

    ''' <summary>
    ''' Runs on each StatoCambiato and saves only the day that changed. Errors are shown and logged
    ''' here rather than passed back to the day control.
    ''' </summary>
    Private Sub SalvaStato(sender As giornoCalendario)
        If TypeOf (sender) Is giornoCalendario Then
            Dim giorno As giornoCalendario = sender

            Try
                datiGiorniLavorativi.Modifica(giorno.giorno, giorno.Lavorativo)
            Catch ex As Exception
                MsgBox("Errore salvataggio giorni lavorativi. " & ex.Message)
                utility.LogErrore("frmGiorniLavorativi", "Errore salvataggio giorni lavorativi. " & ex.Message)
            End Try
        End If
    End Sub
End Class
