Imports PMClasses

''' <summary>
''' This form has three modes: initial, modify and insert. Every successful save or deactivation
''' returns it to the initial mode with the field cleared and locked.
''' </summary>
Public Class frmRepartiOfficina

    ''' <summary>
    ''' This is loaded once in Load and shared with frmRipristina. That window works on the same
    ''' instance, but this grid is not refreshed when the restore window changes it.
    ''' </summary>
    Dim datiReparti As New RepartiOfficina
    ''' <summary>
    ''' Only the grid double-click fills this. Modifica and Elimina are enabled only by ModModifica,
    ''' which runs after that fill, so both always act on the last department picked from the grid.
    ''' </summary>
    Dim repartoCorrente As RepartiOfficina.recordRepartoOfficina

    '------------------------------------------------------------------------------------------------------------------------
    '
    '   Elenco procedure accessorie
    '
    '------------------------------------------------------------------------------------------------------------------------

    Private Sub AbilitaInserimento()
        '-----------------------------------------------------------------------------
        '   Abilita la finestra per l'inserimento dati
        '-----------------------------------------------------------------------------
        txtDescrizione.Enabled = True
    End Sub

    Private Sub DisabilitaInserimento()
        '-----------------------------------------------------------------------------
        '   Disabilita la finestra per l'inserimento dati
        '-----------------------------------------------------------------------------
        txtDescrizione.Enabled = False
    End Sub

    Private Sub SvuotaCampi()
        '-----------------------------------------------------------------------------
        '   Svuota la finestra per l'inserimento dati
        '-----------------------------------------------------------------------------
        txtDescrizione.Text = ""
    End Sub


    '------------------------------------------------------------------------------------------------------------------------
    '
    '   Gestione delle modalità operative della finestra
    '
    '------------------------------------------------------------------------------------------------------------------------

    Private Sub ModalitaIniziale()
        '-----------------------------------------------------------------------------
        '   Imposta il form per la selezione del reparto da modificare
        '-----------------------------------------------------------------------------
        cmdElimina.Enabled = False
        ' Modifica and Elimina stay disabled until a department is selected, because both need
        ' repartoCorrente to be set.
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        ' In each mode, AcceptButton makes Enter press the button that fits that mode.
        Me.AcceptButton = cmdNuovo
    End Sub

    Private Sub ModModifica()
        '-----------------------------------------------------------------------------
        '   Imposta il form per la modifica di un reparto
        '-----------------------------------------------------------------------------
        cmdElimina.Enabled = True
        cmdModifica.Enabled = True
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        Me.AcceptButton = cmdModifica
    End Sub

    Private Sub ModInserimento()
        '-----------------------------------------------------------------------------
        '   Imposta la finestra per l'inserimento di un nuovo reparto
        '-----------------------------------------------------------------------------
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = True
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        Me.AcceptButton = cmdInserisci
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '
    '   Gestione dei dati
    '
    '------------------------------------------------------------------------------------------------------------------------

    Sub AggiornaGriglia()
        '-----------------------------------------------------------------------------
        '   Aggiorna l'elenco dei reparti officina visualizzato nella griglia
        '-----------------------------------------------------------------------------
        Dim rigaGriglia As DataRow
        Dim datiGriglia As New DataTable

        Try
            ' The names "id" and "descrizione" are read again when the grid columns are configured
            ' and in grdReparti_DoubleClick. Renaming a column here means changing those places
            ' too.
            datiGriglia.Columns.Add("id", Type.GetType("System.Int32"))
            datiGriglia.Columns.Add("descrizione", Type.GetType("System.String"))

            ' A fresh DataTable is built on every call, so the grid shows only active departments
            ' as they are held in datiReparti now.
            For Each r As RepartiOfficina.recordRepartoOfficina In datiReparti.getRepartiAttivi.Values
                rigaGriglia = datiGriglia.NewRow
                rigaGriglia("id") = r.id
                rigaGriglia("descrizione") = r.descrizione
                datiGriglia.Rows.Add(rigaGriglia)
            Next

            ' Associa i dati in memoria con la griglia visibile
            grdReparti.DataSource = datiGriglia

            ' Aggiusta la visibilità delle colonne della griglia
            grdReparti.Columns("id").Visible = False
            grdReparti.Columns("descrizione").HeaderText = "Descrizione reparto"

            ' Auto dimensiona la griglia in base ai dati presenti
            grdReparti.AutoResizeColumns()

            ' Attiva la selezione per riga
            grdReparti.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        Catch ex As Exception
            ' If an error occurs, the grid may still show the previous data or be partly
            ' configured.
            MsgBox("Errore aggiornamento elenco reparti officina. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmRepartiOfficina", ex.Message)
        End Try

    End Sub

    Private Function VerificaDati() As Boolean
        '------------------------------------------------------------------------------------
        '  Controlla il corretto inserimento dei dati
        '------------------------------------------------------------------------------------

        If txtDescrizione.Text.Length = 0 Then
            MsgBox("Inserire la descrizione!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If

        Return True

    End Function


    Private Sub frmRepartiOfficina_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------------------------------------
        '   Caricamento dati iniziali
        '-----------------------------------------------------------------------------

        ' Carica i dati dei reparti officina
        datiReparti.CaricaReparti()

        ' Inizializza il form
        SvuotaCampi()
        ' CaricaReparti must run before AggiornaGriglia, because the grid is built from the data
        ' it loads.
        DisabilitaInserimento()
        ModalitaIniziale()

        ' Aggiorna la griglia con l'elenco dei reparti officina
        AggiornaGriglia()

    End Sub

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        '-----------------------------------------------------------------------------
        '   Inserimento di un nuovo reparto officina
        '-----------------------------------------------------------------------------

        ' Pulisce i controlli per consentire un eventuale inserimento
        SvuotaCampi()
        AbilitaInserimento()
        ' repartoCorrente is left as it was. It cannot be used here because Modifica and Elimina
        ' are disabled.
        ModInserimento()

        ' Posiziona il cursore sul form
        txtDescrizione.Focus()

    End Sub

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        '--------------------------------------------------------------------------------
        '  Modifica dei dati di un reparto officina esistente
        '--------------------------------------------------------------------------------

        If MsgBox("Modificare i dati del reparto selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = vbYes Then

            ' Verifica i dati inseriti
            If VerificaDati() Then

                ' I dati sono completi: viene richiamata la funzione di modifica del reparto officina
                With repartoCorrente
                    ' The new description goes into repartoCorrente before the save is attempted.
                    ' If ModificaReparto throws, the form keeps modify mode and the typed text so
                    ' the user can retry.
                    .descrizione = txtDescrizione.Text
                End With

                Try
                    datiReparti.ModificaReparto(repartoCorrente)

                    ' La modifica è andata a buon fine

                    'Inizializza il form per nuovi inserimenti
                    SvuotaCampi()
                    DisabilitaInserimento()
                    ModalitaIniziale()

                    ' Aggiorna la griglia con l'elenco dei reparti officina
                    AggiornaGriglia()

                Catch ex As Exception
                    MsgBox("Errore modifica reparto officina. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                    utility.LogErrore("frmRepartiOfficina", "Errore modifica reparto officina. " & ex.Message)
                End Try

            End If

        End If

    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click
        '------------------------------------------------------------------------------------
        '   Inserisce un nuovo reparto officina
        '------------------------------------------------------------------------------------

        ' Verifica i dati inseriti
        If VerificaDati() Then

            ' Prepara il record da inserire
            Dim r As RepartiOfficina.recordRepartoOfficina

            ' The id is used exactly as getMaxId returns it; this form does not adjust it.
            r.id = datiReparti.getMaxId
            r.descrizione = txtDescrizione.Text
            r.attivo = True

            ' Aggiorna il database
            Try
                ' On failure the form stays in insert mode with the text still present, and the
                ' grid is left unchanged.
                datiReparti.InserisciReparto(r)

                ' L'inserimento è andato a buon fine
                ' Inizializza il form per nuovi inserimenti
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()

                ' Aggiorna la griglia
                AggiornaGriglia()

            Catch ex As Exception
                MsgBox("Errore inserimento reparto officina. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmRepartiOfficina", "Errore inserimento reparto officina. " & ex.Message)
            End Try

        End If

    End Sub

    Private Sub grdReparti_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdReparti.DoubleClick
        '------------------------------------------------------------------------------------
        '  Visualizza i dati relativi al reparto officina selezionato
        '------------------------------------------------------------------------------------    

        If grdReparti.SelectedCells.Count > 0 Then

            ' Reperisce l'identificativo del reparto officina
            Dim recordIntervento As DataGridViewRow = grdReparti.Rows(grdReparti.SelectedCells(0).RowIndex)
            ' Int() turns the hidden id cell into the key for the active-department lookup. Every
            ' grid row comes from getRepartiAttivi, so the id read here was a key of that
            ' collection when the grid was last rebuilt.
            Dim id As Integer = Int(recordIntervento.Cells("id").Value)

            ' Reperisce i dati completi del reparto officina selezionato
            repartoCorrente = CType(datiReparti.getRepartiAttivi()(id), RepartiOfficina.recordRepartoOfficina)

            ' Visualizza i dati nei rispettivi controlli
            With repartoCorrente
                txtDescrizione.Text = .descrizione
            End With

            ' Utilizza i dati reperiti per proporli in modifica
            ModModifica()
            AbilitaInserimento()

        End If

    End Sub

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click
        '--------------------------------------------------------------------------------
        '  Eliminazione di un reparto officina esistente
        '--------------------------------------------------------------------------------

        If MsgBox("Eliminare il reparto selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = vbYes Then

            ' Invia al database la richiesta di eliminazione del reparto officina
            Try

                ' The department is deactivated rather than removed. This is why it can later be
                ' brought back through the restore window.
                datiReparti.DisabilitaReparto(repartoCorrente)

                ' Eliminazione andata a buon fine, quindi inizializza il form per nuovi inserimenti
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()

                ' Aggiorna la griglia dei reparti officina
                AggiornaGriglia()


            Catch ex As Exception
                MsgBox("Errore eliminazione reparto officina. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmRepartiOfficina", "Errore eliminazione reparto officina. " & ex.Message)

            End Try

        End If

    End Sub

    Private Sub cmdRipristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRipristina.Click
        '-----------------------------------------------------------------------------
        '  Visualizza l'elenco dei reparti officina eliminati e ne consente la
        '  reintroduzione nell'elenco dei reparti
        '-----------------------------------------------------------------------------

        ' Imposta le caratteristiche del form
        frmRipristina.MdiParent = frmMain

        ' Predispone il form per il ripristino dei reparti officina eliminati
        frmRipristina.CaricaElenco("repartoOfficina", datiReparti)

        ' Visualizza il form
        frmRipristina.Show()

    End Sub

End Class
