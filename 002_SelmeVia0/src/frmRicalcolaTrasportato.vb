' Recomputes transported stock from a chosen date: the button shows frmElaborazione, passes the
' selected date to a Trasportato instance, reports success or shows and logs the error, then
' closes frmElaborazione, while the info button explains how the recalculation range is chosen.
Imports PMClasses
Public Class frmRicalcolaTrasportato
    ''' <summary>
    ''' A single Trasportato instance lives as long as the form and is reused on every recalculation
    ''' click.
    ''' </summary>
    Private datiTrasportato As New Trasportato


    Private Sub cmdRicalcola_Click(sender As Object, e As EventArgs) Handles cmdRicalcola.Click
        frmElaborazione.Show()

        Try
            ' Only the start date is passed, so the end of the range is determined inside
            ' RicalcolaStock.
            datiTrasportato.RicalcolaStock(selData.Value)
            MsgBox("Ricalcolo trasportato completato.", vbOKOnly + vbInformation, "Operazione completata")
        Catch ex As Exception
            MsgBox("Errore ricalcolo trasportato. " + ex.Message, vbOKOnly + vbCritical, "Errore")
            Call utility.LogErrore("frmRicalcolaTrasportato", "Errore ricalcolo trasportato. " + ex.Message)
        End Try

        ' The Catch handles the exception without rethrowing, so this line runs after both success
        ' and failure and frmElaborazione is closed either way.
        frmElaborazione.Close()
    End Sub

    Private Sub cmdInfo_Click(sender As Object, e As EventArgs) Handles cmdInfo.Click
        Dim msg As String
        msg = "Il giorno indica la data da cui si parte per ricalcolare il trasportato. Il calcolo viene effettuato "
        msg = msg & "a partire dal giorno con stock fisso precedente (per impostare i giorni con stock fisso Menu Inserisci -> Trasportato) "
        msg = msg & "fino al giorno con stock fisso successivo oppure (se non esiste un giorno con stock fisso successivo alla data selezionata) "
        msg = msg & "fino all'ultimo giorno in cui è stato effettuato un'inserimento di produzione o di trasportato. "

        MsgBox(msg, vbOKOnly + vbInformation, "Informazioni ricalcolo stock")
    End Sub
End Class
