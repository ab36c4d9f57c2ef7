Imports System.Data.SqlClient

''' <summary>
''' Picks the worker to add to a shift report in frmModDettagliProd: the active workers, each with
''' the hours of his attendance on the report's day (presenza) not yet booked on a report of that
''' day (cdc_operai). "Aggiungi" or a double-click hands the chosen one to
''' frmModDettagliProd.NuovoOperaio and closes with OK.
''' </summary>
Public Class frmAggiungiOperaio

    ''' <summary>Day of the report; set by frmModDettagliProd before the dialog opens.</summary>
    Public Property Giorno As Date

    ''' <summary>Each time the dialog opens: the default instance is only hidden between two uses.</summary>
    Private Sub frmAggiungiOperaio_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        Try
            grdOperai.DataSource = utility.LeggiTabella("select o.matricola, o.cognome, o.nome, " &
                "isnull((select sum(p.ore_tot) from presenza p where p.matricola = o.matricola and p.data >= @dal and p.data < @al), 0) - " &
                "isnull((select sum(c.ore) from cdc_operai c where c.matricola = o.matricola and c.data >= @dal and c.data < @al), 0) as oreRimanenti " &
                "from operaio o where o.attivo = @attivo order by o.cognome, o.nome",
                New SqlParameter("@dal", Giorno.Date), New SqlParameter("@al", Giorno.Date.AddDays(1)), New SqlParameter("@attivo", True))
            grdOperai.Columns("matricola").HeaderText = "Matricola"
            grdOperai.Columns("cognome").HeaderText = "Cognome"
            grdOperai.Columns("nome").HeaderText = "Nome"
            grdOperai.Columns("oreRimanenti").HeaderText = "Ore rimanenti"
            grdOperai.AutoResizeColumns()
        Catch ex As Exception
            MsgBox("Errore caricamento elenco operai. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmAggiungiOperaio", "Errore caricamento elenco operai. " & ex.Message)
        End Try
    End Sub

    Private Sub cmdAggiungi_Click(sender As Object, e As EventArgs) Handles cmdAggiungi.Click, grdOperai.CellDoubleClick
        If grdOperai.CurrentRow Is Nothing Then
            MsgBox("Selezionare l'operaio!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Exit Sub
        End If
        Dim operaio As frmModDettagliProd.datiOperaio
        With grdOperai.CurrentRow
            operaio.matricola = .Cells("matricola").Value
            operaio.cognome = .Cells("cognome").Value
            operaio.nome = .Cells("nome").Value
            operaio.oreRimanenti = .Cells("oreRimanenti").Value
        End With
        frmModDettagliProd.NuovoOperaio = operaio
        DialogResult = DialogResult.OK
    End Sub

End Class
