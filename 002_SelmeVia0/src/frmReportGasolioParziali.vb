' Builds an Excel report of liters consumed over consecutive date intervals that the user picks on
' this form. Dates are collected in ascending order through the picker and listed in a grid, and
' each pair of neighbouring dates defines one interval that is queried through
' ConsumiGasolio.GasolioPerCdc. GeneraReport pivots the per-interval Hashtables into one record
' per returned key, each holding per-subledger lists with one liter slot per interval. It then
' fills a copy of a template workbook with running totals, and ReportCompletato lets the user copy
' that temporary workbook to a chosen path.
Imports PMClasses
Public Class frmReportGasolioParziali
    Private datiConsumiGasolio As New PMClasses.ConsumiGasolio

    Private excel As Excel.Application
    Private wBook As Excel.Workbook
    Private wSheet As Excel.Worksheet
    Private selection As Excel.Range

    ''' <summary>
    ''' Kept ascending and without time of day, because each added date raises the picker's MinDate
    ''' past it. Index 0 only opens the first interval; every later date closes one interval.
    ''' </summary>
    Private elencoDate As IList(Of Date) = New List(Of Date)

    ''' <summary>
    ''' One entry per interval in interval order, so an entry's index equals the slot index used in
    ''' each subledger's elencoConsumi.
    ''' </summary>
    Private dettagliConsumi As New List(Of recordConsumo)
    Private Structure recordConsumo
        Dim data As Date
        Dim datiConsumo As Hashtable
    End Structure

    Private Structure recordConsumoCdc
        Dim cdc As String
        Dim lavoro As String
        Dim dettagliGasolioCdc As Hashtable

    End Structure

    Private Structure recordConsumoData
        Dim data As Date
        Dim litri As Double
    End Structure

    Private Structure recordConsumoSubledger
        Dim subledger As String
        ''' <summary>
        ''' Always holds elencoDate.Count - 1 entries, one per interval, left at zero where an
        ''' interval returned nothing for that subledger.
        ''' </summary>
        Dim elencoConsumi As List(Of recordConsumoData)
    End Structure

    Public Sub GeneraReport()
        Dim dati As New Hashtable

        'Generazione rowset contenente i consumi divisi per giorno
        Dim giornoRec As recordConsumo
        Dim cdcRec As recordConsumoCdc
        Dim subledgerRec As recordConsumoSubledger
        Dim giornoDatiRec As recordConsumoData

        Dim rigaTesto As Integer, colonnaTesto As Integer
        Dim dataIniziale As Date, dataFinale As Date
        Dim giorno As PMClasses.ConsumiGasolio.gasolioCdc
        Dim giornoDetaglioCdc As PMClasses.ConsumiGasolio.dettaglioGasolioCdc

        Try
            dettagliConsumi.Clear()

            ' Example with dates 1, 5 and 10 March: two intervals are queried, 2–5 March and 6–10
            ' March. The first date itself falls in no range.
            For giorniIntervallo = 1 To elencoDate.Count - 1
                giornoRec = New recordConsumo
                giornoRec.data = elencoDate.Item(giorniIntervallo)
                dataIniziale = elencoDate.Item(giorniIntervallo - 1)
                dataFinale = elencoDate.Item(giorniIntervallo)

                ' The loop starts at 1, so the start always moves one day past the previous
                ' boundary and consecutive intervals never share a day.
                If giorniIntervallo > 0 Then dataIniziale = DateAdd(DateInterval.Day, 1, dataIniziale)

                giornoRec.datiConsumo = datiConsumiGasolio.GasolioPerCdc(dataIniziale, dataFinale)

                dettagliConsumi.Add(giornoRec)
            Next

            ' Pivots the data from interval → key → subledger into key → subledger → per-interval
            ' liters, merging keys that appear in several intervals.
            For giorni = 0 To dettagliConsumi.Count - 1
                For item = 0 To dettagliConsumi.Item(giorni).datiConsumo.Keys.Count - 1
                    giorno = dettagliConsumi.Item(giorni).datiConsumo.Item(dettagliConsumi.Item(giorni).datiConsumo.Keys(item))

                    If Not dati.ContainsKey(dettagliConsumi.Item(giorni).datiConsumo.Keys(item)) Then
                        cdcRec = New recordConsumoCdc
                        cdcRec.cdc = giorno.cdc
                        cdcRec.lavoro = giorno.lavoro
                        cdcRec.dettagliGasolioCdc = New Hashtable
                    Else
                        ' cdcRec is a Structure copy, but its dettagliGasolioCdc Hashtable is
                        ' shared by reference, so subledger changes reach the stored record too.
                        cdcRec = dati.Item(dettagliConsumi.Item(giorni).datiConsumo.Keys(item))
                    End If

                    For dettagli = 0 To giorno.dettagliGasolioCdc.Keys.Count - 1

                        giornoDetaglioCdc = giorno.dettagliGasolioCdc.Item(giorno.dettagliGasolioCdc.Keys(dettagli))
                        If cdcRec.dettagliGasolioCdc.ContainsKey(giorno.dettagliGasolioCdc.Keys(dettagli)) Then
                            subledgerRec = cdcRec.dettagliGasolioCdc.Item(giorno.dettagliGasolioCdc.Keys(dettagli))
                        Else
                            subledgerRec = New recordConsumoSubledger
                            subledgerRec.subledger = giornoDetaglioCdc.subledger
                            subledgerRec.elencoConsumi = New List(Of recordConsumoData)

                            'Inizializzo tutte le date possibili per il dettaglio
                            For itemData = 1 To elencoDate.Count - 1
                                giornoDatiRec = New recordConsumoData
                                giornoDatiRec.data = elencoDate.Item(itemData)
                                giornoDatiRec.litri = 0
                                subledgerRec.elencoConsumi.Add(giornoDatiRec)
                            Next
                        End If

                        'Aggiungo i litri di gasolio all'elenco
                        giornoDatiRec = subledgerRec.elencoConsumi.Item(giorni)
                        ' Plain assignment, not a sum: each key occurs once per interval
                        ' Hashtable, so each slot is set at most once.
                        giornoDatiRec.litri = giornoDetaglioCdc.gasolio
                        subledgerRec.elencoConsumi.Item(giorni) = giornoDatiRec

                        If cdcRec.dettagliGasolioCdc.ContainsKey(giorno.dettagliGasolioCdc.Keys(dettagli)) Then
                            cdcRec.dettagliGasolioCdc.Item(giorno.dettagliGasolioCdc.Keys(dettagli)) = subledgerRec
                        Else
                            cdcRec.dettagliGasolioCdc.Add(giorno.dettagliGasolioCdc.Keys(dettagli), subledgerRec)
                        End If
                    Next

                    If dati.ContainsKey(dettagliConsumi.Item(giorni).datiConsumo.Keys(item)) Then
                        dati.Item(dettagliConsumi.Item(giorni).datiConsumo.Keys(item)) = cdcRec
                    Else
                        dati.Add(dettagliConsumi.Item(giorni).datiConsumo.Keys(item), cdcRec)
                    End If
                Next
            Next

            'Crezione del report in Excel
            FileCopy(My.Application.Info.DirectoryPath & "\Modelli\DettagliGasolio.xls", My.Application.Info.DirectoryPath & "\TempReport.xls")

            excel = New Excel.Application
            wBook = excel.Workbooks.Open(My.Application.Info.DirectoryPath & "\TempReport.xls", False, False)

            excel.Visible = False
            excel.DisplayAlerts = False

            wSheet = wBook.Worksheets("Dettaglio gasolio")
            rigaTesto = 3

            ' Row 1 gets a title with the first date. Row 3 gets interval end dates from column 4
            ' onward, aligned with column 4 + slot index in the data rows.
            wSheet.Cells(1, 2) = "Consumi gasolio a partire dal " & elencoDate.Item(0).ToString("dd/MM/yyyy")
            For giorniIntervallo = 1 To elencoDate.Count - 1
                wSheet.Cells(rigaTesto, 3 + giorniIntervallo) = elencoDate.Item(giorniIntervallo).ToString("dd/MM/yyyy")
            Next
            rigaTesto = 4

            ' Hashtable enumeration order is unspecified, so rows come out in neither key order
            ' nor insertion order.
            For Each cdcRec In dati.Values

                For Each subledgerRec In cdcRec.dettagliGasolioCdc.Values
                    wSheet.Cells(rigaTesto, 2) = cdcRec.cdc
                    wSheet.Cells(rigaTesto, 3) = subledgerRec.subledger

                    colonnaTesto = 4
                    For itemData = 0 To subledgerRec.elencoConsumi.Count - 1
                        ' A VB local declared in a loop without an initializer keeps its value
                        ' between iterations, so litriGasolio accumulates, and slot 0 restarts it
                        ' for each row. Example: slots 10, 0, 5 are written as 10.00, 10.00,
                        ' 15.00.
                        Dim litriGasolio As Double
                        If itemData > 0 Then
                            litriGasolio = litriGasolio + subledgerRec.elencoConsumi.Item(itemData).litri
                        Else
                            litriGasolio = subledgerRec.elencoConsumi.Item(itemData).litri
                        End If

                        wSheet.Cells(rigaTesto, colonnaTesto + itemData) = FormatNumber(litriGasolio, 2)
                    Next
                    rigaTesto += 1
                Next
            Next

            ' The workbook is saved and Excel is shut down before ReportCompletato copies the
            ' file.
            wBook.Save()
            wBook.Close(False)
            wBook = Nothing
            excel.Quit()
            excel = Nothing

            ReportCompletato()
            Exit Sub

        Catch ex As Exception
            ' On failure the workbook is closed without saving, Excel is shut down, and
            ' ReportCompletato is not reached, so no save dialog appears.
            If wBook IsNot Nothing Then
                Try
                    wBook.Close(False)
                Catch
                End Try
                wBook = Nothing
            End If
            If excel IsNot Nothing Then
                excel.Quit()
                excel = Nothing
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    ''' <summary>
    ''' Closes the progress form and copies TempReport.xls to the path the user picks. Cancelling
    ''' leaves the report only in the temporary file.
    ''' </summary>
    Public Sub ReportCompletato()
        Try
            frmElaborazione.Close()

            dlgSave.Filter = "File di Microsoft excel|*.xls"
            Dim nomeFile As String = "Report gasolio dettagliati"
            nomeFile = nomeFile.Replace("/", "-")
            dlgSave.FileName = nomeFile

            If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
                FileCopy(My.Application.Info.DirectoryPath & "\TempReport.xls", dlgSave.FileName)
            End If
        Catch ex As Exception
            MsgBox("Errore nel salvataggio del report. " & ex.Message, MsgBoxStyle.Critical, "Creazione nuovo report")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from elencoDate. The hidden id column stores each date's list index, which
    ''' the remove handler reads back.
    ''' </summary>
    Private Sub AggiornaGriglia()
        Dim dtTabella As New DataTable
        dtTabella.Columns.Add("id", Type.GetType("System.Int32"))
        dtTabella.Columns.Add("giorno", Type.GetType("System.DateTime"))

        Dim dtRiga As DataRow
        For items = 0 To elencoDate.Count - 1
            dtRiga = dtTabella.NewRow
            dtRiga.Item("id") = items
            dtRiga.Item("giorno") = elencoDate.Item(items)
            dtTabella.Rows.Add(dtRiga)
        Next

        grdIntervalli.DataSource = dtTabella
        grdIntervalli.Columns("id").Visible = False

        ' A report needs at least two dates to form one interval.
        cmdGeneraReport.Enabled = (elencoDate.Count > 1)
    End Sub

    Private Sub frmReportGasolioParziali_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Future days cannot be picked.
        dtpGiorno.MaxDate = Now
        elencoDate.Clear()

        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Returns Date.MinValue for an empty list. The only caller invokes it after checking that the
    ''' list is not empty.
    ''' </summary>
    Private Function getMaxData() As Date
        Dim ultimaData As Date = Date.MinValue
        For Each data As Date In elencoDate
            If data > ultimaData Then ultimaData = data
        Next
        getMaxData = ultimaData
    End Function

    Private Sub cmdAggiungiIntervallo_Click(sender As System.Object, e As System.EventArgs) Handles cmdAggiungiIntervallo.Click
        ' The time part is dropped so that interval bounds and comparisons use whole days.
        elencoDate.Add(New Date(dtpGiorno.Value.Year, dtpGiorno.Value.Month, dtpGiorno.Value.Day))
        ' The next pick must be a later day. When no later day remains before MaxDate, the picker
        ' is disabled instead.
        If DateAdd(DateInterval.Day, 1, dtpGiorno.Value) < dtpGiorno.MaxDate Then
            dtpGiorno.MinDate = DateAdd(DateInterval.Day, 1, dtpGiorno.Value)
        Else
            dtpGiorno.Enabled = False

        End If

        AggiornaGriglia()
    End Sub

    Private Sub cmdRimuoviIntervallo_Click(sender As System.Object, e As System.EventArgs) Handles cmdRimuoviIntervallo.Click
        If grdIntervalli.SelectedCells.Count > 0 Then
            Dim riga As DataGridViewRow = grdIntervalli.Rows(grdIntervalli.SelectedCells.Item(0).RowIndex)
            ' The grid is rebuilt after every change, so id always matches the current list
            ' position. Removing an inner date merges its two neighbouring intervals.
            Dim index As Integer = Int(riga.Cells("id").Value)

            elencoDate.RemoveAt(index)
            ' An empty list reopens the full range. Otherwise MinDate moves back to the day after
            ' the latest remaining date when that day is still before MaxDate.
            If elencoDate.Count = 0 Then
                dtpGiorno.MinDate = DateTimePicker.MinimumDateTime
                dtpGiorno.Enabled = True
            ElseIf DateAdd(DateInterval.Day, 1, getMaxData()) < dtpGiorno.MaxDate Then
                dtpGiorno.MinDate = DateAdd(DateInterval.Day, 1, getMaxData())
                dtpGiorno.Enabled = True
            End If

            AggiornaGriglia()
        Else
            MsgBox("Selezionare una data da rimuovere!", MsgBoxStyle.Exclamation, "Nessuna riga selezionata")
        End If
    End Sub

    Private Sub cmdGeneraReport_Click(sender As System.Object, e As System.EventArgs) Handles cmdGeneraReport.Click
        GeneraReport()
    End Sub
End Class
