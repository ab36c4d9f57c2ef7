Imports PMClasses

Public Class frmAvanzamentoGalleria
    Private datiLivelli As New livelli
    Private datiCantieri As New cantieri
    Private datiAvanzamento As New avanzamentoGalleria
    Private livelloCorrente As livelli.livello
    ''' <summary>
    ''' Nullable so that "no site chosen" can be told apart; VerificaDati refuses to save while
    ''' HasValue is False.
    ''' </summary>
    Private cantiereCorrente As Nullable(Of cantieri.cantiere)
    Private recordCorrente As avanzamentoGalleria.recordAvanzamento
    ''' <summary>
    ''' While False, grid clicks do not load a record; it is cleared while the grid is rebuilt and
    ''' set again only if the rebuild succeeds.
    ''' </summary>
    Private selezioneAbilitata As Boolean = False
    ''' <summary>
    ''' While False, AggiornaVista returns at once, so the events fired during Load do not query
    ''' with a half-set month and year.
    ''' </summary>
    Private aggiornamentoAbilitato As Boolean = False
    Private datiVisualizzati As ArrayList

    ''' <summary>
    ''' Rende modificabili soltanto gli oggetti adatti in modalità NUOVO
    ''' </summary>
    Private Sub modIniziale()
        cmdNuovo.Enabled = True
        cmdElimina.Enabled = False
        cmdInserisci.Enabled = False
        cmdModifica.Enabled = False
    End Sub

    ''' <summary>
    ''' Rende modificabili soltanto gli oggetti adatti in modalità MODIFICA
    ''' </summary>
    Private Sub modModifica()
        cmdNuovo.Enabled = True
        cmdElimina.Enabled = True
        cmdInserisci.Enabled = False
        cmdModifica.Enabled = True
    End Sub

    ''' <summary>
    ''' Rende modificabili soltanto gli oggetti adatti in modalità INSERISCI
    ''' </summary>
    Private Sub modInserisci()
        cmdNuovo.Enabled = True
        cmdElimina.Enabled = False
        cmdInserisci.Enabled = True
        cmdModifica.Enabled = False
    End Sub

    ''' <summary>
    ''' Inizializza i controlli
    ''' </summary>
    Private Sub svuotaCampi()
        cmbCantiere.SelectedIndex = -1
        ' The site is reset explicitly, so VerificaDati will ask for a new one before saving.
        cantiereCorrente = Nothing
        ' "0" counts as missing in VerificaDati, so a fresh entry cannot be saved until a non-zero
        ' advance is typed.
        txtAvanzamento.Text = "0"
    End Sub

    ''' <summary>
    ''' Disattiva tutti i campi
    ''' </summary>
    Private Sub disattivaCampi()
        cmbCantiere.Enabled = False
        cmbLivello.Enabled = False
        cmbMese.Enabled = False
        txtAnno.Enabled = False
        txtAvanzamento.Enabled = False
    End Sub

    ''' <summary>
    ''' Attiva tutti i campi
    ''' </summary>
    Private Sub attivaCampi()
        cmbLivello.Enabled = True
        ' The site list is filled per level, so it stays disabled until a level is chosen.
        If cmbLivello.SelectedIndex > -1 Then cmbCantiere.Enabled = True
        cmbMese.Enabled = True
        txtAnno.Enabled = True
        txtAvanzamento.Enabled = True
    End Sub

    ''' <summary>
    ''' Gestisce l'entrata a fuoco della casella dell'anno
    ''' </summary>
    Private Sub txtAnno_GotFocus(sender As Object, e As System.EventArgs) Handles txtAnno.GotFocus
        txtAnno.SelectAll()
    End Sub

    ''' <summary>
    ''' Cambia il colore del testo se in input ci sono dati non numerici
    ''' </summary>
    Private Sub txtAnno_LostFocus(sender As Object, e As System.EventArgs) Handles txtAnno.LostFocus
        ' Accepts only a whole number above 2008: "2015" refreshes the grid, while "2008" or
        ' "2015.5" turns the text red and leaves the grid as it was.
        If txtAnno.Text.Length > 0 AndAlso IsNumeric(txtAnno.Text) AndAlso txtAnno.Text - Int(txtAnno.Text) = 0 And txtAnno.Text > 2008 Then
            'Valore OK!
            txtAnno.ForeColor = Color.Black
            AggiornaVista()
        Else
            'Errore! 
            txtAnno.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Carica i livelli attivi
    ''' </summary>
    Private Sub CaricaLivelli()
        Dim tmp As livelli.livello

        Try
            'Carica i dati dei livelli
            datiLivelli.CaricaDati()

            'Aggiunge i livelli attivi alla lista
            For Each tmp In datiLivelli.getLivelliAttivi().Values
                cmbLivello.Items.Add(tmp.descrizione)
            Next
        Catch ex As Exception
            'Errore nel reperimento dei dati!
            MsgBox("Errore caricamento livelli!", vbCritical, "Errore")
            utility.LogErrore("frmAvanzamentoGalleria", "Errore caricamento livelli. " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Carica la lista dei cantieri in base al livello selezionato
    ''' </summary>
    Private Sub CaricaCantieri(ByVal livello As Integer)
        Dim cantiere As cantieri.cantiere

        Try
            'Svuota la lista!
            cmbCantiere.Items.Clear()

            'Carica la lista dei cantieri
            datiCantieri.CaricaCantieri()

            'Aggiunge gli elementi attivi della lista
            For Each cantiere In datiCantieri.getCantieriAttivi.Values
                ' Only sites whose idLivello matches the chosen level are listed.
                If cantiere.idLivello = livello Then cmbCantiere.Items.Add(cantiere.descrizione)
            Next

            'Adesso può agire sulla lista
            cmbCantiere.Enabled = True
        Catch ex As Exception
            MsgBox("Errore caricamento cantieri! " & ex.Message, vbCritical, "Errore")
            utility.LogErrore("frmAvanzamentoGalleria", "Errore caricamento cantieri. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gestice eventuali errori generati durante l'aggiornamento della lista
    ''' </summary>
    Private Sub GestisciErrore() Handles grdAvanzamento.DataError

    End Sub

    ''' <summary>
    ''' Aggiorna i dati visualizzati nella griglia
    ''' </summary>
    Private Sub AggiornaVista()
        ' This local hides the recordCorrente field, so rebuilding the grid leaves the record
        ' being edited or deleted unchanged.
        Dim recordCorrente As avanzamentoGalleria.recordAvanzamento
        Dim table As New DataTable
        Dim drow As DataRow
        Dim stile As New DataGridViewCellStyle

        If Not aggiornamentoAbilitato Then Exit Sub

        ' Grid clicks are ignored until the new rows are in place; if loading fails the flag stays
        ' False.
        selezioneAbilitata = False

        Try
            'Carica dei dati
            table.Columns.Add("id")
            table.Columns.Add("cantiere")
            table.Columns.Add("avanzamento")

            If cmbLivello.SelectedIndex > -1 Then
                ' Months are stored 1-12 while the combo is 0-based: Marzo has index 2 and is
                ' loaded as month 3.
                datiVisualizzati = datiAvanzamento.caricaDati(cmbMese.SelectedIndex + 1, txtAnno.Text, livelloCorrente.id)
            Else
                ' With no level chosen, -1 is passed as the level id.
                datiVisualizzati = datiAvanzamento.caricaDati(cmbMese.SelectedIndex + 1, txtAnno.Text, -1)
            End If


            For Each recordCorrente In datiVisualizzati
                drow = table.NewRow()
                drow("id") = recordCorrente.id
                drow("cantiere") = recordCorrente.descCantiere
                drow("avanzamento") = recordCorrente.metri

                table.Rows.Add(drow)
            Next

            'Imposta le proprietà della lista
            grdAvanzamento.DataSource = table
            grdAvanzamento.AutoResizeColumns()
            ' Column 0 holds the record id; it is hidden but read back when a row is clicked, so
            ' the columns must keep the order id, cantiere, avanzamento.
            grdAvanzamento.Columns(0).Visible = False                   'Colonna ID
            grdAvanzamento.Columns(1).HeaderText = "Cantiere"
            grdAvanzamento.Columns(2).HeaderText = "Avanzamento [m]"

            'Allinea a DESTRA i valori numerici
            stile.Alignment = DataGridViewContentAlignment.MiddleRight
            grdAvanzamento.Columns(2).DefaultCellStyle = stile

            selezioneAbilitata = True
        Catch ex As Exception
            MsgBox("Errore nella visualizzazione dei dati caricati!", vbCritical)
            utility.LogErrore("frmAvanzamentoGalleria", "Errore aggiornamento vista. " & ex.Message)
        End Try

    End Sub

    Private Sub frmAvanzamentoGalleria_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        aggiornamentoAbilitato = False

        modIniziale()
        svuotaCampi()
        disattivaCampi()
        CaricaLivelli()

        'Imposta anno e mese correnti
        txtAnno.Text = Year(Now)
        ' Month(Now) is 1-12 and the combo index 0-11: in March the index is 2.
        cmbMese.SelectedIndex = Month(Now) - 1

        ' Enabled only once year and month are set, then one refresh loads the grid.
        aggiornamentoAbilitato = True

        AggiornaVista()
    End Sub

    Private Sub cmdNuovo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuovo.Click
        svuotaCampi()
        attivaCampi()
        modInserisci()
    End Sub

    Private Sub cmbLivello_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbLivello.SelectedIndexChanged
        Dim tmp As livelli.livello

        'Carica il livello corrente
        For Each tmp In datiLivelli.getLivelliAttivi.Values
            ' Levels are matched by description, so descriptions must be unique; the first match
            ' wins.
            If tmp.descrizione = cmbLivello.SelectedItem Then
                livelloCorrente = tmp
                Exit For
            End If
        Next

        'Carica la lista dei cantieri
        cantiereCorrente = Nothing
        CaricaCantieri(livelloCorrente.id)

        'Aggiorna i record visualizzati
        AggiornaVista()
    End Sub

    Private Sub cmbCantiere_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbCantiere.SelectedIndexChanged
        Dim tmp As cantieri.cantiere

        'Carica il cantiere corrente
        cantiereCorrente = Nothing
        For Each tmp In datiCantieri.getCantieriAttivi.Values
            ' Sites are matched by description as well; the first match wins.
            If tmp.descrizione = cmbCantiere.SelectedItem Then
                cantiereCorrente = tmp
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Verifica la presenza dei dati obbligatori
    ''' </summary>
    ''' <returns>TRUE se i dati obbligatori sono presenti, FALSE altrimenti</returns>
    Private Function VerificaDati() As Boolean
        If Not cantiereCorrente.HasValue Then
            MsgBox("Selezionare il cantiere!", vbExclamation, "Dati incompleti")
            Return False
        ElseIf String.IsNullOrWhiteSpace(txtAvanzamento.Text) OrElse txtAvanzamento.Text = "0" OrElse Not IsNumeric(txtAvanzamento.Text) Then
            MsgBox("Inserire i metri di avanzamento!", vbExclamation, "Dati incompleti")
            Return False
        ElseIf Not IsNumeric(txtAnno.Text) Then
            MsgBox("Inserire un anno valido!", vbExclamation, "Dati incompleti")
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub cmdInserisci_Click(sender As System.Object, e As System.EventArgs) Handles cmdInserisci.Click
        If VerificaDati() Then
            'I dati sono validi

            'Ricava l'ID
            recordCorrente.id = datiAvanzamento.getMaxId()
            recordCorrente.anno = txtAnno.Text
            recordCorrente.mese = cmbMese.SelectedIndex + 1
            recordCorrente.idLivello = livelloCorrente.id
            ' cantiereCorrente has a value here because VerificaDati checked HasValue.
            recordCorrente.idCantiere = cantiereCorrente.Value.id
            recordCorrente.descCantiere = cantiereCorrente.Value.descrizione
            recordCorrente.metri = txtAvanzamento.Text

            'Inserisce il record
            datiAvanzamento.InserisciRecord(recordCorrente)

            'Aggiorna la vista e imposta i controlli
            AggiornaVista()
            svuotaCampi()
            disattivaCampi()
            modIniziale()
        End If
    End Sub

    ''' <summary>
    ''' Runs on grid clicks only, not on every selection change, so rebinding the grid does not load
    ''' a record by itself.
    ''' </summary>
    Private Sub grdAvanzamento_Click(sender As System.Object, e As System.EventArgs) Handles grdAvanzamento.Click
        Dim currentRow As DataGridViewRow
        Dim currentID As Integer
        Dim currentAnno As avanzamentoGalleria.recordAvanzamento

        If selezioneAbilitata Then
            If grdAvanzamento.SelectedCells.Count > 0 Then
                currentRow = grdAvanzamento.Rows(grdAvanzamento.SelectedCells(0).RowIndex)
                ' The hidden id is used to find the matching entry in datiVisualizzati.
                currentID = currentRow.Cells(0).Value

                'Ricerca il record corrente
                For Each currentAnno In datiVisualizzati
                    If currentAnno.id = currentID Then
                        'Ho trovato il record.
                        'Lo imposta come corrente, lo visualizza e modifica lo stato dei controlli
                        recordCorrente = currentAnno

                        ' mese is 1-12 and the combo index 0-11.
                        cmbMese.SelectedIndex = recordCorrente.mese - 1
                        txtAnno.Text = recordCorrente.anno
                        ' Selecting the level fires cmbLivello_SelectedIndexChanged, which reloads
                        ' the site list and the grid; the site must be set after it or it would
                        ' not be found among the items.
                        cmbLivello.SelectedIndex = cmbLivello.Items.IndexOf(recordCorrente.descLivello)
                        ' Selecting the site fires cmbCantiere_SelectedIndexChanged, which sets
                        ' cantiereCorrente for a later save.
                        cmbCantiere.SelectedIndex = cmbCantiere.Items.IndexOf(recordCorrente.descCantiere)
                        txtAvanzamento.Text = recordCorrente.metri
                        modModifica()
                        attivaCampi()

                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub cmdModifica_Click(sender As System.Object, e As System.EventArgs) Handles cmdModifica.Click
        'Determina se modificare o meno
        If VerificaDati() Then
            ' Answering No leaves the fields and the record unchanged.
            If MsgBox("Procedere con la modifica dei dati?", vbQuestion + vbYesNo, "Conferma") = MsgBoxResult.No Then Exit Sub

            'Crea il record corrente leggendo i dati
            recordCorrente.anno = txtAnno.Text
            recordCorrente.mese = cmbMese.SelectedIndex + 1
            recordCorrente.idLivello = livelloCorrente.id
            recordCorrente.descLivello = livelloCorrente.descrizione
            recordCorrente.idCantiere = cantiereCorrente.Value.id
            recordCorrente.descCantiere = cantiereCorrente.Value.descrizione
            recordCorrente.metri = txtAvanzamento.Text

            Try
                'Procede con la modifica nel db
                datiAvanzamento.ModificaRecord(recordCorrente)

                'Aggiorna la vista e prepara per l'inserimento
                AggiornaVista()
                svuotaCampi()
                disattivaCampi()
                modIniziale()
            Catch ex As Exception
                MsgBox("Errore nella modifica dei dati selezionati", vbCritical, "Errore")
                utility.LogErrore("frmAvanzamentoGalleria", "Errore nella modifica del record. " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdElimina_Click(sender As System.Object, e As System.EventArgs) Handles cmdElimina.Click
        ' recordCorrente is the entry last loaded by a grid click; this button is enabled only
        ' after such a click.
        If MsgBox("Procedere con l'eliminazione dei dati selezionati?", vbQuestion + vbYesNo, "Conferma") = MsgBoxResult.No Then Exit Sub

        Try
            'Procede con la rimozione
            datiAvanzamento.eliminaRecord(recordCorrente)

            'Aggiorna la vista e prepara per l'inserimento
            AggiornaVista()
            svuotaCampi()
            disattivaCampi()
            modIniziale()
        Catch ex As Exception
            MsgBox("Errore nell'eliminazione dei dati selezionati", vbCritical, "Errore")
            utility.LogErrore("frmAvanzamentoGalleria", "Errore nell'eliminazione del record. " & ex.Message)
        End Try
    End Sub

    Private Sub cmbMese_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbMese.SelectedIndexChanged
        AggiornaVista()
    End Sub
End Class
