Public Class frmElaborazione
    Enum tipologiaElaborazione
        nuovoReport     'la finestra sarà utilizzata per elaborare un nuovo report di produzione
        reportKPI       'la finestra sarà utilizzata per creare il report KPI con l'elaborazione e l'invio per il calcolo degli indicatori di prestazione
    End Enum
    Private tipoElaborazione As tipologiaElaborazione

    Private opzioniCreazioneReport As opzioniReport

    Private opzioniCreazioneKPI As frmReportKPI.opzioniKPI

    ' The form that asked for the work: the worker thread runs its CreaNuovoReport/CreaReportKPI,
    ' since a default instance reached from that thread would be another, hidden one.
    Private richiedente As Object

    Private Sub frmElaborazione_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.ProgressBar1.Style = ProgressBarStyle.Marquee
    End Sub
    ''' <summary>
    ''' opzioni must be an opzioniReport for nuovoReport and an opzioniKPI for reportKPI. Call again
    ''' only after the previous run ends, because RunWorkerAsync fails while busy.
    ''' </summary>
    Public Sub AvviaElaborazione(richiesta As tipologiaElaborazione, opzioni As Object, richiedente As Object)
        tipoElaborazione = richiesta
        Me.richiedente = richiedente
        Select Case tipoElaborazione
            Case tipologiaElaborazione.nuovoReport
                Me.Label1.Text = "Attendere, creazione report in corso..."
                Me.opzioniCreazioneReport = opzioni
                ' With the designer's client height of 66, the progress bar at Y 72 lies outside
                ' the visible area.
                Me.Height = 156
            Case tipologiaElaborazione.reportKPI
                Me.Label1.Text = "Attendere, creazione report KPI in corso..."
                Me.opzioniCreazioneKPI = opzioni
                Me.Height = 156
        End Select

        'avvio dell'elaborazione per la creazione del report
        bgwProcesso.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Runs on a background thread, so no control may be touched here. Exceptions end up in
    ''' e.Error.
    ''' </summary>
    Private Sub bgwProcesso_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwProcesso.DoWork
        Select Case tipoElaborazione
            Case tipologiaElaborazione.nuovoReport
                richiedente.CreaNuovoReport(opzioniCreazioneReport)
            Case tipologiaElaborazione.reportKPI
                richiedente.CreaReportKPI(opzioniCreazioneKPI)
        End Select
    End Sub

    ''' <summary>
    ''' Raised back on the UI thread, so the requesting form can update its controls. A failed
    ''' run shows its error instead of completing the report, and a new one can be asked for.
    ''' </summary>
    Private Sub bgwProcesso_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwProcesso.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            Me.Close()
            MsgBox("Errore creazione report. " & e.Error.Message, MsgBoxStyle.Critical, "Errore")
            If tipoElaborazione = tipologiaElaborazione.nuovoReport Then CType(richiedente, frmNuovoReport).cmdCrea.Enabled = True
            Exit Sub
        End If
        Select Case tipoElaborazione
            Case tipologiaElaborazione.nuovoReport
                richiedente.ReportCompletato()
            Case tipologiaElaborazione.reportKPI
                richiedente.ReportCompletato()
        End Select
    End Sub
End Class
