' Shows the soft-deleted (inactive) records of one chosen kind in a checked list and reactivates
' the ones the user ticks. The caller must first call CaricaElenco with a kind key and, for most
' kinds, the matching data object; the key is kept in chiamante and decides the window title, the
' list contents and, later, the branch taken by cmdRipristina_Click. Each list entry is only a
' display string, so the click handler finds the record again by rebuilding the same text from the
' current inactive collection. It then calls that collection's reactivation method and refreshes
' the owning form. The AttivitaMacchine and GlossarioAttivitaCantieri kinds are instead loaded
' through repositories on the form's own data context and saved by setting Attiva and calling
' SaveChanges.
Imports LinqDataAccess
Imports LinqDataAccess.Produzione
Imports LinqDataAccess.Produzione.Model
Imports LinqDataAccess.Produzione.Repository

Public Class frmRipristina
    ''' <summary>
    ''' Holders for the data object passed to CaricaElenco; only the one matching chiamante is
    ''' assigned, and the rest stay Nothing for the life of the form.
    ''' </summary>
    Dim datiMateriali As PMClasses.Materiali
    Dim datiLavori As PMClasses.lavori
    Dim datiCdc As PMClasses.cdc
    Dim datiSubledger As PMClasses.Subledger
    Dim datiCantieri As PMClasses.cantieri
    Dim datiTurni As PMClasses.Turni
    Dim datiStatiPresenza As PMClasses.StatiPresenza
    Dim datiLivelli As PMClasses.livelli
    Dim datiOperai As PMClasses.Operai
    Dim datiEsplosivi As PMClasses.Esplosivo
    Dim datiMacchine As PMClasses.Macchine
    Dim datiPosti As PMClasses.PostiInterventiOfficina
    Dim datiManutenzioneProgrammata As PMClasses.ManutenzioneProgrammata
    Dim datiRepartiOfficina As PMClasses.RepartiOfficina
    Dim datiSistemiOfficina As PMClasses.SistemiOfficina
    Dim datiTipiInterventiOfficina As PMClasses.TipiInterventiOfficina

    ''' <summary>
    ''' Snapshots of inactive entities loaded through produzioneDataModel; the click handler changes
    ''' these same instances and then saves them through that context.
    ''' </summary>
    Dim datiAttivitaMacchine As List(Of AttivitaMacchine)
    Dim datiGlossarioAttivitaCantiere As List(Of GlossarioAttivitaCantieri)

    ''' <summary>
    ''' One context is created per form instance and shared by both loaders and the click handler,
    ''' so the entities changed on click belong to the context on which SaveChanges is called.
    ''' </summary>
    Private produzioneDataModel As ProduzioneDataModel = LinqDALGlobals.Instance.GetNewProduzioneDataContext

    ' ----------------------------------------------------------------------
    ' Tipo di gestione: indica se si sta ripristinando materiale o lavori.
    ' ----------------------------------------------------------------------
    Dim chiamante As String
    ''' <summary>
    ''' Fills the list for the kind named by chiamante, which must match one of the Case strings
    ''' exactly; an unknown key leaves the list empty and the title unchanged. dati is assigned to a
    ''' typed field by implicit conversion, so an object of the wrong type fails with a cast error
    ''' at run time. The two repository-backed kinds ignore dati.
    ''' </summary>
    Public Sub CaricaElenco(chiamante As String, ByRef dati As Object)

        ' Kept so cmdRipristina_Click can choose the same branch and rebuild the same display
        ' text.
        Me.chiamante = chiamante

        Select Case chiamante
            Case "materiale"
                Me.Text = "Ripristina materiale eliminato"
                datiMateriali = dati

                ' The materials collection is enumerated directly, while the other kinds enumerate
                ' .Values; the click handler repeats the same pattern for each kind.
                For Each materiale As PMClasses.Materiali.materiale In datiMateriali.getElencoMaterialiInattivi
                    lstElementi.Items.Add(materiale.descrizione)
                Next

            Case "lavoro"
                Me.Text = "Ripristina lavoro eliminato"
                datiLavori = dati

                For Each lav As PMClasses.lavori.lavoro In datiLavori.getLavoriInattivi.Values
                    lstElementi.Items.Add(lav.descrizione)
                Next

            Case "cdc"
                Me.Text = "Ripristina centro di costo eliminato"
                datiCdc = dati

                For Each cdc As PMClasses.cdc.elementoCdc In datiCdc.getElencoCdcInattivi.Values
                    ' Display text is code, space, dash, space, description; for example code 100
                    ' with description Scavo shows as "100 - Scavo". The click handler must build
                    ' exactly this string to find the record.
                    lstElementi.Items.Add(cdc.cdc & " - " & cdc.descrizione)
                Next

            Case "subledger"
                Me.Text = "Ripristina subledger eliminato"
                datiSubledger = dati

                For Each subledger As PMClasses.Subledger.elementoSubledger In datiSubledger.getElencoSubledgerInattivi.Values
                    ' Same "code - description" format as cdc, and it must match the string
                    ' rebuilt on click.
                    lstElementi.Items.Add(subledger.subledger & " - " & subledger.descrizione)
                Next

            Case "cantiere"
                Me.Text = "Ripristina cantiere eliminato"
                datiCantieri = dati

                For Each cantiere As PMClasses.cantieri.cantiere In datiCantieri.getCantieriInattivi.Values
                    lstElementi.Items.Add(cantiere.descrizione)
                Next

            Case "turno"
                Me.Text = "Ripristina turno eliminato"
                datiTurni = dati

                For Each turno As PMClasses.Turni.turno In datiTurni.getTurniInattivi.Values
                    ' Turni are shown and matched by nome, not by a description.
                    lstElementi.Items.Add(turno.nome)
                Next

            Case "stato_presenza"
                Me.Text = "Ripristina stato presenza eliminato"
                datiStatiPresenza = dati

                For Each stato As PMClasses.StatiPresenza.recordStatoPresenza In datiStatiPresenza.getStatiInattivi.Values
                    lstElementi.Items.Add(stato.descrizione)
                Next

            Case "livello"
                Me.Text = "Ripristina livelli eliminati"
                datiLivelli = dati

                For Each livello As PMClasses.livelli.livello In datiLivelli.getLivelliInattivi.Values
                    lstElementi.Items.Add(livello.descrizione)
                Next

            Case "operaio"
                Me.Text = "Ripristina dati operai eliminati"
                datiOperai = dati

                For Each operaio As PMClasses.Operai.operaio In datiOperai.getOperaiInattivi.Values
                    ' Surname and first name joined by a single space; the click handler compares
                    ' against this same concatenation.
                    lstElementi.Items.Add(operaio.cognome & " " & operaio.nome)
                Next

            Case "esplosivo"
                Me.Text = "Ripristina esplosivo eliminato"
                datiEsplosivi = dati

                For Each esplosivo As PMClasses.Esplosivo.esplosivo In datiEsplosivi.getEsplosiviInattivi.Values
                    lstElementi.Items.Add(esplosivo.descrizione)
                Next

            Case "macchina"
                Me.Text = "Ripristina macchina eliminata"
                datiMacchine = dati

                For Each macchina As PMClasses.Macchine.macchina In datiMacchine.getMacchineInattive.Values
                    lstElementi.Items.Add(macchina.descrizione)
                Next

            Case "postoInterventoOfficina"
                Me.Text = "Ripristina posto intervento officina"
                datiPosti = dati

                For Each posto As PMClasses.PostiInterventiOfficina.recordPostoIntervento In datiPosti.getPostiInattivi.Values
                    lstElementi.Items.Add(posto.descrizione)
                Next

            Case "manutenzioneProgrammata"
                Me.Text = "Ripristina manutenzione programmata"
                datiManutenzioneProgrammata = dati

                For Each manutenzione As PMClasses.ManutenzioneProgrammata.recordManutenzioneProgrammata In datiManutenzioneProgrammata.getManutenzioneProgrammataInattivi.Values
                    lstElementi.Items.Add(manutenzione.descrizione)
                Next

            Case "repartoOfficina"
                Me.Text = "Ripristina reparto officina"
                datiRepartiOfficina = dati

                For Each reparto As PMClasses.RepartiOfficina.recordRepartoOfficina In datiRepartiOfficina.getRepartiInattivi.Values
                    lstElementi.Items.Add(reparto.descrizione)
                Next

            Case "sistemaOfficina"
                Me.Text = "Ripristina sistema officina"
                datiSistemiOfficina = dati

                For Each sistema As PMClasses.SistemiOfficina.recordSistemaOfficina In datiSistemiOfficina.getSistemiInattivi.Values
                    lstElementi.Items.Add(sistema.descrizione)
                Next

            Case "tipoInterventiOfficina"
                Me.Text = "Ripristina tipo intervento officina"
                datiTipiInterventiOfficina = dati

                For Each tipo As PMClasses.TipiInterventiOfficina.recordTipoIntervento In datiTipiInterventiOfficina.getTipiInattivi.Values
                    lstElementi.Items.Add(tipo.descrizione)
                Next

            ' These two kinds do not use dati; their records are read from the database through
            ' produzioneDataModel.
            Case "AttivitaMacchine"
                Me.Text = "Ripristina attività macchine"
                CaricaAttivitaMacchine()

            Case "GlossarioAttivitaCantieri"
                Me.Text = "Ripristina voce glossario attività cantieri"
                CaricaGlossarioAttivitaCantiere()
        End Select

    End Sub

    Private Sub CaricaAttivitaMacchine()
        Dim AttivitaMacchineRepository = New AttivitaMacchineRepository()

        ' Only the repository loaders clear the list first; the other branches add to whatever the
        ' list already holds.
        lstElementi.Items.Clear()
        ' ToList fixes the result at load time, so the click handler searches this snapshot and
        ' does not query again.
        datiAttivitaMacchine = AttivitaMacchineRepository.GetAttivitaMacchineInattive(produzioneDataModel).ToList()

        For Each Attivita As AttivitaMacchine In datiAttivitaMacchine
            lstElementi.Items.Add(Attivita.Descrizione)
        Next
    End Sub

    Private Sub CaricaGlossarioAttivitaCantiere()
        Dim GlossarioAttivitaCantieriRepository = New GlossarioAttivitaCantieriRepository()

        lstElementi.Items.Clear()
        ' Glossary entries are listed by Nome, which is also the key used to match them on click.
        datiGlossarioAttivitaCantiere = GlossarioAttivitaCantieriRepository.GetAttivitaCantieriInattive(produzioneDataModel).ToList()

        For Each Attivita As GlossarioAttivitaCantieri In datiGlossarioAttivitaCantiere
            lstElementi.Items.Add(Attivita.Nome)
        Next
    End Sub

    ''' <summary>
    ''' For each checked string, the branch for chiamante looks the record up by its display text
    ''' and reactivates it. In the PMClasses branches the search stops at the first match, so if two
    ''' inactive records show the same text, one checked entry restores only the first. The form
    ''' closes after all checked items are handled.
    ''' </summary>
    Private Sub cmdRipristina_Click(sender As Object, e As EventArgs) Handles cmdRipristina.Click

        ' Every item was added as a String by the loaders, so the cast to String holds for all
        ' entries.
        For Each element As String In lstElementi.CheckedItems
            Select Case chiamante
                Case "materiale"
                    ' The inactive list is read again on each checked item, so matching uses the
                    ' data object's current state, not the state when the list was filled.
                    For Each materiale As PMClasses.Materiali.materiale In datiMateriali.getElencoMaterialiInattivi
                        If materiale.descrizione = element Then
                            datiMateriali.riattivaMateriale(materiale)
                            ' The owning form is refreshed through its default instance, once for
                            ' each restored item.
                            frmMateriali.AggiornaLista()
                            Exit For
                        End If
                    Next

                Case "lavoro"
                    For Each lav As PMClasses.lavori.lavoro In datiLavori.getLavoriInattivi.Values
                        If lav.descrizione = element Then
                            datiLavori.riattivaLavoro(lav)
                            frmLavori.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "cdc"
                    For Each cdc As PMClasses.cdc.elementoCdc In datiCdc.getElencoCdcInattivi.Values
                        ' Rebuilds the "code - description" text used when loading, so the
                        ' comparison matches the displayed entry.
                        If cdc.cdc & " - " & cdc.descrizione = element Then
                            datiCdc.RiattivaCdc(cdc)
                            frmAnagraficaCdc.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "subledger"
                    For Each subledger As PMClasses.Subledger.elementoSubledger In datiSubledger.getElencoSubledgerInattivi.Values
                        ' Same rebuilt "code - description" text as in CaricaElenco.
                        If subledger.subledger & " - " & subledger.descrizione = element Then
                            datiSubledger.RiattivaSubledger(subledger)
                            frmAnagraficaSubledger.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "cantiere"
                    For Each cantiere As PMClasses.cantieri.cantiere In datiCantieri.getCantieriInattivi.Values
                        If cantiere.descrizione = element Then
                            datiCantieri.RiattivaCantiere(cantiere)
                            frmCantieri.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "turno"
                    For Each turno As PMClasses.Turni.turno In datiTurni.getTurniInattivi.Values
                        ' Matched by nome, as listed.
                        If turno.nome = element Then
                            datiTurni.RiattivaTurno(turno)
                            frmTurno.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "stato_presenza"
                    For Each stato As PMClasses.StatiPresenza.recordStatoPresenza In datiStatiPresenza.getStatiInattivi.Values
                        If stato.descrizione = element Then
                            datiStatiPresenza.RiattivaStato(stato)
                            frmStatiPresenza.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "livello"
                    For Each livello As PMClasses.livelli.livello In datiLivelli.getLivelliInattivi.Values
                        If livello.descrizione = element Then
                            datiLivelli.RiattivaLivello(livello)
                            frmLivelli.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "operaio"
                    For Each operaio As PMClasses.Operai.operaio In datiOperai.getOperaiInattivi.Values
                        ' Rebuilds "surname name" with a single space to match the listed text.
                        If operaio.cognome & " " & operaio.nome = element Then
                            ' Operai, esplosivi, posti, reparti, sistemi and tipi use their own
                            ' Riabilita methods; the other kinds call Riattiva methods.
                            datiOperai.RiabilitaOperaio(operaio)
                            frmOperai.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "esplosivo"
                    For Each esplosivo As PMClasses.Esplosivo.esplosivo In datiEsplosivi.getEsplosiviInattivi.Values
                        If esplosivo.descrizione = element Then
                            datiEsplosivi.RiabilitaEsplosivo(esplosivo)
                            frmEsplosivo.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "macchina"
                    For Each macchina As PMClasses.Macchine.macchina In datiMacchine.getMacchineInattive.Values
                        If macchina.descrizione = element Then
                            datiMacchine.RiattivaMacchina(macchina)
                            frmMacchine.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "postoInterventoOfficina"
                    For Each posto As PMClasses.PostiInterventiOfficina.recordPostoIntervento In datiPosti.getPostiInattivi.Values
                        If posto.descrizione = element Then
                            datiPosti.RiabilitaPosto(posto)
                            frmPostiInterventiOfficina.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "manutenzioneProgrammata"
                    For Each manutenzione As PMClasses.ManutenzioneProgrammata.recordManutenzioneProgrammata In datiManutenzioneProgrammata.getManutenzioneProgrammataInattivi.Values
                        If manutenzione.descrizione = element Then
                            datiManutenzioneProgrammata.RiattivaManutenzioneProgrammata(manutenzione)
                            frmManutenzioneProgrammata.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "repartoOfficina"
                    For Each reparto As PMClasses.RepartiOfficina.recordRepartoOfficina In datiRepartiOfficina.getRepartiInattivi.Values
                        If reparto.descrizione = element Then
                            datiRepartiOfficina.RiabilitaReparto(reparto)
                            frmRepartiOfficina.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "sistemaOfficina"
                    For Each sistema As PMClasses.SistemiOfficina.recordSistemaOfficina In datiSistemiOfficina.getSistemiInattivi.Values
                        If sistema.descrizione = element Then
                            datiSistemiOfficina.RiabilitaSistema(sistema)
                            frmSistemiOfficina.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "tipoInterventiOfficina"
                    For Each tipo As PMClasses.TipiInterventiOfficina.recordTipoIntervento In datiTipiInterventiOfficina.getTipiInattivi.Values
                        If tipo.descrizione = element Then
                            datiTipiInterventiOfficina.RiabilitaTipo(tipo)
                            frmTipiInterventiOfficina.AggiornaGriglia()
                            Exit For
                        End If
                    Next

                Case "AttivitaMacchine"

                    ' There is no Exit For here, so every snapshot entry whose Descrizione equals
                    ' the checked text is set active, including duplicates.
                    For Each Attivita As AttivitaMacchine In datiAttivitaMacchine
                        If Attivita.Descrizione = element Then Attivita.Attiva = True
                    Next

                    ' Runs once for each checked item and saves every pending change in the
                    ' context, so entries set active earlier in the loop are already saved by
                    ' then.
                    produzioneDataModel.SaveChanges()

                Case "GlossarioAttivitaCantieri"

                    For Each Attivita As GlossarioAttivitaCantieri In datiGlossarioAttivitaCantiere
                        ' Matches on Nome, and as above all entries with that name are set active.
                        If Attivita.Nome = element Then Attivita.Attiva = True
                    Next

                    produzioneDataModel.SaveChanges()

            End Select
        Next

        ' Closes whether or not anything was checked; with no checked items the loop does nothing
        ' and the dialog simply closes.
        Me.Close()

    End Sub

    ''' <summary>
    ''' No work is done on Load; the list is filled only by CaricaElenco.
    ''' </summary>
    Private Sub frmRipristina_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
