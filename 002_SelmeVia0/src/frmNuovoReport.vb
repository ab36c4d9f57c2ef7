' Builds a multi-sheet Excel report for a chosen date range. It copies a workbook template, fills
' each requested sheet from repository and PMClasses data, and deletes each optional sheet that
' was not requested. cmdCrea_Click packs the form's choices into an opzioniReport and passes them,
' with this form, to frmElaborazione. CreaNuovoReport opens the copy in a hidden Excel instance,
' runs the page writers in a fixed order and saves the copy; ReportCompletato then lets the user
' copy that saved file elsewhere. The page writers share the excelApp, wBook, wSheet and selection
' fields, so each one points wSheet at its own sheet before writing. FormClosing shuts down any
' Excel left open and removes the temporary copy.
Imports EVNODOR.Controls.Helpers
Imports PMClasses

Public Class frmNuovoReport
    ''' <summary>
    ''' Excel instance created fresh by each CreaNuovoReport run and set back to Nothing after Quit
    ''' at the end of that run, so FormClosing only finds it set when a run stopped part way.
    ''' </summary>
    Dim excelApp As Excel.Application
    ''' <summary>
    ''' The opened TempReport.xls copy; its Save at the end of CreaNuovoReport is what
    ''' ReportCompletato later copies to the user's chosen path.
    ''' </summary>
    Dim wBook As Excel.Workbook
    ''' <summary>
    ''' Current target sheet, reassigned by every page writer and by every delete branch in
    ''' CreaNuovoReport; any code that writes cells must set it first or it will write into whatever
    ''' sheet the previous step left here.
    ''' </summary>
    Dim wSheet As Excel.Worksheet
    ''' <summary>
    ''' Scratch range used for fonts, merges and borders by the page writers; CreaPrimaPaginaNew
    ''' declares its own local of the same name, so its formatting does not touch this field.
    ''' </summary>
    Dim selection As Excel.Range

    ''' <summary>
    ''' Data sources created once with the form and reused by every run; datiTrasportato in
    ''' particular gets RicalcolaStock at the start of each run before any trasportato totals are
    ''' read from it.
    ''' </summary>
    Dim datiProduzione As New Produzione
    Dim datiSterile As New Sterile
    Dim datiRipiena As New datiRipiena
    Dim datiTrasportato As New Trasportato
    Dim datiBudget As New Budget
    Dim datiKPI As New KPI
    Dim datiAvanzamento As New avanzamentoGalleria
    Dim datiStatistichePersonale As New StatistichePersonale
    Dim datiContabilita As New Contabilita

    'variabili per verificare produzione totale e kpi
    Dim KPITotaleProduzione As Double
    ''' <summary>
    ''' Together with KPITotaleProduzione these totals are assigned only in CreaPrimaPagina, from
    ''' the same values it writes to the Totali sheet; KPITotaleTousVenent is sterile plus
    ''' production, and KPITotaleRipiena adds the four ripiena and battuti figures.
    ''' </summary>
    Dim KPITotaleSterile As Double
    Dim KPITotaleTousVenent As Double
    Dim KPITotaleSottoTalco As Double
    Dim KPITotaleNord As Double
    Dim KPITotaleRipiena As Double
    Dim KPITotaleBianco As Double

    ''' <summary>
    ''' Data context for the budget lookup and the periodic report queries; Load assigns one and
    ''' CreaPrimaPaginaNew replaces it with a new context on every call.
    ''' </summary>
    Dim _dataContext As LinqDataAccess.Produzione.Model.ProduzioneDataModel

    'file di log per debug
    Dim logFile As System.IO.StreamWriter
    ''' <summary>
    ''' Log path next to the executable; CreaNuovoReport deletes and recreates it at every run, so
    ''' it only ever holds the most recent run's steps.
    ''' </summary>
    Dim percorsoFile As String = My.Application.Info.DirectoryPath & "\logNuovoReport.txt"

    ''' <summary>
    ''' Repository and data model created with the form and kept for its lifetime; dataModel is
    ''' shared by CheckTonnellateBenna, GetDatiEsplorazione and the scavo rampe queries, while
    ''' several other calls ask LinqDALGlobals for a fresh context each time.
    ''' </summary>
    Dim repository As New LinqDataAccess.Produzione.Repository.ProduzioneRepository()
    Dim dataModel As LinqDataAccess.Produzione.Model.ProduzioneDataModel = LinqDataAccess.LinqDALGlobals.Instance.GetNewProduzioneDataContext()

