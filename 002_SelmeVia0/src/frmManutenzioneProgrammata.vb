' Manages scheduled maintenance entries, each a description plus an interval in kilometres,
' through a grid of active entries and a small edit panel. The data object is filled once on Load
' and is then the single source for the grid, for lookups and for the insert, edit, deactivate and
' restore calls. A double-click on the grid copies an entry into recordCorrente and the text
' fields, and enables Modifica and Elimina, which both work on that stored record. Each successful
' change runs the same reset sequence: clear the fields, lock them, return the buttons to initial
' mode, then rebuild the grid.
Imports PMClasses

Public Class frmManutenzioneProgrammata
    Dim datiManutenzioniProgrammate As New ManutenzioneProgrammata
    ''' <summary>
    ''' Holds the entry last picked by double-click; it is only set there, and Modifica and Elimina
    ''' act on it.
    ''' </summary>
    Dim recordCorrente As ManutenzioneProgrammata.recordManutenzioneProgrammata

    Private Sub AbilitaInserimento()
        Me.txtDescrizione.Enabled = True
        Me.txtScadenza.Enabled = True
    End Sub

    Private Sub DisabilitaInserimento()
        Me.txtDescrizione.Enabled = False
        Me.txtScadenza.Enabled = False
    End Sub

    Private Sub SvuotaCampi()
        Me.txtDescrizione.Text = ""
        Me.txtScadenza.Value = Nothing
    End Sub


    ''' <summary>
    ''' The starting state enables only Nuovo and Ripristina, so a record must be picked or a new
    ''' one started before any write is possible.
    ''' </summary>
    Private Sub ModalitaIniziale()
        Me.cmdElimina.Enabled = False
        Me.cmdModifica.Enabled = False
        Me.cmdInserisci.Enabled = False
        Me.cmdNuovo.Enabled = True
        Me.cmdRipristina.Enabled = True
        '-- Attivo il pulsante nuovo
        Me.AcceptButton = Me.cmdNuovo
    End Sub

    Private Sub ModModifica()
        Me.cmdElimina.Enabled = True
        Me.cmdModifica.Enabled = True
        Me.cmdInserisci.Enabled = False
        Me.cmdNuovo.Enabled = True
        Me.cmdRipristina.Enabled = True
        Me.AcceptButton = Me.cmdModifica
    End Sub

    Private Sub ModInserimento()
        Me.cmdElimina.Enabled = False
        Me.cmdModifica.Enabled = False
        Me.cmdInserisci.Enabled = True
        Me.cmdNuovo.Enabled = True
        Me.cmdRipristina.Enabled = True
        Me.AcceptButton = Me.cmdInserisci
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch from the currently active entries, so it reflects the data
    ''' object after each change; any failure is shown and logged rather than raised.
    ''' </summary>
    Public Sub AggiornaGriglia()
        'Creo la tabella e la riempio
        Dim dtTable As New DataTable
        Dim Rec As DataRow
        Dim recordTemp As ManutenzioneProgrammata.recordManutenzioneProgrammata

        Try
            dtTable.Columns.Add("id", Type.GetType("System.Int32"))
            dtTable.Columns.Add("descrizione", Type.GetType("System.String"))
            dtTable.Columns.Add("scadenza", Type.GetType("System.Int64"))

            ' Enumerates the values of the active-entries collection, the same collection the
            ' double-click handler indexes by id.
            For Each elem In datiManutenzioniProgrammate.getManutenzioneProgrammataAttivi.Values
                recordTemp = elem

                Rec = dtTable.NewRow
                Rec.Item("id") = recordTemp.id
                Rec.Item("descrizione") = recordTemp.descrizione
                Rec.Item("scadenza") = recordTemp.scadenza

                dtTable.Rows.Add(Rec)
            Next

            '--- Associo la tabella alla griglia
            Me.grdManutenzioniProgrammate.DataSource = dtTable

            '--- Faccio altre impostazioni sulla griglia
            With Me.grdManutenzioniProgrammate
                ' The id column stays in the table but is hidden, because the double-click handler
                ' reads it back to find the record.
                .Columns("id").Visible = False
                .Columns("descrizione").HeaderText = "Descrizione"
                .Columns("scadenza").HeaderText = "Scadenza (Km)"
                .AutoResizeColumns()
                ' Full-row selection means the first selected cell always identifies the clicked
                ' row.
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With
        Catch ex As Exception
            MsgBox("Errore aggiornamento elenco manutenzioni programmate. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmManutenzioneProgrammata", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the fields in order and stops at the first missing one, focusing it; an empty
    ''' description or a kilometre value equal to Nothing, its type's default, is rejected.
    ''' </summary>
    Private Function VerificaDati() As Boolean

        If Me.txtDescrizione.Text.Length = 0 Then
            MsgBox("Inserire la descrizione!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Me.txtDescrizione.Focus()
            Return False
        End If

        If Me.txtScadenza.Value = Nothing Then
            MsgBox("Selezionare la periodicità dell'intervento in chilometri!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Me.txtScadenza.Focus()
            Return False
        End If


        Return True

    End Function

    Private Sub frmManutenzioneProgrammata_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-- Carico gli elenchi
        Me.datiManutenzioniProgrammate.CaricaElenchiManutenzioneProgrammata()
        SvuotaCampi()
        DisabilitaInserimento()
        ModalitaIniziale()
        AggiornaGriglia()
    End Sub

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        Me.AbilitaInserimento()
        Me.ModInserimento()
        Me.txtDescrizione.Focus()
    End Sub

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        ' Confirmation comes before validation, so a Yes with incomplete fields still only shows
        ' the validation message and leaves the record unchanged.
        If MsgBox("Modificare i dati della manutenzione programmata selezionata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.Yes Then
            If VerificaDati() Then
                ' The edited values are written into recordCorrente before the save call, which
                ' receives the whole record.
                With Me.recordCorrente
                    .descrizione = Me.txtDescrizione.Text
                    .scadenza = Me.txtScadenza.Value
                End With
                ' On failure the fields and mode are left as they are, so the user can correct and
                ' retry.
                Try
                    datiManutenzioniProgrammate.ModificaManutenzioneProgrammata(Me.recordCorrente)
                    Me.SvuotaCampi()
                    Me.DisabilitaInserimento()
                    Me.ModalitaIniziale()
                    Me.AggiornaGriglia()
                Catch ex As Exception
                    MsgBox("Errore modifica manutenzione programmata. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                    utility.LogErrore("frmManutenzioneProgrammata", "Errore modifica manutenzione programmata. " & ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click
        If VerificaDati() Then
            Dim recordTemp As ManutenzioneProgrammata.recordManutenzioneProgrammata
            With recordTemp
                ' The new id comes from getMaxId on the data object before the insert; the entry
                ' starts active.
                .id = datiManutenzioniProgrammate.getMaxId
                .descrizione = Me.txtDescrizione.Text
                .scadenza = Me.txtScadenza.Value
                .attivo = True
            End With

            Try
                Me.datiManutenzioniProgrammate.InserisciManutenzioneProgrammata(recordTemp)

                Me.SvuotaCampi()
                Me.DisabilitaInserimento()
                Me.ModalitaIniziale()
                Me.AggiornaGriglia()
            Catch ex As Exception
                MsgBox("Errore inserimento nuova manutenzione programmata. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmManutenzioneProgrammata", "Errore inserimento manutenzione programmata. " & ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Loads the clicked entry into the fields and switches to edit mode; nothing happens when no
    ''' cell is selected.
    ''' </summary>
    Private Sub grdManutenzioniProgrammate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdManutenzioniProgrammate.DoubleClick
        If Me.grdManutenzioniProgrammate.SelectedCells.Count > 0 Then
            Dim righeSelezionate As DataGridViewRow
            Dim idSelezionato As Integer

            righeSelezionate = Me.grdManutenzioniProgrammate.Rows(Me.grdManutenzioniProgrammate.SelectedCells(0).RowIndex)

            idSelezionato = Int(righeSelezionate.Cells("id").Value)
            ' The id from the hidden column is looked up in the active entries, the same
            ' collection the grid was built from.
            Me.recordCorrente = Me.datiManutenzioniProgrammate.getManutenzioneProgrammataAttivi(idSelezionato)

            With Me.recordCorrente
                Me.txtDescrizione.Text = .descrizione
                Me.txtScadenza.Value = .scadenza
            End With

            ModModifica()
            AbilitaInserimento()
        End If
    End Sub

    ''' <summary>
    ''' Elimina is enabled only after a double-click, so recordCorrente always refers to a picked
    ''' entry here; the entry is deactivated rather than removed, which is why it can later be
    ''' restored.
    ''' </summary>
    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click
        If MsgBox("Eliminare la manutenzione programmata selezionata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.Yes Then

            Try
                datiManutenzioniProgrammate.DisattivaManutenzioneProgrammata(Me.recordCorrente)
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
                AggiornaGriglia()

            Catch ex As Exception
                MsgBox("Errore eliminazione manutenzione programmata. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmManutenzioneProgrammata", "Errore eliminazione manutenzione programmata. " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdRipristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRipristina.Click
        ' Opens the restore form as a child of the main window, passing a key for this kind of
        ' entry and the same data object this form uses.
        frmRipristina.MdiParent = frmMain
        frmRipristina.CaricaElenco("manutenzioneProgrammata", Me.datiManutenzioniProgrammate)
        frmRipristina.Show()
    End Sub

End Class
