' Main MDI window of the application: each menu handler opens a form as a child inside this
' window, and the load handler fixes menu visibility and checks one database constraint. Most
' handlers show the project's default form instance (for example frmMateriali), so a second click
' while that form is open brings up the same window. Handlers that use New, mostly for types in
' EVNODOR.Controls.View, create a separate window on every click. AggiornaPermessi reads the
' IsResponsabileProduzione flag brought in by the imports. UpdateDatabase uses the shared utility
' connection helpers for a one-time schema change.
Imports SelmeVia._0.MyUtility
Imports SelmeVia._0.mdlVariabili
Imports System.Data.SqlClient

Public Class frmMain

    Private Sub RapportoTecnicoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuReportGenerale.Click
        ' Setting MdiParent before Show makes the report open inside this window instead of as a
        ' free top-level window.
        frmNuovoReport.MdiParent = Me
        ' This is the only handler that sets a start position; the other child forms keep their
        ' designer settings.
        frmNuovoReport.StartPosition = FormStartPosition.CenterScreen
        frmNuovoReport.Show()
    End Sub

    Private Sub ConversioneDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' The frmConversione default instance is reused, so repeated calls only show the same
        ' window again.
        frmConversione.MdiParent = Me
        frmConversione.Show()
    End Sub



    Private Sub MaterialiDiConsumoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuMateriali.Click
        frmMateriali.MdiParent = Me
        frmMateriali.Show()
    End Sub

    Private Sub mnuCernita_Click(sender As Object, e As EventArgs) Handles mnuCernita.Click
        frmDatiCernita.MdiParent = Me
        frmDatiCernita.Show()
    End Sub

    Private Sub mnuMaterialiMensili_Click(sender As Object, e As EventArgs) Handles mnuMaterialiMensili.Click
        frmConsumiMensili.MdiParent = Me
        frmConsumiMensili.Show()
    End Sub

    Private Sub MetriAvanzamentoCantieriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuAvanzamentoCantieri.Click
        ' A new AvanzamentoGalleria is built on every click, so several progress windows can be
        ' open at once.
        Dim frm As New EVNODOR.Controls.View.AvanzamentoGalleria
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub DatiBudgetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuDatiBudget.Click
        frmBudget.MdiParent = Me
        frmBudget.Show()
    End Sub

    Private Sub ConsumiMaterialiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuRettificaConsumiMateriali.Click
        frmConsumiMateriali.MdiParent = Me
        frmConsumiMateriali.Show()
    End Sub

    Private Sub mnuTrasportato_Click(sender As Object, e As EventArgs) Handles mnuTrasportato.Click
        frmTrasportato.MdiParent = Me
        frmTrasportato.Show()
    End Sub

    Private Sub TrasportatoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuRettificaTrasportato.Click
        frmRicalcolaTrasportato.MdiParent = Me
        frmRicalcolaTrasportato.Show()
    End Sub

    Private Sub ProduzioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuRettificaProduzione.Click
        frmRapportini.MdiParent = Me
        frmRapportini.Show()
    End Sub

    Private Sub TipiDiLavoroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuLavori.Click
        frmLavori.MdiParent = Me
        frmLavori.Show()
    End Sub

    Private Sub PresenzePersonaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuRettificaPresenze.Click
        frmPresenze.MdiParent = Me
        frmPresenze.Show()
    End Sub

    Private Sub mnuCdc_Click(sender As Object, e As EventArgs) Handles mnuCdc.Click
        frmAnagraficaCdc.MdiParent = Me
        frmAnagraficaCdc.Show()
    End Sub

    Private Sub mnuSubledger_Click(sender As Object, e As EventArgs) Handles mnuSubledger.Click
        frmAnagraficaSubledger.MdiParent = Me
        frmAnagraficaSubledger.Show()
    End Sub

    Private Sub mnuCantieri_Click(sender As Object, e As EventArgs) Handles mnuCantieri.Click
        frmCantieri.MdiParent = Me
        frmCantieri.Show()
    End Sub

    Private Sub ObbiettiviKPIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuObbiettiviKPI.Click
        frmObbiettivi.MdiParent = Me
        frmObbiettivi.Show()
    End Sub

    Private Sub GiorniLavorativiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuGiorniLavorativi.Click
        ' frmGiorniLavorativi is a default instance, so this call reuses any copy of the form that
        ' is already open.
        frmGiorniLavorativi.MdiParent = Me
        frmGiorniLavorativi.Show()
        ' The window state is set after Show, so the child first appears at its normal size and
        ' then fills the client area of this MDI window.
        frmGiorniLavorativi.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub ConsumiGasolioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuConsumiGasolio.Click
        frmGasolio.MdiParent = Me
        frmGasolio.Show()
    End Sub

    Private Sub TurniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuTurni.Click
        frmTurno.MdiParent = Me
        frmTurno.Show()
    End Sub

    Private Sub StatiPresenzaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuStatiPresenza.Click
        frmStatiPresenza.MdiParent = Me
        frmStatiPresenza.Show()
    End Sub

    Private Sub LivelliToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuLivelli.Click
        frmLivelli.MdiParent = Me
        frmLivelli.Show()
    End Sub

    Private Sub mnuPersonale_Click(sender As Object, e As EventArgs) Handles mnuPersonale.Click
        frmOperai.MdiParent = Me
        frmOperai.Show()
    End Sub

    Private Sub EsplosiviToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuEsplosivi.Click
        frmEsplosivo.MdiParent = Me
        frmEsplosivo.Show()
    End Sub

    Private Sub MezziPaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuMezzi.Click
        frmMacchine.MdiParent = Me
        frmMacchine.Show()
    End Sub

    Private Sub ImpostazioniGasolioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuImpostazioniGasolio.Click
        frmImpostazioniGasolio.MdiParent = Me
        frmImpostazioniGasolio.Show()
    End Sub

    Private Sub InformazioniSuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InformazioniSuToolStripMenuItem.Click
        ' The about box is shown as a non-modal MDI child like the data forms, not as a dialog.
        AboutPM.MdiParent = Me
        AboutPM.Show()

    End Sub

    Private Sub IndiciRapportoTecnicoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuIndiciRapportoTecnico.Click
        frmIndici.MdiParent = Me
        frmIndici.Show()
    End Sub

    Private Sub PostiInterventiOfficinaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuPostiOfficina.Click
        frmPostiInterventiOfficina.MdiParent = Me
        frmPostiInterventiOfficina.Show()
    End Sub

    Private Sub ManutenzioniProgrammateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuManutenzioniProgrammate.Click
        frmManutenzioneProgrammata.MdiParent = Me
        frmManutenzioneProgrammata.Show()
    End Sub

    Private Sub RepartiOfficinaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuRepartiOfficina.Click
        frmRepartiOfficina.MdiParent = Me
        frmRepartiOfficina.Show()
    End Sub

    Private Sub SistemiOfficinaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuSistemiOfficina.Click
        frmSistemiOfficina.MdiParent = Me
        frmSistemiOfficina.Show()
    End Sub

    Private Sub TipiInterventiOfficinaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuTipiInterventiOfficina.Click
        frmTipiInterventiOfficina.MdiParent = Me
        frmTipiInterventiOfficina.Show()
    End Sub
    ''' <summary>
    ''' Public so other code can reapply menu visibility after IsResponsabileProduzione changes, as
    ''' well as from Load. Both branches set the same thirteen items, so this one flag shows or
    ''' hides all of them together. Menu items that are not listed here keep the visibility set in
    ''' the designer.
    ''' </summary>
    Public Sub AggiornaPermessi()

        ' True shows every listed item; any other value hides all of them.
        If IsResponsabileProduzione = True Then
            mnuInserimento.Visible = True
            mnuRettifiche.Visible = True
            mnuElenchi.Visible = True
            mnuImpostazioni.Visible = True
            mnuAutorizzazioni.Visible = True
            mnuReportGenerale.Visible = True
            mnuIndiciRapportoTecnico.Visible = True
            mnuReportKPI.Visible = True
            mnuSepaReport.Visible = True
            mnuReportGasolio.Visible = True
            mnuReportEsplosivo.Visible = True
            mnuReportSep2.Visible = True
            mnuReportIndennita.Visible = True

        Else
            mnuInserimento.Visible = False
            mnuRettifiche.Visible = False
            mnuElenchi.Visible = False
            mnuImpostazioni.Visible = False
            mnuAutorizzazioni.Visible = False
            mnuReportGenerale.Visible = False
            mnuIndiciRapportoTecnico.Visible = False
            mnuReportKPI.Visible = False
            mnuSepaReport.Visible = False
            mnuReportGasolio.Visible = False
            mnuReportEsplosivo.Visible = False
            mnuReportSep2.Visible = False
            mnuReportIndennita.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Load runs AggiornaPermessi first, so the restricted menus are already hidden before the
    ''' database work runs.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.AggiornaPermessi()
        ' The schema check runs every time the main window loads; it changes the database only
        ' when the constraint is missing.
        UpdateDatabase()
    End Sub

    Private Sub DatiKPISpecificiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuReportKPI.Click
        frmReportKPI.MdiParent = Me
        frmReportKPI.Show()
    End Sub

    Private Sub SondaggiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuSondaggi.Click
        frmSondaggi.MdiParent = Me
        frmSondaggi.Show()
    End Sub

    Private Sub GestioneUtentiToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Reuses the same frmUtenti default instance that both UtentiApplicazioneCapiturno items
        ' open.
        frmUtenti.MdiParent = Me
        frmUtenti.Show()
    End Sub

    Private Sub DatiGasolioParzialiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuReportGasolio.Click
        frmReportGasolioParziali.MdiParent = Me
        frmReportGasolioParziali.Show()
    End Sub

    Private Sub mnuIndennita_Click(sender As Object, e As EventArgs) Handles mnuIndennita.Click
        frmIndennita.MdiParent = Me
        frmIndennita.Show()
    End Sub

    Private Sub IndennitàToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles mnuReportIndennita.Click
        ' The form name contains the accented character à, unlike frmRettificaIndennita below.
        frmReportIndennità.MdiParent = Me
        frmReportIndennità.Show()
    End Sub

    Private Sub IndennitàToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuRettificaIndennita.Click
        frmRettificaIndennita.MdiParent = Me
        frmRettificaIndennita.Show()
    End Sub

    Private Sub VerificaAnomalieToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuVerificaAnomalie.Click
        frmAnomalie.MdiParent = Me
        frmAnomalie.Show()

    End Sub

    Private Sub RiepilogoPeriodicoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' The periodic summary is a sheet of the new report.
        frmNuovoReport.MdiParent = Me
        frmNuovoReport.Show()
    End Sub

    Private Sub UtentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuUtenti.Click
        ' This is the EVNODOR.Controls.View.frmUtenti type, not the project's frmUtenti default
        ' instance opened from the other Autorizzazioni item.
        Dim frm As New EVNODOR.Controls.View.frmUtenti
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub AttivitaMacchineMenuItem_Click(sender As Object, e As EventArgs) Handles AttivitaMacchineMenuItem.Click
        ' A new instance is made on each click, so every click opens an independent
        ' machine-activity window.
        Dim frm As New frmAttivitaMacchine
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub mnuGlossarioAttivitaCantieri_Click(sender As Object, e As EventArgs) Handles mnuGlossarioAttivitaCantieri.Click
        ' Like the activity form above, each click opens a separate glossary window.
        Dim frm As New frmGlossarioAttivitaCantieri
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ImpostazioniGeneralicoefficienteGrigioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpostazioniGeneralicoefficienteGrigioToolStripMenuItem.Click
        ' Settings form from the EVNODOR.Controls.View namespace; each click creates a new one.
        Dim frm As New EVNODOR.Controls.View.frmImpostazioni
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub UtentiApplicazioneCapiturnoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UtentiApplicazioneCapiturnoToolStripMenuItem.Click
        ' This item and UtentiApplicazioneCapiturnoToolStripMenuItem1 run the same code, so both
        ' open one shared frmUtenti window.
        frmUtenti.MdiParent = Me
        frmUtenti.Show()
    End Sub

    ''' <summary>
    ''' Adds the foreign key FK_permessi_operaio to the permessi table only if a constraint with
    ''' that name is not already registered. This lets the step run on every start without failing
    ''' on a database that already has the key.
    ''' </summary>
    Private Sub UpdateDatabase()
        'FK_permessi_operaio
        Dim Query As String
        ' REFERENTIAL_CONSTRAINTS lists foreign keys by name, so the count is 0 when the key is
        ' absent and 1 once it has been created.
        Query = "SELECT count(*) FROM INFORMATION_SCHEMA.REFERENTIAL_CONSTRAINTS WHERE CONSTRAINT_NAME ='FK_permessi_operaio'"
        utility.ApriConnessione()
        Dim myReader As SqlDataReader
        ' The reader depends on the connection that ApriConnessione opened just above.
        myReader = utility.LeggiDati(Query)
        ' A COUNT(*) query always returns exactly one row, so the first Read is enough to reach
        ' the value.
        myReader.Read()

        ' myReader(0) is an Object compared with an integer; for example, a count of 1 skips the
        ' ALTER and a count of 0 runs it.
        If myReader(0) = 0 Then
            ' The reader is closed before the ALTER because an open SqlDataReader keeps its
            ' connection busy for other commands.
            myReader.Close()
            ' WITH CHECK makes SQL Server check the existing rows. Every non-null
            ' permessi.capoturno must match an operaio.matricola, otherwise the ALTER is rejected.
            Query = "ALTER TABLE [dbo].[permessi]  WITH CHECK ADD  CONSTRAINT [FK_permessi_operaio] FOREIGN KEY([capoturno]) REFERENCES [dbo].[operaio] ([matricola])"
            utility.EseguiSql(Query)
        End If
        utility.ChiudiConnessione()
    End Sub
    Private Sub UtilizzoEsplosivoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuReportEsplosivo.Click
        ' Default instance, like most report forms; only one copy of the explosives report is open
        ' at a time.
        frmReportUtilizzoEsplosivo.MdiParent = Me
        frmReportUtilizzoEsplosivo.Show()
    End Sub

    Private Sub mnuGiustificativi_Click(sender As Object, e As EventArgs) Handles mnuGiustificativi.Click
        ' Absence-reason form from EVNODOR.Controls.View, created new on every click.
        Dim frm As New EVNODOR.Controls.View.frmAnagraficaAssenze
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub UtentiApplicazioneCapiturnoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles UtentiApplicazioneCapiturnoToolStripMenuItem1.Click
        ' Duplicate entry point for the frmUtenti default instance, identical to
        ' UtentiApplicazioneCapiturnoToolStripMenuItem_Click.
        frmUtenti.MdiParent = Me
        frmUtenti.Show()
    End Sub

    Private Sub AnomaliePresenzeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnomaliePresenzeToolStripMenuItem.Click
        ' Each click opens a new attendance-anomaly report window.
        Dim frm As New EVNODOR.Controls.View.frmReportAnomalie
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub PresenzeSabatiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PresenzeSabatiToolStripMenuItem.Click
        ' Each click opens a new Saturday-attendance report window.
        Dim frm As New EVNODOR.Controls.View.frmReportPresenzeSabati
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub mnuAssenzePersonale_Click(sender As Object, e As EventArgs) Handles mnuAssenzePersonale.Click
        Dim frm As New EVNODOR.Controls.View.frmRettificaAnomalieAssenze
        frm.MdiParent = Me
        ' Here the window is maximized before Show, so it appears already filling the MDI client
        ' area, unlike frmGiorniLavorativi, which is maximized after Show.
        frm.WindowState = FormWindowState.Maximized
        frm.Show()
    End Sub
End Class
