<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuInserimento = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCernita = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTrasportato = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAvanzamentoCantieri = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSondaggi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMaterialiMensili = New System.Windows.Forms.ToolStripMenuItem()
        Me.OreEffettiveOperaiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConsumiGasolio = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDatiBudget = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObbiettiviKPI = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGiorniLavorativi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRettifiche = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRettificaTrasportato = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRettificaProduzione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRettificaConsumiMateriali = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRettificaPresenze = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRettificaIndennita = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuVerificaAnomalie = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuElenchi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStatiPresenza = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTurni = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPersonale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGiustificativi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndennita = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuElenchiSp1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCdc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubledger = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuElenchiSp2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLavori = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCantieri = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLivelli = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuElenchiSp3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMateriali = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEsplosivi = New System.Windows.Forms.ToolStripMenuItem()
        Me.AttivitaMacchineMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMezzi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGlossarioAttivitaCantieri = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuElenchiSp4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPostiOfficina = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRepartiOfficina = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSistemiOfficina = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTipiInterventiOfficina = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuManutenzioniProgrammate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReportGenerale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndiciRapportoTecnico = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReportKPI = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSepaReport = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuReportGasolio = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReportEsplosivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReportSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuReportIndennita = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnomaliePresenzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PresenzeSabatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImpostazioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImpostazioniGasolio = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpostazioniGeneralicoefficienteGrigioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtentiApplicazioneCapiturnoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutorizzazioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtentiApplicazioneCapiturnoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformazioniSuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAssenzePersonale = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInserimento, Me.mnuRettifiche, Me.mnuElenchi, Me.mnuReport, Me.mnuImpostazioni, Me.mnuAutorizzazioni, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1024, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuInserimento
        '
        Me.mnuInserimento.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCernita, Me.mnuTrasportato, Me.mnuAvanzamentoCantieri, Me.mnuSondaggi, Me.mnuMaterialiMensili, Me.OreEffettiveOperaiToolStripMenuItem, Me.mnuConsumiGasolio, Me.ToolStripMenuItem3, Me.mnuDatiBudget, Me.mnuObbiettiviKPI, Me.mnuGiorniLavorativi})
        Me.mnuInserimento.Name = "mnuInserimento"
        Me.mnuInserimento.Size = New System.Drawing.Size(106, 20)
        Me.mnuInserimento.Text = "Inserimento Dati"
        '
        'mnuCernita
        '
        Me.mnuCernita.Name = "mnuCernita"
        Me.mnuCernita.Size = New System.Drawing.Size(381, 22)
        Me.mnuCernita.Text = "Cernita.."
        '
        'mnuTrasportato
        '
        Me.mnuTrasportato.Name = "mnuTrasportato"
        Me.mnuTrasportato.Size = New System.Drawing.Size(381, 22)
        Me.mnuTrasportato.Text = "Trasportato..."
        '
        'mnuAvanzamentoCantieri
        '
        Me.mnuAvanzamentoCantieri.Name = "mnuAvanzamentoCantieri"
        Me.mnuAvanzamentoCantieri.Size = New System.Drawing.Size(381, 22)
        Me.mnuAvanzamentoCantieri.Text = "Metri avanzamento cantieri..."
        '
        'mnuSondaggi
        '
        Me.mnuSondaggi.Name = "mnuSondaggi"
        Me.mnuSondaggi.Size = New System.Drawing.Size(381, 22)
        Me.mnuSondaggi.Text = "Sondaggi..."
        '
        'mnuMaterialiMensili
        '
        Me.mnuMaterialiMensili.Name = "mnuMaterialiMensili"
        Me.mnuMaterialiMensili.Size = New System.Drawing.Size(381, 22)
        Me.mnuMaterialiMensili.Text = "Consumo Materiali Mensili (cemento, fluidificante, ghiaia)"
        '
        'OreEffettiveOperaiToolStripMenuItem
        '
        Me.OreEffettiveOperaiToolStripMenuItem.Enabled = False
        Me.OreEffettiveOperaiToolStripMenuItem.Name = "OreEffettiveOperaiToolStripMenuItem"
        Me.OreEffettiveOperaiToolStripMenuItem.Size = New System.Drawing.Size(381, 22)
        Me.OreEffettiveOperaiToolStripMenuItem.Text = "Ore effettive operai..."
        '
        'mnuConsumiGasolio
        '
        Me.mnuConsumiGasolio.Name = "mnuConsumiGasolio"
        Me.mnuConsumiGasolio.Size = New System.Drawing.Size(381, 22)
        Me.mnuConsumiGasolio.Text = "Consumi gasolio..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(378, 6)
        '
        'mnuDatiBudget
        '
        Me.mnuDatiBudget.Name = "mnuDatiBudget"
        Me.mnuDatiBudget.Size = New System.Drawing.Size(381, 22)
        Me.mnuDatiBudget.Text = "Dati budget..."
        '
        'mnuObbiettiviKPI
        '
        Me.mnuObbiettiviKPI.Name = "mnuObbiettiviKPI"
        Me.mnuObbiettiviKPI.Size = New System.Drawing.Size(381, 22)
        Me.mnuObbiettiviKPI.Text = "Obbiettivi KPI..."
        '
        'mnuGiorniLavorativi
        '
        Me.mnuGiorniLavorativi.Name = "mnuGiorniLavorativi"
        Me.mnuGiorniLavorativi.Size = New System.Drawing.Size(381, 22)
        Me.mnuGiorniLavorativi.Text = "Giorni lavorativi..."
        '
        'mnuRettifiche
        '
        Me.mnuRettifiche.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRettificaTrasportato, Me.mnuRettificaProduzione, Me.mnuRettificaConsumiMateriali, Me.mnuAssenzePersonale, Me.ToolStripSeparator1, Me.mnuRettificaPresenze, Me.mnuRettificaIndennita, Me.ToolStripSeparator2, Me.mnuVerificaAnomalie})
        Me.mnuRettifiche.Name = "mnuRettifiche"
        Me.mnuRettifiche.Size = New System.Drawing.Size(92, 20)
        Me.mnuRettifiche.Text = "Rettifiche dati"
        '
        'mnuRettificaTrasportato
        '
        Me.mnuRettificaTrasportato.Name = "mnuRettificaTrasportato"
        Me.mnuRettificaTrasportato.Size = New System.Drawing.Size(183, 22)
        Me.mnuRettificaTrasportato.Text = "Trasportato..."
        '
        'mnuRettificaProduzione
        '
        Me.mnuRettificaProduzione.Name = "mnuRettificaProduzione"
        Me.mnuRettificaProduzione.Size = New System.Drawing.Size(183, 22)
        Me.mnuRettificaProduzione.Text = "Produzione..."
        '
        'mnuRettificaConsumiMateriali
        '
        Me.mnuRettificaConsumiMateriali.Name = "mnuRettificaConsumiMateriali"
        Me.mnuRettificaConsumiMateriali.Size = New System.Drawing.Size(183, 22)
        Me.mnuRettificaConsumiMateriali.Text = "Consumi materiali..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(180, 6)
        '
        'mnuRettificaPresenze
        '
        Me.mnuRettificaPresenze.Name = "mnuRettificaPresenze"
        Me.mnuRettificaPresenze.Size = New System.Drawing.Size(183, 22)
        Me.mnuRettificaPresenze.Text = "Presenze personale..."
        '
        'mnuRettificaIndennita
        '
        Me.mnuRettificaIndennita.Name = "mnuRettificaIndennita"
        Me.mnuRettificaIndennita.Size = New System.Drawing.Size(183, 22)
        Me.mnuRettificaIndennita.Text = "Indennità..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(180, 6)
        '
        'mnuVerificaAnomalie
        '
        Me.mnuVerificaAnomalie.Name = "mnuVerificaAnomalie"
        Me.mnuVerificaAnomalie.Size = New System.Drawing.Size(183, 22)
        Me.mnuVerificaAnomalie.Text = "Verifica Anomalie..."
        '
        'mnuElenchi
        '
        Me.mnuElenchi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStatiPresenza, Me.mnuTurni, Me.mnuPersonale, Me.mnuGiustificativi, Me.mnuIndennita, Me.mnuElenchiSp1, Me.mnuCdc, Me.mnuSubledger, Me.mnuElenchiSp2, Me.mnuLavori, Me.mnuCantieri, Me.mnuLivelli, Me.mnuElenchiSp3, Me.mnuMateriali, Me.mnuEsplosivi, Me.AttivitaMacchineMenuItem, Me.mnuMezzi, Me.mnuGlossarioAttivitaCantieri, Me.mnuElenchiSp4, Me.mnuPostiOfficina, Me.mnuRepartiOfficina, Me.mnuSistemiOfficina, Me.mnuTipiInterventiOfficina, Me.mnuManutenzioniProgrammate})
        Me.mnuElenchi.Name = "mnuElenchi"
        Me.mnuElenchi.Size = New System.Drawing.Size(106, 20)
        Me.mnuElenchi.Text = "Gestione Elenchi"
        '
        'mnuStatiPresenza
        '
        Me.mnuStatiPresenza.Name = "mnuStatiPresenza"
        Me.mnuStatiPresenza.Size = New System.Drawing.Size(232, 22)
        Me.mnuStatiPresenza.Text = "Stati presenza..."
        '
        'mnuTurni
        '
        Me.mnuTurni.Name = "mnuTurni"
        Me.mnuTurni.Size = New System.Drawing.Size(232, 22)
        Me.mnuTurni.Text = "Turni..."
        '
        'mnuPersonale
        '
        Me.mnuPersonale.Name = "mnuPersonale"
        Me.mnuPersonale.Size = New System.Drawing.Size(232, 22)
        Me.mnuPersonale.Text = "Personale..."
        '
        'mnuGiustificativi
        '
        Me.mnuGiustificativi.Name = "mnuGiustificativi"
        Me.mnuGiustificativi.Size = New System.Drawing.Size(232, 22)
        Me.mnuGiustificativi.Text = "Giustificativi assenze..."
        '
        'mnuIndennita
        '
        Me.mnuIndennita.Name = "mnuIndennita"
        Me.mnuIndennita.Size = New System.Drawing.Size(232, 22)
        Me.mnuIndennita.Text = "Indennità..."
        '
        'mnuElenchiSp1
        '
        Me.mnuElenchiSp1.Name = "mnuElenchiSp1"
        Me.mnuElenchiSp1.Size = New System.Drawing.Size(229, 6)
        '
        'mnuCdc
        '
        Me.mnuCdc.Name = "mnuCdc"
        Me.mnuCdc.Size = New System.Drawing.Size(232, 22)
        Me.mnuCdc.Text = "Gestione centri di costo..."
        '
        'mnuSubledger
        '
        Me.mnuSubledger.Name = "mnuSubledger"
        Me.mnuSubledger.Size = New System.Drawing.Size(232, 22)
        Me.mnuSubledger.Text = "Gestione subledger..."
        '
        'mnuElenchiSp2
        '
        Me.mnuElenchiSp2.Name = "mnuElenchiSp2"
        Me.mnuElenchiSp2.Size = New System.Drawing.Size(229, 6)
        '
        'mnuLavori
        '
        Me.mnuLavori.Name = "mnuLavori"
        Me.mnuLavori.Size = New System.Drawing.Size(232, 22)
        Me.mnuLavori.Text = "Tipi di lavoro..."
        '
        'mnuCantieri
        '
        Me.mnuCantieri.Name = "mnuCantieri"
        Me.mnuCantieri.Size = New System.Drawing.Size(232, 22)
        Me.mnuCantieri.Text = "Cantieri..."
        '
        'mnuLivelli
        '
        Me.mnuLivelli.Name = "mnuLivelli"
        Me.mnuLivelli.Size = New System.Drawing.Size(232, 22)
        Me.mnuLivelli.Text = "Livelli..."
        '
        'mnuElenchiSp3
        '
        Me.mnuElenchiSp3.Name = "mnuElenchiSp3"
        Me.mnuElenchiSp3.Size = New System.Drawing.Size(229, 6)
        '
        'mnuMateriali
        '
        Me.mnuMateriali.Name = "mnuMateriali"
        Me.mnuMateriali.Size = New System.Drawing.Size(232, 22)
        Me.mnuMateriali.Text = "Materiali di consumo..."
        '
        'mnuEsplosivi
        '
        Me.mnuEsplosivi.Name = "mnuEsplosivi"
        Me.mnuEsplosivi.Size = New System.Drawing.Size(232, 22)
        Me.mnuEsplosivi.Text = "Esplosivi..."
        '
        'AttivitaMacchineMenuItem
        '
        Me.AttivitaMacchineMenuItem.Name = "AttivitaMacchineMenuItem"
        Me.AttivitaMacchineMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.AttivitaMacchineMenuItem.Text = "Attività macchine..."
        '
        'mnuMezzi
        '
        Me.mnuMezzi.Name = "mnuMezzi"
        Me.mnuMezzi.Size = New System.Drawing.Size(232, 22)
        Me.mnuMezzi.Text = "Mezzi / pale..."
        '
        'mnuGlossarioAttivitaCantieri
        '
        Me.mnuGlossarioAttivitaCantieri.Name = "mnuGlossarioAttivitaCantieri"
        Me.mnuGlossarioAttivitaCantieri.Size = New System.Drawing.Size(232, 22)
        Me.mnuGlossarioAttivitaCantieri.Text = "Glossario attività canteri..."
        '
        'mnuElenchiSp4
        '
        Me.mnuElenchiSp4.Name = "mnuElenchiSp4"
        Me.mnuElenchiSp4.Size = New System.Drawing.Size(229, 6)
        '
        'mnuPostiOfficina
        '
        Me.mnuPostiOfficina.Name = "mnuPostiOfficina"
        Me.mnuPostiOfficina.Size = New System.Drawing.Size(232, 22)
        Me.mnuPostiOfficina.Text = "Posti interventi officina..."
        '
        'mnuRepartiOfficina
        '
        Me.mnuRepartiOfficina.Name = "mnuRepartiOfficina"
        Me.mnuRepartiOfficina.Size = New System.Drawing.Size(232, 22)
        Me.mnuRepartiOfficina.Text = "Reparti officina..."
        '
        'mnuSistemiOfficina
        '
        Me.mnuSistemiOfficina.Name = "mnuSistemiOfficina"
        Me.mnuSistemiOfficina.Size = New System.Drawing.Size(232, 22)
        Me.mnuSistemiOfficina.Text = "Sistemi officina..."
        '
        'mnuTipiInterventiOfficina
        '
        Me.mnuTipiInterventiOfficina.Name = "mnuTipiInterventiOfficina"
        Me.mnuTipiInterventiOfficina.Size = New System.Drawing.Size(232, 22)
        Me.mnuTipiInterventiOfficina.Text = "Tipi interventi officina..."
        '
        'mnuManutenzioniProgrammate
        '
        Me.mnuManutenzioniProgrammate.Name = "mnuManutenzioniProgrammate"
        Me.mnuManutenzioniProgrammate.Size = New System.Drawing.Size(232, 22)
        Me.mnuManutenzioniProgrammate.Text = "Manutenzioni programmate..."
        '
        'mnuReport
        '
        Me.mnuReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReportGenerale, Me.mnuIndiciRapportoTecnico, Me.mnuReportKPI, Me.mnuSepaReport, Me.mnuReportGasolio, Me.mnuReportEsplosivo, Me.mnuReportSep2, Me.mnuReportIndennita, Me.AnomaliePresenzeToolStripMenuItem, Me.PresenzeSabatiToolStripMenuItem})
        Me.mnuReport.Name = "mnuReport"
        Me.mnuReport.Size = New System.Drawing.Size(54, 20)
        Me.mnuReport.Text = "Report"
        '
        'mnuReportGenerale
        '
        Me.mnuReportGenerale.Name = "mnuReportGenerale"
        Me.mnuReportGenerale.Size = New System.Drawing.Size(235, 22)
        Me.mnuReportGenerale.Text = "Nuovo report..."
        '
        'mnuIndiciRapportoTecnico
        '
        Me.mnuIndiciRapportoTecnico.Name = "mnuIndiciRapportoTecnico"
        Me.mnuIndiciRapportoTecnico.Size = New System.Drawing.Size(235, 22)
        Me.mnuIndiciRapportoTecnico.Text = "Indici rapporto tecnico..."
        '
        'mnuReportKPI
        '
        Me.mnuReportKPI.Name = "mnuReportKPI"
        Me.mnuReportKPI.Size = New System.Drawing.Size(235, 22)
        Me.mnuReportKPI.Text = "Dati KPI specifici..."
        Me.mnuReportKPI.Visible = False
        '
        'mnuSepaReport
        '
        Me.mnuSepaReport.Name = "mnuSepaReport"
        Me.mnuSepaReport.Size = New System.Drawing.Size(232, 6)
        '
        'mnuReportGasolio
        '
        Me.mnuReportGasolio.Name = "mnuReportGasolio"
        Me.mnuReportGasolio.Size = New System.Drawing.Size(235, 22)
        Me.mnuReportGasolio.Text = "Dati gasolio parziali..."
        '
        'mnuReportEsplosivo
        '
        Me.mnuReportEsplosivo.Name = "mnuReportEsplosivo"
        Me.mnuReportEsplosivo.Size = New System.Drawing.Size(235, 22)
        Me.mnuReportEsplosivo.Text = "Utilizzo esplosivo..."
        '
        'mnuReportSep2
        '
        Me.mnuReportSep2.Name = "mnuReportSep2"
        Me.mnuReportSep2.Size = New System.Drawing.Size(232, 6)
        '
        'mnuReportIndennita
        '
        Me.mnuReportIndennita.Name = "mnuReportIndennita"
        Me.mnuReportIndennita.Size = New System.Drawing.Size(235, 22)
        Me.mnuReportIndennita.Text = "Indennità..."
        '
        'AnomaliePresenzeToolStripMenuItem
        '
        Me.AnomaliePresenzeToolStripMenuItem.Name = "AnomaliePresenzeToolStripMenuItem"
        Me.AnomaliePresenzeToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.AnomaliePresenzeToolStripMenuItem.Text = "Assenze e anomalie presenze..."
        '
        'PresenzeSabatiToolStripMenuItem
        '
        Me.PresenzeSabatiToolStripMenuItem.Name = "PresenzeSabatiToolStripMenuItem"
        Me.PresenzeSabatiToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.PresenzeSabatiToolStripMenuItem.Text = "Presenze sabati..."
        '
        'mnuImpostazioni
        '
        Me.mnuImpostazioni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImpostazioniGasolio, Me.ImpostazioniGeneralicoefficienteGrigioToolStripMenuItem, Me.UtentiApplicazioneCapiturnoToolStripMenuItem})
        Me.mnuImpostazioni.Name = "mnuImpostazioni"
        Me.mnuImpostazioni.Size = New System.Drawing.Size(87, 20)
        Me.mnuImpostazioni.Text = "Impostazioni"
        '
        'mnuImpostazioniGasolio
        '
        Me.mnuImpostazioniGasolio.Name = "mnuImpostazioniGasolio"
        Me.mnuImpostazioniGasolio.Size = New System.Drawing.Size(303, 22)
        Me.mnuImpostazioniGasolio.Text = "Impostazioni Gasolio..."
        '
        'ImpostazioniGeneralicoefficienteGrigioToolStripMenuItem
        '
        Me.ImpostazioniGeneralicoefficienteGrigioToolStripMenuItem.Name = "ImpostazioniGeneralicoefficienteGrigioToolStripMenuItem"
        Me.ImpostazioniGeneralicoefficienteGrigioToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.ImpostazioniGeneralicoefficienteGrigioToolStripMenuItem.Text = "Impostazioni generali (coefficiente grigio)..."
        '
        'UtentiApplicazioneCapiturnoToolStripMenuItem
        '
        Me.UtentiApplicazioneCapiturnoToolStripMenuItem.Name = "UtentiApplicazioneCapiturnoToolStripMenuItem"
        Me.UtentiApplicazioneCapiturnoToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.UtentiApplicazioneCapiturnoToolStripMenuItem.Text = "Utenti applicazione capiturno..."
        '
        'mnuAutorizzazioni
        '
        Me.mnuAutorizzazioni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUtenti, Me.UtentiApplicazioneCapiturnoToolStripMenuItem1})
        Me.mnuAutorizzazioni.Name = "mnuAutorizzazioni"
        Me.mnuAutorizzazioni.Size = New System.Drawing.Size(93, 20)
        Me.mnuAutorizzazioni.Text = "Autorizzazioni"
        '
        'mnuUtenti
        '
        Me.mnuUtenti.Name = "mnuUtenti"
        Me.mnuUtenti.Size = New System.Drawing.Size(238, 22)
        Me.mnuUtenti.Text = "Utenti..."
        '
        'UtentiApplicazioneCapiturnoToolStripMenuItem1
        '
        Me.UtentiApplicazioneCapiturnoToolStripMenuItem1.Name = "UtentiApplicazioneCapiturnoToolStripMenuItem1"
        Me.UtentiApplicazioneCapiturnoToolStripMenuItem1.Size = New System.Drawing.Size(238, 22)
        Me.UtentiApplicazioneCapiturnoToolStripMenuItem1.Text = "Utenti applicazione capiturno..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InformazioniSuToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'InformazioniSuToolStripMenuItem
        '
        Me.InformazioniSuToolStripMenuItem.Name = "InformazioniSuToolStripMenuItem"
        Me.InformazioniSuToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.InformazioniSuToolStripMenuItem.Text = "Informazioni su..."
        '
        'mnuAssenzePersonale
        '
        Me.mnuAssenzePersonale.Name = "mnuAssenzePersonale"
        Me.mnuAssenzePersonale.Size = New System.Drawing.Size(183, 22)
        Me.mnuAssenzePersonale.Text = "Assenze personale..."
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(1024, 559)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.Text = "Production Management 3.0"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReportGenerale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformazioniSuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInserimento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCernita As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OreEffettiveOperaiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDatiBudget As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMaterialiMensili As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuElenchi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTrasportato As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMateriali As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConsumiGasolio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAvanzamentoCantieri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRettifiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRettificaTrasportato As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRettificaProduzione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRettificaConsumiMateriali As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLavori As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRettificaPresenze As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCdc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSubledger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuElenchiSp2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCantieri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuObbiettiviKPI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGiorniLavorativi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTurni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatiPresenza As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLivelli As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPersonale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuElenchiSp1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuElenchiSp3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEsplosivi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMezzi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImpostazioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImpostazioniGasolio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndiciRapportoTecnico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuElenchiSp4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPostiOfficina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRepartiOfficina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSistemiOfficina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTipiInterventiOfficina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManutenzioniProgrammate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReportKPI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSondaggi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSepaReport As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuReportGasolio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndennita As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRettificaIndennita As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReportIndennita As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuVerificaAnomalie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutorizzazioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtenti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttivitaMacchineMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGlossarioAttivitaCantieri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpostazioniGeneralicoefficienteGrigioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtentiApplicazioneCapiturnoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReportEsplosivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGiustificativi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtentiApplicazioneCapiturnoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReportSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AnomaliePresenzeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PresenzeSabatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAssenzePersonale As System.Windows.Forms.ToolStripMenuItem

End Class