#Region "log diagnostica"

    ''' <summary>
    ''' The prefix comes from ToLongDateString, which carries the date without the time, so all
    ''' entries of one run show the same stamp; the caller owns the writer and closes it.
    ''' </summary>
    Private Sub LogEntry(ByVal writer As System.IO.StreamWriter, ByVal entry As String)

        '
        ' Write the passed error.
        writer.WriteLine("[" & Now.ToLongDateString & "] - " & entry)
    End Sub

    ''' <summary>
    ''' Mails the file at the given path as an attachment to a fixed support recipient with a short
    ''' HTML body. The message is still sent when the file is missing, just without attachment. Any
    ''' failure, from building the message to the SMTP exchange, lands in the single catch, which
    ''' only shows a message box and does not rethrow. The parameter shadows the form field of the
    ''' same name.
    ''' </summary>
    Private Sub SendFile(ByVal percorsoFile As String)
        Dim smtpClient As String = "smtp.gmail.com"
        Dim smtpClientPort As Integer = 587

        Dim mailFrom As String = "pm.report@mail.example"
        Dim mailPwd As String = "<SMTP_PASSWORD>"
        Dim enableSSL As Boolean = True

        ' The client targets port 587 and EnableSsl is set below, which for System.Net.Mail means
        ' the session is upgraded with STARTTLS after connecting rather than opened over TLS
        ' directly.
        Dim mailClient As New System.Net.Mail.SmtpClient(smtpClient, smtpClientPort)
        Dim mailCredential As New Net.NetworkCredential(mailFrom, mailPwd)

        Dim mex As New System.Net.Mail.MailMessage

        Try

            'autenticazione con credenziali
            mailClient.Credentials = mailCredential

            'da attivare con gmail e tls
            mailClient.EnableSsl = enableSSL

            mex.Subject = "PM - Log creazione nuovo report"
            '
            ' Indirizzo del mittente
            mex.From = New System.Net.Mail.MailAddress(mailFrom)

            '
            ' Corpo del messaggio
            Dim html As String = "<html>"
            html = html & "<h2>WM - Job aggiornamento statistiche</h2>"
            html = html & "<br>"
            html = html & "File allegato con log eventi..."
            html = html & "</html>"

            '
            ' Destinatari del messaggio
            mex.To.Add(New System.Net.Mail.MailAddress("pm.support@mail.example"))
            ' Il metodo Add() consente di aggiungere destinatari multipli.

            mex.IsBodyHtml = True

            ' Possiamo trattare il corpo del messaggio in formato HTML
            mex.Body = html

            ' aggiunge allegato se esiste
            If IO.File.Exists(percorsoFile) Then
                ' The attachment's content disposition is given the file's own creation, write and
                ' access times, so the receiving mail client shows the log's real timestamps
                ' instead of the send time.
                Dim allegato As System.Net.Mail.Attachment
                allegato = New System.Net.Mail.Attachment(percorsoFile)

                Dim disposition = allegato.ContentDisposition
                disposition.CreationDate = IO.File.GetCreationTime(percorsoFile)
                disposition.ModificationDate = IO.File.GetLastWriteTime(percorsoFile)
                disposition.ReadDate = IO.File.GetLastAccessTime(percorsoFile)

                mex.Attachments.Add(allegato)
            End If

            ' Send is synchronous, so the calling thread waits until the server accepts the
            ' message or the call throws into the catch below.
            mailClient.Send(mex)

        Catch ex As Exception
            MsgBox("Errore invio log creazione report", MsgBoxStyle.Critical, "Log diagnostico report")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Runs the whole generation for one set of options: benna tonnage check, optional data
    ''' extraction, template copy, hidden Excel, each page in a fixed order, then save and shutdown.
    ''' It has no catch of its own, so an exception from the copy, the Excel open or a sheet lookup
    ''' leaves excelApp and wBook set and the log open; FormClosing then closes them. GasolioCdc,
    ''' ConsumiCdc, OreOperaiLavoro and CreazioneDatiDettagliati catch their own errors, so a
    ''' failure there still lets later pages run and the workbook save.
    ''' </summary>
    Public Sub CreaNuovoReport(ByVal opzioni As opzioniReport)
        'chiama la classe che si occupa di aggiornare il report
        Dim sezionePM As New ReportProduzioneHelperClass

        'verifica le tonnellate delle benne in automatico
        repository.CheckTonnellateBenna(dataModel, opzioni.dataInizio, opzioni.dataFine)

        ' The tonnage check above has already run over the same range. EstraiDati is called on the
        ' same sezionePM instance that later writes the four Dettaglio sheets, with the same three
        ' detail flags it passes on; when none of the four options is set it is skipped, and none
        ' of the GeneraDettaglio calls below is reached either.
        If opzioni.dettaglioProduzione Or opzioni.dettaglioMacchine Or opzioni.dettaglioMateriale Or opzioni.dettaglioPersonale Then
            'estrae i dati per la sezione PM'
            sezionePM.EstraiDati(opzioni.dataInizio, opzioni.dataFine, opzioni.dettaglioPersonale, opzioni.dettaglioMateriale, opzioni.dettaglioMacchine)
        End If

        'controllo su esistenza file
        'test log diagnostica
        If IO.File.Exists(percorsoFile) Then
            IO.File.Delete(percorsoFile)
        End If

        ' The writer stays open for the whole run; entries are buffered by the StreamWriter and
        ' written out when it is closed as the last step of this method.
        logFile = New IO.StreamWriter(percorsoFile)

        LogEntry(logFile, "Copio il modello nel file temporaneo....")

        ' The template itself is never opened; all edits and the final Save go to TempReport.xls.
        ' The template must contain every sheet named below, because both the fill branch and the
        ' delete branch look each sheet up by name and Worksheets throws on an unknown name.
        FileCopy(My.Application.Info.DirectoryPath & "\Modelli\ProvaReportb.xls", My.Application.Info.DirectoryPath & "\TempReport.xls")
        LogEntry(logFile, "Copiato il modello nel file temporaneo!")

        LogEntry(logFile, "Inizializzo excel...")

        excelApp = New Excel.Application
        ' Open is called with UpdateLinks False and ReadOnly False; the workbook must be writable
        ' because wBook.Save at the end writes back into this same file.
        wBook = excelApp.Workbooks.Open(My.Application.Info.DirectoryPath & "\TempReport.xls", False, False)
        LogEntry(logFile, "Excel inizializzato e file aperto!")

        ' With DisplayAlerts off, the sheet deletions below happen without Excel's confirmation
        ' prompt, which would otherwise block a hidden instance that no user can see.
        excelApp.Visible = False
        excelApp.DisplayAlerts = False

        ' Uses the end picker's own Value, not opzioni.dataFine, so it receives the control's date
        ' with whatever time it holds rather than the 23:59:59 end built in cmdCrea_Click; it runs
        ' before any page reads trasportato totals.
        datiTrasportato.RicalcolaStock(dataFine.Value)

        LogEntry(logFile, "Inizio a creare il report in base alle opzioni...")

        ' The summary page has no option of its own and is always written, before any optional
        ' sheet is filled or removed.
        LogEntry(logFile, "Creazione prima pagina (per ora senza log dettagliato)...")

        'creazione pagina 1
        CreaPrimaPaginaNew(opzioni.dataInizio, opzioni.dataFine)
        LogEntry(logFile, "Prima pagina creata!")

        'pagina dati dettagliati
        If opzioni.dettagliProduzione Then
            ' This block follows dettagliProduzione (the flag spelled with an i), which drives the
            ' daily Dati sheet; dettaglioProduzione further down is a separate flag for the
            ' Dettaglio Produzione sheet. Every optional block below either fills its sheet or
            ' deletes it, so the saved workbook contains only the pages that were asked for.
            LogEntry(logFile, "Creazione pagina dati dettagliati...")
            CreazioneDatiDettagliati(opzioni.dataInizio, opzioni.dataFine)
            LogEntry(logFile, "Creazione pagina dati dettagliati completata!")
        Else
            ' Deleting needs the sheet to exist in the template; Excel's delete confirmation is
            ' suppressed by the DisplayAlerts setting made after opening.
            LogEntry(logFile, "Elimino i fogli dati dettagliati che non sono stati richiesti...")
            wSheet = wBook.Worksheets("Dati")
            wSheet.Delete()
            LogEntry(logFile, "Fogli dati dettagliati eliminati!")
        End If

        'pagina statistiche personale
        If opzioni.statistichePersonale Then
            LogEntry(logFile, "Creazione pagina dati statistiche personale...")
            ' escludiSabati reaches only this page; its checkbox is enabled only while the
            ' personnel statistics option is checked.
            CreaStatistichePersonale(opzioni.dataInizio, opzioni.dataFine, opzioni.escludiSabati)
            LogEntry(logFile, "Creazione pagina dati statistiche personale completata!")
        Else
            LogEntry(logFile, "Elimino i fogli dati statistiche personale che non sono stati richiesti...")
            wSheet = wBook.Worksheets("Statistiche Personale")
            wSheet.Delete()
            LogEntry(logFile, "Fogli dati statistiche personale eliminati!")
        End If

        'pagina consumi per cdc
        If opzioni.consumiCdc Then
            LogEntry(logFile, "Creazione pagina dati consumi per cdc...")
            ' One option controls two sheets, materials per cost centre and diesel per cost
            ' centre, and the else branch removes both together.
            ConsumiCdc(opzioni.dataInizio, opzioni.dataFine)
            GasolioCdc(opzioni.dataInizio, opzioni.dataFine)
            LogEntry(logFile, "Creazione pagina dati consumi per cdc completata!")
        Else
            LogEntry(logFile, "Elimino i fogli dati consumi per cdc che non sono stati richiesti...")
            wSheet = wBook.Worksheets("Consumi cdc")
            wSheet.Delete()
            wSheet = wBook.Worksheets("Gasolio")
            wSheet.Delete()
            LogEntry(logFile, "Fogli dati consumi per cdc eliminati!")
        End If

        If opzioni.oreOperaiLavori Then
            LogEntry(logFile, "Creazione pagina ore lavoro operai...")
            ' Writes labour hours per type of work into the Ore Operai sheet; see OreOperaiLavoro
            ' for the row layout.
            OreOperaiLavoro(opzioni.dataInizio, opzioni.dataFine)
            LogEntry(logFile, "Creazione pagina ore lavoro operai completata!")
        Else
            LogEntry(logFile, "Elimino i fogli ore lavoro operai che non sono stati richiesti...")
            wSheet = wBook.Worksheets("Ore Operai")
            wSheet.Delete()
            LogEntry(logFile, "Fogli ore lavoro operai eliminati!")
        End If

        If opzioni.dettaglioProduzione Then
            LogEntry(logFile, "Creazione pagina dettaglio produzione (nuovo report 20/10/2012)...")
            ' Each of the four Dettaglio sheets is written by the ReportProduzioneHelperClass
            ' instance that ran EstraiDati at the top of this method, so extraction and these four
            ' branches hang on the same option flags.
            wSheet = wBook.Worksheets("Dettaglio Produzione")
            sezionePM.GeneraDettaglioProduzione(wSheet)
            LogEntry(logFile, "Creazione pagina dettaglio produzione (nuovo report 20/10/2012) completata!")
        Else
            LogEntry(logFile, "Elimino il foglio dettaglio produzione che non è stato richiesto...")
            wSheet = wBook.Worksheets("Dettaglio Produzione")
            wSheet.Delete()
            LogEntry(logFile, "Foglio dettaglio produzione eliminato!")
        End If

        If opzioni.dettaglioPersonale Then
            LogEntry(logFile, "Creazione pagina dettaglio personale (nuovo report 20/10/2012)...")
            wSheet = wBook.Worksheets("Dettaglio Personale")
            sezionePM.GeneraDettaglioPersonale(wSheet)
            LogEntry(logFile, "Creazione pagina dettaglio produzione (nuovo report 20/10/2012) completata!")
        Else
            LogEntry(logFile, "Elimino il foglio dettaglio personale che non è stato richiesto...")
            wSheet = wBook.Worksheets("Dettaglio Personale")
            wSheet.Delete()
            LogEntry(logFile, "Foglio dettaglio personale eliminato!")

        End If

        If opzioni.dettaglioMacchine Then
            LogEntry(logFile, "Creazione pagina dettaglio macchine (nuovo report 20/10/2012)...")
            wSheet = wBook.Worksheets("Dettaglio Macchine")
            sezionePM.GeneraDettaglioMacchine(wSheet)
            LogEntry(logFile, "Creazione pagina dettaglio macchine (nuovo report 20/10/2012) completata!")
        Else
            LogEntry(logFile, "Elimino il foglio dettaglio macchine che non è stato richiesto...")
            wSheet = wBook.Worksheets("Dettaglio Macchine")
            wSheet.Delete()
            LogEntry(logFile, "Foglio dettaglio macchine eliminato!")
        End If

        If opzioni.dettaglioMateriale Then
            LogEntry(logFile, "Creazione pagina dettaglio materiale (nuovo report 20/10/2012)...")
            wSheet = wBook.Worksheets("Dettaglio Materiali")
            sezionePM.GeneraDettaglioMateriale(wSheet)
            LogEntry(logFile, "Creazione pagina dettaglio materiale (nuovo report 20/10/2012) completata!")
        Else
            LogEntry(logFile, "Elimino il foglio dettaglio materiale che non è stato richiesto...")
            wSheet = wBook.Worksheets("Dettaglio Materiali")
            wSheet.Delete()
            LogEntry(logFile, "Foglio dettaglio materiale eliminato!")
        End If

        If opzioni.reportHSE Then
            LogEntry(logFile, "Creazione pagina report HSE")
            wSheet = wBook.Worksheets("Report HSE")
            ' The HSE page is written through ReportHSEHelper with its own date range and does not
            ' depend on the extraction done by sezionePM.
            ReportHSEHelper.GeneraReportHSE(wSheet, opzioni.dataInizio, opzioni.dataFine)
            LogEntry(logFile, "Creazione pagina report HSE completata!")
        Else
            LogEntry(logFile, "Elimino il foglio report HSE che non è stato richiesto...")
            wSheet = wBook.Worksheets("Report HSE")
            wSheet.Delete()
            LogEntry(logFile, "Foglio report HSE eliminato!")
        End If

        If opzioni.avanzamentoTopografi Then
            LogEntry(logFile, "Creazione pagina report metri avanzamento topografi")
            wSheet = wBook.Worksheets("Metri avanzamento cantieri")
            ' The advance-in-metres page takes the dates directly; avanzamentoTopografi is not
            ' among the flags that trigger EstraiDati above.
            sezionePM.GeneraDettaglioAvanzamentoCantieri(wSheet, opzioni.dataInizio, opzioni.dataFine)
            LogEntry(logFile, "Creazione pagina metri avanzamento topografi completata!")
        Else
            LogEntry(logFile, "Elimino il foglio metri avanzamento topografi che non è stato richiesto...")
            wSheet = wBook.Worksheets("Metri avanzamento cantieri")
            wSheet.Delete()
            LogEntry(logFile, "Foglio Metri avanzamento cantieri eliminato!")
        End If

        LogEntry(logFile, "Creazione report completata, chiudo excel")
        ' Save writes into TempReport.xls; Close(False) then skips a second save, and clearing
        ' wBook and excelApp after Quit tells FormClosing that nothing is left to shut down.
        wBook.Save()
        wBook.Close(False)
        wBook = Nothing
        excelApp.Quit()
        excelApp = Nothing
        LogEntry(logFile, "Excel chiuso")
        ' The log is closed only after the final Excel message, so the file ends with that entry.
        logFile.Close()
    End Sub

    ''' <summary>
    ''' Finishes a run from the user's side: it closes the progress form, proposes a file name from
    ''' the two pickers and copies TempReport.xls to the chosen path. The temp file itself stays in
    ''' place until Load or FormClosing deletes it. cmdCrea is re-enabled after a save, a cancel or
    ''' an error alike.
    ''' </summary>
    Public Sub ReportCompletato()
        'report creato, abilita "crea" e lo salva
        Try
            frmElaborazione.Close()
            dlgSave.Filter = "File di Microsoft excel|*.xls"
            Dim nomefile As String
            ' The name uses the pickers' values formatted as short dates in the current culture;
            ' the next line turns every slash into a dash because a slash cannot appear in a
            ' Windows file name.
            nomefile = "Report dal " & FormatDateTime(dataInizio.Value, DateFormat.ShortDate) & " al " & FormatDateTime(dataFine.Value, DateFormat.ShortDate)
            nomefile = nomefile.Replace("/", "-")
            dlgSave.FileName = nomefile
            If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' SaveFileDialog asks before replacing an existing file by default, so FileCopy
                ' only runs on a path the user has confirmed.
                FileCopy(My.Application.Info.DirectoryPath & "\TempReport.xls", dlgSave.FileName)
            End If
        Catch ex As Exception
            MsgBox("Errore nel salvataggio del report. " & ex.Message, MsgBoxStyle.Critical, "Creazione nuovo report")
        End Try
        cmdCrea.Enabled = True

    End Sub
    ''' <summary>
    ''' Collects the dates and check boxes into an opzioniReport and starts the processing form; the
    ''' button stays disabled until ReportCompletato turns it back on.
    ''' </summary>
    Private Sub cmdCrea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCrea.Click
        'crea il report
        Dim opzioni As opzioniReport

        'inizio e fine

        opzioni.dataInizio = New DateTime(dataInizio.Value.Year, dataInizio.Value.Month, dataInizio.Value.Day)
        ' The start is truncated to midnight and the end becomes the last second of its day.
        ' Example: an end picked at 14:30 on day 15 becomes day 15 at 00:00:00, then day 16 at
        ' 00:00:00, then day 15 at 23:59:59, so a query with an inclusive end covers that whole
        ' day.
        opzioni.dataFine = New DateTime(dataFine.Value.Year, dataFine.Value.Month, dataFine.Value.Day).AddDays(1).AddSeconds(-1)


        opzioni.consumiCdc = chkConsumiCdc.Checked
        ' Two similarly named boxes feed two different flags: chkDettaglioProd sets
        ' dettagliProduzione (the Dati sheet), while chkDettaglioProduzione below sets
        ' dettaglioProduzione (the Dettaglio Produzione sheet).
        opzioni.dettagliProduzione = chkDettaglioProd.Checked
        opzioni.statistichePersonale = chkStatPersonale.Checked
        opzioni.escludiSabati = chkSabati.Checked
        opzioni.oreOperaiLavori = chkOreOperaiLavoro.Checked

        opzioni.dettaglioProduzione = chkDettaglioProduzione.Checked
        opzioni.dettaglioMacchine = chkDettaglioMacchine.Checked
        opzioni.dettaglioMateriale = chkDettaglioMateriali.Checked
        opzioni.dettaglioPersonale = chkDettaglioPersonale.Checked

        opzioni.reportHSE = chkReportHSE.Checked
        opzioni.avanzamentoTopografi = chkMetriTopografi.Checked

        ' Disabling the button keeps a second run from starting while one is in progress; only
        ' ReportCompletato enables it again.
        cmdCrea.Enabled = False
        frmElaborazione.Show()
        ' The job type tells frmElaborazione which processing to run, and the options and this
        ' form instance are handed over with it.
        frmElaborazione.AvviaElaborazione(frmElaborazione.tipologiaElaborazione.nuovoReport, opzioni, Me)
    End Sub

#Region "Pagine"

    ''' <summary>
    ''' Writes diesel litres per cost centre and subledger into the Gasolio sheet. The layout is a
    ''' title in row 3, then from row 5 one bold header per cost centre, and under it an italic
    ''' subledger row plus a quantity row per subledger, with a blank row after each cost centre.
    ''' Errors are shown and logged and leave the sheet partly written.
    ''' </summary>
    Private Sub GasolioCdc(ByVal dataInizio As Date, ByVal dataFine As Date)
        Dim datiGasolio As New ConsumiGasolio
        Try

            Dim gasolioPerCdc As PMClasses.ConsumiGasolio.gasolioCdc
            Dim dettagliGasolioCdc As PMClasses.ConsumiGasolio.dettaglioGasolioCdc
            Dim hTGasolio As Collections.Hashtable

            Dim range, offset As String
            Dim rowPosition As Integer

            wSheet = wBook.Worksheets("Gasolio")


            range = "A3"
            offset = "B3"

            wSheet.Cells(3, 1) = "Consumi gasolio per centro di costo"
            ' Indexing the worksheet with two cell names returns the rectangle between them, A3:B3
            ' here; font sizes are raised relative to whatever size the template cell already has.
            selection = wSheet(range, offset)
            selection.Font.Size += 4
            selection = wSheet(range, offset)
            selection.Font.Bold = True
            rowPosition = 5

            ' The Hashtable's Values come back in hash order, not sorted by cost centre, so the
            ' order of the blocks on the sheet follows the table's internal order.
            hTGasolio = datiGasolio.GasolioPerCdc(dataInizio, dataFine)

            For Each gasolioPerCdc In hTGasolio.Values
                selection = wSheet("A" & rowPosition, "B" & rowPosition)
                selection.Font.Size += 2
                selection.Font.Bold = True
                wSheet.Cells(rowPosition, 1) = "Cdc: " & gasolioPerCdc.cdc

                rowPosition += 1

                For Each dettagliGasolioCdc In gasolioPerCdc.dettagliGasolioCdc.Values
                    selection = wSheet("a" & rowPosition, "b" & rowPosition)
                    selection.Font.Size += 1
                    selection.Font.Italic = True
                    wSheet.Cells(rowPosition, 1) = "Subledger: " & dettagliGasolioCdc.subledger
                    rowPosition += 1

                    wSheet.Cells(rowPosition, 1) = "Quantità (litri)"
                    wSheet.Cells(rowPosition, 2) = dettagliGasolioCdc.gasolio
                    ' "#,##.00" shows a thousands separator and two decimals, so 1234.5 litres
                    ' appear as 1,234.50 with the separators of Excel's locale.
                    wSheet.Cells(rowPosition, 2).NumberFormat = "#,##.00"

                    rowPosition += 1

                Next

                rowPosition += 1
            Next

            ' After the last block rowPosition sits two rows past the last quantity row. Example:
            ' one cost centre with one subledger fills rows 5 to 7, rowPosition ends at 9, and the
            ' border runs over A3:B7; with no data it stays 5 and the border covers only A3:B3.
            offset = "B" & rowPosition - 2
            selection = wSheet(range, offset)
            selection.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
            selection.Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous

        Catch ex As Exception
            MsgBox("Errore creazione report consumi gasolio per cdc. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            mdlVariabili.utility.LogErrore("frmNuovoReport", "Errore creazione report consumi gasolio per cdc. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes materials consumed per cost centre and subledger into the Consumi cdc sheet. Each
    ''' cost centre has a bold header row; each subledger gets an italic row, a bold row of eight
    ''' column headings and one row per material line. A blank row follows each cost centre, and a
    ''' double outline with inner grid is drawn around A3 to the last material row.
    ''' </summary>
    Private Sub ConsumiCdc(ByVal dataInizio As Date, ByVal dataFine As Date)
        Dim datiConsumi As New Consumi
        Try
            Dim recordMaterialiCdc As Consumi.recordMaterialiCdc
            Dim dettagliMaterialiCdc As Consumi.dettaglioMaterialeCdc
            Dim consumoMateriale As Consumi.rigaConsumoCdc

            Dim range, offset As String
            Dim rowPosition As Integer

            Dim hTConsumiCdc As Collections.Hashtable


            wSheet = wBook.Worksheets("Consumi cdc")

            range = "A3"
            offset = "C3"

            wSheet.Cells(3, 1) = "Consumi materiali per centro di costo"
            selection = wSheet(range, offset)
            ' The title is merged across A3:C3; the next lines bold A3:C4, and rowPosition starts
            ' at 4, so the first cost centre header lands in that bolded row 4.
            selection.Merge()
            selection.Font.Size += 4

            offset = "C4"
            selection = wSheet(range, offset)
            selection.Font.Bold = True

            rowPosition = 4

            hTConsumiCdc = datiConsumi.getConsumiCdc(dataInizio, dataFine)

            ' As in GasolioCdc, Hashtable order decides the order of the cost centre blocks, and
            ' each block spans columns A to H to match the eight fields written per material line.
            For Each recordMaterialiCdc In hTConsumiCdc.Values
                'scrive cdc
                selection = wSheet("A" & rowPosition, "H" & rowPosition)
                selection.Font.Size += 2
                selection.Font.Bold = True
                wSheet.Cells(rowPosition, 1) = "Cdc: " & recordMaterialiCdc.cdc
                rowPosition = rowPosition + 1

                For Each dettagliMaterialiCdc In recordMaterialiCdc.dettaglioMaterialeCdc.Values
                    selection = wSheet("A" & rowPosition, "H" & rowPosition)
                    selection.Font.Size += 1
                    selection.Font.Italic = True
                    wSheet.Cells(rowPosition, 1) = "Subledger: " & dettagliMaterialiCdc.subledger
                    rowPosition = rowPosition + 1

                    wSheet.Cells(rowPosition, 1) = "Codice"
                    wSheet.Cells(rowPosition, 2) = "Materiale"
                    wSheet.Cells(rowPosition, 3) = "Quantita"
                    wSheet.Cells(rowPosition, 4) = "Unità"
                    wSheet.Cells(rowPosition, 5) = "Desc. Subleger"
                    wSheet.Cells(rowPosition, 6) = "Cod. Subleger"
                    wSheet.Cells(rowPosition, 7) = "Desc. c.d.c."
                    wSheet.Cells(rowPosition, 8) = "Cod. c.d.c."
                    selection = wSheet("A" & rowPosition, "I" & rowPosition)
                    selection.Font.Bold = True

                    rowPosition = rowPosition + 1

                    For Each consumoMateriale In dettagliMaterialiCdc.dettaglioMateriali
                        wSheet.Cells(rowPosition, 1) = consumoMateriale.codice
                        wSheet.Cells(rowPosition, 2) = consumoMateriale.materiale
                        wSheet.Cells(rowPosition, 3) = consumoMateriale.quantita
                        wSheet.Cells(rowPosition, 4) = consumoMateriale.unitaMisura
                        wSheet.Cells(rowPosition, 5) = consumoMateriale.descSubleger
                        wSheet.Cells(rowPosition, 6) = consumoMateriale.codSubleger
                        wSheet.Cells(rowPosition, 7) = consumoMateriale.descCdc
                        wSheet.Cells(rowPosition, 8) = consumoMateriale.codCdc

                        rowPosition = rowPosition + 1
                    Next

                Next

                rowPosition = rowPosition + 1

            Next

            ' Example: one cost centre with one subledger and two materials uses rows 4 to 8,
            ' rowPosition ends at 10, and the border runs over A3:H8.
            offset = "H" & rowPosition - 2
            selection = wSheet(range, offset)
            selection.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
            selection.Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous

        Catch ex As Exception
            MsgBox("Errore creazione report consumi per cdc. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            mdlVariabili.utility.LogErrore("frmNuovoReport", "Errore creazione report consumi per cdc. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes presence and absence days for the period into the Statistiche Personale sheet. The
    ''' sheet shows a PRESENTI line with its breakdown, then ASSENTI with its breakdown, then
    ''' TOTALE, each with days and a percentage. There is no try block, so an exception here travels
    ''' up to CreaNuovoReport.
    ''' </summary>
    Private Sub CreaStatistichePersonale(ByVal dataInizio As Date, ByVal dataFine As Date, ByVal escludiSabati As Boolean)
        Dim staticaPersonale As StatistichePersonale.Assenteismo
        Dim dettaglioStato As StatistichePersonale.dettaglioStato

        Dim range, offset As String
        Dim totaleUomini As Integer

        wSheet = wBook.Worksheets("Statistiche Personale")

        range = "A3"
        selection = wSheet("A4", "C4")
        selection.Font.Bold = True
        selection.Font.Size = 14
        selection.HorizontalAlignment = Excel.Constants.xlCenter

        wSheet.Cells(4, 1) = "Stato"
        wSheet.Cells(4, 2) = "Giornate"
        ' The leading apostrophe makes Excel store the heading as literal text instead of
        ' interpreting the percent sign.
        wSheet.Cells(4, 3) = "'%"

        ' The saturday option is passed straight to getDatiAssenteismo; everything written below
        ' comes from the one Assenteismo result.
        staticaPersonale = datiStatistichePersonale.getDatiAssenteismo(dataInizio, dataFine, escludiSabati)
        wSheet.Cells(5, 1) = "PRESENTI"
        wSheet.Cells(5, 2) = staticaPersonale.presenti
        ' Group percentages are taken over presenti plus assenti. Example: 180 present days and 20
        ' absent days give 90.00 here and 10.00 for ASSENTI.
        wSheet.Cells(5, 3) = staticaPersonale.presenti * 100 / (staticaPersonale.presenti + staticaPersonale.assenti)
        wSheet.Cells(5, 3).NumberFormat = "#,##.00"
        totaleUomini = 5

        For Each dettaglioStato In staticaPersonale.dettaglioPresenti
            totaleUomini = totaleUomini + 1
            wSheet.Cells(totaleUomini, 1) = "'- " & dettaglioStato.dettaglio
            wSheet.Cells(totaleUomini, 2) = dettaglioStato.numero
            ' Detail percentages are relative to their own group, not to the grand total. Example:
            ' a presence detail of 45 days out of 180 present shows 25.00.
            wSheet.Cells(totaleUomini, 3) = dettaglioStato.numero * 100 / staticaPersonale.presenti
            wSheet.Cells(totaleUomini, 3).NumberFormat = "#,##.00"
        Next

        totaleUomini = totaleUomini + 1

        wSheet.Cells(totaleUomini, 1) = "ASSENTI"
        wSheet.Cells(totaleUomini, 2) = staticaPersonale.assenti
        wSheet.Cells(totaleUomini, 3) = staticaPersonale.assenti * 100 / (staticaPersonale.presenti + staticaPersonale.assenti)
        wSheet.Cells(totaleUomini, 3).NumberFormat = "#,##.00"

        For Each dettaglioStato In staticaPersonale.dettaglioAssenti
            totaleUomini = totaleUomini + 1
            wSheet.Cells(totaleUomini, 1) = "'- " & dettaglioStato.dettaglio
            wSheet.Cells(totaleUomini, 2) = dettaglioStato.numero
            wSheet.Cells(totaleUomini, 3) = dettaglioStato.numero * 100 / staticaPersonale.assenti
            wSheet.Cells(totaleUomini, 3).NumberFormat = "#,##.00"
        Next

        totaleUomini = totaleUomini + 1
        wSheet.Cells(totaleUomini, 1) = "TOTALE"
        wSheet.Cells(totaleUomini, 2) = staticaPersonale.assenti + staticaPersonale.presenti


        ' totaleUomini now holds the TOTALE row, so the outline spans A3 to column D of that row,
        ' one row above the headings and one column beyond the three written.
        offset = "D" & totaleUomini
        selection = wSheet(range, offset)
        selection.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlDouble
        selection.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlDouble
        selection.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlDouble
        selection.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlDouble
        selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
        selection.Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous
    End Sub

    Private Sub CreaStatisticheConsumiProduzione()

    End Sub

    Private Sub CreaStatisticheConsumiCdc()

    End Sub
    ''' <summary>
    ''' Fills the fixed cells of the Riepilogo produzione sheet: optional monthly budget, workers
    ''' and hours, production by quality, sterile, ramps, ripiena and battuti, exploration,
    ''' drilling, transport and stock. Each value goes to hard-coded coordinates that must match the
    ''' template, which supplies the labels and any formulas. The esplorazione, scavo rampe and
    ''' sondaggi sections each have their own catch, so one failing source does not stop the rest of
    ''' the page.
    ''' </summary>
    Private Sub CreaPrimaPaginaNew(ByVal dataInizio As Date, ByVal dataFine As Date)
        Dim datiDocline As New LinqDataAccess.Repository.RapportiniRepository
        Dim datiEsplorazione As New LinqDataAccess.Repository.MetriEsplorazioneRepository
        Dim repositorySterile As New LinqDataAccess.Repository.SterileRepository
        Dim repositoryProduzione As New LinqDataAccess.Produzione.Repository.ProduzioneRepository
        Dim _budget As LinqDataAccess.Produzione.Model.budget
        Dim selection As Excel.Range

        Dim datiRapportini As New LinqDataAccess.Produzione.Repository.RapportiniRepository

        ' altroSterile is read through a freshly created context and written to C16 further down.
        Dim altroSterile As Double = repository.GetAltroSterile(LinqDataAccess.LinqDALGlobals.Instance.GetNewProduzioneDataContext(), dataInizio, dataFine)

        Dim dettaglioOreOperai As PMClasses.StatistichePersonale.dettaglioGiornate

        wSheet = wBook.Worksheets("Riepilogo produzione")

        wSheet.Cells(1, 3) = "Dati da " & FormatDateTime(dataInizio, DateFormat.LongDate) & " a " & FormatDateTime(dataFine, DateFormat.LongDate)
        ' _dataContext is replaced with a new context on every call; the budget lookup below uses
        ' it.
        _dataContext = LinqDataAccess.LinqDALGlobals.Instance.GetNewProduzioneDataContext

        ' Only the month numbers are compared, and the budget fetched is the one for dataInizio's
        ' date; when there is no budget rows 3 and 4 keep whatever the template has.
        If dataInizio.Month = dataFine.Month Then
            _budget = repositoryProduzione.GetBudgetByDate(_dataContext, dataInizio)
            If Not _budget Is Nothing Then
                wSheet.Cells(3, 1) = "BUDGET TALCO MESE [t]"
                wSheet.Cells(3, 2) = _budget.prod_talco
                wSheet.Cells(3, 2).NumberFormat = "#,##.00"

                wSheet.Cells(4, 1) = "DIFFERENZA BUDGET MESE [t]"
                selection = wSheet.Cells(4, 2)
                ' B4 is a live formula, template cell C13 minus the budget in B3. Its format shows
                ' negatives in red with a minus sign, so -250 appears as red -250.00 and 250 as
                ' 250.00.
                selection.Formula = "=C13-B3"
                selection.NumberFormat = "[Red][<-0]-#,##.00;#,##.00"
                selection.HorizontalAlignment = excel.XlHAlign.xlHAlignRight
            End If
        End If

        'operai impiegati in estrazione
        dettaglioOreOperai = datiStatistichePersonale.getGiornateOperaiEstrazione(dataInizio, dataFine, -1)

        ' Row 6 holds worker days per zone in two columns each, sotto talco then sotto cemento:
        ' D/E Nord, G/H Sud, J/K EstSud, M/N EstNord. Columns F, I, L and O, which carry zone
        ' totals in rows 8 to 12, are not written for rows 6 and 7.
        wSheet.Cells(6, 4) = dettaglioOreOperai.nordSottoTalco
        wSheet.Cells(6, 4).NumberFormat = "#,##.00"
        wSheet.Cells(6, 5) = dettaglioOreOperai.nordSottoCemento
        wSheet.Cells(6, 5).NumberFormat = "#,##.00"

        wSheet.Cells(6, 7) = dettaglioOreOperai.sudSottoTalco
        wSheet.Cells(6, 7).NumberFormat = "#,##.00"
        wSheet.Cells(6, 8) = dettaglioOreOperai.sudSottoCemento
        wSheet.Cells(6, 8).NumberFormat = "#,##.00"

        wSheet.Cells(6, 10) = dettaglioOreOperai.EstSudSottoTalco
        wSheet.Cells(6, 10).NumberFormat = "#,##.00"
        wSheet.Cells(6, 11) = dettaglioOreOperai.EstSudSottoCemento
        wSheet.Cells(6, 11).NumberFormat = "#,##.00"

        wSheet.Cells(6, 13) = dettaglioOreOperai.EstNordSottoTalco
        wSheet.Cells(6, 13).NumberFormat = "#,##.00"
        wSheet.Cells(6, 14) = dettaglioOreOperai.EstNordSottoCemento
        wSheet.Cells(6, 14).NumberFormat = "#,##.00"

        'ore lavorate in estrazione
        wSheet.Cells(7, 4) = dettaglioOreOperai.nordSottoTalco * 8
        ' Row 7 turns the same worker days into hours at 8 per day; 12.5 days become 100 hours,
        ' and "#,##" shows them without decimals.
        wSheet.Cells(7, 4).NumberFormat = "#,##"
        wSheet.Cells(7, 5) = dettaglioOreOperai.nordSottoCemento * 8
        wSheet.Cells(7, 5).NumberFormat = "#,##"

        wSheet.Cells(7, 7) = dettaglioOreOperai.sudSottoTalco * 8
        wSheet.Cells(7, 7).NumberFormat = "#,##"
        wSheet.Cells(7, 8) = dettaglioOreOperai.sudSottoCemento * 8
        wSheet.Cells(7, 8).NumberFormat = "#,##"

        wSheet.Cells(7, 10) = dettaglioOreOperai.EstSudSottoTalco * 8
        wSheet.Cells(7, 10).NumberFormat = "#,##"
        wSheet.Cells(7, 11) = dettaglioOreOperai.EstSudSottoCemento * 8
        wSheet.Cells(7, 11).NumberFormat = "#,##"

        wSheet.Cells(7, 13) = dettaglioOreOperai.EstNordSottoTalco * 8
        wSheet.Cells(7, 13).NumberFormat = "#,##"
        wSheet.Cells(7, 14) = dettaglioOreOperai.EstNordSottoCemento * 8
        wSheet.Cells(7, 14).NumberFormat = "#,##"

        'tabella 1 produzione'
        Dim totProduzione As PMClasses.Produzione.totaliProduzioneDettagliata
        ' One TotaleProduzioneDettagliata call feeds rows 8, 9, 11 and 12 (doc, bianco, grigio,
        ' sterile grigio); row 10 is left to the template.
        totProduzione = datiProduzione.TotaleProduzioneDettagliata(dataInizio, dataFine)

        'doc'
        With totProduzione.talcoDoc
            ' Every production row uses the same twelve columns, D to O: per zone sotto talco,
            ' sotto cemento and zone total, in the order Nord, Sud, EstSud, EstNord.
            wSheet.Cells(8, 4) = .nordSottoTalco
            wSheet.Cells(8, 5) = .nordSottoCemento
            wSheet.Cells(8, 6) = .totNord
            wSheet.Cells(8, 7) = .sudSottoTalco
            wSheet.Cells(8, 8) = .sudSottoCemento
            wSheet.Cells(8, 9) = .totSud

            wSheet.Cells(8, 10) = .estsudSottoTalco
            wSheet.Cells(8, 11) = .estsudSottoCemento
            wSheet.Cells(8, 12) = .totEstSud
            wSheet.Cells(8, 13) = .estnordSottoTalco
            wSheet.Cells(8, 14) = .estnordSottoCemento
            wSheet.Cells(8, 15) = .totEstNord
        End With

        'bianco'
        With totProduzione.talcoBianco
            wSheet.Cells(9, 4) = .nordSottoTalco
            wSheet.Cells(9, 5) = .nordSottoCemento
            wSheet.Cells(9, 6) = .totNord
            wSheet.Cells(9, 7) = .sudSottoTalco
            wSheet.Cells(9, 8) = .sudSottoCemento
            wSheet.Cells(9, 9) = .totSud

            wSheet.Cells(9, 10) = .estsudSottoTalco
            wSheet.Cells(9, 11) = .estsudSottoCemento
            wSheet.Cells(9, 12) = .totEstSud
            wSheet.Cells(9, 13) = .estnordSottoTalco
            wSheet.Cells(9, 14) = .estnordSottoCemento
            wSheet.Cells(9, 15) = .totEstNord
        End With

        'grigio'
        With totProduzione.talcoGrigio
            wSheet.Cells(11, 4) = .nordSottoTalco
            wSheet.Cells(11, 5) = .nordSottoCemento
            wSheet.Cells(11, 6) = .totNord
            wSheet.Cells(11, 7) = .sudSottoTalco
            wSheet.Cells(11, 8) = .sudSottoCemento
            wSheet.Cells(11, 9) = .totSud

            wSheet.Cells(11, 10) = .estsudSottoTalco
            wSheet.Cells(11, 11) = .estsudSottoCemento
            wSheet.Cells(11, 12) = .totEstSud
            wSheet.Cells(11, 13) = .estnordSottoTalco
            wSheet.Cells(11, 14) = .estnordSottoCemento
            wSheet.Cells(11, 15) = .totEstNord
        End With

        'prod. da sterile
        With totProduzione.sterileGrigio
            wSheet.Cells(12, 4) = .nordSottoTalco
            wSheet.Cells(12, 5) = .nordSottoCemento
            wSheet.Cells(12, 6) = .totNord
            wSheet.Cells(12, 7) = .sudSottoTalco
            wSheet.Cells(12, 8) = .sudSottoCemento
            wSheet.Cells(12, 9) = .totSud

            wSheet.Cells(12, 10) = .estsudSottoTalco
            wSheet.Cells(12, 11) = .estsudSottoCemento
            wSheet.Cells(12, 12) = .totEstSud
            wSheet.Cells(12, 13) = .estnordSottoTalco
            wSheet.Cells(12, 14) = .estnordSottoCemento
            wSheet.Cells(12, 15) = .totEstNord
        End With

        'tabella 2: sterile
        Dim sterile As PMClasses.Sterile.totaliSterile = datiSterile.TotaleSterile(dataInizio, dataFine, -1, 80)

        'talcoso con talco
        wSheet.Cells(14, 4) = sterile.talcosoNordSottoTalco
        ' TotaleSterile gets the same -1 and 80 arguments as in CreaPrimaPagina. Row 14 fills all
        ' twelve columns including zone totals, while row 15 (coltivazione) leaves the total
        ' columns F, I, L and O to the template.
        wSheet.Cells(14, 5) = sterile.talcosoNordSottoCemento
        wSheet.Cells(14, 6) = sterile.totTalcosoNord
        wSheet.Cells(14, 7) = sterile.talcosoSudSottoTalco
        wSheet.Cells(14, 8) = sterile.talcosoSudSottoCemento
        wSheet.Cells(14, 9) = sterile.totTalcosoSud

        wSheet.Cells(14, 10) = sterile.talcosoEstSudSottoTalco
        wSheet.Cells(14, 11) = sterile.talcosoEstSudSottoCemento
        wSheet.Cells(14, 12) = sterile.totTalcosoEstSud
        wSheet.Cells(14, 13) = sterile.talcosoEstNordSottoTalco
        wSheet.Cells(14, 14) = sterile.talcosoEstNordSottoCemento
        wSheet.Cells(14, 15) = sterile.totTalcosoEstNord


        'coltivazione sterile
        wSheet.Cells(15, 4) = sterile.coltivazioneNordSottoTalco
        wSheet.Cells(15, 5) = sterile.coltivazioneNordSottoCemento

        wSheet.Cells(15, 7) = sterile.coltivazioneSudSottoTalco
        wSheet.Cells(15, 8) = sterile.coltivazioneSudSottoCemento

        wSheet.Cells(15, 10) = sterile.coltivazioneEstSudSottoTalco
        wSheet.Cells(15, 11) = sterile.coltivazioneEstSudSottoCemento

        wSheet.Cells(15, 13) = sterile.coltivazioneEstNordSottoTalco
        wSheet.Cells(15, 14) = sterile.coltivazioneEstNordSottoCemento

        wSheet.Cells(16, 3) = altroSterile

        'scavo rampe
        wSheet.Cells(23, 4) = sterile.scavoRampeNord
        ' Row 23 uses a different layout from the tables above: one column per zone, D to G, in
        ' the order Nord, Sud, EstSud, EstNord; row 22 gets the rapportini figures further down.
        wSheet.Cells(23, 5) = sterile.scavoRampeSud
        wSheet.Cells(23, 6) = sterile.scavoRampeEstSud
        wSheet.Cells(23, 7) = sterile.scavoRampeEstNord


        'tabella 3-4 ripiena/battuti
        Dim ripiena As PMClasses.datiRipiena.totaliRipiena = datiRipiena.TotaleRipiena(dataInizio, dataFine, -1)
        ' Ripiena in row 25 and battuti in row 26 follow the same one-column-per-zone layout, D to
        ' G.
        wSheet.Cells(25, 4) = ripiena.ripienaNord
        wSheet.Cells(25, 5) = ripiena.ripienaSud
        wSheet.Cells(25, 6) = ripiena.ripienaEstSud
        wSheet.Cells(25, 7) = ripiena.ripienaEstNord

        wSheet.Cells(26, 4) = ripiena.battutiNord
        wSheet.Cells(26, 5) = ripiena.battutiSud
        wSheet.Cells(26, 6) = ripiena.battutiEstSud
        wSheet.Cells(26, 7) = ripiena.battutiEstNord

        'tabella 6 trasporto/stock
        Dim trasporto As PMClasses.Trasportato.totaliTrasportato = datiTrasportato.TotaleTrasportato(dataInizio, dataFine)
        ' Transport and stock totals for the whole range go to C38 and C39; they come after
        ' RicalcolaStock in CreaNuovoReport.
        wSheet.Cells(38, 3) = trasporto.traspTot
        wSheet.Cells(39, 3) = trasporto.stockTot

        'importazione dati'
        Try
            ' Exploration metres and tonnes go to C33 and C35, with per-day averages in C34 and
            ' C36; 120 m over 8 days gives 15. Zero days gives 0, and any exception fills all four
            ' cells with "n.a.".
            Dim datiEsplorazioneNew As LinqDataAccess.Model.EsplorazioneHelper = repository.GetDatiEsplorazione(dataModel, dataInizio, dataFine)

            wSheet.Cells(33, 3) = datiEsplorazioneNew.Metri
            wSheet.Cells(35, 3) = datiEsplorazioneNew.Tonnellate

            If datiEsplorazioneNew.Giorni <> 0 Then
                wSheet.Cells(34, 3) = datiEsplorazioneNew.Metri / datiEsplorazioneNew.Giorni
                wSheet.Cells(36, 3) = datiEsplorazioneNew.Tonnellate / datiEsplorazioneNew.Giorni
            Else
                wSheet.Cells(34, 3) = 0
                wSheet.Cells(36, 3) = 0
            End If

        Catch
            wSheet.Cells(33, 3) = "n.a."
            wSheet.Cells(34, 3) = "n.a."
            wSheet.Cells(35, 3) = "n.a."
            wSheet.Cells(36, 3) = "n.a."
        End Try

        'importazione datidoc scavo rampe (nuovo!)
        'scavo rampe
        Try

            ' Five separate queries, one per zone including CDC; C22 holds their sum and D22 to
            ' H22 the parts. A failure shows a message box and leaves row 22 as the template had
            ' it.
            Dim scavoNord As Double = datiRapportini.GetMetriScavoRampe(dataModel, dataInizio, dataFine, LinqDataAccess.Produzione.Model.Zona.Nord)
            Dim scavoSud As Double = datiRapportini.GetMetriScavoRampe(dataModel, dataInizio, dataFine, LinqDataAccess.Produzione.Model.Zona.Sud)
            Dim scavoEstSud As Double = datiRapportini.GetMetriScavoRampe(dataModel, dataInizio, dataFine, LinqDataAccess.Produzione.Model.Zona.EstSud)
            Dim scavoEstNord As Double = datiRapportini.GetMetriScavoRampe(dataModel, dataInizio, dataFine, LinqDataAccess.Produzione.Model.Zona.EstNord)
            Dim scavoCDC As Double = datiRapportini.GetMetriScavoRampe(dataModel, dataInizio, dataFine, LinqDataAccess.Produzione.Model.Zona.CDC)

            Dim totale As Double = scavoNord + scavoSud + scavoEstSud + scavoEstNord + scavoCDC

            wSheet.Cells(22, 3) = totale
            wSheet.Cells(22, 4) = scavoNord
            wSheet.Cells(22, 5) = scavoSud
            wSheet.Cells(22, 6) = scavoEstSud
            wSheet.Cells(22, 7) = scavoEstNord
            wSheet.Cells(22, 8) = scavoCDC
        Catch ex As Exception
            MessageBox.Show("Errore caricamento dati scavo rampe da inserire nel report", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'importazione metri sondaggi
        Try
            ' Drilling totals come from a separate data layer with its own context; rows 29 to 31
            ' hold metres, metres per day and metres per shift.
            Dim modelSondaggi As EVNODOR.Controls.DAL.Model.PMDataModel = EVNODOR.Controls.DAL.ControlsDALGlobals.Instance.GetNewProductionDataContext
            Dim repositorySondaggi As New EVNODOR.Controls.DAL.Repository.SondaggiRepository

            Dim datiSondaggi As EVNODOR.Controls.Helpers.SondaggiHelper = repositorySondaggi.GetTotaliSondaggi(modelSondaggi, dataInizio, dataFine)

            ' The C29 total is summed before rounding and each zone value is rounded to two
            ' decimals on its own, so the rounded parts need not add up exactly to C29.
            wSheet.Cells(29, 3) = Math.Round(datiSondaggi.MetriNord + datiSondaggi.MetriSud + datiSondaggi.MetriEstSud + datiSondaggi.MetriEstNord, 2)
            wSheet.Cells(29, 4) = Math.Round(datiSondaggi.MetriNord, 2)
            wSheet.Cells(29, 5) = Math.Round(datiSondaggi.MetriSud, 2)
            wSheet.Cells(29, 6) = Math.Round(datiSondaggi.MetriEstSud, 2)
            wSheet.Cells(29, 7) = Math.Round(datiSondaggi.MetriEstNord, 2)

            'calcola medie giornaliere
            If datiSondaggi.GiorniNord > 0 And datiSondaggi.GiorniSud > 0 And datiSondaggi.GiorniEstSud > 0 And datiSondaggi.GiorniEstNord > 0 Then
                ' The overall daily average is written only when every zone has days, otherwise 0.
                ' Example: metres 10, 20, 30, 40 over days 2, 2, 3, 3 give 100 / 10 = 10.
                wSheet.Cells(30, 3) = Math.Round((datiSondaggi.MetriNord + datiSondaggi.MetriSud + datiSondaggi.MetriEstSud + datiSondaggi.MetriEstNord) / (datiSondaggi.GiorniNord + datiSondaggi.GiorniSud + datiSondaggi.GiorniEstSud + datiSondaggi.GiorniEstNord), 2)
            Else
                wSheet.Cells(30, 3) = 0
            End If

            If datiSondaggi.GiorniNord > 0 Then
                ' Each per-zone average guards its own day count, so a zone with no days shows 0
                ' while the other zones still get real values.
                wSheet.Cells(30, 4) = Math.Round(datiSondaggi.MetriNord / datiSondaggi.GiorniNord, 2)
            Else
                wSheet.Cells(30, 4) = 0
            End If
            If datiSondaggi.GiorniSud > 0 Then
                wSheet.Cells(30, 5) = Math.Round(datiSondaggi.MetriSud / datiSondaggi.GiorniSud, 2)
            Else
                wSheet.Cells(30, 5) = 0
            End If

            If datiSondaggi.GiorniEstSud > 0 Then
                wSheet.Cells(30, 6) = Math.Round(datiSondaggi.MetriEstSud / datiSondaggi.GiorniEstSud, 2)
            Else
                wSheet.Cells(30, 6) = 0
            End If

            If datiSondaggi.GiorniEstNord > 0 Then
                wSheet.Cells(30, 7) = Math.Round(datiSondaggi.MetriEstNord / datiSondaggi.GiorniEstNord, 2)
            Else
                wSheet.Cells(30, 7) = 0
            End If


            'calcola medie per turno
            If datiSondaggi.TurniNord > 0 And datiSondaggi.TurniSud > 0 Then
                ' The overall per-shift average is written when Nord and Sud both have shifts; the
                ' divisor adds the shifts of all four zones.
                wSheet.Cells(31, 3) = Math.Round((datiSondaggi.MetriNord + datiSondaggi.MetriEstSud + datiSondaggi.MetriEstNord + datiSondaggi.MetriSud) / (datiSondaggi.TurniNord + datiSondaggi.TurniEstSud + datiSondaggi.TurniEstNord + datiSondaggi.TurniSud), 2)
            Else
                wSheet.Cells(31, 3) = 0
            End If

            If datiSondaggi.TurniNord > 0 Then
                wSheet.Cells(31, 4) = Math.Round(datiSondaggi.MetriNord / datiSondaggi.TurniNord, 2)
            Else
                wSheet.Cells(31, 4) = 0
            End If
            If datiSondaggi.TurniSud > 0 Then
                wSheet.Cells(31, 5) = Math.Round(datiSondaggi.MetriSud / datiSondaggi.TurniSud, 2)
            Else
                wSheet.Cells(31, 5) = 0
            End If

            If datiSondaggi.TurniEstSud > 0 Then
                wSheet.Cells(31, 6) = Math.Round(datiSondaggi.MetriEstSud / datiSondaggi.TurniEstSud, 2)
            Else
                wSheet.Cells(31, 6) = 0
            End If

            If datiSondaggi.TurniEstNord > 0 Then
                wSheet.Cells(31, 7) = Math.Round(datiSondaggi.MetriEstNord / datiSondaggi.TurniEstNord, 2)
            Else
                wSheet.Cells(31, 7) = 0
            End If

        Catch ex As Exception
            MessageBox.Show("Errore caricamento dati scavo rampe da inserire nel report", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Writes period totals as text into a Totali sheet and fills the KPITotale fields.
    ''' FormatNumber returns strings, so the cells receive text with two decimals and digit grouping
    ''' rather than numbers. The local datiProduzione shadows the form field of the same name.
    ''' Errors are shown and logged.
    ''' </summary>
    Private Sub CreaPrimaPagina(ByVal dataInizio As Date, ByVal dataFine As Date)
        'riepilogo dei dati di produzione nel mese
        Dim datiProduzione As New Produzione

        wSheet = wBook.Worksheets("Totali")

        wSheet.Cells(1, 1) = "Dati dal " & FormatDateTime(dataInizio, DateFormat.LongDate) & " al " & FormatDateTime(dataFine, DateFormat.LongDate)
        Try
            Dim totaleProduzione As PMClasses.Produzione.totaliProduzione
            ' TotaleProduzione is called with 0 and -1; sterile, ripiena and transport totals
            ' follow from their own sources for the same range.
            totaleProduzione = datiProduzione.TotaleProduzione(dataInizio, dataFine, 0, -1)

            'dati sterile e riempimento
            Dim totaleSterile As PMClasses.Sterile.totaliSterile
            totaleSterile = datiSterile.TotaleSterile(dataInizio, dataFine, -1, 80)

            Dim totaleRipiena As PMClasses.datiRipiena.totaliRipiena
            totaleRipiena = datiRipiena.TotaleRipiena(dataInizio, dataFine, -1)

            Dim totaleTrasportato As PMClasses.Trasportato.totaliTrasportato
            totaleTrasportato = datiTrasportato.TotaleTrasportato(dataInizio, dataFine)

            'totali produzione'
            wSheet.Cells(4, 3) = FormatNumber(totaleProduzione.totNord, 2, , False, True)
            wSheet.Cells(5, 3) = FormatNumber(totaleProduzione.totSud, 2, , False, True)
            wSheet.Cells(6, 3) = FormatNumber(totaleProduzione.totSottoTalco, 2, , False, True)
            wSheet.Cells(7, 3) = FormatNumber(totaleProduzione.totSottoCemento, 2, , False, True)
            wSheet.Cells(8, 3) = FormatNumber(totaleProduzione.prodTotale, 2, , False, True)

            'totali sterile'
            wSheet.Cells(11, 3) = FormatNumber(totaleSterile.totColtivazioneNord, 2)
            wSheet.Cells(12, 3) = FormatNumber(totaleSterile.totColtivazioneSud, 2)

            wSheet.Cells(13, 3) = FormatNumber(totaleSterile.scavoRampeNord, 2)
            wSheet.Cells(14, 3) = FormatNumber(totaleSterile.scavoRampeSud, 2)

            wSheet.Cells(15, 3) = FormatNumber(totaleSterile.esplorazioneNord, 2)
            wSheet.Cells(16, 3) = FormatNumber(totaleSterile.esplorazioneSud, 2)

            wSheet.Cells(17, 3) = FormatNumber(totaleSterile.manutenzioneNord, 2)
            wSheet.Cells(18, 3) = FormatNumber(totaleSterile.manutenzioneSud, 2)

            wSheet.Cells(19, 3) = FormatNumber(totaleSterile.sottoTalco, 2)
            wSheet.Cells(20, 3) = FormatNumber(totaleSterile.sottoCemento, 2)

            wSheet.Cells(21, 3) = FormatNumber(totaleSterile.totaleNord, 2)
            wSheet.Cells(22, 3) = FormatNumber(totaleSterile.totaleSud, 2)

            'totali sterili + grigio'
            wSheet.Cells(26, 3) = FormatNumber(totaleProduzione.totNord + totaleSterile.totaleNord, 2)
            ' Rows 26 and 27 add production and sterile per zone; 1,000 t produced plus 400 t
            ' sterile in Nord gives 1,400.00.
            wSheet.Cells(27, 3) = FormatNumber(totaleProduzione.totSud + totaleSterile.totaleSud, 2)

            'totali riempimento'
            wSheet.Cells(4, 7) = FormatNumber(totaleRipiena.ripienaNord, 2, , False, True)
            wSheet.Cells(5, 7) = FormatNumber(totaleRipiena.ripienaSud, 2, , False, True)

            wSheet.Cells(6, 7) = FormatNumber(totaleRipiena.battutiNord, 2, , False, True)
            wSheet.Cells(7, 7) = FormatNumber(totaleRipiena.battutiSud, 2, , False, True)

            ' The ripiena total in G8 adds ripiena and battuti of both zones, the same four values
            ' later stored in KPITotaleRipiena.
            wSheet.Cells(8, 7) = FormatNumber(totaleRipiena.battutiSud + totaleRipiena.battutiNord + totaleRipiena.ripienaNord + totaleRipiena.ripienaSud, 2, , False, True)

            'totali trasportato/stock'
            wSheet.Cells(11, 7) = FormatNumber(totaleTrasportato.traspTot, 2)
            wSheet.Cells(12, 7) = FormatNumber(totaleTrasportato.stockTot, 2)

            ' These fields are set only here and only on success, so after a failure they keep the
            ' values of an earlier run or zero.
            KPITotaleProduzione = totaleProduzione.prodTotale
            KPITotaleSottoTalco = totaleProduzione.totSottoTalco
            KPITotaleBianco = totaleProduzione.bianco
            KPITotaleSterile = totaleSterile.totaleNord + totaleSterile.totaleSud
            KPITotaleNord = totaleProduzione.totNord
            KPITotaleTousVenent = KPITotaleSterile + KPITotaleProduzione
            KPITotaleRipiena = totaleRipiena.battutiNord + totaleRipiena.battutiSud + totaleRipiena.ripienaNord + totaleRipiena.ripienaSud
        Catch ex As Exception
            MsgBox("Errore creazione prima pagina. " & ex.Message)
            mdlVariabili.utility.LogErrore("frmNuovoReport", "Errore creazione prima pagina. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a monthly table for the calendar year of dataFine, whatever dataInizio is, into
    ''' Dettaglio produzione (bianco). For each zone it lists levels, for each level its sites, and
    ''' for sites and levels three rows: bianco, grigio and sterile. The catch is empty, so any
    ''' error silently stops the sheet where it is.
    ''' </summary>
    Private Sub CreazioneDettaglioProduzione(ByVal dataInizio As Date, ByVal dataFine As Date)
        'crea pagina Dati dettagliati
        wSheet = wBook.Worksheets("Dettaglio produzione (bianco)")

        Try
            Dim dettaglioLivello As PMClasses.Produzione.recordLivello
            Dim dettaglioCantiere As PMClasses.Produzione.recordCantiere
            Dim datiAnnuali As PMClasses.Produzione.datiProduzione
            ' The whole year of dataFine is read, 1 January to 31 December, and arrays are indexed
            ' 0 to 11 by month.
            datiAnnuali = datiProduzione.leggiDati(New DateTime(Year(dataFine), 1, 1), New DateTime(Year(dataFine), 12, 31))
            'da qua inizia il report


            Dim riga As Integer = 5
            Dim colonna As Integer = 1

            Dim rangeString As String = "A" & CStr(riga)
            Dim offSetString As String = "Y" & CStr(riga)

            ' The zone heading is merged over A to Y, the width of one label column plus 12 months
            ' of two columns each.
            wSheet.Cells(riga, colonna) = "Rodoretto Nord"

            selection = wSheet(rangeString, offSetString)
            selection.Merge()
            selection.Font.Bold = True
            selection.Font.Size += 4

            For Each dettaglioLivello In datiAnnuali.nord.Values
                riga += 1
                colonna = 1
                wSheet.Cells(riga, colonna) = "- " & dettaglioLivello.descLivello

                rangeString = "A" & CStr(riga)
                offSetString = "Y" & CStr(riga)
                selection = wSheet(rangeString, offSetString)
                selection.Merge()
                selection.Font.Bold = True
                selection.Font.Size += 2

                For Each dettaglioCantiere In dettaglioLivello.cantieri.Values


                    riga += 1
                    colonna = 1
                    wSheet.Cells(riga, colonna) = " - " & dettaglioCantiere.descCantiere

                    riga += 1
                    wSheet.Cells(riga, 1) = "   - Bianco [t]"
                    wSheet.Cells(riga + 1, 1) = "   - Grigio [t]"
                    wSheet.Cells(riga + 2, 1) = "   - Sterile"

                    ' Month d writes its value in column 2 + 2d and a running total from January
                    ' in column 3 + 2d. Example: bianco of 100 in January and 50 in February gives
                    ' B=100, C=100, D=50, E=150.
                    For d As Integer = 0 To 11
                        Dim totaleProdotto As Double
                        '=SOMMA(B14:C14)
                        wSheet.Cells(riga, 2 + d * 2) = dettaglioCantiere.prodBianco(d)
                        totaleProdotto = 0
                        For i As Integer = 0 To d

                            totaleProdotto = totaleProdotto + dettaglioCantiere.prodBianco(i)
                        Next
                        wSheet.Cells(riga, 3 + d * 2) = totaleProdotto

                        ' Grigio is not stored; it is sotto talco plus sotto cemento minus bianco.
                        ' Example: 300 + 100 - 150 gives 250.
                        wSheet.Cells(riga + 1, 2 + d * 2) = dettaglioCantiere.prodSottoTalco(d) + dettaglioCantiere.prodSottoCemento(d) - dettaglioCantiere.prodBianco(d)
                        totaleProdotto = 0
                        For i As Integer = 0 To d

                            totaleProdotto = totaleProdotto + dettaglioCantiere.prodSottoTalco(i) + dettaglioCantiere.prodSottoCemento(i) - dettaglioCantiere.prodBianco(i)
                        Next
                        wSheet.Cells(riga + 1, 3 + d * 2) = totaleProdotto

                        wSheet.Cells(riga + 2, 2 + d * 2) = dettaglioCantiere.sterile(d)
                        totaleProdotto = 0
                        For i As Integer = 0 To d

                            totaleProdotto = totaleProdotto + dettaglioCantiere.sterile(i)
                        Next
                        wSheet.Cells(riga + 2, 3 + d * 2) = totaleProdotto
                    Next

                    ' riga was on the bianco row; +2 moves it to the sterile row, so the next
                    ' site's riga += 1 starts on the very next row with no gap.
                    riga += 2

                Next

                ' +2 leaves one blank row between the last site and the level totals.
                riga = riga + 2

                wSheet.Cells(riga, 1) = "Totali livello " & dettaglioLivello.descLivello

                riga += 1
                wSheet.Cells(riga, 1) = "   - Bianco [t]"
                wSheet.Cells(riga + 1, 1) = "   - Grigio [t]"
                wSheet.Cells(riga + 2, 1) = "   - Sterile"

                For d As Integer = 0 To 11

                    Dim totaleProdotto As Double
                    '=SOMMA(B14:C14)
                    wSheet.Cells(riga, 2 + d * 2) = dettaglioLivello.prodBianco(d)
                    totaleProdotto = 0
                    For i As Integer = 0 To d
                        totaleProdotto = totaleProdotto + dettaglioLivello.prodBianco(i)
                    Next
                    wSheet.Cells(riga, 3 + d * 2) = totaleProdotto

                    wSheet.Cells(riga + 1, 2 + d * 2) = dettaglioLivello.prodSottoTalco(d) + dettaglioLivello.prodSottoCemento(d) - dettaglioLivello.prodBianco(d)
                    totaleProdotto = 0
                    For i As Integer = 0 To d

                        totaleProdotto = totaleProdotto + dettaglioLivello.prodSottoTalco(i) + dettaglioLivello.prodSottoCemento(i) - dettaglioLivello.prodBianco(i)
                    Next
                    wSheet.Cells(riga + 1, 3 + d * 2) = totaleProdotto

                    wSheet.Cells(riga + 2, 2 + d * 2) = dettaglioLivello.sterile(d)
                    totaleProdotto = 0
                    For i As Integer = 0 To d
                        totaleProdotto = totaleProdotto + dettaglioLivello.sterile(i)
                    Next
                    wSheet.Cells(riga + 2, 3 + d * 2) = totaleProdotto
                Next

                riga += 2

            Next

            ' One blank row separates the last level of the first zone from the heading of the
            ' second zone, whose block below mirrors the first.
            riga = riga + 2

            'sud
            colonna = 1
            wSheet.Cells(riga, colonna) = "Rodoretto Sud"

            rangeString = "A" & CStr(riga)
            offSetString = "Y" & CStr(riga)
            selection = wSheet(rangeString, offSetString)

            selection.Merge()
            selection.Font.Bold = True
            selection.Font.Size += 4

            For Each dettaglioLivello In datiAnnuali.sud.Values
                riga += 1
                colonna = 1
                wSheet.Cells(riga, colonna) = "- " & dettaglioLivello.descLivello
                rangeString = "A" & CStr(riga)
                offSetString = "Y" & CStr(riga)
                selection = wSheet(rangeString, offSetString)

                selection.Merge()
                selection.Font.Bold = True
                selection.Font.Size += 2


                For Each dettaglioCantiere In dettaglioLivello.cantieri.Values

                    riga += 1
                    colonna = 1
                    wSheet.Cells(riga, colonna) = " - " & dettaglioCantiere.descCantiere

                    riga += 1
                    wSheet.Cells(riga, 1) = "   - Bianco [t]"
                    wSheet.Cells(riga + 1, 1) = "   - Grigio [t]"
                    wSheet.Cells(riga + 2, 1) = "   - Sterile"

                    For d As Integer = 0 To 11
                        Dim totaleProdotto As Double
                        '=SOMMA(B14:C14)
                        wSheet.Cells(riga, 2 + d * 2) = dettaglioCantiere.prodBianco(d)
                        totaleProdotto = 0
                        For i As Integer = 0 To d

                            totaleProdotto = totaleProdotto + dettaglioCantiere.prodBianco(i)
                        Next
                        wSheet.Cells(riga, 3 + d * 2) = totaleProdotto

                        wSheet.Cells(riga + 1, 2 + d * 2) = dettaglioCantiere.prodSottoTalco(d) + dettaglioCantiere.prodSottoCemento(d) - dettaglioCantiere.prodBianco(d)
                        totaleProdotto = 0
                        For i As Integer = 0 To d

                            totaleProdotto = totaleProdotto + dettaglioCantiere.prodSottoTalco(i) + dettaglioCantiere.prodSottoCemento(i) - dettaglioCantiere.prodBianco(i)
                        Next
                        wSheet.Cells(riga + 1, 3 + d * 2) = totaleProdotto

                        wSheet.Cells(riga + 2, 2 + d * 2) = dettaglioCantiere.sterile(d)
                        totaleProdotto = 0
                        For i As Integer = 0 To d

                            totaleProdotto = totaleProdotto + dettaglioCantiere.sterile(i)
                        Next
                        wSheet.Cells(riga + 2, 3 + d * 2) = totaleProdotto
                    Next

                    riga += 2

                Next

                riga = riga + 2

                wSheet.Cells(riga, 1) = "Totali livello " & dettaglioLivello.descLivello

                riga += 1
                wSheet.Cells(riga, 1) = "   - Bianco [t]"
                wSheet.Cells(riga + 1, 1) = "   - Grigio [t]"
                wSheet.Cells(riga + 2, 1) = "   - Sterile"

                For d As Integer = 0 To 11
                    Dim totaleProdotto As Double
                    '=SOMMA(B14:C14)
                    wSheet.Cells(riga, 2 + d * 2) = dettaglioLivello.prodBianco(d)
                    totaleProdotto = 0
                    For i As Integer = 0 To d
                        totaleProdotto = totaleProdotto + dettaglioLivello.prodBianco(i)
                    Next
                    wSheet.Cells(riga, 3 + d * 2) = totaleProdotto

                    wSheet.Cells(riga + 1, 2 + d * 2) = dettaglioLivello.prodSottoTalco(d) + dettaglioLivello.prodSottoCemento(d) - dettaglioLivello.prodBianco(d)
                    totaleProdotto = 0
                    For i As Integer = 0 To d

                        totaleProdotto = totaleProdotto + dettaglioLivello.prodSottoTalco(i) + dettaglioLivello.prodSottoCemento(i) - dettaglioLivello.prodBianco(i)
                    Next
                    wSheet.Cells(riga + 1, 3 + d * 2) = totaleProdotto

                    wSheet.Cells(riga + 2, 2 + d * 2) = dettaglioLivello.sterile(d)
                    totaleProdotto = 0
                    For i As Integer = 0 To d

                        totaleProdotto = totaleProdotto + dettaglioLivello.sterile(i)
                    Next
                    wSheet.Cells(riga + 2, 3 + d * 2) = totaleProdotto
                Next

                riga += 2

            Next

            'formattazione griglia
            rangeString = "A3"
            ' The outline spans A3 to Y on the last sterile row written.
            offSetString = "Y" & CStr(riga)

            selection = wSheet(rangeString, offSetString)
            selection.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
            selection.Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes one row per calendar day from row 5 into the Dati sheet. Each row gets the ISO week,
    ''' the date as text, production, sterile and ripiena cells, Excel sum formulas, metres of
    ''' ramps, and transport and stock. A day missing from the repository data gets zeros with the
    ''' same formulas. An error ends the loop with a message, keeping the rows already written.
    ''' </summary>
    Private Sub CreazioneDatiDettagliati(ByVal dataInizio As Date, ByVal dataFine As Date)

        Dim dataCorrente As Date
        Dim i As Integer = 5
        Dim repository As New LinqDataAccess.Produzione.Repository.ProduzioneRepository
        Dim dati As IDictionary(Of DateTime, LinqDataAccess.Produzione.Model.DettaglioProduzione)

        Try

            ' All detailed data for the range comes from one repository call on a fresh context,
            ' keyed by DateTime.
            dati = repository.GetDatiProduzioneDettagliati(LinqDataAccess.LinqDALGlobals.Instance.GetNewProduzioneDataContext(), dataInizio, dataFine)

            wSheet = wBook.Worksheets("Dati")
            dataCorrente = dataInizio

            ' dataCorrente starts at midnight of the first day and dataFine is 23:59:59 of the
            ' last, so every calendar day is included. Example: a three-day range fills rows 5, 6
            ' and 7.
            While DateTime.Compare(dataCorrente, dataFine) <= 0

                'colonna A : settimana
                wSheet.Cells(i, 1) = utility.SettimanaIso(dataCorrente)

                ' The apostrophe keeps the short date as literal text so Excel does not re-parse
                ' it; column A holds the week from utility.SettimanaIso.
                wSheet.Cells(i, 2) = "'" & dataCorrente.ToShortDateString

                'radops per zona e tipologia
                If dati.ContainsKey(dataCorrente) Then

                    'rodoretto nord
                    wSheet.Cells(i, 3) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Nord)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.Bianco)

                    ' Columns C to Z repeat one block per zone, in the order Nord, Sud, EstSud,
                    ' EstNord: three Produzione cells then three Esplorazione cells, each split
                    ' Bianco, Grigio, SottoCemento. Example: column I (9) is Sud Produzione Bianco
                    ' and column N (14) is Sud Esplorazione SottoCemento.
                    wSheet.Cells(i, 4) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Nord)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.Grigio)

                    wSheet.Cells(i, 5) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Nord)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.SottoCemento)


                    wSheet.Cells(i, 6) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Nord)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.Bianco)

                    wSheet.Cells(i, 7) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Nord)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.Grigio)

                    wSheet.Cells(i, 8) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Nord)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.SottoCemento)

                    'rodoretto sud
                    wSheet.Cells(i, 9) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Sud)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.Bianco)

                    wSheet.Cells(i, 10) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Sud)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.Grigio)

                    wSheet.Cells(i, 11) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Sud)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.SottoCemento)

                    wSheet.Cells(i, 12) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Sud)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.Bianco)

                    wSheet.Cells(i, 13) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Sud)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.Grigio)

                    wSheet.Cells(i, 14) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Sud)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.SottoCemento)

                    'rodoretto EstSud

                    wSheet.Cells(i, 15) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstSud)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.Bianco)

                    wSheet.Cells(i, 16) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstSud)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.Grigio)

                    wSheet.Cells(i, 17) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstSud)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.SottoCemento)

                    wSheet.Cells(i, 18) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstSud)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.Bianco)

                    wSheet.Cells(i, 19) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstSud)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.Grigio)

                    wSheet.Cells(i, 20) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstSud)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.SottoCemento)

                    'rodoretto EstNord

                    wSheet.Cells(i, 21) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstNord)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.Bianco)

                    wSheet.Cells(i, 22) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstNord)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.Grigio)

                    wSheet.Cells(i, 23) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstNord)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.SottoCemento)

                    wSheet.Cells(i, 24) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstNord)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.Bianco)

                    wSheet.Cells(i, 25) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstNord)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.Grigio)

                    wSheet.Cells(i, 26) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstNord)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.SottoCemento)

                    'cc 
                    wSheet.Cells(i, 27) = "=C" & CStr(i) & "+D" & CStr(i) & "+E" & CStr(i) & "+F" & CStr(i) & "+G" & CStr(i) & "+H" & CStr(i)

                    'cs
                    wSheet.Cells(i, 28) = "=I" & CStr(i) & "+J" & CStr(i) & "+K" & CStr(i) & "+L" & CStr(i) & "+M" & CStr(i) & "+N" & CStr(i)

                    'ces
                    wSheet.Cells(i, 29) = "=O" & CStr(i) & "+P" & CStr(i) & "+Q" & CStr(i) & "+R" & CStr(i) & "+S" & CStr(i) & "+T" & CStr(i)
                    'ceN
                    wSheet.Cells(i, 30) = "=U" & CStr(i) & "+V" & CStr(i) & "+W" & CStr(i) & "+X" & CStr(i) & "+Y" & CStr(i) & "+Z" & CStr(i)


                    'BIANCO
                    wSheet.Cells(i, 31) = "=C" & CStr(i) & "+D" & CStr(i) & "+E" & CStr(i) & "+I" & CStr(i) & "+J" & CStr(i) & "+K" & CStr(i) & "+O" & CStr(i) & "+P" & CStr(i) & "+Q" & CStr(i) & "+U" & CStr(i) & "+V" & CStr(i) & "+W" & CStr(i)

                    'grigio
                    wSheet.Cells(i, 32) = "=F" & CStr(i) & "+G" & CStr(i) & "+H" & CStr(i) & "+L" & CStr(i) & "+M" & CStr(i) & "+N" & CStr(i) & "+R" & CStr(i) & "+S" & CStr(i) & "+T" & CStr(i) & "+X" & CStr(i) & "+Y" & CStr(i) & "+Z" & CStr(i)

                    'sterile interno (AE + AF)

                    wSheet.Cells(i, 33) = "=AE" & CStr(i) & "+AF" & CStr(i)


                    'sterile
                    'sterile nord
                    wSheet.Cells(i, 34) = dati(dataCorrente).Sterile(LinqDataAccess.Produzione.Model.Zona.Nord)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)


                    ' Columns AA to AD sum each zone's six cells. AE sums the Produzione cells of
                    ' all zones (C-E, I-K, O-Q, U-W), AF the Esplorazione ones, and AG adds AE and
                    ' AF. From AH, each zone takes four sterile columns: Sterile by cantiere type,
                    ' then the Sterile quality of Produzione, once for Produzione and once for
                    ' Esplorazione.
                    wSheet.Cells(i, 35) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Nord)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.Sterile)
                    wSheet.Cells(i, 36) = dati(dataCorrente).Sterile(LinqDataAccess.Produzione.Model.Zona.Nord)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)
                    wSheet.Cells(i, 37) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Nord)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.Sterile)

                    'sterile sud

                    wSheet.Cells(i, 38) = dati(dataCorrente).Sterile(LinqDataAccess.Produzione.Model.Zona.Sud)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)
                    wSheet.Cells(i, 39) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Sud)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.Sterile)
                    wSheet.Cells(i, 40) = dati(dataCorrente).Sterile(LinqDataAccess.Produzione.Model.Zona.Sud)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)
                    wSheet.Cells(i, 41) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.Sud)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.Sterile)

                    'sterile EstSud
                    wSheet.Cells(i, 42) = dati(dataCorrente).Sterile(LinqDataAccess.Produzione.Model.Zona.EstSud)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)
                    wSheet.Cells(i, 43) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstSud)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.Sterile)
                    wSheet.Cells(i, 44) = dati(dataCorrente).Sterile(LinqDataAccess.Produzione.Model.Zona.EstSud)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)
                    wSheet.Cells(i, 45) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstSud)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.Sterile)

                    'sterile EstNord
                    wSheet.Cells(i, 46) = dati(dataCorrente).Sterile(LinqDataAccess.Produzione.Model.Zona.EstNord)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)
                    wSheet.Cells(i, 47) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstNord)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)(LinqDataAccess.Produzione.Model.QualitaTalco.Sterile)
                    wSheet.Cells(i, 48) = dati(dataCorrente).Sterile(LinqDataAccess.Produzione.Model.Zona.EstNord)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)
                    wSheet.Cells(i, 49) = dati(dataCorrente).Produzione(LinqDataAccess.Produzione.Model.Zona.EstNord)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)(LinqDataAccess.Produzione.Model.QualitaTalco.Sterile)
                    ' AltroSterile fills AX (50); the formula written next in AY (51) adds AH
                    ' through AX, the sixteen zone sterile cells plus this one.
                    wSheet.Cells(i, 50) = dati(dataCorrente).AltroSterile

                    'totale generico doc /sterile (ah+..+ax)
                    wSheet.Cells(i, 51) = "=AH" & CStr(i) & "+AI" & CStr(i) & "+AJ" & CStr(i) & "+AK" & CStr(i) & "+AL" & CStr(i) & "+AM" & CStr(i) & "+AN" & CStr(i) & "+AO" & CStr(i) & "+AP" & CStr(i) & "+AQ" & CStr(i) & "+AR" & CStr(i) & "+AS" & CStr(i) & "+AT" & CStr(i) & "+AU" & CStr(i) & "+AV" & CStr(i) & "+AW" & CStr(i) & "+AX" & CStr(i)

                    'ripiena

                    wSheet.Cells(i, 52) = dati(dataCorrente).Ripiena(LinqDataAccess.Produzione.Model.Zona.Nord)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)
                    wSheet.Cells(i, 53) = dati(dataCorrente).Ripiena(LinqDataAccess.Produzione.Model.Zona.Nord)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)
                    wSheet.Cells(i, 54) = dati(dataCorrente).Ripiena(LinqDataAccess.Produzione.Model.Zona.Sud)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)
                    wSheet.Cells(i, 55) = dati(dataCorrente).Ripiena(LinqDataAccess.Produzione.Model.Zona.Sud)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)
                    wSheet.Cells(i, 56) = dati(dataCorrente).Ripiena(LinqDataAccess.Produzione.Model.Zona.EstSud)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)
                    wSheet.Cells(i, 57) = dati(dataCorrente).Ripiena(LinqDataAccess.Produzione.Model.Zona.EstSud)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)
                    wSheet.Cells(i, 58) = dati(dataCorrente).Ripiena(LinqDataAccess.Produzione.Model.Zona.EstNord)(LinqDataAccess.Produzione.Model.TipoCantiere.Produzione)
                    wSheet.Cells(i, 59) = dati(dataCorrente).Ripiena(LinqDataAccess.Produzione.Model.Zona.EstNord)(LinqDataAccess.Produzione.Model.TipoCantiere.Esplorazione)

                    ' BH (60) adds the eight ripiena cells AZ to BG, Produzione and Esplorazione
                    ' for each zone; BI (61) then takes the metres of ramp excavation.
                    wSheet.Cells(i, 60) = "=AZ" & CStr(i) & "+BA" & CStr(i) & "+BB" & CStr(i) & "+BC" & CStr(i) & "+BD" & CStr(i) & "+BE" & CStr(i) & "+BF" & CStr(i) & "+BG" & CStr(i)

                    wSheet.Cells(i, 61) = dati(dataCorrente).MetriScavoRampe

                Else
                    'se non ci sono dati per il giorno specificato ===> pagina NON AGGIORNATA
                    wSheet.Cells(i, 3) = 0
                    ' Days without data get 0 in every value cell but the same formulas as above,
                    ' so each row has an identical structure and its formulas evaluate to 0.
                    wSheet.Cells(i, 4) = 0
                    wSheet.Cells(i, 5) = 0
                    wSheet.Cells(i, 6) = 0
                    wSheet.Cells(i, 7) = 0
                    wSheet.Cells(i, 8) = 0
                    wSheet.Cells(i, 9) = 0
                    wSheet.Cells(i, 10) = 0
                    wSheet.Cells(i, 11) = 0
                    wSheet.Cells(i, 12) = 0
                    wSheet.Cells(i, 13) = 0
                    wSheet.Cells(i, 14) = 0
                    wSheet.Cells(i, 15) = 0
                    wSheet.Cells(i, 16) = 0
                    wSheet.Cells(i, 17) = 0
                    wSheet.Cells(i, 18) = 0
                    wSheet.Cells(i, 19) = 0
                    wSheet.Cells(i, 20) = 0
                    wSheet.Cells(i, 21) = 0
                    wSheet.Cells(i, 22) = 0
                    wSheet.Cells(i, 23) = 0
                    wSheet.Cells(i, 24) = 0
                    wSheet.Cells(i, 25) = 0
                    wSheet.Cells(i, 26) = 0

                    'cc 
                    wSheet.Cells(i, 27) = "=C" & CStr(i) & "+D" & CStr(i) & "+E" & CStr(i) & "+F" & CStr(i) & "+G" & CStr(i) & "+H" & CStr(i)

                    'cs
                    wSheet.Cells(i, 28) = "=I" & CStr(i) & "+J" & CStr(i) & "+K" & CStr(i) & "+L" & CStr(i) & "+M" & CStr(i) & "+N" & CStr(i)

                    'ces
                    wSheet.Cells(i, 29) = "=O" & CStr(i) & "+P" & CStr(i) & "+Q" & CStr(i) & "+R" & CStr(i) & "+S" & CStr(i) & "+T" & CStr(i)
                    'ceN
                    wSheet.Cells(i, 30) = "=U" & CStr(i) & "+V" & CStr(i) & "+W" & CStr(i) & "+X" & CStr(i) & "+Y" & CStr(i) & "+Z" & CStr(i)


                    'BIANCO
                    wSheet.Cells(i, 31) = "=C" & CStr(i) & "+D" & CStr(i) & "+E" & CStr(i) & "+I" & CStr(i) & "+J" & CStr(i) & "+K" & CStr(i) & "+O" & CStr(i) & "+P" & CStr(i) & "+Q" & CStr(i) & "+U" & CStr(i) & "+V" & CStr(i) & "+W" & CStr(i)

                    'grigio
                    wSheet.Cells(i, 32) = "=F" & CStr(i) & "+G" & CStr(i) & "+H" & CStr(i) & "+L" & CStr(i) & "+M" & CStr(i) & "+N" & CStr(i) & "+R" & CStr(i) & "+S" & CStr(i) & "+T" & CStr(i) & "+X" & CStr(i) & "+Y" & CStr(i) & "+Z" & CStr(i)

                    'sterile interno (AE + AF)

                    wSheet.Cells(i, 33) = "=AE" & CStr(i) & "+AF" & CStr(i)

                    wSheet.Cells(i, 34) = 0
                    wSheet.Cells(i, 35) = 0
                    wSheet.Cells(i, 36) = 0
                    wSheet.Cells(i, 37) = 0
                    wSheet.Cells(i, 38) = 0
                    wSheet.Cells(i, 39) = 0
                    wSheet.Cells(i, 40) = 0
                    wSheet.Cells(i, 41) = 0
                    wSheet.Cells(i, 42) = 0
                    wSheet.Cells(i, 43) = 0
                    wSheet.Cells(i, 44) = 0
                    wSheet.Cells(i, 45) = 0
                    wSheet.Cells(i, 46) = 0
                    wSheet.Cells(i, 47) = 0
                    wSheet.Cells(i, 48) = 0
                    wSheet.Cells(i, 49) = 0
                    wSheet.Cells(i, 50) = 0
                    wSheet.Cells(i, 51) = "=AH" & CStr(i) & "+AI" & CStr(i) & "+AJ" & CStr(i) & "+AK" & CStr(i) & "+AL" & CStr(i) & "+AM" & CStr(i) & "+AN" & CStr(i) & "+AO" & CStr(i) & "+AP" & CStr(i) & "+AQ" & CStr(i) & "+AR" & CStr(i) & "+AS" & CStr(i) & "+AT" & CStr(i) & "+AU" & CStr(i) & "+AV" & CStr(i) & "+AW" & CStr(i) & "+AX" & CStr(i)
                    'ripiena

                    wSheet.Cells(i, 52) = 0
                    wSheet.Cells(i, 53) = 0
                    wSheet.Cells(i, 54) = 0
                    wSheet.Cells(i, 55) = 0
                    wSheet.Cells(i, 56) = 0
                    wSheet.Cells(i, 57) = 0
                    wSheet.Cells(i, 58) = 0
                    wSheet.Cells(i, 59) = 0
                    wSheet.Cells(i, 60) = "=AZ" & CStr(i) & "+BA" & CStr(i) & "+BB" & CStr(i) & "+BC" & CStr(i) & "+BD" & CStr(i) & "+BE" & CStr(i) & "+BF" & CStr(i) & "+BG" & CStr(i)

                    wSheet.Cells(i, 61) = 0

                End If


                'Gestione dati trasportato
                Dim trasportato As PMClasses.Trasportato.totaliTrasportato = datiTrasportato.TotaleTrasportato(dataCorrente, dataCorrente)

                ' Transport and stock are queried once per day with dataCorrente as both bounds,
                ' so a 31-day range makes 31 separate TotaleTrasportato calls; they fill columns
                ' BJ and BK.
                wSheet.Cells(i, 62) = trasportato.traspTot
                wSheet.Cells(i, 63) = trasportato.stockTot

                i = i + 1
                dataCorrente = dataCorrente.AddDays(1)
            End While
        Catch ex As Exception
            ' The inner exception's message is appended because repository errors often carry the
            ' useful detail there.
            Dim msg As String = ex.Message
            If Not ex.InnerException Is Nothing Then
                msg = msg & " " & ex.InnerException.Message
            End If

            MsgBox("Errore creazione nuovo report dettagliato. " & msg, MsgBoxStyle.Critical, "Creazione nuovo report")
        End Try
    End Sub

#End Region

    Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        ' Closing raises FormClosing, which shuts down any open Excel and deletes the temp copy.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs when the calendar dropdown closes and whenever the start changes: Mono's picker never
    ''' raises CloseUp, and without this the end could not leave the month the form opened in.
    ''' </summary>
    Private Sub dataInizio_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataInizio.CloseUp, dataInizio.ValueChanged
        ' The end can never precede the start. The end is then set to start plus one month minus
        ' one day, clamped to the end picker's MaxDate. Example: start 1 March gives 1 April,
        ' minus a day gives 31 March; start 31 January gives the last day of February, minus a
        ' day. When today comes earlier, the end becomes the current moment.
        dataFine.MinDate = dataInizio.Value
        'porta la data fine a data inizio +1 mese -1 giorno
        Dim data As Date
        data = DateAdd(DateInterval.Month, 1, dataInizio.Value)
        data = DateAdd(DateInterval.Day, -1, data)

        If DateTime.Compare(data, dataFine.MaxDate) > 0 Then
            dataFine.Value = dataFine.MaxDate
        Else
            dataFine.Value = data
        End If
    End Sub

    ''' <summary>
    ''' If a run stopped before its own cleanup, wBook and excelApp are still set, so the workbook
    ''' is closed without saving and Excel quits. The temp copy is then deleted, so a report not
    ''' copied out through ReportCompletato is gone after the form closes. Errors such as a locked
    ''' file end in a message box.
    ''' </summary>
    Private Sub frmNuovoReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Ulteriore controllo in chiusura! Se non fatto teoricamente puo' provocare hold up di Excel...
        Try
            If wBook IsNot Nothing Then
                wBook.Close(False)
            End If
            If excelApp IsNot Nothing Then
                excelApp.Quit()
            End If
            If IO.File.Exists(My.Application.Info.DirectoryPath & "\TempReport.xls") Then
                IO.File.Delete(My.Application.Info.DirectoryPath & "\TempReport.xls")
            End If
        Catch ex As Exception
            MsgBox("Si è verificato un errore nel terminare correttamente Excel. " & ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try

    End Sub

    Private Sub frmNuovoReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'imposta date iniziali

        dataInizio.MinDate = New DateTime(2007, 1, 1)
        ' Both pickers share a fixed earliest date, and the MaxDate values set next are the
        ' current moment including its time of day.
        dataFine.MinDate = New DateTime(2007, 1, 1)


        dataInizio.MaxDate = Now
        dataFine.MaxDate = Now


        ' Setting Value raises ValueChanged, which already runs the handler; the explicit call
        ' below also sets the end when the new value equals the old one and no event fires.
        dataInizio.Value = New Date(Now.Year, Now.Month, 1)
        dataInizio_CloseUp(Nothing, Nothing)
        ' The context assigned here is the one used until CreaPrimaPaginaNew replaces it during a
        ' run.
        _dataContext = LinqDataAccess.LinqDALGlobals.Instance.GetNewProduzioneDataContext()


        Try
            ' A TempReport.xls left by an earlier session is removed at start; deletion fails
            ' while that file is open in Excel, hence the message asking to close it.
            If IO.File.Exists(My.Application.Info.DirectoryPath & "\TempReport.xls") Then
                IO.File.Delete(My.Application.Info.DirectoryPath & "\TempReport.xls")
            End If
        Catch ex As Exception
            MsgBox("Impossibile eliminare il file TempReport.xls. Se il file è aperto chiuderlo e riprovare.", MsgBoxStyle.Exclamation, "Errore")
        End Try
    End Sub

    Private Sub chkStatPersonale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStatPersonale.CheckedChanged
        ' The saturday option only affects the personnel statistics, so its box is usable only
        ' while that page is selected.
        chkSabati.Enabled = chkStatPersonale.Checked
    End Sub

    ''' <summary>
    ''' Fills the Ore Operai sheet with one row per type of work, from row 4: coltivazione, ripiena,
    ''' battuti, scavo rampe, scavo esplorazione. Column B holds sotto talco hours and column C
    ''' sotto cemento hours, each worker day counted as 8 hours; 2.5 days appear as 20.00. Each row
    ''' comes from its own getGiornate call. The outline spans A3:C8; errors are shown and logged.
    ''' </summary>
    Private Sub OreOperaiLavoro(ByVal dataInizio As Date, ByVal dataFine As Date)
        Dim oreOperaiSuTurni As New lavoroOperai

        Try

            Dim range, offset As String
            Dim totaleUomini As Integer

            Dim dettaglioOreOperi As PMClasses.StatistichePersonale.dettaglioGiornate
            ' The extraction, ripiena and battuti getters take the extra -1 argument; the scavo
            ' and esplorazione getters further down take only the dates.
            dettaglioOreOperi = datiStatistichePersonale.getGiornateOperaiEstrazione(dataInizio, dataFine, -1)

            range = "A3"
            wSheet = wBook.Worksheets("Ore Operai")
            totaleUomini = 4

            Dim oreTotali As Double = 0

            wSheet.Cells(totaleUomini, 1) = "Coltivazione"
            oreTotali += dettaglioOreOperi.totSottoTalco * 8
            wSheet.Cells(totaleUomini, 2) = dettaglioOreOperi.totSottoTalco * 8
            wSheet.Cells(totaleUomini, 2).NumberFormat = "#,##.00"
            oreTotali += dettaglioOreOperi.totSottoCemento * 8
            wSheet.Cells(totaleUomini, 3) = dettaglioOreOperi.totSottoCemento * 8
            wSheet.Cells(totaleUomini, 3).NumberFormat = "#,##.00"

            totaleUomini = totaleUomini + 1
            wSheet.Cells(totaleUomini, 1) = "Ripiena"

            dettaglioOreOperi = datiStatistichePersonale.getGiornateOperaiRipiena(dataInizio, dataFine, -1)
            oreTotali += dettaglioOreOperi.totSottoTalco * 8
            wSheet.Cells(totaleUomini, 2) = dettaglioOreOperi.totSottoTalco * 8
            wSheet.Cells(totaleUomini, 2).NumberFormat = "#,##.00"
            oreTotali += dettaglioOreOperi.totSottoCemento * 8
            wSheet.Cells(totaleUomini, 3) = dettaglioOreOperi.totSottoCemento * 8
            wSheet.Cells(totaleUomini, 3).NumberFormat = "#,##.00"

            totaleUomini = totaleUomini + 1
            wSheet.Cells(totaleUomini, 1) = "Battuti"

            dettaglioOreOperi = datiStatistichePersonale.getGiornateOperaiBattuti(dataInizio, dataFine, -1)
            oreTotali += dettaglioOreOperi.totSottoTalco * 8
            wSheet.Cells(totaleUomini, 2) = dettaglioOreOperi.totSottoTalco * 8
            wSheet.Cells(totaleUomini, 2).NumberFormat = "#,##.00"
            oreTotali += dettaglioOreOperi.totSottoCemento * 8
            wSheet.Cells(totaleUomini, 3) = dettaglioOreOperi.totSottoCemento * 8
            wSheet.Cells(totaleUomini, 3).NumberFormat = "#,##.00"

            totaleUomini = totaleUomini + 1
            wSheet.Cells(totaleUomini, 1) = "Scavo rampe"

            dettaglioOreOperi = datiStatistichePersonale.getGiornateOperaiScavo(dataInizio, dataFine)
            oreTotali += dettaglioOreOperi.totSottoTalco * 8
            wSheet.Cells(totaleUomini, 2) = dettaglioOreOperi.totSottoTalco * 8
            wSheet.Cells(totaleUomini, 2).NumberFormat = "#,##.00"
            oreTotali += dettaglioOreOperi.totSottoCemento * 8
            wSheet.Cells(totaleUomini, 3) = dettaglioOreOperi.totSottoCemento * 8
            wSheet.Cells(totaleUomini, 3).NumberFormat = "#,##.00"

            totaleUomini = totaleUomini + 1
            dettaglioOreOperi = datiStatistichePersonale.getGiornateOperaiEsplorazione(dataInizio, dataFine)
            oreTotali += dettaglioOreOperi.totSottoTalco * 8
            oreTotali += dettaglioOreOperi.totSottoCemento * 8
            wSheet.Cells(totaleUomini, 1) = "Scavo esplorazione"
            wSheet.Cells(totaleUomini, 2) = dettaglioOreOperi.totSottoTalco * 8
            wSheet.Cells(totaleUomini, 2).NumberFormat = "#,##.00"
            wSheet.Cells(totaleUomini, 3) = dettaglioOreOperi.totSottoCemento * 8
            wSheet.Cells(totaleUomini, 3).NumberFormat = "#,##.00"

            ' totaleUomini has reached 8, the fifth row, so the outline covers A3:C8.
            offset = "C" & totaleUomini
            selection = wSheet(range, offset)
            selection.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
            selection.Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous

        Catch ex As Exception
            MsgBox("Errore creazione report ore operai per tipo lavoro. " & ex.Message, MsgBoxStyle.Critical, "Errore creazione report")
            mdlVariabili.utility.LogErrore("frmNuovoReport", "Errore creazione report ore operai per tipo lavoro. " & ex.Message)
        End Try
    End Sub

#Region "Report periodico"

    ''' <summary>
    ''' Writes a day-by-site table into the Riepilogativo Periodico sheet. The periodic data is
    ''' sorted by date, each day's NORD and SUD sites go on rows from 6, and a TOT block and a
    ''' general total follow. Columns 1 to 15 are fixed. From column 16 a column is created the
    ''' first time a machine, material or explosive name is met, its name goes in row 5 and the
    ''' column is remembered for later rows. The local repository shadows the form field.
    ''' </summary>
    Private Sub CreaRiepilogativoPeriodico(ByVal dataInizio As DateTime, ByVal dataFine As DateTime)
        'crea un dataset del report periodico'
        Dim repository As New LinqDataAccess.Produzione.Repository.ReportPeriodicoRepository()
        Dim datiReportPeriodico As IDictionary(Of DateTime, LinqDataAccess.Produzione.Model.GiornoReportPeriodico)
        Dim avanzamentoGalleriaCantieri As IDictionary(Of Integer, Double)

        Try

            ' Both queries use _dataContext, so Load or CreaPrimaPaginaNew must have assigned it
            ' before this runs.
            datiReportPeriodico = repository.GetDatiReportPeriodico(_dataContext, dataInizio, dataFine)
            avanzamentoGalleriaCantieri = repository.MetriAvanzamentoCantiere(_dataContext, dataInizio, dataFine)

            Dim offSetRow As Integer
            Dim report_beginningRow, report_beginningColumn, report_endRow, report_endColumn As Integer
            Dim maxColumn As Integer = 0
            ' The three dictionaries map a machine, material or explosive name to the sheet column
            ' assigned at its first sighting; they live for the whole method, so day rows and
            ' total rows share one header row.
            Dim hashHeaderColumn As IDictionary(Of String, Short) = New Dictionary(Of String, Short)()
            Dim hashHeaderColumnMateriali As IDictionary(Of String, Short) = New Dictionary(Of String, Short)()
            Dim hashHeaderColumnEsplosivi As IDictionary(Of String, Short) = New Dictionary(Of String, Short)()
            Dim column, oreOperaioColumn, materialeColumn, esplosivoColumn As Integer

            'inizializza excel'
            wSheet = wBook.Worksheets("Riepilogativo Periodico")

            wSheet.Cells(3, 2) = dataInizio.ToShortDateString
            wSheet.Cells(3, 4) = dataFine.ToShortDateString

            'definisce lista per ordinamento'
            Dim listaReport As New List(Of Date)


            'ciclo aggiunta'
            For Each kvp As KeyValuePair(Of Date, LinqDataAccess.Produzione.Model.GiornoReportPeriodico) In datiReportPeriodico
                listaReport.Add(kvp.Key)
            Next

            ' The dictionary does not promise date order, so its keys are copied to a list and
            ' sorted to lay the days out chronologically.
            listaReport.Sort()

            'ciclo consolidamento produzione'
            offSetRow = 6

            For Each dateGiorno As Date In listaReport
                'skippa il totale (basedatetime)'
                If dateGiorno <> LinqDataAccess.Produzione.Repository.ReportPeriodicoRepository.baseDateTime Then

                    ' The entry keyed by baseDateTime holds the period totals; the condition above
                    ' leaves it out of the daily rows, and the TOT block further down draws it.
                    report_beginningRow = offSetRow

                    ' With the it-IT culture, ToShortDateString yields day/month/year; the setting
                    ' stays on the current thread after this method returns.
                    Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
                    wSheet.Cells(offSetRow, 1) = "'" & dateGiorno.ToShortDateString


                    ' The block under integer key 0 is rendered as NORD with its entries read
                    ' through Zona.Nord, and key 1 below as SUD through Zona.Sud.
                    ' report_beginningColumn, despite its name, holds the first row of the zone
                    ' block for the merge in column B.
                    If datiReportPeriodico(dateGiorno).Giorni.ContainsKey(0) Then
                        report_beginningColumn = offSetRow
                        wSheet.Cells(offSetRow, 2) = "NORD"

                        For Each cantiereKvp As LinqDataAccess.Produzione.Model.EntryReportPeriodico In datiReportPeriodico(dateGiorno).Giorni(LinqDataAccess.Produzione.Model.Zona.Nord).Cantieri.Values
                            wSheet.Cells(offSetRow, 3) = cantiereKvp.Cantiere
                            wSheet.Cells(offSetRow, 4) = cantiereKvp.Doc
                            wSheet.Cells(offSetRow, 5) = cantiereKvp.Bianco
                            wSheet.Cells(offSetRow, 6) = cantiereKvp.Grigio
                            wSheet.Cells(offSetRow, 7) = cantiereKvp.SterileTalcoso
                            wSheet.Cells(offSetRow, 8) = cantiereKvp.SterileTotale
                            wSheet.Cells(offSetRow, 9) = cantiereKvp.ROM

                            ' Metres of advance come from the per-site dictionary fetched at the
                            ' start; a site missing from it shows 0.
                            If avanzamentoGalleriaCantieri.ContainsKey(cantiereKvp.IdCantiere) Then
                                wSheet.Cells(offSetRow, 10) = avanzamentoGalleriaCantieri(cantiereKvp.IdCantiere)
                            Else
                                wSheet.Cells(offSetRow, 10) = 0
                            End If

                            wSheet.Cells(offSetRow, 11) = cantiereKvp.Ripiena
                            wSheet.Cells(offSetRow, 12) = cantiereKvp.Battuti
                            wSheet.Cells(offSetRow, 13) = cantiereKvp.Rampe
                            wSheet.Cells(offSetRow, 14) = cantiereKvp.Esplorazione
                            wSheet.Cells(offSetRow, 15) = cantiereKvp.OreOperai

                            'estrai macchine, materiali e esplosivi
                            'macchine'
                            column = 16
                            ' A name already in hashHeaderColumn writes to its remembered column.
                            ' A new name takes the current position, counted from 16 for this
                            ' entry, and gets its header in row 5. Example: the first site with
                            ' two machine names uses columns 16 and 17, and a later row with
                            ' either name writes to that same column. Materials and explosives
                            ' start where this entry's new machine columns ended.
                            For Each oreMacchine As KeyValuePair(Of String, Double) In cantiereKvp.DictOreMacchine
                                If hashHeaderColumn.ContainsKey(oreMacchine.Key) Then
                                    wSheet.Cells(offSetRow, hashHeaderColumn.Item(oreMacchine.Key)) = oreMacchine.Value
                                Else
                                    wSheet.Cells(offSetRow, column) = oreMacchine.Value
                                    hashHeaderColumn.Add(oreMacchine.Key, column)
                                    wSheet.Cells(5, column) = oreMacchine.Key
                                    column = column + 1
                                End If
                            Next
                            ' maxColumn keeps one past the highest column written so far; the
                            ' border ranges use maxColumn - 1.
                            If maxColumn < column Then
                                maxColumn = column
                            End If

                            materialeColumn = column

                            For Each materiale As KeyValuePair(Of String, Double) In cantiereKvp.DictMateriali
                                If hashHeaderColumnMateriali.ContainsKey(materiale.Key) Then
                                    wSheet.Cells(offSetRow, hashHeaderColumnMateriali.Item(materiale.Key)) = materiale.Value
                                Else
                                    wSheet.Cells(offSetRow, materialeColumn) = materiale.Value
                                    hashHeaderColumnMateriali.Add(materiale.Key, materialeColumn)
                                    wSheet.Cells(5, materialeColumn) = materiale.Key
                                    materialeColumn = materialeColumn + 1
                                End If
                            Next
                            If maxColumn < materialeColumn Then
                                maxColumn = materialeColumn
                            End If

                            esplosivoColumn = materialeColumn

                            For Each esplosivo As KeyValuePair(Of String, Double) In cantiereKvp.DictEsplosivi
                                If hashHeaderColumnEsplosivi.ContainsKey(esplosivo.Key) Then
                                    wSheet.Cells(offSetRow, hashHeaderColumnEsplosivi.Item(esplosivo.Key)) = esplosivo.Value
                                Else
                                    wSheet.Cells(offSetRow, esplosivoColumn) = esplosivo.Value
                                    hashHeaderColumnEsplosivi.Add(esplosivo.Key, esplosivoColumn)
                                    wSheet.Cells(5, esplosivoColumn) = esplosivo.Key
                                    esplosivoColumn = esplosivoColumn + 1
                                End If
                            Next
                            If maxColumn < esplosivoColumn Then
                                maxColumn = esplosivoColumn
                            End If

                            offSetRow = offSetRow + 1
                        Next

                        ' Column B is merged over the rows of this zone so the zone name appears
                        ' once beside its sites.
                        report_endRow = offSetRow - 1
                        selection = wSheet("B" & report_beginningColumn, "B" & report_endRow)
                        selection.Merge()
                        selection.VerticalAlignment = Excel.Constants.xlCenter
                    End If

                    If datiReportPeriodico(dateGiorno).Giorni.ContainsKey(1) Then
                        'parte su del sud
                        report_beginningColumn = offSetRow
                        wSheet.Cells(offSetRow, 2) = "SUD"

                        For Each cantiereKvp As LinqDataAccess.Produzione.Model.EntryReportPeriodico In datiReportPeriodico(dateGiorno).Giorni(LinqDataAccess.Produzione.Model.Zona.Sud).Cantieri.Values
                            wSheet.Cells(offSetRow, 3) = cantiereKvp.Cantiere
                            wSheet.Cells(offSetRow, 4) = cantiereKvp.Doc
                            wSheet.Cells(offSetRow, 5) = cantiereKvp.Bianco
                            wSheet.Cells(offSetRow, 6) = cantiereKvp.Grigio
                            wSheet.Cells(offSetRow, 7) = cantiereKvp.SterileTalcoso
                            wSheet.Cells(offSetRow, 8) = cantiereKvp.SterileTotale
                            wSheet.Cells(offSetRow, 9) = cantiereKvp.ROM

                            If avanzamentoGalleriaCantieri.ContainsKey(cantiereKvp.IdCantiere) Then
                                wSheet.Cells(offSetRow, 10) = avanzamentoGalleriaCantieri(cantiereKvp.IdCantiere)
                            Else
                                wSheet.Cells(offSetRow, 10) = 0
                            End If

                            wSheet.Cells(offSetRow, 11) = cantiereKvp.Ripiena
                            wSheet.Cells(offSetRow, 12) = cantiereKvp.Battuti
                            wSheet.Cells(offSetRow, 13) = cantiereKvp.Rampe
                            wSheet.Cells(offSetRow, 14) = cantiereKvp.Esplorazione
                            wSheet.Cells(offSetRow, 15) = cantiereKvp.OreOperai

                            'estrai macchine, materiali e esplosivi
                            'macchine'
                            column = 16
                            For Each oreMacchine As KeyValuePair(Of String, Double) In cantiereKvp.DictOreMacchine
                                If hashHeaderColumn.ContainsKey(oreMacchine.Key) Then
                                    wSheet.Cells(offSetRow, hashHeaderColumn.Item(oreMacchine.Key)) = oreMacchine.Value
                                Else
                                    wSheet.Cells(offSetRow, column) = oreMacchine.Value
                                    hashHeaderColumn.Add(oreMacchine.Key, column)
                                    wSheet.Cells(5, column) = oreMacchine.Key
                                    column = column + 1
                                End If
                            Next

                            If maxColumn < column Then
                                maxColumn = column
                            End If

                            materialeColumn = column

                            For Each materiale As KeyValuePair(Of String, Double) In cantiereKvp.DictMateriali
                                If hashHeaderColumnMateriali.ContainsKey(materiale.Key) Then
                                    wSheet.Cells(offSetRow, hashHeaderColumnMateriali.Item(materiale.Key)) = materiale.Value
                                Else
                                    wSheet.Cells(offSetRow, materialeColumn) = materiale.Value
                                    hashHeaderColumnMateriali.Add(materiale.Key, materialeColumn)
                                    wSheet.Cells(5, materialeColumn) = materiale.Key
                                    materialeColumn = materialeColumn + 1
                                End If
                            Next

                            If maxColumn < materialeColumn Then
                                maxColumn = materialeColumn
                            End If
                            esplosivoColumn = materialeColumn

                            For Each esplosivo As KeyValuePair(Of String, Double) In cantiereKvp.DictEsplosivi
                                If hashHeaderColumnEsplosivi.ContainsKey(esplosivo.Key) Then
                                    wSheet.Cells(offSetRow, hashHeaderColumnEsplosivi.Item(esplosivo.Key)) = esplosivo.Value
                                Else
                                    wSheet.Cells(offSetRow, esplosivoColumn) = esplosivo.Value
                                    hashHeaderColumnEsplosivi.Add(esplosivo.Key, esplosivoColumn)
                                    wSheet.Cells(5, esplosivoColumn) = esplosivo.Key
                                    esplosivoColumn = esplosivoColumn + 1
                                End If
                            Next
                            If maxColumn < esplosivoColumn Then
                                maxColumn = esplosivoColumn
                            End If

                            offSetRow = offSetRow + 1
                        Next

                        report_endRow = offSetRow - 1
                        selection = wSheet("B" & report_beginningColumn, "B" & report_endRow)
                        selection.Merge()
                        selection.VerticalAlignment = Excel.Constants.xlCenter
                    End If

                    report_endColumn = offSetRow - 1
                    ' Column A is merged over all rows of the day, NORD and SUD together, showing
                    ' the date once.
                    selection = wSheet("A" & report_beginningRow, "A" & report_endColumn)
                    selection.Merge()
                    selection.VerticalAlignment = Excel.Constants.xlCenter


                End If
            Next

            'stile delle prime righe
            selection = wSheet("A5", GetExcelColumnName(maxColumn - 1) & CStr(offSetRow - 1))

            ' The outline spans A5, the header row, to the last used column and the last day row.
            ' Example: maxColumn 20 gives column 19, which GetExcelColumnName turns into "S".
            selection.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
            selection.Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous

            ' Two rows are skipped before the totals, and totalRow marks where their outline
            ' starts.
            offSetRow = offSetRow + 2
            Dim totalRow As Integer = offSetRow

            'ciclo riepiloghi periodici'
            If datiReportPeriodico.ContainsKey(LinqDataAccess.Produzione.Repository.ReportPeriodicoRepository.baseDateTime) Then
                report_beginningRow = offSetRow

                wSheet.Cells(offSetRow, 1) = "TOT"
                If datiReportPeriodico(LinqDataAccess.Produzione.Repository.ReportPeriodicoRepository.baseDateTime).Giorni.ContainsKey(0) Then
                    report_beginningColumn = offSetRow
                    wSheet.Cells(offSetRow, 2) = "NORD"

                    For Each cantiereKvp As LinqDataAccess.Produzione.Model.EntryReportPeriodico In datiReportPeriodico(LinqDataAccess.Produzione.Repository.ReportPeriodicoRepository.baseDateTime).Giorni(LinqDataAccess.Produzione.Model.Zona.Nord).Cantieri.Values
                        wSheet.Cells(offSetRow, 3) = cantiereKvp.Cantiere
                        wSheet.Cells(offSetRow, 4) = cantiereKvp.Doc
                        wSheet.Cells(offSetRow, 5) = cantiereKvp.Bianco
                        wSheet.Cells(offSetRow, 6) = cantiereKvp.Grigio
                        wSheet.Cells(offSetRow, 7) = cantiereKvp.SterileTalcoso
                        wSheet.Cells(offSetRow, 8) = cantiereKvp.SterileTotale
                        wSheet.Cells(offSetRow, 9) = cantiereKvp.ROM
                        ' In the TOT block the advance is asked per site from the repository over
                        ' the whole range, one call per site, instead of from the dictionary used
                        ' for the daily rows.
                        wSheet.Cells(offSetRow, 10) = repository.GetAvanzamentoByCantiere(_dataContext, dataInizio, dataFine, cantiereKvp.IdCantiere) 'avanzamento galleria =0 totale
                        wSheet.Cells(offSetRow, 11) = cantiereKvp.Ripiena 'ripiena 4
                        wSheet.Cells(offSetRow, 12) = cantiereKvp.Battuti 'battuti
                        wSheet.Cells(offSetRow, 13) = cantiereKvp.Rampe
                        wSheet.Cells(offSetRow, 14) = cantiereKvp.Esplorazione
                        wSheet.Cells(offSetRow, 15) = cantiereKvp.OreOperai

                        'estrai macchine, materiali e esplosivi
                        'macchine'
                        column = 16
                        For Each oreMacchine As KeyValuePair(Of String, Double) In cantiereKvp.DictOreMacchine
                            If hashHeaderColumn.ContainsKey(oreMacchine.Key) Then
                                wSheet.Cells(offSetRow, hashHeaderColumn.Item(oreMacchine.Key)) = oreMacchine.Value
                            Else
                                wSheet.Cells(offSetRow, column) = oreMacchine.Value
                                hashHeaderColumn.Add(oreMacchine.Key, column)
                                wSheet.Cells(5, column) = oreMacchine.Key
                                column = column + 1
                            End If
                        Next
                        If maxColumn < column Then
                            maxColumn = column
                        End If

                        materialeColumn = column

                        For Each materiale As KeyValuePair(Of String, Double) In cantiereKvp.DictMateriali
                            If hashHeaderColumnMateriali.ContainsKey(materiale.Key) Then
                                wSheet.Cells(offSetRow, hashHeaderColumnMateriali.Item(materiale.Key)) = materiale.Value
                            Else
                                wSheet.Cells(offSetRow, materialeColumn) = materiale.Value
                                hashHeaderColumnMateriali.Add(materiale.Key, materialeColumn)
                                wSheet.Cells(5, materialeColumn) = materiale.Key
                                materialeColumn = materialeColumn + 1
                            End If
                        Next

                        If maxColumn < materialeColumn Then
                            maxColumn = materialeColumn
                        End If

                        esplosivoColumn = materialeColumn

                        For Each esplosivo As KeyValuePair(Of String, Double) In cantiereKvp.DictEsplosivi
                            If hashHeaderColumnEsplosivi.ContainsKey(esplosivo.Key) Then
                                wSheet.Cells(offSetRow, hashHeaderColumnEsplosivi.Item(esplosivo.Key)) = esplosivo.Value
                            Else
                                wSheet.Cells(offSetRow, esplosivoColumn) = esplosivo.Value
                                hashHeaderColumnEsplosivi.Add(esplosivo.Key, esplosivoColumn)
                                wSheet.Cells(5, esplosivoColumn) = esplosivo.Key
                                esplosivoColumn = esplosivoColumn + 1
                            End If
                        Next
                        If maxColumn < esplosivoColumn Then
                            maxColumn = esplosivoColumn
                        End If

                        offSetRow = offSetRow + 1
                    Next

                    report_endRow = offSetRow - 1
                    selection = wSheet("B" & report_beginningColumn, "B" & report_endRow)
                    selection.Merge()
                    selection.VerticalAlignment = Excel.Constants.xlCenter

                End If

                'SUD TOTALE'
                If datiReportPeriodico(LinqDataAccess.Produzione.Repository.ReportPeriodicoRepository.baseDateTime).Giorni.ContainsKey(1) Then
                    report_beginningColumn = offSetRow
                    wSheet.Cells(offSetRow, 2) = "SUD"

                    For Each cantiereKvp As LinqDataAccess.Produzione.Model.EntryReportPeriodico In datiReportPeriodico(LinqDataAccess.Produzione.Repository.ReportPeriodicoRepository.baseDateTime).Giorni(LinqDataAccess.Produzione.Model.Zona.Sud).Cantieri.Values
                        wSheet.Cells(offSetRow, 3) = cantiereKvp.Cantiere
                        wSheet.Cells(offSetRow, 4) = cantiereKvp.Doc
                        wSheet.Cells(offSetRow, 5) = cantiereKvp.Bianco
                        wSheet.Cells(offSetRow, 6) = cantiereKvp.Grigio
                        wSheet.Cells(offSetRow, 7) = cantiereKvp.SterileTalcoso
                        wSheet.Cells(offSetRow, 8) = cantiereKvp.SterileTotale
                        wSheet.Cells(offSetRow, 9) = cantiereKvp.ROM
                        wSheet.Cells(offSetRow, 10) = repository.GetAvanzamentoByCantiere(_dataContext, dataInizio, dataFine, cantiereKvp.IdCantiere) 'avanzamento galleria =0 totale
                        wSheet.Cells(offSetRow, 11) = cantiereKvp.Ripiena 'ripiena 4
                        wSheet.Cells(offSetRow, 12) = cantiereKvp.Battuti 'battuti
                        wSheet.Cells(offSetRow, 13) = cantiereKvp.Rampe
                        wSheet.Cells(offSetRow, 14) = cantiereKvp.Esplorazione
                        wSheet.Cells(offSetRow, 15) = cantiereKvp.OreOperai

                        'estrai macchine, materiali e esplosivi
                        'macchine'
                        column = 16
                        For Each oreMacchine As KeyValuePair(Of String, Double) In cantiereKvp.DictOreMacchine
                            If hashHeaderColumn.ContainsKey(oreMacchine.Key) Then
                                wSheet.Cells(offSetRow, hashHeaderColumn.Item(oreMacchine.Key)) = oreMacchine.Value
                            Else
                                wSheet.Cells(offSetRow, column) = oreMacchine.Value
                                hashHeaderColumn.Add(oreMacchine.Key, column)
                                wSheet.Cells(5, column) = oreMacchine.Key
                                column = column + 1
                            End If
                        Next

                        If maxColumn < column Then
                            maxColumn = column
                        End If
                        materialeColumn = column

                        For Each materiale As KeyValuePair(Of String, Double) In cantiereKvp.DictMateriali
                            If hashHeaderColumnMateriali.ContainsKey(materiale.Key) Then
                                wSheet.Cells(offSetRow, hashHeaderColumnMateriali.Item(materiale.Key)) = materiale.Value
                            Else
                                wSheet.Cells(offSetRow, materialeColumn) = materiale.Value
                                hashHeaderColumnMateriali.Add(materiale.Key, materialeColumn)
                                wSheet.Cells(5, materialeColumn) = materiale.Key
                                materialeColumn = materialeColumn + 1
                            End If
                        Next
                        If maxColumn < materialeColumn Then
                            maxColumn = materialeColumn
                        End If

                        esplosivoColumn = materialeColumn

                        For Each esplosivo As KeyValuePair(Of String, Double) In cantiereKvp.DictEsplosivi
                            If hashHeaderColumnEsplosivi.ContainsKey(esplosivo.Key) Then
                                wSheet.Cells(offSetRow, hashHeaderColumnEsplosivi.Item(esplosivo.Key)) = esplosivo.Value
                            Else
                                wSheet.Cells(offSetRow, esplosivoColumn) = esplosivo.Value
                                hashHeaderColumnEsplosivi.Add(esplosivo.Key, esplosivoColumn)
                                wSheet.Cells(5, esplosivoColumn) = esplosivo.Key
                                esplosivoColumn = esplosivoColumn + 1
                            End If
                        Next

                        If maxColumn < esplosivoColumn Then
                            maxColumn = esplosivoColumn
                        End If

                        offSetRow = offSetRow + 1
                    Next

                    report_endRow = offSetRow - 1
                    selection = wSheet("B" & report_beginningColumn, "B" & report_endRow)
                    selection.Merge()
                    selection.VerticalAlignment = Excel.Constants.xlCenter
                End If

                report_endColumn = offSetRow - 1
                selection = wSheet("A" & report_beginningRow, "A" & report_endColumn)
                selection.Merge()
                selection.VerticalAlignment = Excel.Constants.xlCenter

                'aggiunge totale generale
                If datiReportPeriodico(LinqDataAccess.Produzione.Repository.ReportPeriodicoRepository.baseDateTime).Giorni.ContainsKey(-1) Then
                    ' The general total sits under zone key -1 and site key -1 and is written on
                    ' offSetRow without advancing it; the final outline ends at offSetRow so that
                    ' row is included.
                    If datiReportPeriodico(LinqDataAccess.Produzione.Repository.ReportPeriodicoRepository.baseDateTime).Giorni(-1).Cantieri.ContainsKey(-1) Then
                        wSheet.Cells(offSetRow, 1) = "TOTALE GENERALE"
                        selection = wSheet("A" & offSetRow, "C" & offSetRow)
                        selection.Merge()

                        With datiReportPeriodico(LinqDataAccess.Produzione.Repository.ReportPeriodicoRepository.baseDateTime).Giorni(-1).Cantieri(-1)
                            wSheet.Cells(offSetRow, 4) = .Doc
                            wSheet.Cells(offSetRow, 5) = .Bianco
                            wSheet.Cells(offSetRow, 6) = .Grigio
                            wSheet.Cells(offSetRow, 7) = .SterileTalcoso
                            wSheet.Cells(offSetRow, 8) = .SterileTotale
                            wSheet.Cells(offSetRow, 9) = .ROM
                            ' The general advance comes from its own repository call over the
                            ' range rather than from the summed entry.
                            wSheet.Cells(offSetRow, 10) = repository.GetAvanzamentoTotale(_dataContext, dataInizio, dataFine)
                            wSheet.Cells(offSetRow, 11) = .Ripiena
                            wSheet.Cells(offSetRow, 12) = .Battuti
                            wSheet.Cells(offSetRow, 13) = .Rampe
                            wSheet.Cells(offSetRow, 14) = .Esplorazione
                            wSheet.Cells(offSetRow, 15) = .OreOperai

                            'estrai macchine, materiali e esplosivi
                            'macchine'
                            column = 16
                            For Each oreMacchine As KeyValuePair(Of String, Double) In .DictOreMacchine
                                If hashHeaderColumn.ContainsKey(oreMacchine.Key) Then
                                    wSheet.Cells(offSetRow, hashHeaderColumn.Item(oreMacchine.Key)) = oreMacchine.Value
                                Else
                                    wSheet.Cells(offSetRow, column) = oreMacchine.Value
                                    hashHeaderColumn.Add(oreMacchine.Key, column)
                                    wSheet.Cells(5, column) = oreMacchine.Key
                                    column = column + 1
                                End If
                            Next
                            If maxColumn < column Then
                                maxColumn = column
                            End If

                            materialeColumn = column

                            For Each materiale As KeyValuePair(Of String, Double) In .DictMateriali
                                If hashHeaderColumnMateriali.ContainsKey(materiale.Key) Then
                                    wSheet.Cells(offSetRow, hashHeaderColumnMateriali.Item(materiale.Key)) = materiale.Value
                                Else
                                    wSheet.Cells(offSetRow, materialeColumn) = materiale.Value
                                    hashHeaderColumnMateriali.Add(materiale.Key, materialeColumn)
                                    wSheet.Cells(5, materialeColumn) = materiale.Key
                                    materialeColumn = materialeColumn + 1
                                End If
                            Next
                            If maxColumn < materialeColumn Then
                                maxColumn = materialeColumn
                            End If

                            esplosivoColumn = materialeColumn

                            For Each esplosivo As KeyValuePair(Of String, Double) In .DictEsplosivi
                                If hashHeaderColumnEsplosivi.ContainsKey(esplosivo.Key) Then
                                    wSheet.Cells(offSetRow, hashHeaderColumnEsplosivi.Item(esplosivo.Key)) = esplosivo.Value
                                Else
                                    wSheet.Cells(offSetRow, esplosivoColumn) = esplosivo.Value
                                    hashHeaderColumnEsplosivi.Add(esplosivo.Key, esplosivoColumn)
                                    wSheet.Cells(5, esplosivoColumn) = esplosivo.Key
                                    esplosivoColumn = esplosivoColumn + 1
                                End If
                            Next

                            If maxColumn < esplosivoColumn Then
                                maxColumn = esplosivoColumn
                            End If

                        End With

                    End If
                End If
            End If

            ' The totals outline runs from totalRow to offSetRow inclusive and over the same
            ' column span as the daily table.
            selection = wSheet("A" & totalRow, GetExcelColumnName(maxColumn - 1) & CStr(offSetRow))
            selection.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlDouble
            selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
            selection.Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous

        Catch ex As Exception
            MsgBox("Errore creazione report riepilogativo periodico. " & ex.Message, MsgBoxStyle.Critical, "Errore creazione report")
            mdlVariabili.utility.LogErrore("frmNuovoReport", "Errore creazione report riepilogativo periodico. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a 1-based column number into Excel letters in base 26 without a zero digit; zero or a
    ''' negative number gives an empty string. Example with 28: (28-1) Mod 26 = 1 gives "B",
    ''' (28-1)/26 rounds to 1, then (1-1) Mod 26 = 0 gives "A", so the result is "AB". The
    ''' difference dividend - modulo is always 26k + 1, so Convert.ToInt32 rounds the quotient down
    ''' to k.
    ''' </summary>
    Private Function GetExcelColumnName(ByVal columnNumber As Integer) As String
        Dim dividend As Integer = columnNumber 'colonnne di excel partono da 1'
        Dim modulo As Integer
        Dim columnName As String = String.Empty

        While dividend > 0
            modulo = (dividend - 1) Mod 26
            columnName = Convert.ToChar(65 + modulo).ToString() & columnName
            dividend = Convert.ToInt32((dividend - modulo) / 26)
        End While

        Return columnName
    End Function

#End Region

    Private Sub chkDettaglioProduzione_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDettaglioProduzione.CheckedChanged

    End Sub
End Class
