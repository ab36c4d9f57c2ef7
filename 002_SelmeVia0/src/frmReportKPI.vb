' Builds a KPI report for a chosen date range. It copies an Excel template to TempReport.xls in
' the application folder and fills its "KPI" sheet cell by cell with targets, actual tonnages,
' per-shift productivities and area splits. Each figure and its inputs also go to
' CreazioneReport.txt. cmdCrea_Click packs the dates and coefficient into an opzioniKPI and passes
' it, together with this form, to frmElaborazione, which is shown as a waiting window;
' ReportCompletato later closes that window and opens both files. The Excel objects are form
' fields that CreaReportKPI sets and releases in its Finally block, and the data sources are form
' fields created once with the form.
Imports Microsoft.Office.Interop
Imports System.IO
Imports PMClasses

''' <summary>
''' The form keeps the Excel interop objects and the data-access objects as fields, so they outlive
''' a single method call and are shared by every report run while the form is open.
''' </summary>
Public Class frmReportKPI

    ' EVENTI FINESTRA
    Private Sub frmReportKPI_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Se per qualche motivo il file esiste già lo cancella
        Try
            ' A report left over from an earlier run is removed when the form opens. If Excel
            ' still has it open, the delete throws, only the warning below is shown, and the form
            ' still loads.
            If System.IO.File.Exists(My.Application.Info.DirectoryPath + "\TempReport.xls") Then
                System.IO.File.Delete(My.Application.Info.DirectoryPath + "\TempReport.xls")
            End If
        Catch ex As Exception
            MsgBox("Impossibile eliminare il file TempReport.xls. Se il file è aperto chiuderlo e riprovare.", MsgBoxStyle.Exclamation, "Errore")
        End Try

    End Sub

    ' PROCEDURE PUBBLICHE
    Public Sub ReportCompletato()

        'Chiude la finestra che indica l'attesa
        frmElaborazione.Close()

        'Apre il file report 
        Shell("explorer.exe " + My.Application.Info.DirectoryPath + "\TempReport.xls", AppWinStyle.NormalFocus)

        'Se vuole visualizzare il log con i passaggi di creazione report
        If MsgBox("Visualizzare in dettaglio i passaggi per la creazione del report?", _
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                  "Visualizza dettagli") = MsgBoxResult.Yes Then

            ' explorer.exe hands the log path to whatever program is associated with .txt files.
            ' Only a Yes answer opens it; the report workbook has already been opened above
            ' regardless of the answer.
            Shell("explorer.exe " + My.Application.Info.DirectoryPath + "\CreazioneReport.txt", AppWinStyle.NormalFocus)
        End If

    End Sub

    ''' <summary>
    ''' Fills the report in a fixed order: template copy and option log, then KPI targets, hidden
    ''' Excel start, and sheet sections from row 2 down to row 71. Each section fetches its data
    ''' from the form-level sources and writes formatted text into cells. Wherever a divisor of
    ''' shifts or days is zero, the cell gets "-" instead of a number. Any exception stops the
    ''' filling at that point and shows a message; the Finally block then closes the log and saves
    ''' whatever the workbook already holds.
    ''' </summary>
    Public Sub CreaReportKPI(ByVal opzioni As opzioniKPI)

        'Crea file di log
        Dim fileLog As New StreamWriter(My.Application.Info.DirectoryPath + "\CreazioneReport.txt", False)

        ' Created up front so it still has a value when the chosen month has no KPI entry. In that
        ' case the report carries on with whatever a freshly created elementoKPI holds as targets.
        Dim datiKPIPeriodo As New KPI.elementoKPI
        ' Year and month pair used as the lookup key into the monthly KPI collection.
        Dim datiMese As New KPI.meseKPI
        Dim datiProdPeriodo As Produzione.totaliProduzione
        Dim datiProdDettagliatoPeriodo As Produzione.totaliProduzioneDettagliata
        Dim datiSterilePeriodo As Sterile.totaliSterile
        Dim datiStatistichePeriodo As StatistichePersonale.dettaglioGiornate
        Dim datiRipienaPeriodo As datiRipiena.totaliRipiena
        Dim presentiAssenteMedioPeriodo As StatistichePersonale.PresentiProduzione

        ' Count of workers only; it is the denominator of the attendance percentage written to row
        ' 5.
        Dim numOperaiUtilizzati As Integer
        Dim datiGiornateLavorativeFine As Date

        ' datiGiorniPassati divides the actual production for the per-day figure, and
        ' datiGiorniFine divides the remaining quantity for the daily target.
        Dim datiGiorniPassati, datiGiorniFine As Integer

        ' Scratch values reused by every section, so their meaning changes block by block. In the
        ' productivity blocks variabile1 is the number of shifts (the divisor), variabile4 the
        ' tonnes, and variabile2 first the tonnes and then the metres. Some sections read a value
        ' a previous section left behind, so moving blocks changes results.
        Dim variabile1, variabile2, variabile3, variabile4 As Double

        ' Worker count and the average attendance over the period are read before the template is
        ' copied; presentiAssenteMedioPeriodo.media feeds row 5.
        numOperaiUtilizzati = datiStatistichePersonale.getNumSoloOperai
        presentiAssenteMedioPeriodo = datiStatistichePersonale.getPresentiProduzione(opzioni.dataInizio, opzioni.dataFine)

        'Copio il template del nuovo file
        Try
            ' Every report is written into the TempReport.xls copy, so the template in Modelli is
            ' never opened for writing; ReportCompletato opens that same path afterwards.
            FileSystem.FileCopy(My.Application.Info.DirectoryPath + "\Modelli\ReportDettaglioKPI.xls", My.Application.Info.DirectoryPath + "\TempReport.xls")

            fileLog.WriteLine("OPZIONI CREAZIONE REPORT")
            fileLog.WriteLine("Data iniziale: " & opzioni.dataInizio)
            fileLog.WriteLine("Data finale: " & opzioni.dataFine)
            ' A coefficient of 0 is logged as read from the daily reports. The click handler puts
            ' 80 when the check box is clear, so 0 arrives from it only if nudCoefficiente itself
            ' is 0.
            If opzioni.coefficiente = 0 Then
                fileLog.WriteLine("Utilizzato coefficiente letto dai rapportini")
            Else
                fileLog.WriteLine("Coefficiente: " & opzioni.coefficiente)
            End If

            'Carica dati KPI mese
            fileLog.WriteLine("Caricamento dati KPI.")
            'Seleziona se caricare i dati mensili o annuali
            If opzioni.dataInizio.Month = opzioni.dataFine.Month Then
                'Caricamento dati mensili
                fileLog.WriteLine("Caricamento dati mensili.")
                datiKPI.CaricaKPI()
                datiMese.anno = opzioni.dataInizio.Year
                datiMese.mese = opzioni.dataInizio.Month
                ' When the month has no entry the user is told, but the report still proceeds with
                ' the empty datiKPIPeriodo created above.
                If datiKPI.getDatiKPICaricati.ContainsKey(datiMese) Then
                    datiKPIPeriodo = datiKPI.getDatiKPICaricati.Item(datiMese)
                Else
                    MsgBox("Impossibile caricare i dati KPI per il mese selezionato perchè non presenti", _
                           MsgBoxStyle.Information, _
                           "Dati KPI mancanti")
                End If
            Else
                'Carichiamo i dati annuali
                fileLog.WriteLine("Caricamento dati annuali, l'intervallo scelto è su più mesi.")
                datiKPI.CaricaKPIAnnuali()
                ' Annual targets are looked up by the year of dataInizio alone, even when the
                ' interval reaches into the following year.
                datiKPIPeriodo = datiKPI.getDatiKPIAnnuali.Item(opzioni.dataInizio.Year)
            End If

            'Avvio  ed imposto applicazione Excel
            excelApp = New Microsoft.Office.Interop.Excel.Application
            ' Arguments are file name, UpdateLinks = False and ReadOnly = False. The copy must be
            ' writable because the Finally block saves it in place.
            wBook = excelApp.Workbooks.Open(My.Application.Info.DirectoryPath + "\TempReport.xls", False, False)
            excelApp.Visible = False
            excelApp.DisplayAlerts = True

            'DATI KPI
            'Indico il mese di riferimento sullo sheet appropriato
            wSheet = wBook.Worksheets.Item("KPI")
            ' Cells take (row, column), so (2, 3) is C2. Both dates are written in the long date
            ' format of the current regional settings.
            wSheet.Cells(2, 3) = "DATI KPI - da " + FormatDateTime(opzioni.dataInizio, DateFormat.LongDate) + " a " + FormatDateTime(opzioni.dataFine, DateFormat.LongDate)

            'DATI PERSONALE
            fileLog.WriteLine(vbNewLine + "DATI PRESENZA OPERAI")
            ' Row 5 holds the worker count, the average number present, and the present share as a
            ' percentage. Example: 45 present on average out of 60 workers gives 45 * 100 / 60 =
            ' 75.00.
            wSheet.Cells(5, 4) = FormatNumber(numOperaiUtilizzati, 0)
            wSheet.Cells(5, 5) = FormatNumber(presentiAssenteMedioPeriodo.media, 0)
            wSheet.Cells(5, 6) = FormatNumber((presentiAssenteMedioPeriodo.media * 100) / numOperaiUtilizzati, 2)

            'ESTRAZIONE TALCO
            fileLog.WriteLine(vbNewLine + "DATI ESTRAZIONE TALCO")
            ' Row 10 columns D to H hold the target tonnes, actual tonnes, remaining tonnes, daily
            ' target and daily actual for talc extraction. Rows 13 (tous venent) repeat the same
            ' column layout.
            wSheet.Cells(10, 4) = FormatNumber(datiKPIPeriodo.estrazione_talco, 2)
            fileLog.WriteLine("Tonnellate obbiettivo: " & datiKPIPeriodo.estrazione_talco)
            ' The report uses the coefficient from opzioni here. Calls with -1 as the last
            ' argument feed the overall rows, and calls with 3 (Estensione Sud) feed the sud estensione rows.
            datiProdPeriodo = datiProduzione.TotaleProduzione(opzioni.dataInizio, opzioni.dataFine, opzioni.coefficiente, -1)
            ' The detailed totals take no coefficient. They supply the sterileGrigio and
            ' totaleTalco breakdowns by area and by under talc / under cement that most later
            ' sections add in.
            datiProdDettagliatoPeriodo = datiProduzione.TotaleProduzioneDettagliata(opzioni.dataInizio, opzioni.dataFine)
            fileLog.WriteLine("Tonnellate realizzate: " & datiProdPeriodo.prodTotale)
            wSheet.Cells(10, 5) = FormatNumber(datiProdPeriodo.prodTotale, 2)

            'Faccio le somme delle giornate passate e alla fine del periodo selezionato in base al pegaso
            datiGiornateLavorativeFine = datiGiorniLavorativi.DataUltimoInserimento
            ' Days passed run from the start to the last date entered, or to dataFine when that
            ' date falls after it.
            datiGiorniPassati = datiGiorniLavorativi.giorniLavorativiPeriodo(opzioni.dataInizio, If(datiGiornateLavorativeFine > opzioni.dataFine, opzioni.dataFine, datiGiornateLavorativeFine))
            ' The counts come from giorniLavorativiPeriodo, so they are working days as that class
            ' defines them, not calendar days.
            fileLog.WriteLine("Giorni trascorsi nel periodo: " & datiGiorniPassati)

            ' Three cases for the remaining days. If the last entry is before the period, the
            ' whole period is remaining. If it is after the period, the count is 1. Otherwise the
            ' count runs from the last entry to dataFine. CDate on a value already of type Date
            ' converts nothing.
            If CDate(datiGiornateLavorativeFine) < opzioni.dataInizio Then
                datiGiorniFine = datiGiorniLavorativi.giorniLavorativiPeriodo(opzioni.dataInizio, opzioni.dataFine)
            ElseIf CDate(datiGiornateLavorativeFine) > opzioni.dataFine Then
                datiGiorniFine = 1
            Else
                datiGiorniFine = datiGiorniLavorativi.giorniLavorativiPeriodo(datiGiornateLavorativeFine, opzioni.dataFine)
            End If
            ' The subtraction turns the "after dataFine" case into 0, which sends the daily-target
            ' cells to the dash branch. Example: if giorniLavorativiPeriodo returns 10 from the
            ' last entry to dataFine, 9 remaining days are used.
            datiGiorniFine = datiGiorniFine - 1

            fileLog.WriteLine("Giorni restanti alla fine del periodo: " & datiGiorniFine)

            ' variabile1 is the target and variabile2 the actual tonnes for the talc rows below.
            variabile1 = CDbl(datiKPIPeriodo.estrazione_talco)
            variabile2 = CDbl(datiProdPeriodo.prodTotale)


            ' Remaining tonnes can be negative once the target is passed. Example: target 1000,
            ' produced 1200 gives -200.00.
            wSheet.Cells(10, 6) = FormatNumber(variabile1 - variabile2, 2)

            ' Example: 300 tonnes still to produce over 10 remaining days gives a daily target of
            ' 30.00.
            If datiGiorniFine > 0 Then
                wSheet.Cells(10, 7) = FormatNumber((variabile1 - variabile2) / datiGiorniFine, 2)
                fileLog.WriteLine("Tonnellate ancora da produrre: " & (variabile1 - variabile2))
                fileLog.WriteLine("Produzione giornaliera target: " & (variabile1 - variabile2) / datiGiorniFine)
            Else
                fileLog.WriteLine("Giorni restanti nel periodo pari a zero, produzione giornaliera target = 0")
                wSheet.Cells(10, 7) = "-"
            End If
            ' Example: 1200 tonnes produced over 20 days passed gives 60.00 per day.
            If datiGiorniPassati > 0 Then
                wSheet.Cells(10, 8) = FormatNumber((variabile2 / datiGiorniPassati), 2)
                fileLog.WriteLine("Tonnellate già prodotte: " & variabile2)
                fileLog.WriteLine("Produzione giornaliera realizzata: " & variabile2 / datiGiorniPassati)
            Else
                fileLog.WriteLine("Giorni passati nel periodo selezionato pari a zero, produzione giornaliera passata = 0")
                wSheet.Cells(10, 8) = "-"
            End If

            'TOUS VENENT
            datiSterilePeriodo = datiSterile.TotaleSterile(opzioni.dataInizio, opzioni.dataFine, -1, opzioni.coefficiente)
            ' Actual tous venent is north and south cultivation waste plus the talc produced plus
            ' the waste derived from grey talc. The same sum is rebuilt later for the ROM
            ' percentages.
            variabile2 = datiSterilePeriodo.totColtivazioneNord + datiSterilePeriodo.totColtivazioneSud + datiProdPeriodo.prodTotale + datiProdDettagliatoPeriodo.sterileGrigio.totale
            fileLog.WriteLine(vbNewLine + "DATI TOUS VENENT")
            fileLog.WriteLine("Tonnellate tous venent obbiettivo: " & datiKPIPeriodo.tous_venent)
            wSheet.Cells(13, 4) = FormatNumber(datiKPIPeriodo.tous_venent, 2)
            ' The logged amount is built from prodTotale plus totaleNord and totaleSud, not from
            ' variabile2, so it need not equal the value written to E13.
            fileLog.WriteLine("Tonnellate tous venent estratte: " & datiProdPeriodo.prodTotale + datiSterilePeriodo.totaleNord + datiSterilePeriodo.totaleSud)
            wSheet.Cells(13, 5) = FormatNumber(variabile2, 2)

            variabile1 = CDbl(datiKPIPeriodo.tous_venent)
            variabile2 = CDbl(variabile2)


            ' Row 13 repeats the row 10 layout, with variabile1 as the tous venent target and
            ' variabile2 as the amount extracted, both sharing the same day counts.
            wSheet.Cells(13, 6) = FormatNumber(variabile1 - variabile2, 2)
            If datiGiorniFine > 0 Then
                wSheet.Cells(13, 7) = FormatNumber((variabile1 - variabile2) / datiGiorniFine, 2)
                fileLog.WriteLine("Tonnellate tous venent ancora da produrre: " & (variabile1 - variabile2))
                fileLog.WriteLine("Produzione giornaliera tous venent target: " & (variabile1 - variabile2) / datiGiorniFine)
            Else
                fileLog.WriteLine("Giorni restanti nel periodo pari a zero, produzione giornaliera tous venent target = 0")
                wSheet.Cells(13, 7) = "-"
            End If

            If datiGiorniPassati > 0 Then
                wSheet.Cells(13, 8) = FormatNumber((variabile2 / datiGiorniPassati), 2)
                fileLog.WriteLine("Tonnellate tous venent già prodotte: " & variabile2)
                fileLog.WriteLine("Produzione tous venent giornaliera realizzata: " & variabile2 / datiGiorniPassati)
            Else
                fileLog.WriteLine("Giorni passati nel periodo selezionato pari a zero, produzione giornaliera tous venent passata = 0")
                wSheet.Cells(13, 8) = "-"
            End If

            'STATISTICHE
            variabile1 = datiSterilePeriodo.totColtivazioneNord + datiSterilePeriodo.totColtivazioneSud + datiProdDettagliatoPeriodo.sterileGrigio.totale
            fileLog.WriteLine(vbNewLine + "STATISTICHE BASE")
            fileLog.WriteLine("Obbiettivo sterile su tous venent in percentuale: " & datiKPIPeriodo.sterile_tous_venent)
            fileLog.WriteLine("Sterile: " & variabile1)
            fileLog.WriteLine("Tous venent: " & variabile2)
            ' Row 16 holds the sterile-on-tous-venent target in D and the actual percentage in E.
            wSheet.Cells(16, 4) = FormatNumber(datiKPIPeriodo.sterile_tous_venent, 2)
            wSheet.Cells(16, 5) = FormatNumber(variabile1 * 100 / variabile2, 2)
            ' The trailing 2 goes to the format-string overload of WriteLine and does not round
            ' the logged value.
            fileLog.WriteLine("Sterile su tous venent in percentuale: " & variabile1 * 100 / variabile2, 2)

            'STATISTICHE
            variabile1 = datiProdPeriodo.totSottoTalco + datiSterilePeriodo.coltivazioneNordSottoTalco + datiSterilePeriodo.coltivazioneSudSottoTalco + datiProdDettagliatoPeriodo.sterileGrigio.totSottoTalco
            variabile2 = datiSterilePeriodo.totColtivazioneNord + datiSterilePeriodo.totColtivazioneSud + datiProdPeriodo.prodTotale + datiProdDettagliatoPeriodo.sterileGrigio.totale
            fileLog.WriteLine("ROM sotto talco (solo coltivazione): " & variabile1)
            fileLog.WriteLine("ROM totale (solo coltivazione): " & variabile2)
            wSheet.Cells(19, 4) = FormatNumber(datiKPIPeriodo.sotto_talco_totale, 2)
            wSheet.Cells(19, 5) = FormatNumber(variabile1 * 100 / variabile2, 2)

            'STATISTICHE
            variabile1 = datiProdDettagliatoPeriodo.sterileGrigio.totNord + datiProdDettagliatoPeriodo.talcoBianco.totNord + datiProdDettagliatoPeriodo.talcoDoc.totNord + datiProdDettagliatoPeriodo.talcoGrigio.totNord + datiSterilePeriodo.coltivazioneNordSottoCemento + datiSterilePeriodo.coltivazioneNordSottoTalco

            ' variabile1 was just set to the north ROM: grey waste plus white, doc and grey talc
            ' in the north, plus north cultivation waste under cement and under talc. It is
            ' divided by the ROM total still in variabile2 from the previous block.
            wSheet.Cells(22, 4) = FormatNumber(datiKPIPeriodo.nord_totale, 2)
            wSheet.Cells(22, 5) = FormatNumber(variabile1 * 100 / variabile2, 2)
            fileLog.WriteLine("Obbiettivo ROM (coltivazione) a nord sul totale in percentuale: " & datiKPIPeriodo.nord_totale)
            fileLog.WriteLine("ROM (coltivazione) nord: " & variabile1)
            fileLog.WriteLine("ROM (coltivazione) totale: " & variabile2)
            fileLog.WriteLine("ROM a nord sul totale in percentuale: " & variabile1 * 100 / variabile2)

            'STATISTICHE
            fileLog.WriteLine("Obbiettivo talco bianco sul totale in percentuale: " & datiKPIPeriodo.bianco_totale)
            fileLog.WriteLine("Bianco: " & datiProdPeriodo.bianco)
            fileLog.WriteLine("Produzione totale: " & datiProdPeriodo.prodTotale)
            wSheet.Cells(25, 4) = FormatNumber(datiKPIPeriodo.bianco_totale, 2)
            ' A digit count of -1 in FormatNumber means the number of decimals comes from the
            ' regional settings instead of a fixed value.
            wSheet.Cells(25, 5) = FormatNumber(datiProdPeriodo.bianco * 100 / datiProdPeriodo.prodTotale, -1)
            fileLog.WriteLine("Talco bianco sul totale in percentuale: " & datiProdPeriodo.bianco * 100 / datiProdPeriodo.prodTotale)

            'STATISTICHE
            datiStatistichePeriodo = datiStatistichePersonale.getGiornateOperaiEstrazione(opzioni.dataInizio, opzioni.dataFine, -1)
            ' The total man-days in extraction over the period, fetched for all areas. The
            ' per-area fields of the same result feed the detailed rows 38 to 41.
            variabile1 = datiStatistichePeriodo.totale
            ' The productivity target is the plain average of the under-talc and under-cement
            ' targets, e.g. (6 + 4) / 2 = 5.
            fileLog.WriteLine("Obbiettivo produttività uomo turno (tous venent): " & (datiKPIPeriodo.produttivita_ut_talco_sottoTalco + datiKPIPeriodo.produttivita_ut_talco_sottoCemento) / 2)
            fileLog.WriteLine("Giornate lavorative in coltivazione nel periodo: " & variabile1)
            fileLog.WriteLine("Produzione tous venent: " & variabile2)
            wSheet.Cells(28, 4) = FormatNumber((datiKPIPeriodo.produttivita_ut_talco_sottoTalco + datiKPIPeriodo.produttivita_ut_talco_sottoCemento) / 2, 2)
            ' variabile2 still holds the ROM total built for row 19. Example: 1500 tonnes over 300
            ' shifts gives 5.
            wSheet.Cells(28, 5) = FormatNumber((variabile2 / variabile1), -1)
            fileLog.WriteLine("Produttività uomo turno (tous venent): " & (variabile2 / variabile1))

            'KPI DETTAGLIATI
            wSheet.Cells(26, 8) = opzioni.coefficiente & "%"
            wSheet.Cells(27, 8) = nudDensita.Value
            wSheet.Cells(28, 8) = nudSezione.Value

            'KPI DETTAGLIATI PRODUTTIVITA' TOUS VENENT
            fileLog.WriteLine(vbNewLine + "KPI DETTAGLIATI - PRODUTTIVITA' TOUS VENENT")
            fileLog.WriteLine("Obbiettivo sotto talco: " & datiKPIPeriodo.produttivita_ut_talco_sottoTalco)
            fileLog.WriteLine("Obbiettivo sotto cemento: " & datiKPIPeriodo.produttivita_ut_talco_sottoCemento)
            wSheet.Cells(37, 4) = FormatNumber(datiKPIPeriodo.produttivita_ut_talco_sottoTalco, 2)
            wSheet.Cells(37, 5) = FormatNumber(datiKPIPeriodo.produttivita_ut_talco_sottoCemento, 2)
            fileLog.WriteLine("FATTORE CONVERSIONE METRI")
            fileLog.WriteLine("Sezione: " & nudSezione.Value)
            fileLog.WriteLine("Densita: " & nudDensita.Value)
            ' Dividing tonnes by density and then by section turns a productivity in tonnes per
            ' shift into metres per shift. Example: 10 / 2.5 / 8 = 0.50. A zero density or section
            ' would make these Double divisions Infinity or NaN, not an exception.
            variabile2 = datiKPIPeriodo.produttivita_ut_talco_sottoTalco / CDbl(nudDensita.Value) / CDbl(nudSezione.Value)
            wSheet.Cells(37, 7) = FormatNumber(variabile2, 2)
            variabile2 = datiKPIPeriodo.produttivita_ut_talco_sottoCemento / CDbl(nudDensita.Value) / CDbl(nudSezione.Value)
            wSheet.Cells(37, 8) = FormatNumber(variabile2, 2)

            'UOMO / TONNELLATA SOTTO TALCO NORD
            variabile1 = datiStatistichePeriodo.nordSottoTalco
            ' Rows 38 to 41 are north, south, total and Estensione Sud. Columns D and G hold
            ' tonnes and metres per shift under talc; E and H hold the same under cement. Unlike
            ' the other blocks, the talc tonnes in this north-under-talc block come from
            ' datiProdPeriodo rather than the detailed totaleTalco.
            fileLog.WriteLine("Giornate operai nord sotto talco: " & variabile1)
            variabile2 = datiProdPeriodo.prodNordSottoTalco
            variabile3 = datiSterilePeriodo.coltivazioneNordSottoTalco
            variabile4 = variabile2 + variabile3 + datiProdDettagliatoPeriodo.sterileGrigio.nordSottoTalco
            fileLog.WriteLine("Produzione talco nord sotto talco: " & variabile2)
            fileLog.WriteLine("Sterile coltivazione nord sotto talco: " & variabile3)
            fileLog.WriteLine("Sterile derivante dal grigio: " & datiProdDettagliatoPeriodo.sterileGrigio.nordSottoTalco)
            fileLog.WriteLine("Tous venent nord sotto talco: " & variabile4)
            ' With zero shifts this Double division logs Infinity or NaN instead of throwing; only
            ' the cells check for zero and write a dash.
            fileLog.WriteLine("Produttività nord sotto talco: " & variabile4 / variabile1)

            ' variabile2 is overwritten with the metres equivalent while variabile4 keeps the
            ' tonnes, so both per-shift figures below divide by the same shift count.
            variabile2 = variabile4 / CDbl(nudDensita.Value) / CDbl(nudSezione.Value)

            'Se non ci sono giornate la cella deve riportare un trattino
            If variabile1 = 0 Then
                wSheet.Cells(38, 4) = "-"
                wSheet.Cells(38, 7) = "-"
            Else
                ' Example: 500 tonnes over 100 shifts writes 5.00 in D38. If those tonnes convert
                ' to 25 metres, G38 gets 0.25.
                wSheet.Cells(38, 4) = FormatNumber(variabile4 / variabile1, 2)
                wSheet.Cells(38, 7) = FormatNumber(variabile2 / variabile1, 2)
            End If

            'UOMO / TONNELLATA SOTTO CEMENTO NORD
            variabile2 = datiProdDettagliatoPeriodo.totaleTalco.nordSottoCemento
            variabile3 = datiSterilePeriodo.coltivazioneNordSottoCemento
            variabile4 = variabile2 + variabile3 + datiProdDettagliatoPeriodo.sterileGrigio.nordSottoCemento
            ' Each block sets variabile1 to the shift count before logging and dividing. The order
            ' of the four assignments inside a block does not matter because each uses its own
            ' variable.
            variabile1 = datiStatistichePeriodo.nordSottoCemento
            fileLog.WriteLine("Giornate operai nord sotto cemento: " & variabile1)
            fileLog.WriteLine("Produzione talco nord sotto cemento: " & variabile2)
            fileLog.WriteLine("Sterile coltivazione nord sotto cemento: " & variabile3)
            fileLog.WriteLine("Sterile derivante dal grigio: " & datiProdDettagliatoPeriodo.sterileGrigio.nordSottoCemento)
            fileLog.WriteLine("Tous venent nord sotto cemento: " & variabile4)
            fileLog.WriteLine("Produttività nord sotto cemento: " & variabile4 / variabile1)

            variabile2 = variabile4 / CDbl(nudDensita.Value) / CDbl(nudSezione.Value)

            'Se non ci sono giornate la cella deve riportare un trattino
            If variabile1 = 0 Then
                wSheet.Cells(38, 5) = "-"
                wSheet.Cells(38, 8) = "-"
            Else
                wSheet.Cells(38, 5) = FormatNumber(variabile4 / variabile1, 2)
                wSheet.Cells(38, 8) = FormatNumber(variabile2 / variabile1, 2)
            End If

            'UOMO / TONNELLATA SOTTO TALCO SUD
            variabile2 = datiProdDettagliatoPeriodo.totaleTalco.sudSottoTalco
            ' The south blocks take both talc and waste from the detailed and sterile totals, like
            ' the north under-cement block.
            variabile3 = datiSterilePeriodo.coltivazioneSudSottoTalco
            variabile4 = variabile2 + variabile3 + datiProdDettagliatoPeriodo.sterileGrigio.sudSottoTalco
            variabile1 = datiStatistichePeriodo.sudSottoTalco
            fileLog.WriteLine("Giornate operai sud sotto talco: " & variabile1)
            fileLog.WriteLine("Produzione talco sud sotto talco: " & variabile2)
            fileLog.WriteLine("Sterile coltivazione sud sotto talco: " & variabile3)
            fileLog.WriteLine("Sterile derivante dal grigio: " & datiProdDettagliatoPeriodo.sterileGrigio.sudSottoTalco)
            fileLog.WriteLine("Tous venent sud sotto talco: " & variabile4)
            fileLog.WriteLine("Produttività sud sotto talco: " & variabile4 / variabile1)

            variabile2 = variabile4 / CDbl(nudDensita.Value) / CDbl(nudSezione.Value)

            'Se non ci sono giornate la cella deve riportare un trattino
            If variabile1 = 0 Then
                wSheet.Cells(39, 4) = "-"
                wSheet.Cells(39, 7) = "-"
            Else
                wSheet.Cells(39, 4) = FormatNumber(variabile4 / variabile1, 2)
                wSheet.Cells(39, 7) = FormatNumber(variabile2 / variabile1, 2)
            End If

            'UOMO / TONNELLATA SOTTO CEMENTO SUD
            variabile2 = datiProdDettagliatoPeriodo.totaleTalco.sudSottoCemento
            variabile3 = datiSterilePeriodo.coltivazioneSudSottoCemento
            variabile4 = variabile2 + variabile3 + datiProdDettagliatoPeriodo.sterileGrigio.sudSottoCemento
            variabile1 = datiStatistichePeriodo.sudSottoCemento
            fileLog.WriteLine("Giornate operai sud sotto cemento: " & variabile1)
            fileLog.WriteLine("Produzione talco sud sotto cemento: " & variabile2)
            fileLog.WriteLine("Sterile coltivazione sud sotto cemento: " & variabile3)
            fileLog.WriteLine("Sterile derivante dal grigio: " & datiProdDettagliatoPeriodo.sterileGrigio.sudSottoCemento)
            fileLog.WriteLine("Tous venent sud sotto cemento: " & variabile4)
            fileLog.WriteLine("Produttività sud sotto cemento: " & variabile4 / variabile1)

            variabile2 = variabile4 / CDbl(nudDensita.Value) / CDbl(nudSezione.Value)

            'Se non ci sono giornate la cella deve riportare un trattino
            If variabile1 = 0 Then
                wSheet.Cells(39, 5) = "-"
                wSheet.Cells(39, 8) = "-"
            Else
                wSheet.Cells(39, 5) = FormatNumber(variabile4 / variabile1, 2)
                wSheet.Cells(39, 8) = FormatNumber(variabile2 / variabile1, 2)
            End If

            'UOMO / TONNELLATA SOTTO TALCO 
            variabile2 = datiProdDettagliatoPeriodo.totaleTalco.totSottoTalco
            ' The total blocks add the north and south cultivation waste themselves, while the
            ' talc and grey-waste totals come already summed from the detailed figures.
            variabile3 = datiSterilePeriodo.coltivazioneSudSottoTalco + datiSterilePeriodo.coltivazioneNordSottoTalco
            variabile4 = variabile2 + variabile3 + datiProdDettagliatoPeriodo.sterileGrigio.totSottoTalco
            variabile1 = datiStatistichePeriodo.totSottoTalco
            fileLog.WriteLine("Giornate operai sotto talco: " & variabile1)
            fileLog.WriteLine("Produzione sotto talco: " & variabile2)
            fileLog.WriteLine("Sterile coltivazione sotto talco: " & variabile3)
            fileLog.WriteLine("Sterile derivante dal grigio: " & datiProdDettagliatoPeriodo.sterileGrigio.totSottoTalco)
            fileLog.WriteLine("Tous venent sotto talco: " & variabile4)
            fileLog.WriteLine("Produttività sotto talco: " & variabile4 / variabile1)

            variabile2 = variabile4 / CDbl(nudDensita.Value) / CDbl(nudSezione.Value)

            'Se non ci sono giornate la cella deve riportare un trattino
            If variabile1 = 0 Then
                wSheet.Cells(40, 4) = "-"
                wSheet.Cells(40, 7) = "-"
            Else
                wSheet.Cells(40, 4) = FormatNumber(variabile4 / variabile1, 2)
                wSheet.Cells(40, 7) = FormatNumber(variabile2 / variabile1, 2)
            End If

            'UOMO / TONNELLATA SOTTO CEMENTO 
            variabile2 = datiProdDettagliatoPeriodo.totaleTalco.totSottoCemento
            ' Under cement follows the same sum as the under-talc total above, with the cement
            ' fields of each source.
            variabile3 = datiSterilePeriodo.coltivazioneSudSottoCemento + datiSterilePeriodo.coltivazioneNordSottoCemento
            variabile4 = variabile2 + variabile3 + datiProdDettagliatoPeriodo.sterileGrigio.totSottoCemento
            variabile1 = datiStatistichePeriodo.totSottoCemento
            fileLog.WriteLine("Giornate operai sotto cemento: " & variabile1)
            fileLog.WriteLine("Produzione sotto cemento: " & variabile2)
            fileLog.WriteLine("Sterile coltivazione sotto cemento: " & variabile3)
            fileLog.WriteLine("Sterile derivante dal grigio: " & datiProdDettagliatoPeriodo.sterileGrigio.totSottoCemento)
            fileLog.WriteLine("Tous venent sotto cemento: " & variabile4)
            fileLog.WriteLine("Produttività sotto cemento: " & variabile4 / variabile1)

            variabile2 = variabile4 / CDbl(nudDensita.Value) / CDbl(nudSezione.Value)

            'Se non ci sono giornate la cella deve riportare un trattino
            If variabile1 = 0 Then
                wSheet.Cells(40, 5) = "-"
                wSheet.Cells(40, 8) = "-"
            Else
                wSheet.Cells(40, 5) = FormatNumber(variabile4 / variabile1, 2)
                wSheet.Cells(40, 8) = FormatNumber(variabile2 / variabile1, 2)
            End If

            'UOMO / TONNELLATA SUD ESTENSIONE SOTTO TALCO
            variabile1 = datiStatistichePeriodo.estSottoTalco
            ' In the Estensione Sud blocks the grey-derived waste is folded into variabile3
            ' together with the cultivation waste, so variabile4 holds the same three-part total
            ' as the other blocks. The shifts come from the all-areas extraction fetch.
            variabile2 = datiProdDettagliatoPeriodo.totaleTalco.estensioneSudST
            variabile3 = datiSterilePeriodo.coltivazioneEstSudSottoTalco + datiProdDettagliatoPeriodo.sterileGrigio.estsudSottoTalco
            variabile4 = variabile2 + variabile3
            fileLog.WriteLine("Giornate operai Sud Estensione sotto talco: " & variabile1)
            fileLog.WriteLine("Produzione Sud Estensione sotto talco: " & variabile2)
            fileLog.WriteLine("Sterile Sud Estensione coltivazione sotto talco (+ sterile grigio): " & variabile3)
            fileLog.WriteLine("Tous venent Sud Estensione sotto talco: " & variabile4)
            fileLog.WriteLine("Produttività Sud Estensione sotto talco: " & variabile4 / variabile1)

            variabile2 = variabile4 / CDbl(nudDensita.Value) / CDbl(nudSezione.Value)

            'Se non ci sono giornate la cella deve riportare un trattino
            If variabile1 = 0 Then
                wSheet.Cells(41, 4) = "-"
                wSheet.Cells(41, 7) = "-"
            Else
                wSheet.Cells(41, 4) = FormatNumber(variabile4 / variabile1, 2)
                wSheet.Cells(41, 7) = FormatNumber(variabile2 / variabile1, 2)
            End If

            'UOMO / TONNELLATA SUD ESTENSIONE SOTTO CEMENTO
            variabile1 = datiStatistichePeriodo.estSottoCemento
            ' Same layout as the block above, filling E41 and H41 with the under-cement figures.
            variabile2 = datiProdDettagliatoPeriodo.totaleTalco.estensioneSudSC
            variabile3 = datiSterilePeriodo.coltivazioneEstSudSottoCemento + datiProdDettagliatoPeriodo.sterileGrigio.estsudSottoCemento
            variabile4 = variabile2 + variabile3
            fileLog.WriteLine("Giornate operai Sud Estensione sotto cemento: " & variabile1)
            fileLog.WriteLine("Produzione Sud Estensione sotto cemento: " & variabile2)
            fileLog.WriteLine("Sterile coltivazione Sud Estensione sotto cemento: " & variabile3)
            fileLog.WriteLine("Tous venent Sud Estensione sotto cemento: " & variabile4)
            fileLog.WriteLine("Produttività Sud Estensione sotto cemento: " & variabile4 / variabile1)

            variabile2 = variabile4 / CDbl(nudDensita.Value) / CDbl(nudSezione.Value)

            'Se non ci sono giornate la cella deve riportare un trattino
            If variabile1 = 0 Then
                wSheet.Cells(41, 5) = "-"
                wSheet.Cells(41, 8) = "-"
            Else
                wSheet.Cells(41, 5) = FormatNumber(variabile4 / variabile1, 2)
                wSheet.Cells(41, 8) = FormatNumber(variabile2 / variabile1, 2)
            End If

            '**** DATI DETTAGLIATI PER LE PRODUTTIVITA' DI RIPIENA ****'
            'PRODUTTIVITA' RIPIENA NORD
            datiRipienaPeriodo = datiRipiena.TotaleRipiena(opzioni.dataInizio, opzioni.dataFine, -1)
            ' Backfill uses its own shift source. From here on datiStatistichePeriodo no longer
            ' holds the extraction shifts read earlier.
            datiStatistichePeriodo = datiStatistichePersonale.getGiornateOperaiRipiena(opzioni.dataInizio, opzioni.dataFine, -1)
            fileLog.WriteLine(vbNewLine + "PRODUTTIVITA' RIPIENA")
            fileLog.WriteLine("Obbiettivo produttività: " & datiKPIPeriodo.produttivita_ut_ripiena)
            fileLog.WriteLine("Metri cubi ripiena a nord: " & datiRipienaPeriodo.ripienaNord)
            ' North backfill shifts are the under-cement and under-talc shifts together; the south
            ' row does the same with the south fields.
            variabile1 = datiStatistichePeriodo.nordSottoCemento + datiStatistichePeriodo.nordSottoTalco
            fileLog.WriteLine("Giornate operai ripiena nord: " & variabile1)
            fileLog.WriteLine("Produttività ripiena nord: " & datiRipienaPeriodo.ripienaNord / variabile1)
            ' D45 holds the backfill target; rows 46, 47 and 48 hold north, south and total in
            ' cubic metres per shift.
            wSheet.Cells(45, 4) = FormatNumber(datiKPIPeriodo.produttivita_ut_ripiena, 2)
            If variabile1 = 0 Then
                wSheet.Cells(46, 4) = "-"
            Else
                ' Example: 900 cubic metres in the north over 150 shifts gives 6.00.
                wSheet.Cells(46, 4) = FormatNumber(datiRipienaPeriodo.ripienaNord / variabile1, 2)
            End If

            'PRODUTTIVITA' RIPIENA SUD
            fileLog.WriteLine("Metri cubi ripiena a sud: " & datiRipienaPeriodo.ripienaSud)
            variabile1 = datiStatistichePeriodo.sudSottoCemento + datiStatistichePeriodo.sudSottoTalco
            fileLog.WriteLine("Giornate operai ripiena sud: " & variabile1)
            fileLog.WriteLine("Produttività ripiena sud: " & datiRipienaPeriodo.ripienaSud / variabile1)
            If variabile1 = 0 Then
                wSheet.Cells(47, 4) = "-"
            Else
                wSheet.Cells(47, 4) = FormatNumber(datiRipienaPeriodo.ripienaSud / variabile1, 2)
            End If

            'PRODUTTIVITA' RIPIENA TOTALE
            variabile1 = datiStatistichePeriodo.totale
            ' The total uses the totale field of the shift result rather than adding north and
            ' south, while the volume adds ripienaNord and ripienaSud.
            fileLog.WriteLine("Giornate operai ripiena totali: " & variabile1)
            fileLog.WriteLine("Metri cubi ripiena totale : " & datiRipienaPeriodo.ripienaNord + datiRipienaPeriodo.ripienaSud)
            fileLog.WriteLine("Produttività ripiena totale: " & (datiRipienaPeriodo.ripienaNord + datiRipienaPeriodo.ripienaSud) / variabile1)
            If variabile1 = 0 Then
                wSheet.Cells(48, 4) = "-"
            Else
                wSheet.Cells(48, 4) = FormatNumber((datiRipienaPeriodo.ripienaNord + datiRipienaPeriodo.ripienaSud) / variabile1, 2)
            End If

            'DETTAGLIO SUD ESTENSIONE
            datiRipienaPeriodo = datiRipiena.TotaleRipiena(opzioni.dataInizio, opzioni.dataFine, 3)
            ' Both the backfill totals and the shifts are refetched with 3, replacing the overall
            ' figures used for rows 46 to 48. Row 49 takes the Estensione Sud of this subset.
            datiStatistichePeriodo = datiStatistichePersonale.getGiornateOperaiRipiena(opzioni.dataInizio, opzioni.dataFine, 3)
            fileLog.WriteLine("DETTAGLIO SUD ESTENSIONE")
            ' totale here belongs to the Estensione Sud fetch, so row 49 divides that area's
            ' volume by that area's shifts only.
            variabile1 = datiStatistichePeriodo.totale
            fileLog.WriteLine("Giornate operai ripiena sud estensione: " & variabile1)
            fileLog.WriteLine("Metri cubi ripiena sud estensione: " & datiRipienaPeriodo.ripienaEstSud)
            fileLog.WriteLine("Produttività ripiena sud estensione: " & datiRipienaPeriodo.ripienaEstSud / variabile1)
            If variabile1 = 0 Then
                wSheet.Cells(49, 4) = "-"
            Else
                wSheet.Cells(49, 4) = FormatNumber(datiRipienaPeriodo.ripienaEstSud / variabile1, 2)
            End If

            'PRODUTTIVITA' SCAVO RAMPE
            datiSterilePeriodo = datiSterile.TotaleSterile(opzioni.dataInizio, opzioni.dataFine, -1, opzioni.coefficiente)
            ' datiSterilePeriodo is reloaded with the same arguments as the tous venent fetch,
            ' giving the all-areas figures for the ramp rows 53 to 56.
            fileLog.WriteLine(vbNewLine + "PRODUTTIVITA' SCAVO RAMPE")
            fileLog.WriteLine("Obbiettivo produttività: " & datiKPIPeriodo.produttivita_ut_rampe)
            ' D53 holds the ramp target; rows 54 to 57 hold north, south, total and Estensione
            ' Sud, with tonnes per shift in column D and metres per shift in column F.
            wSheet.Cells(53, 4) = FormatNumber(datiKPIPeriodo.produttivita_ut_rampe, 2)

            'Effettuo tutti i calcoli sia in CEMENTO che in TALCO

            'NORD
            'Dati per tonnellate scavo rampe
            fileLog.WriteLine("Tonnellate scavo rampe nord: " & datiSterilePeriodo.scavoRampeNord)

            'Dati per le giornate uomo tonnellata scavo rampe
            datiStatistichePeriodo = datiStatistichePersonale.getGiornateOperaiScavo(opzioni.dataInizio, opzioni.dataFine)
            ' Ramp shifts come from the two-argument getGiornateOperaiScavo, while the Estensione
            ' Sud row further down passes 3 as a third argument.
            variabile1 = datiStatistichePeriodo.nordSottoCemento + datiStatistichePeriodo.nordSottoTalco
            fileLog.WriteLine("Giornate scavo rampe nord: " & variabile1)
            fileLog.WriteLine("Produttività scavo rampe nord: " & datiSterilePeriodo.scavoRampeNord / variabile1)
            ' The metres value is worked out before the zero check but is only written when there
            ' are shifts.
            variabile2 = datiSterilePeriodo.scavoRampeNord / CDbl(nudDensita.Value) / CDbl(nudSezione.Value)
            If variabile1 = 0 Then
                wSheet.Cells(54, 4) = "-"
                wSheet.Cells(54, 6) = "-"
            Else
                wSheet.Cells(54, 4) = FormatNumber(datiSterilePeriodo.scavoRampeNord / variabile1, 2)
                wSheet.Cells(54, 6) = FormatNumber(variabile2 / variabile1, 2)
            End If

            'SUD
            'Dati per tonnellate scavo rampe
            fileLog.WriteLine("Tonnellate scavo rampe sud: " & datiSterilePeriodo.scavoRampeSud)
            variabile1 = datiStatistichePeriodo.sudSottoCemento + datiStatistichePeriodo.sudSottoTalco
            fileLog.WriteLine("Giornate scavo rampe sud: " & variabile1)
            fileLog.WriteLine("Produttività scavo rampe sud: " & datiSterilePeriodo.scavoRampeSud / variabile1)

            variabile2 = datiSterilePeriodo.scavoRampeSud / CDbl(nudDensita.Value) / CDbl(nudSezione.Value)

            If variabile1 = 0 Then
                wSheet.Cells(55, 4) = "-"
                wSheet.Cells(55, 6) = "-"
            Else
                wSheet.Cells(55, 4) = FormatNumber(datiSterilePeriodo.scavoRampeSud / variabile1, 2)
                wSheet.Cells(55, 6) = FormatNumber(variabile2 / variabile1, 2)
            End If

            'TOTALE
            'Dati per le tonnellate scavo rampe
            fileLog.WriteLine("Tonnellate scavo rampe totale: " & datiSterilePeriodo.scavoRampeSud + datiSterilePeriodo.scavoRampeNord)
            ' The total row divides north plus south ramp tonnes by the totale field of the shift
            ' result.
            variabile1 = datiStatistichePeriodo.totale
            fileLog.WriteLine("Giornate scavo rampe totale: " & variabile1)
            fileLog.WriteLine("Produttività scavo rampe totale: " & (datiSterilePeriodo.scavoRampeSud + datiSterilePeriodo.scavoRampeNord) / variabile1)

            variabile2 = (datiSterilePeriodo.scavoRampeSud + datiSterilePeriodo.scavoRampeNord) / CDbl(nudDensita.Value) / CDbl(nudSezione.Value)

            If variabile1 = 0 Then
                wSheet.Cells(56, 4) = "-"
                wSheet.Cells(56, 6) = "-"
            Else
                wSheet.Cells(56, 4) = FormatNumber((datiSterilePeriodo.scavoRampeSud + datiSterilePeriodo.scavoRampeNord) / variabile1, 2)
                wSheet.Cells(56, 6) = FormatNumber(variabile2 / variabile1, 2)
            End If

            'SUD ESTENSIONE
            'Dati per le tonnellate scavo rampe
            datiSterilePeriodo = datiSterile.TotaleSterile(opzioni.dataInizio, opzioni.dataFine, 3, opzioni.coefficiente)
            ' Sterile and shifts are both refetched for area 3 so the last ramp row pairs
            ' Estensione Sud tonnes with Estensione Sud shifts.
            datiStatistichePeriodo = datiStatistichePersonale.getGiornateOperaiScavo(opzioni.dataInizio, opzioni.dataFine, 3)
            variabile1 = datiStatistichePeriodo.totale
            fileLog.WriteLine("Tonnellate scavo rampe sud estensione: " & datiSterilePeriodo.scavoRampeEstSud)
            variabile1 = datiStatistichePeriodo.totale
            fileLog.WriteLine("Giornate scavo rampe sud estensione: " & variabile1)
            fileLog.WriteLine("Produttività scavo rampe sud estensione: " & datiSterilePeriodo.scavoRampeEstSud / variabile1)

            ' Example: 200 tonnes with density 2.5 and section 8 gives 10 metres; over 20 shifts
            ' that writes 10.00 in D57 and 0.50 in F57.
            variabile2 = datiSterilePeriodo.scavoRampeEstSud / CDbl(nudDensita.Value) / CDbl(nudSezione.Value)

            If variabile1 = 0 Then
                wSheet.Cells(57, 4) = "-"
                wSheet.Cells(57, 6) = "-"
            Else
                wSheet.Cells(57, 4) = FormatNumber(datiSterilePeriodo.scavoRampeEstSud / variabile1, 2)
                wSheet.Cells(57, 6) = FormatNumber(variabile2 / variabile1, 2)
            End If

            'RIPARTIZIONE PRODUZIONE
            fileLog.WriteLine(vbNewLine + "RIPARTIZIONE PRODUZIONE")
            ' Rows 61 to 63 split talc production by north, south and total, with column D under
            ' talc and column E under cement, all from the detailed totals without a coefficient.
            fileLog.WriteLine("Nord sotto talco: " & datiProdDettagliatoPeriodo.totaleTalco.nordSottoTalco)
            wSheet.Cells(61, 4) = FormatNumber(datiProdDettagliatoPeriodo.totaleTalco.nordSottoTalco, 2)
            fileLog.WriteLine("Nord sotto cemento: " & datiProdDettagliatoPeriodo.totaleTalco.nordSottoCemento)
            wSheet.Cells(61, 5) = FormatNumber(datiProdDettagliatoPeriodo.totaleTalco.nordSottoCemento, 2)
            fileLog.WriteLine("Sud sotto talco: " & datiProdDettagliatoPeriodo.totaleTalco.sudSottoTalco)
            wSheet.Cells(62, 4) = FormatNumber(datiProdDettagliatoPeriodo.totaleTalco.sudSottoTalco, 2)
            fileLog.WriteLine("Sud sotto cemento: " & datiProdDettagliatoPeriodo.totaleTalco.sudSottoCemento)
            wSheet.Cells(62, 5) = FormatNumber(datiProdDettagliatoPeriodo.totaleTalco.sudSottoCemento, 2)
            fileLog.WriteLine("Totale sotto talco: " & datiProdDettagliatoPeriodo.totaleTalco.totSottoTalco)
            wSheet.Cells(63, 4) = FormatNumber(datiProdDettagliatoPeriodo.totaleTalco.totSottoTalco, 2)
            fileLog.WriteLine("Totale sotto cemento: " & datiProdDettagliatoPeriodo.totaleTalco.totSottoCemento)
            wSheet.Cells(63, 5) = FormatNumber(datiProdDettagliatoPeriodo.totaleTalco.totSottoCemento, 2)

            'RIPARTIZIONE MANODOPERA
            datiStatistichePeriodo = datiStatistichePersonale.getGiornateOperaiEstrazione(opzioni.dataInizio, opzioni.dataFine, -1)
            ' The extraction shifts are fetched again because the backfill and ramp sections
            ' overwrote datiStatistichePeriodo. Rows 69 to 71 use the same layout as the
            ' production split.
            fileLog.WriteLine(vbNewLine + "RIPARTIZIONE MANODOPERA")
            fileLog.WriteLine("Nord sotto talco: " & datiStatistichePeriodo.nordSottoTalco)
            wSheet.Cells(69, 4) = FormatNumber(datiStatistichePeriodo.nordSottoTalco, 2)
            fileLog.WriteLine("Nord sotto cemento: " & datiStatistichePeriodo.nordSottoCemento)
            wSheet.Cells(69, 5) = FormatNumber(datiStatistichePeriodo.nordSottoCemento, 2)
            fileLog.WriteLine("Sud sotto talco: " & datiStatistichePeriodo.sudSottoTalco)
            wSheet.Cells(70, 4) = FormatNumber(datiStatistichePeriodo.sudSottoTalco, 2)
            fileLog.WriteLine("Sud sotto cemento: " & datiStatistichePeriodo.sudSottoCemento)
            wSheet.Cells(70, 5) = FormatNumber(datiStatistichePeriodo.sudSottoCemento, 2)
            fileLog.WriteLine("Totale sotto talco: " & datiStatistichePeriodo.totSottoTalco)
            wSheet.Cells(71, 4) = FormatNumber(datiStatistichePeriodo.totSottoTalco, 2)
            fileLog.WriteLine("Totale sotto cemento: " & datiStatistichePeriodo.totSottoCemento)
            wSheet.Cells(71, 5) = FormatNumber(datiStatistichePeriodo.totSottoCemento, 2)

            ' Written only when every section finished; after an exception the log stops at the
            ' last completed line.
            fileLog.WriteLine("Report completato")
        Catch ex As Exception
            ' Cells written before the failure stay in the workbook, which the Finally block still
            ' saves.
            MsgBox("Errore creazione report KPI avanzato. " + ex.Message)
        Finally
            'Salva file
            fileLog.Close()
            ' The workbook, once opened, is saved even after an error, so a partly filled report can be opened.
            ' Close(False) skips a second save, and Quit ends the hidden Excel instance.
            If wBook IsNot Nothing Then
                wBook.Save()
                wBook.Close(False)
                wBook = Nothing
            End If
            If excelApp IsNot Nothing Then
                excelApp.Quit()
                excelApp = Nothing
            End If
        End Try

    End Sub

    ' STRUTTURE
    Public Structure opzioniKPI
        ''' <summary>
        ''' Start and end of the report period, both passed unchanged to every data call and written
        ''' in C2.
        ''' </summary>
        Dim dataInizio As Date
        Dim dataFine As Date
        ''' <summary>
        ''' Passed to TotaleProduzione and TotaleSterile and shown in H26 with a percent sign. 0
        ''' selects the log line about coefficients read from the daily reports.
        ''' </summary>
        Dim coefficiente As Integer
    End Structure

    ' EVENTI COMANDO
    Private Sub cmdCrea_Click(sender As System.Object, e As System.EventArgs) Handles cmdCrea.Click

        ' A structure, so the values set below are copied into the call to AvviaElaborazione.
        Dim opzioni As opzioniKPI

        ' DateTimePicker values carry a time of day as well, and CreaReportKPI compares the last
        ' entry date with these full values.
        opzioni.dataInizio = dtpInizio.Value
        opzioni.dataFine = dtpFine.Value
        ' CInt rounds the NumericUpDown value to the nearest integer, with halves going to the
        ' even number. When the box is clear a fixed 80 is used instead.
        If chkCoefficiente.Checked Then
            opzioni.coefficiente = CInt(nudCoefficiente.Value)
        Else
            opzioni.coefficiente = 80
        End If

        ' The waiting window is shown non-modally before the processing starts; ReportCompletato
        ' closes it. Me is passed so frmElaborazione gets a reference to this form.
        frmElaborazione.Show()
        frmElaborazione.AvviaElaborazione(frmElaborazione.tipologiaElaborazione.reportKPI, opzioni, Me)

    End Sub

    ' VARIABILI DI LAVORO
    Private excelApp As Excel.Application
    ''' <summary>
    ''' Set by CreaReportKPI and set back to Nothing in its Finally block, which tests these fields
    ''' before saving and quitting.
    ''' </summary>
    Private wBook As Excel.Workbook
    Private wSheet As Excel.Worksheet
    Private selection As Excel.Range

    ''' <summary>
    ''' The data sources are created once per form instance and reused by every report, so anything
    ''' they cache carries over between runs.
    ''' </summary>
    Private datiProduzione As New Produzione
    Private datiSterile As New Sterile
    Private datiRipiena As New datiRipiena
    Private datiBudget As New Budget
    ''' <summary>
    ''' CreaReportKPI calls CaricaKPI or CaricaKPIAnnuali on each run before reading from it.
    ''' </summary>
    Private datiKPI As New KPI
    Private datiAvanzamento As New avanzamentoGalleria
    Private datiStatistichePersonale As New StatistichePersonale
    ''' <summary>
    ''' Supplies the date of the last entry and the working-day counts that drive the daily targets
    ''' in rows 10 and 13.
    ''' </summary>
    Private datiGiorniLavorativi As New GiorniLavorativi

End Class
