' Shows the production reports of one date in a grid and lets the user pick one to edit, delete or
' inspect in detail. selData_CloseUp is the central reload: it fetches that day's reports into
' datiCaricati, keyed by report id, rebuilds grdRapportini and the hour and tonnage totals, and
' runs again after each edit or delete made here. A double-click on a row makes that report
' rapportinoCorrente, fills the edit controls and enables the action buttons. The detail tab then
' reads each detail source for rapportinoCorrente.id. The combo boxes hold display text, and
' lavoriCaricati, cantieriCaricati, turniCaricati and operaiCaricati map that same text back to
' the objects whose ids are saved, while detail edits go through frmModDettagliProd with a string
' naming the kind of detail.
Imports PMClasses

Public Class frmRapportini

    'Mantiene l'oggetto rapportini
    Dim datiRapportini As New rapportini
    ''' <summary>
    ''' Used only for the day's total production, always asked with selData's date as both ends of
    ''' the range.
    ''' </summary>
    Dim datiProduzione As New Produzione
    ''' <summary>
    ''' datiLavori, datiCantieri, datiTurni and datiOperai supply the combo lists; each Popola
    ''' method reloads its source before reading the active and inactive collections.
    ''' </summary>
    Dim datiLavori As New lavori
    Dim datiCantieri As New cantieri
    Dim datiTurni As New Turni
    Dim datiOperai As New Operai

    'Mantiene un riferimento ai rapportini caricati da data a data
    Dim datiCaricati As Hashtable

    'Mantiene un riferimento agli oggetti caricati
    Dim lavoriCaricati As New Hashtable
    ''' <summary>
    ''' Each of these tables is keyed by the exact text added to the matching combo box, so
    ''' cmdModifica_Click can turn a SelectedItem back into its object; each is cleared together
    ''' with its combo's Items.
    ''' </summary>
    Dim cantieriCaricati As New Hashtable
    Dim turniCaricati As New Hashtable
    Dim operaiCaricati As New Hashtable

    'Mantiene l'oggetto rapportini correntemente in uso
    Dim rapportinoCorrente As rapportini.rapportino

    'Mantiene la zona corrente
    Dim zona As Integer

    'Mantiene zona e lavoro dettagliati
    Dim datiLavoroOperai As New lavoroOperai
    ''' <summary>
    ''' Each detail table below holds the result of the last load for one report and is replaced,
    ''' not merged, by every call to the matching CaricaDettaglio method.
    ''' </summary>
    Dim datiLavoroCaricati As Hashtable

    ''' <summary>
    ''' The extraction source is read both by the detail tab and by AggiornaProduzione.
    ''' </summary>
    Dim datiEstrazione As New Estrazione
    Dim datiEstrazioneCaricati As Hashtable

    Dim datiUtilizzoMacchine As New UtilizzoMacchine
    Dim datiMacchineCaricati As Hashtable

    Dim datiRipiena As New Ripiena
    Dim datiRipienaCaricati As Hashtable

    Dim datiUtilizzoEsplosivo As New UtilizzoEsplosivo
    Dim datiEsplosivoCaricati As Hashtable

    Dim datiUtilizzoMateriali As New UtilizzoMateriali
    Dim datiMaterialiCaricati As Hashtable

    ''' <summary>
    ''' Maps the checked zone option to the code kept in zona (Nord 0, Sud 1, Generale 2, EstSud 3,
    ''' EstNord 4), the same codes grdRapportini_DoubleClick maps back to options; with no option
    ''' checked it warns and returns False, leaving zona at its previous value.
    ''' </summary>
    Private Function VerificaZona() As Boolean
        If optNord.Checked Then
            zona = 0
        ElseIf optSud.Checked Then
            zona = 1
        ElseIf optGenerale.Checked Then
            zona = 2
        ElseIf optEstSud.Checked Then
            zona = 3
        ElseIf optEstNord.Checked Then
            zona = 4
        Else
            MsgBox("Selezionare la zona cui appartiene il cantiere!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Popola le tendine
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopolaLavori(Optional completo As Boolean = False)
        ' Rebuilds cmbLavoro with the lavori of the current zona: active ones first, then, only
        ' when completo is True, inactive ones not already listed. If VerificaZona fails, nothing
        ' is cleared and the previous list stays in the combo.
        Dim lavoro As lavori.lavoro

        If VerificaZona() Then
            Try
                datiLavori.CaricaLavori()

                'Inizalizza le tendine
                cmbLavoro.Items.Clear()
                ' Cleared only after CaricaLavori returns, so a load that throws leaves the
                ' previous list and its lookup table in place.
                lavoriCaricati.Clear()

                'Recupera l'elenco dei lavori e li carica nella tendina
                For Each lavoro In datiLavori.getLavoriAttivi.Values
                    If lavoro.zona = zona Then
                        ' Descriptions are the keys, so a second lavoro with the same descrizione
                        ' is skipped and the first one wins; this also keeps Hashtable.Add from
                        ' raising on an existing key.
                        If Not lavoriCaricati.ContainsKey(lavoro.descrizione) Then
                            cmbLavoro.Items.Add(lavoro.descrizione)
                            lavoriCaricati.Add(lavoro.descrizione, lavoro)
                        End If
                    End If
                Next

                'Se comnpleto è richiesto, aggiunge anche gli inattivi
                If completo Then
                    ' The same ContainsKey test lets an active lavoro hide an inactive one sharing
                    ' its descrizione, because actives were added first.
                    For Each lavoro In datiLavori.getLavoriInattivi.Values
                        If lavoro.zona = zona Then

                            If Not lavoriCaricati.ContainsKey(lavoro.descrizione) Then
                                cmbLavoro.Items.Add(lavoro.descrizione)
                                lavoriCaricati.Add(lavoro.descrizione, lavoro)
                            End If
                        End If

                    Next
                End If
            Catch ex As Exception
                MsgBox("Errore nel popolare la tendina lavori! " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmRapportini", "Errore nel popolare la tendina lavori! " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Works as PopolaLavori for cmbCantiere and cantieriCaricati: filters by zona, keeps the first
    ''' cantiere for each descrizione, and adds inactive ones only when completo is True.
    ''' </summary>
    Private Sub PopolaCantieri(Optional completo As Boolean = False)
        Dim cantiere As cantieri.cantiere

        If VerificaZona() Then
            Try

                datiCantieri.CaricaCantieri()

                'Inizializza la tendina
                cmbCantiere.Items.Clear()
                ' Cleared after CaricaCantieri succeeds, so a failed load keeps the earlier list
                ' and table in step with each other.
                cantieriCaricati.Clear()

                'Elenco dei cantieri attivi
                For Each cantiere In datiCantieri.getCantieriAttivi.Values
                    If cantiere.zona = zona Then
                        If Not cantieriCaricati.ContainsKey(cantiere.descrizione) Then
                            cmbCantiere.Items.Add(cantiere.descrizione)
                            cantieriCaricati.Add(cantiere.descrizione, cantiere)
                        End If
                    End If
                Next

                If completo Then
                    'elenco cantieri inattivi
                    For Each cantiere In datiCantieri.getCantieriInattivi.Values
                        If cantiere.zona = zona Then
                            If Not cantieriCaricati.ContainsKey(cantiere.descrizione) Then
                                cmbCantiere.Items.Add(cantiere.descrizione)
                                cantieriCaricati.Add(cantiere.descrizione, cantiere)
                            End If
                        End If
                    Next
                End If
            Catch ex As Exception
                MsgBox("Errore nel popolare la tendina cantieri! " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmRapportini", "Errore nel popolare la tendina cantieri! " & ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Lists each active turno by nome with no zone filter, which is why it can run once at load
    ''' rather than on each zone change.
    ''' </summary>
    Private Sub PopolaTurni(Optional completo As Boolean = False)
        Dim turno As Turni.turno

        Try
            datiTurni.CaricaTurni()

            'Inizializza la tendina
            cmbTurno.Items.Clear()
            turniCaricati.Clear()

            ' There is no ContainsKey test here: two active turni with the same nome make
            ' turniCaricati.Add raise, and the Catch reports it after the earlier turni were
            ' already added.
            For Each turno In datiTurni.getTurniAttivi.Values
                cmbTurno.Items.Add(turno.nome)
                turniCaricati.Add(turno.nome, turno)
            Next
        Catch ex As Exception
            MsgBox("Errore nel popolare la tendina turni! " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmRapportini", "Errore nel popolare la tendina turni! " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps only operai flagged capoturno, active ones and, when completo is True, inactive ones.
    ''' The text shown and used as key is cognome, a space, then nome, and selecting a report
    ''' matches nominativoCapoturno against exactly this text.
    ''' </summary>
    Private Sub PopolaCapiturno(Optional completo As Boolean = False)
        Dim operatore As Operai.operaio

        Try
            datiOperai.CaricaOperai()

            'Inizializza la tendina
            cmbCapoturno.Items.Clear()
            operaiCaricati.Clear()

            'Solo i capiturno attivi
            For Each operatore In datiOperai.getOperaiAttivi.Values
                If operatore.capoturno Then
                    cmbCapoturno.Items.Add(operatore.cognome & " " & operatore.nome)
                    ' Two capiturno with the same cognome and nome make Add raise here, ending the
                    ' fill in the Catch with the list only partly built.
                    operaiCaricati.Add(operatore.cognome & " " & operatore.nome, operatore)
                End If
            Next

            'Se completo è richiesto, aggiunge anche gli inattivi
            If completo Then
                For Each operatore In datiOperai.getOperaiInattivi.Values
                    If operatore.capoturno Then
                        cmbCapoturno.Items.Add(operatore.cognome & " " & operatore.nome)
                        operaiCaricati.Add(operatore.cognome & " " & operatore.nome, operatore)
                    End If
                Next
            End If


        Catch ex As Exception
            MsgBox("Errore nel popolare la tendina capiturno! " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmRapportini", "Errore nel popolare la tendina capiturno! " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the day and the extraction grid while keeping the same report selected.
    ''' selData_CloseUp replaces datiCaricati with freshly loaded objects, so the id is saved first
    ''' and the report is fetched again to show its updated totProduzione; e.g. with id 57 saved,
    ''' rapportinoCorrente becomes the entry 57 of the new table. That lookup needs the report to
    ''' still belong to selData's day.
    ''' </summary>
    Public Sub AggiornaProduzione()
        Dim logCorrente As Integer
        Dim prod As Produzione.totaliProduzione

        logCorrente = rapportinoCorrente.id

        'Aggiorna le quantià
        selData_CloseUp(Nothing, Nothing)

        'Calcola i totali di produzione
        prod = datiProduzione.TotaleProduzione(selData.Value, selData.Value, 0, -1)

        lblProdTot.Text = prod.prodTotale & " tonnellate"
        lblTotGen1.Text = "su " & prod.prodTotale & " tonnellate totali"

        'Recupera il rapportino corrente
        rapportinoCorrente = datiCaricati.Item(logCorrente)
        ' The two row labels get the reloaded report's total, the same pair
        ' grdRapportini_DoubleClick fills on selection.
        lblProdRiga.Text = rapportinoCorrente.totProduzione & " tonnellate"
        lblTotRiga1.Text = rapportinoCorrente.totProduzione & " tonnellate"

        ' Only the extraction grid is reloaded here; the other detail grids keep what they showed.
        CaricaDettaglioEstrazione()
    End Sub

    ''' <summary>
    ''' The order keeps the form consistent: no report selected and editing off first, then turni
    ''' and capiturno, which do not depend on a zone; cantieri and lavori are filled only when a
    ''' zone option gets checked.
    ''' </summary>
    Private Sub frmRapportini_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Carica a tuttoschermo
        Me.WindowState = FormWindowState.Maximized

        'Inizializza le variabili
        modIniziale()

        'Svuota i campi
        SvuotaCampi()

        'Disattiva i campi di modifica dati
        DisattivaCampi()

        'Carica le tendine
        PopolaTurni()
        PopolaCapiturno()

        'Carica i rapportini presenti alla data selezionata
        selData.Value = Now
        ' Setting Value raises ValueChanged, which already reloads when the value changes; the
        ' explicit call makes sure one load happens even when it does not.
        selData_CloseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Svuota tutti i campi
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SvuotaCampi()
        ' Resets the edit controls but not the zone options, nudMetri, nudCoefficiente or
        ' lblTotRiga1; those keep their last values until a report's data is written into them.
        cmbTurno.SelectedIndex = -1
        cmbCapoturno.SelectedIndex = -1
        cmbCantiere.SelectedIndex = -1
        cmbLavoro.SelectedIndex = -1
        optSottoTalco.Checked = False
        optSottoCemento.Checked = False
        cmbDettaglio.SelectedIndex = -1
        lblProdRiga.Text = "0 tonnellate"
        chkEffettuatoAvanzamento.Checked = False
    End Sub

    Private Sub DisattivaCampi()
        ' Editing stays off until a report is chosen; AttivaCampi is the exact reverse and
        ' switches the same two controls.
        grpModifica.Enabled = False
        chkEffettuatoAvanzamento.Enabled = False
    End Sub

    Private Sub AttivaCampi()
        grpModifica.Enabled = True
        chkEffettuatoAvanzamento.Enabled = True
    End Sub

    Private Sub modIniziale()
        ' The three report actions need rapportinoCorrente, so they are off at start; modModifica
        ' enables them after a row is chosen and cmdElimina_Click turns them off again.
        cmdDettagli.Enabled = False
        cmdModifica.Enabled = False
        cmdElimina.Enabled = False
    End Sub

    Private Sub modModifica()
        cmdDettagli.Enabled = True
        cmdModifica.Enabled = True
        cmdElimina.Enabled = True
    End Sub

    Private Sub grdRapportini_DoubleClick(sender As Object, e As EventArgs) Handles grdRapportini.DoubleClick
        ' frmElaborazione is the VB default instance, shown as a busy indicator and closed at the
        ' end; after a Close, the next Show gets a new instance.
        frmElaborazione.Show()
        Dim currentRow As DataGridViewRow
        Dim id As Integer

        ' The row of the first selected cell is used, so a double-click on any column picks its
        ' report; with nothing selected only the indicator opens and closes.
        If grdRapportini.SelectedCells.Count > 0 Then
            currentRow = grdRapportini.Rows(grdRapportini.SelectedCells(0).RowIndex)
            ' The id is read by column name, so it does not depend on which grid columns are
            ' visible; it is the key of datiCaricati.
            id = Int(currentRow.Cells("id").Value)

            'Recupera il rapportino corrente
            rapportinoCorrente = datiCaricati.Item(id)

            'Svuota i campi
            Call SvuotaCampi()

            'Attiva la modifica
            Call AttivaCampi()
            ' Fields are cleared before being refilled, so a value the report lacks does not keep
            ' the previous report's selection.
            Call modModifica()

            'recupera la zona
            With rapportinoCorrente
                ' Checking a zone option raises its CheckedChanged handler, which reloads
                ' cmbCantiere and cmbLavoro for that zone, so this must come before the
                ' SelectedItem assignments below or they would search the previous zone's lists.
                ' If the option is already checked, no event fires and the current lists stay; a
                ' zona outside 0..4 checks nothing.
                Select Case .zona
                    Case 0
                        optNord.Checked = True
                    Case 1
                        optSud.Checked = True
                    Case 2
                        optGenerale.Checked = True
                    Case 3
                        optEstSud.Checked = True
                    Case 4
                        optEstNord.Checked = True
                End Select

                'Carica le tendine
                cmbLavoro.SelectedItem = .descLavoro
                cmbCantiere.SelectedItem = .descCantiere
                cmbTurno.SelectedItem = .turno
                cmbCapoturno.SelectedItem = .nominativoCapoturno
                cmbDettaglio.SelectedItem = .dettaglioTurno


                ' The two options are set separately from the stored flags, one after the other.
                optSottoCemento.Checked = .sottoCemento
                optSottoTalco.Checked = .sottoTalco

                lblProdRiga.Text = .totProduzione & " tonnellate"
                lblTotRiga1.Text = .totProduzione & " tonnellate"

                ' The stored metriRampa and coefficiente must lie within each control's
                ' Minimum..Maximum, since NumericUpDown rejects other values with
                ' ArgumentOutOfRangeException.
                nudMetri.Value = .metriRampa
                nudCoefficiente.Value = .coefficiente

                chkEffettuatoAvanzamento.Checked = .effettuatoAvanzamento


            End With

        End If
        frmElaborazione.Close()
    End Sub

    ''' <summary>
    ''' All five zone options share this reload; PopolaCantieri and PopolaLavori each call
    ''' VerificaZona, so the zone is read from whichever option is checked when the event runs. The
    ''' event fires also for the option losing its check, so a switch can run the reload twice.
    ''' </summary>
    Private Sub optNord_CheckedChanged(sender As Object, e As EventArgs) Handles optNord.CheckedChanged
        PopolaCantieri()
        PopolaLavori()
    End Sub

    Private Sub optSud_CheckedChanged(sender As Object, e As EventArgs) Handles optSud.CheckedChanged
        PopolaCantieri()
        PopolaLavori()
    End Sub

    Private Sub optEstSud_CheckedChanged(sender As Object, e As EventArgs) Handles optEstSud.CheckedChanged
        PopolaCantieri()
        PopolaLavori()
    End Sub

    Private Sub optEstNord_CheckedChanged(sender As Object, e As EventArgs) Handles optEstNord.CheckedChanged
        PopolaCantieri()
        PopolaLavori()
    End Sub

    Private Sub optGenerale_CheckedChanged(sender As Object, e As EventArgs) Handles optGenerale.CheckedChanged
        PopolaCantieri()
        PopolaLavori()
    End Sub

    Private Sub cmdDettagli_Click(sender As Object, e As EventArgs) Handles cmdDettagli.Click
        ' Selecting tab 1 raises TabControl1_SelectedIndexChanged, which loads the details; this
        ' button is enabled only once a report is selected.
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub CaricaDatiDettagliati()
        ' Loads all six detail grids for rapportinoCorrente behind the busy indicator; each loader
        ' catches its own errors, so one failing source does not stop the others from loading.
        frmElaborazione.Show()

        'Carica i dati disponibili
        CaricaDettaglioOperai()
        CaricaDettaglioEstrazione()
        CaricaDettaglioMacchine()
        CaricaDettaglioRipiena()
        CaricaDettaglioEsplosivo()
        CaricaDettaglioMateriali()


        frmElaborazione.Close()
    End Sub

    ''' <summary>
    ''' Fetches the personnel hours of rapportinoCorrente into datiLavoroCaricati and shows them in
    ''' grdPersonale through a freshly built DataTable. Column positions 0..3 follow the Columns.Add
    ''' order, which the hidden id, the headers and the right-aligned range 2..3 rely on; inserting
    ''' a column shifts all of them.
    ''' </summary>
    Private Sub CaricaDettaglioOperai()
        Dim operaio As lavoroOperai.lavoroOperaio
        Dim tbLavoroOperai As New DataTable
        Dim rowLavoroOperai As DataRow
        Dim alignCell As New DataGridViewCellStyle
        Dim i As Integer

        Try
            datiLavoroCaricati = datiLavoroOperai.CaricaDati(rapportinoCorrente.id)

            'Riempie la griglia
            tbLavoroOperai.Columns.Add("id", Type.GetType("System.Int32"))
            tbLavoroOperai.Columns.Add("matricola", Type.GetType("System.String"))
            tbLavoroOperai.Columns.Add("ore", Type.GetType("System.Double"))
            tbLavoroOperai.Columns.Add("db", Type.GetType("System.Double"))
            For Each operaio In datiLavoroCaricati.Values
                rowLavoroOperai = tbLavoroOperai.NewRow
                rowLavoroOperai("id") = operaio.id
                rowLavoroOperai("matricola") = operaio.matricola
                rowLavoroOperai("ore") = operaio.ore
                rowLavoroOperai("db") = operaio.db
                tbLavoroOperai.Rows.Add(rowLavoroOperai)
            Next

            ' Binding a new table replaces the previous report's rows, and the grid builds its
            ' columns from that table, so the index-based settings that follow only work after
            ' this assignment.
            grdPersonale.DataSource = tbLavoroOperai
            grdPersonale.Columns(0).Visible = False
            grdPersonale.Columns(1).HeaderText = "Matricola"
            grdPersonale.Columns(2).HeaderText = "Ore"
            grdPersonale.Columns(3).HeaderText = "Rumore (dB)"

            alignCell.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Columns 2 and 3 are the numeric ones, hours and the value headed Rumore (dB); the
            ' matricola stays left-aligned.
            For i = 2 To 3
                grdPersonale.Columns(i).DefaultCellStyle = alignCell
            Next i

            grdPersonale.AutoResizeColumns()

        Catch ex As Exception
            MsgBox("Errore caricamento dettagli ore personale. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmRapportini", "Errore caricamento dettagli ore personale. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as CaricaDettaglioOperai for material use: hidden id, then description,
    ''' quantity and unit, with only the quantity at index 2 right-aligned since the unit is text.
    ''' </summary>
    Public Sub CaricaDettaglioMateriali()
        Dim materiale As UtilizzoMateriali.recordUtilizzoMateriali
        Dim tbMateriali As New DataTable
        Dim rowMateriali As DataRow
        Dim alignCell As New DataGridViewCellStyle

        Try
            datiMaterialiCaricati = datiUtilizzoMateriali.CaricaDati(rapportinoCorrente.id)

            'Riempie la griglia
            tbMateriali.Columns.Add("id", Type.GetType("System.Int32"))
            tbMateriali.Columns.Add("materiale", Type.GetType("System.String"))
            tbMateriali.Columns.Add("qta", Type.GetType("System.Double"))
            tbMateriali.Columns.Add("unita", Type.GetType("System.String"))
            For Each materiale In datiMaterialiCaricati.Values
                rowMateriali = tbMateriali.NewRow
                rowMateriali("id") = materiale.id
                rowMateriali("materiale") = materiale.descMateriale
                rowMateriali("qta") = materiale.quantita
                rowMateriali("unita") = materiale.unita
                tbMateriali.Rows.Add(rowMateriali)
            Next

            grdMateriali.DataSource = tbMateriali
            grdMateriali.Columns(0).Visible = False
            grdMateriali.Columns(1).HeaderText = "Materiale"
            grdMateriali.Columns(2).HeaderText = "Quantità"
            grdMateriali.Columns(3).HeaderText = "Unità"

            alignCell.Alignment = DataGridViewContentAlignment.MiddleRight
            grdMateriali.Columns(2).DefaultCellStyle = alignCell


            grdMateriali.AutoResizeColumns()

        Catch ex As Exception
            MsgBox("Errore caricamento dettagli uso materiali. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmRapportini", "Errore caricamento dettagli uso materiali. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for explosive use, with three columns; the quantity at index 2 is the only
    ''' numeric one and the only one right-aligned.
    ''' </summary>
    Public Sub CaricaDettaglioEsplosivo()
        Dim es As UtilizzoEsplosivo.recordUtilizzoEsplosivo
        Dim tbEsplosivo As New DataTable
        Dim rowEsplosivo As DataRow
        Dim alignCell As New DataGridViewCellStyle

        Try
            datiEsplosivoCaricati = datiUtilizzoEsplosivo.CaricaDati(rapportinoCorrente.id)

            'Riempie la griglia
            tbEsplosivo.Columns.Add("id", Type.GetType("System.Int32"))
            tbEsplosivo.Columns.Add("esplosivo", Type.GetType("System.String"))
            tbEsplosivo.Columns.Add("qta", Type.GetType("System.Double"))
            For Each es In datiEsplosivoCaricati.Values
                rowEsplosivo = tbEsplosivo.NewRow
                rowEsplosivo("id") = es.id
                rowEsplosivo("esplosivo") = es.descEsplosivo
                rowEsplosivo("qta") = es.quantita
                tbEsplosivo.Rows.Add(rowEsplosivo)
            Next

            grdEsplosivo.DataSource = tbEsplosivo
            grdEsplosivo.Columns(0).Visible = False
            grdEsplosivo.Columns(1).HeaderText = "Esplosivo"
            grdEsplosivo.Columns(2).HeaderText = "Quantità"

            alignCell.Alignment = DataGridViewContentAlignment.MiddleRight
            grdEsplosivo.Columns(2).DefaultCellStyle = alignCell

            grdEsplosivo.AutoResizeColumns()

        Catch ex As Exception
            MsgBox("Errore caricamento dettagli uso esplosivo. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmRapportini", "Errore caricamento dettagli uso esplosivo. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the filling vehicles: hours, trips and filled volume are the numeric
    ''' columns 2..4, right-aligned by the loop.
    ''' </summary>
    Public Sub CaricaDettaglioRipiena()
        Dim dettaglio As Ripiena.recordRipiena
        Dim tbRipiena As New DataTable
        Dim rowRipiena As DataRow
        Dim alignCell As New DataGridViewCellStyle
        Dim i As Integer

        Try
            datiRipienaCaricati = datiRipiena.CaricaDati(rapportinoCorrente.id)

            'Riempie la griglia
            tbRipiena.Columns.Add("id", Type.GetType("System.Int32"))
            tbRipiena.Columns.Add("mezzo", Type.GetType("System.String"))
            tbRipiena.Columns.Add("ore", Type.GetType("System.Double"))
            tbRipiena.Columns.Add("viaggi", Type.GetType("System.Double"))
            tbRipiena.Columns.Add("ripiena", Type.GetType("System.Double"))
            For Each dettaglio In datiRipienaCaricati.Values
                rowRipiena = tbRipiena.NewRow
                rowRipiena("id") = dettaglio.id
                rowRipiena("mezzo") = dettaglio.descMezzo
                rowRipiena("ore") = dettaglio.ore
                rowRipiena("viaggi") = dettaglio.viaggi
                rowRipiena("ripiena") = dettaglio.mqRipiena
                tbRipiena.Rows.Add(rowRipiena)
            Next

            grdMezzi.DataSource = tbRipiena
            grdMezzi.Columns(0).Visible = False
            grdMezzi.Columns(1).HeaderText = "Mezzo"
            grdMezzi.Columns(2).HeaderText = "Ore"
            grdMezzi.Columns(3).HeaderText = "Viaggi"
            grdMezzi.Columns(4).HeaderText = "Ripiena (mc)"

            alignCell.Alignment = DataGridViewContentAlignment.MiddleRight
            For i = 2 To 4
                grdMezzi.Columns(i).DefaultCellStyle = alignCell
            Next i

            grdMezzi.AutoResizeColumns()

        Catch ex As Exception
            MsgBox("Errore caricamento dettagli ripiena. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmRapportini", "Errore caricamento dettagli ripiena. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for machine hours, in a grid and source separate from the filling vehicles
    ''' shown in grdMezzi.
    ''' </summary>
    Public Sub CaricaDettaglioMacchine()
        Dim dettaglio As UtilizzoMacchine.recordUtilizzoMacchine
        Dim tbMacchine As New DataTable
        Dim rowMacchine As DataRow
        Dim alignCell As New DataGridViewCellStyle

        Try
            datiMacchineCaricati = datiUtilizzoMacchine.CaricaDati(rapportinoCorrente.id)

            'Riempie la griglia
            tbMacchine.Columns.Add("id", Type.GetType("System.Int32"))
            tbMacchine.Columns.Add("macchina", Type.GetType("System.String"))
            tbMacchine.Columns.Add("ore", Type.GetType("System.Double"))
            For Each dettaglio In datiMacchineCaricati.Values
                rowMacchine = tbMacchine.NewRow
                rowMacchine("id") = dettaglio.id
                rowMacchine("macchina") = dettaglio.descMacchina
                rowMacchine("ore") = dettaglio.ore
                tbMacchine.Rows.Add(rowMacchine)
            Next

            grdMacchine.DataSource = tbMacchine
            grdMacchine.Columns(0).Visible = False
            grdMacchine.Columns(1).HeaderText = "Macchina"
            grdMacchine.Columns(2).HeaderText = "Ore"

            alignCell.Alignment = DataGridViewContentAlignment.MiddleRight
            grdMacchine.Columns(2).DefaultCellStyle = alignCell


            grdMacchine.AutoResizeColumns()

        Catch ex As Exception
            MsgBox("Errore caricamento dettagli utilizzo macchine. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmRapportini", "Errore caricamento dettagli utilizzo macchine. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the loader grid of rapportinoCorrente; AggiornaProduzione calls it too. Columns 2..7
    ''' are all numeric and right-aligned, and the headers at 3..7 belong to bianco, grigio, doc,
    ''' sterile and totProduzione in that order.
    ''' </summary>
    Private Sub CaricaDettaglioEstrazione()
        Dim dettaglio As Estrazione.recordEstrazione
        Dim tbEstrazione As New DataTable
        Dim rowEstrazione As DataRow
        Dim alignCell As New DataGridViewCellStyle
        Dim i As Integer

        Try
            datiEstrazioneCaricati = datiEstrazione.CaricaDati(rapportinoCorrente.id)

            'Riempie la griglia
            tbEstrazione.Columns.Add("id", Type.GetType("System.Int32"))
            tbEstrazione.Columns.Add("pala", Type.GetType("System.String"))
            tbEstrazione.Columns.Add("ore", Type.GetType("System.Double"))
            tbEstrazione.Columns.Add("bianco", Type.GetType("System.Double"))
            tbEstrazione.Columns.Add("grigio", Type.GetType("System.Double"))
            tbEstrazione.Columns.Add("doc", Type.GetType("System.Double"))
            tbEstrazione.Columns.Add("sterile", Type.GetType("System.Double"))
            tbEstrazione.Columns.Add("totale", Type.GetType("System.Double"))
            For Each dettaglio In datiEstrazioneCaricati.Values
                rowEstrazione = tbEstrazione.NewRow
                rowEstrazione("id") = dettaglio.id
                rowEstrazione("pala") = dettaglio.descPala
                rowEstrazione("ore") = dettaglio.ore
                rowEstrazione("bianco") = dettaglio.bianco
                rowEstrazione("grigio") = dettaglio.grigio
                rowEstrazione("doc") = dettaglio.doc
                rowEstrazione("sterile") = dettaglio.sterile
                rowEstrazione("totale") = dettaglio.totProduzione
                tbEstrazione.Rows.Add(rowEstrazione)
            Next

            grdPale.DataSource = tbEstrazione
            grdPale.Columns(0).Visible = False
            grdPale.Columns(1).HeaderText = "Pala"
            grdPale.Columns(2).HeaderText = "Ore"
            grdPale.Columns(3).HeaderText = "Benne Bianco"
            grdPale.Columns(4).HeaderText = "Benne Bianco D"
            grdPale.Columns(5).HeaderText = "Benne DOC"
            grdPale.Columns(6).HeaderText = "Sterile"
            grdPale.Columns(7).HeaderText = "Totale tonnellate"

            alignCell.Alignment = DataGridViewContentAlignment.MiddleRight
            For i = 2 To 7
                grdPale.Columns(i).DefaultCellStyle = alignCell
            Next i

            grdPale.AutoResizeColumns()

        Catch ex As Exception
            MsgBox("Errore caricamento dettagli estrazione (pale). " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmRapportini", "Errore caricamento dettagli estrazione (pale). " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Details load on each switch to tab 1, so returning to it after an edit shows fresh data.
    ''' With no report chosen yet, rapportinoCorrente is Nothing and each loader reports the failure
    ''' through its own Catch.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 1 Then
            'Carica i dati dettagliati per il rapportino selezionato
            CaricaDatiDettagliati()
        End If

    End Sub

    ''' <summary>
    ''' Checks the four required combos, asks for confirmation, then copies the form into
    ''' rapportinoCorrente and saves it. cmbDettaglio is not required, so dettaglioTurno can be
    ''' written as Nothing.
    ''' </summary>
    Private Sub cmdModifica_Click(sender As Object, e As EventArgs) Handles cmdModifica.Click
        Dim turno As Turni.turno
        Dim cantiere As cantieri.cantiere
        Dim lavoro As lavori.lavoro
        Dim capoturno As Operai.operaio

        'Controlla la valorizzazione dei campi
        If cmbCantiere.SelectedItem Is Nothing Then
            MessageBox.Show("Selezionare il cantiere!", "Dati incompleti", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If cmbLavoro.SelectedItem Is Nothing Then
            MessageBox.Show("Selezionare il tipo di lavoro!", "Dati incompleti", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If cmbTurno.SelectedItem Is Nothing Then
            MessageBox.Show("Selezionare il turno!", "Dati incompleti", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If cmbCapoturno.SelectedItem Is Nothing Then
            MessageBox.Show("Selezionare il capoturno!", "Dati incompleti", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ' The lookups below use the selected text as key; Hashtable.Item gives Nothing for a
        ' missing key, so each combo's text must still be in its table, which holds as long as
        ' both were filled together by the Popola methods.
        If MsgBox("Modificare i dati del rapportino selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Conferma modifica dati") = MsgBoxResult.Yes Then
            'Prende i riferimenti ai dati
            turno = turniCaricati.Item(cmbTurno.SelectedItem)
            cantiere = cantieriCaricati.Item(cmbCantiere.SelectedItem)
            lavoro = lavoriCaricati.Item(cmbLavoro.SelectedItem)
            capoturno = operaiCaricati.Item(cmbCapoturno.SelectedItem)

            'Valorizza il rapportino
            With rapportinoCorrente
                ' Only ids and the capoturno's matricola are stored; descCantiere, descLavoro and
                ' nominativoCapoturno are not set here and come back from the reload after saving.
                .idTurno = turno.id
                .idCantiere = cantiere.id
                .idLavoro = lavoro.id
                .matCapoturno = capoturno.matricola
                .sottoTalco = optSottoTalco.Checked
                .sottoCemento = optSottoCemento.Checked
                .dettaglioTurno = cmbDettaglio.SelectedItem
                .metriRampa = nudMetri.Value
                .coefficiente = nudCoefficiente.Value
                .effettuatoAvanzamento = chkEffettuatoAvanzamento.Checked
            End With

            ' rapportinoCorrente is changed before Modifica runs, so if the write fails the
            ' in-memory report keeps the edited values until the next reload replaces
            ' datiCaricati.
            Try
                'Scrive il record
                datiRapportini.Modifica(rapportinoCorrente)
                ' The reload rebuilds the grid from stored data, while rapportinoCorrente still
                ' holds the object edited here, not the one now in datiCaricati.
                selData_CloseUp(Nothing, Nothing)
            Catch ex As Exception
                MsgBox("Errore modifica dati! " & ex.Message, MsgBoxStyle.Critical, "Errore modifica rapportino")
                utility.LogErrore("frmRapportini", "Errore modifica dati")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Asks once before removing the report; removal of the related detail data is left to
    ''' datiRapportini.Elimina.
    ''' </summary>
    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click
        If MsgBox("Eliminare il rapportino corrente e tutti i dati ad esso associati?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Conferma eliminazione") = MsgBoxResult.Yes Then

            Try
                'Scrive il record
                datiRapportini.Elimina(rapportinoCorrente)
                ' The deleted report is released and the edit fields and buttons are reset.
                rapportinoCorrente = Nothing
                ' Tab 0 is selected before anything else; only a switch to tab 1 triggers detail
                ' loading, which needs rapportinoCorrente.
                TabControl1.SelectedIndex = 0
                SvuotaCampi()
                DisattivaCampi()
                modIniziale()
                selData_CloseUp(Nothing, Nothing)
            Catch ex As Exception
                MsgBox("Errore eliminazione dati! " & ex.Message, MsgBoxStyle.Critical, "Errore modifica rapportino")
                utility.LogErrore("frmRapportini", "Errore eliminazione dati")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared detail editor inside frmMain; the first argument picks the kind of detail
    ''' (operai, pale, macchine, ripiena, esplosivo, materiali across these handlers) and the second
    ''' is the report being edited. All six handlers reuse the same default instance of
    ''' frmModDettagliProd.
    ''' </summary>
    Private Sub cmdModPersonale_Click(sender As Object, e As EventArgs) Handles cmdModPersonale.Click
        frmModDettagliProd.MdiParent = frmMain
        frmModDettagliProd.Inizializza("operai", rapportinoCorrente)
        frmModDettagliProd.Show()
    End Sub

    Private Sub cmdModPale_Click(sender As Object, e As EventArgs) Handles cmdModPale.Click
        frmModDettagliProd.MdiParent = frmMain
        frmModDettagliProd.Inizializza("pale", rapportinoCorrente)
        frmModDettagliProd.Show()
    End Sub

    ''' <summary>
    ''' Reloads the day, whose oreTot column and lblOreTot show the operai hours, then grdPersonale
    ''' for the same report; rapportinoCorrente is not fetched again, only its id is used.
    ''' </summary>
    Public Sub AggiornaOre()
        'Aggiorna i record principali
        Call selData_CloseUp(Nothing, Nothing)

        'Aggiorna i record secondari
        Call CaricaDettaglioOperai()
    End Sub

    ''' <summary>
    ''' Double-clicking a detail grid opens the editor exactly as its button does; the same pairing
    ''' holds for pale, macchine, esplosivo, materiali and mezzi.
    ''' </summary>
    Private Sub grdPersonale_DoubleClick(sender As Object, e As EventArgs) Handles grdPersonale.DoubleClick
        cmdModPersonale_Click(Nothing, Nothing)
    End Sub

    Private Sub grdPale_DoubleClick(sender As Object, e As EventArgs) Handles grdPale.DoubleClick
        cmdModPale_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdModMacchine_Click(sender As Object, e As EventArgs) Handles cmdModMacchine.Click
        frmModDettagliProd.MdiParent = frmMain
        frmModDettagliProd.Inizializza("macchine", rapportinoCorrente)
        frmModDettagliProd.Show()
    End Sub

    Private Sub grdMacchine_DoubleClick(sender As Object, e As EventArgs) Handles grdMacchine.DoubleClick
        cmdModMacchine_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdModMezzi_Click(sender As Object, e As EventArgs) Handles cmdModMezzi.Click
        frmModDettagliProd.MdiParent = frmMain
        frmModDettagliProd.Inizializza("ripiena", rapportinoCorrente)
        frmModDettagliProd.Show()
    End Sub

    Private Sub cmdModEsplosivo_Click(sender As Object, e As EventArgs) Handles cmdModEsplosivo.Click
        frmModDettagliProd.MdiParent = frmMain
        frmModDettagliProd.Inizializza("esplosivo", rapportinoCorrente)
        frmModDettagliProd.Show()
    End Sub

    Private Sub grdEsplosivo_DoubleClick(sender As Object, e As EventArgs) Handles grdEsplosivo.DoubleClick
        cmdModEsplosivo_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdModMateriali_Click(sender As Object, e As EventArgs) Handles cmdModMateriali.Click
        frmModDettagliProd.MdiParent = frmMain
        frmModDettagliProd.Inizializza("materiali", rapportinoCorrente)
        frmModDettagliProd.Show()
    End Sub

    Private Sub grdMateriali_DoubleClick(sender As Object, e As EventArgs) Handles grdMateriali.DoubleClick
        cmdModMateriali_Click(Nothing, Nothing)
    End Sub

    Private Sub grdMezzi_DoubleClick(sender As Object, e As EventArgs) Handles grdMezzi.DoubleClick
        cmdModMezzi_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Also used as the general refresh, called with Nothing arguments. It reads only
    ''' selData.Value. CloseUp fires when the calendar drop-down closes; Mono's picker never
    ''' raises it, so a change of the date (ValueChanged) reloads the day too.
    ''' </summary>
    Private Sub selData_CloseUp(sender As Object, e As EventArgs) Handles selData.CloseUp, selData.ValueChanged
        Dim rowApp As DataRow
        Dim tab As New DataTable
        Dim format As New DataGridViewCellStyle

        Dim rapportino As rapportini.rapportino
        Dim prod As Produzione.totaliProduzione

        Dim i As Integer

        Dim oreTot As Double


        'Attiva l'indicatore di segnalazione
        frmElaborazione.Show()

        'Svuota la griglia
        tab.Clear()
        ' Binding the still empty table blanks the grid during the load, so a failed load leaves
        ' it empty rather than showing the previous day.
        grdRapportini.DataSource = tab

        'Imposta i riferimenti
        grpRapportini.Text = "Rapportini caricati per il giorno " & FormatDateTime(selData.Value, vbShortDate)

        ' CaricaDati gets selData's date as both start and end, so the range is that single day.
        ' If it throws, datiCaricati keeps the previous day's reports while the grid stays empty.
        Try
            'Carica i dati
            datiCaricati = datiRapportini.CaricaDati(selData.Value, selData.Value)

            'Aggiunge le definizioni delle colonne
            tab.Columns.Add("id", Type.GetType("System.Int32"))
            ' The order of these Columns.Add calls fixes the indexes 0..20 used below for
            ' visibility, headers and alignment; e.g. sabato is index 12 and totSterile 19.
            tab.Columns.Add("data", Type.GetType("System.DateTime"))
            tab.Columns.Add("settimana", Type.GetType("System.Int32"))
            tab.Columns.Add("turno", Type.GetType("System.String"))
            tab.Columns.Add("matCapoturno", Type.GetType("System.String"))
            tab.Columns.Add("nomCapoturno", Type.GetType("System.String"))
            tab.Columns.Add("cantiere", Type.GetType("System.String"))
            tab.Columns.Add("lavoro", Type.GetType("System.String"))
            tab.Columns.Add("coefficiente", Type.GetType("System.Double"))
            tab.Columns.Add("oreTot", Type.GetType("System.Double"))
            tab.Columns.Add("sottoTalco", Type.GetType("System.Boolean"))
            tab.Columns.Add("sottoCemento", Type.GetType("System.Boolean"))
            tab.Columns.Add("sabato", Type.GetType("System.Boolean"))
            tab.Columns.Add("metriScavo", Type.GetType("System.Double"))
            tab.Columns.Add("bianco", Type.GetType("System.Double"))
            tab.Columns.Add("grigio", Type.GetType("System.Double"))
            tab.Columns.Add("doc", Type.GetType("System.Double"))
            tab.Columns.Add("sterile", Type.GetType("System.Double"))
            tab.Columns.Add("totProduzione", Type.GetType("System.Double"))
            tab.Columns.Add("totSterile", Type.GetType("System.Double"))
            tab.Columns.Add("effettuatoAvanzamento", Type.GetType("System.Boolean"))

            'Riempie la tabella con i dati
            oreTot = 0
            ' oreTot sums each report's oreTot for lblOreTot; e.g. reports with 8 and 12.5 hours
            ' give 20.5, printed with the current culture's decimal separator.
            For Each rapportino In datiCaricati.Values
                rowApp = tab.NewRow

                rowApp("id") = rapportino.id
                rowApp("data") = rapportino.data
                rowApp("settimana") = rapportino.settimana
                ' Shift and detail share one column, e.g. turno A with detail 1 shows "A - 1";
                ' with an empty detail the text ends in " - ".
                rowApp("turno") = rapportino.turno & " - " & rapportino.dettaglioTurno
                rowApp("matCapoturno") = rapportino.matCapoturno
                rowApp("nomCapoturno") = rapportino.nominativoCapoturno
                rowApp("cantiere") = rapportino.descCantiere
                rowApp("lavoro") = rapportino.descLavoro
                rowApp("coefficiente") = rapportino.coefficiente
                rowApp("oreTot") = rapportino.oreTot
                rowApp("sottoTalco") = rapportino.sottoTalco
                rowApp("sottoCemento") = rapportino.sottoCemento
                rowApp("sabato") = rapportino.sabato
                ' metriRampa goes into the metriScavo column, headed Metri rampa.
                rowApp("metriScavo") = rapportino.metriRampa
                rowApp("bianco") = rapportino.bianco
                rowApp("grigio") = rapportino.grigio
                rowApp("doc") = rapportino.doc
                rowApp("sterile") = rapportino.sterile
                rowApp("totProduzione") = rapportino.totProduzione
                rowApp("totSterile") = rapportino.totSterile
                rowApp("effettuatoAvanzamento") = rapportino.effettuatoAvanzamento

                'Aggiorna le ore totali Personale
                oreTot = oreTot + rapportino.oreTot

                tab.Rows.Add(rowApp)
            Next

            'Carica i dati nella griglia 
            ' Bound again from Nothing: the grid bound above, while the table had no columns yet,
            ' does not make its columns from the ones added since (Mono).
            grdRapportini.DataSource = Nothing
            grdRapportini.DataSource = tab
            ' The id at index 0 is shown, while settimana (2), matCapoturno (4) and coefficiente
            ' (8) are hidden; hidden columns stay in the rows, so their values remain readable.
            grdRapportini.Columns(0).Visible = True
            grdRapportini.Columns(2).Visible = False
            grdRapportini.Columns(4).Visible = False
            grdRapportini.Columns(8).Visible = False


            grdRapportini.Columns(1).HeaderText = "Data"
            grdRapportini.Columns(3).HeaderText = "Turno"
            grdRapportini.Columns(5).HeaderText = "Capoturno"
            grdRapportini.Columns(6).HeaderText = "Cantiere"
            grdRapportini.Columns(7).HeaderText = "Lavoro"
            grdRapportini.Columns(9).HeaderText = "Ore Operai"
            grdRapportini.Columns(10).HeaderText = "Sotto talco"
            grdRapportini.Columns(11).HeaderText = "Sotto cemento"
            grdRapportini.Columns(12).HeaderText = "Sabato"
            grdRapportini.Columns(13).HeaderText = "Metri rampa"
            grdRapportini.Columns(14).HeaderText = "Benne Bianco"
            grdRapportini.Columns(15).HeaderText = "Benne Bianco D"
            grdRapportini.Columns(16).HeaderText = "Benne DOC"
            grdRapportini.Columns(17).HeaderText = "Benne Sterile"
            grdRapportini.Columns(18).HeaderText = "Totale Produzione"
            grdRapportini.Columns(19).HeaderText = "Totale Sterile"
            grdRapportini.Columns(20).HeaderText = "Eff. avanzamento"

            format.Alignment = DataGridViewContentAlignment.MiddleRight

            ' Indexes 14..19 are the six quantity columns, bianco through totSterile; oreTot (9)
            ' and metriScavo (13) keep the default alignment.
            For i = 14 To 19
                grdRapportini.Columns(i).DefaultCellStyle = format
            Next i

            grdRapportini.AutoResizeColumns()

            'Prepara i totali
            prod = datiProduzione.TotaleProduzione(selData.Value, selData.Value, 0, -1)

            ' The two totals come from different sources: hours are summed from the loaded
            ' reports, tonnes from TotaleProduzione for the same single day.
            lblOreTot.Text = oreTot & " ore"
            lblProdTot.Text = prod.prodTotale & " tonnellate"
            lblTotGen1.Text = "su " & prod.prodTotale & " tonnellate totali"
        Catch ex As Exception
            ' On failure the total labels keep the previous values, since they are set only at the
            ' end of the Try.
            MsgBox("Errore caricamento dati dal database! " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmRapportini", "Errore caricamento dati dal database! " & ex.Message)
        End Try


        'Chiude l'indicatre di segnalazione
        frmElaborazione.Close()
    End Sub
End Class
