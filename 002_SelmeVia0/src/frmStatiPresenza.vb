''' <summary>
''' Manages the list of presence states through a grid and an edit panel, using a
''' PMClasses.StatiPresenza object that is filled when the form loads. After every successful save,
''' the grid is rebuilt from the active states. Double-clicking a row copies that state into the
''' text and check boxes and keeps it in recordCorrente. The buttons move the form between three
''' modes: initial (only new and restore), insert, and edit. Modifica and Elimina act on
''' recordCorrente, so only the double-click enables them. Deleting deactivates a state, and
''' restoring it is handed to frmRipristina.
''' </summary>
Public Class frmStatiPresenza


    ''' <summary>
    ''' State picked by the last grid double-click. Edit and delete read and write this record, and
    ''' it is not cleared after a save.
    ''' </summary>
    Private recordCorrente As PMClasses.StatiPresenza.recordStatoPresenza
    ''' <summary>
    ''' Source for the grid, the lookups, the saves and the restore window; its states are loaded in
    ''' the Load handler.
    ''' </summary>
    Private datiStatiPresenza As New PMClasses.StatiPresenza

    ''' <summary>
    ''' Only unlocks the input fields; the buttons are set by the Modalita/Mod routines, so callers
    ''' pair the two.
    ''' </summary>
    Private Sub AbilitaInserimento()
        txtDescription.Enabled = True
        txtDescrizione.Enabled = True
        chkCapoturno.Enabled = True
        chkOperaio.Enabled = True
        chkStatistiche.Enabled = True
        chkManutenzione.Enabled = True
        chkSostituzioneCapoturno.Enabled = True
    End Sub

    Private Sub DisabilitaInserimento()
        txtDescription.Enabled = False
        txtDescrizione.Enabled = False
        chkCapoturno.Enabled = False
        chkOperaio.Enabled = False
        chkStatistiche.Enabled = False
        chkManutenzione.Enabled = False
        chkSostituzioneCapoturno.Enabled = False
    End Sub

    Private Sub SvuotaCampi()
        txtDescription.Text = ""
        txtDescrizione.Text = ""
        chkCapoturno.Checked = False
        chkOperaio.Checked = False
        chkStatistiche.Checked = False
        chkManutenzione.Checked = False
        chkSostituzioneCapoturno.Checked = False
    End Sub

    ''' <summary>
    ''' Initial mode: no record is loaded, so only new and restore work, and Enter presses new.
    ''' </summary>
    Private Sub ModalitaIniziale()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        Me.AcceptButton = cmdNuovo
    End Sub

    ''' <summary>
    ''' Edit mode, entered only after a double-click: delete and save-changes are on and Enter
    ''' confirms the change, while insert stays off.
    ''' </summary>
    Private Sub ModModifica()
        cmdElimina.Enabled = True
        cmdModifica.Enabled = True
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        Me.AcceptButton = cmdModifica
    End Sub

    ''' <summary>
    ''' Insert mode: only the insert button saves, and Enter triggers it.
    ''' </summary>
    Private Sub ModInserimento()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = True
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        Me.AcceptButton = cmdInserisci
    End Sub

    ''' <summary>
    ''' Builds a fresh DataTable from the active states on every call and binds it to the grid. The
    ''' table's column names become the grid's column names, so the header setup and the
    ''' double-click lookup of "id" depend on them. Errors are shown and logged but not rethrown, so
    ''' callers go on to clear the fields and reset the mode.
    ''' </summary>
    Public Sub AggiornaGriglia()
        Dim r As DataRow
        Dim t As New DataTable
        Dim record As PMClasses.StatiPresenza.recordStatoPresenza
        Try
            'definizione colonne
            t.Columns.Add("id", Type.GetType("System.Int32"))
            t.Columns.Add("descrizione", Type.GetType("System.String"))
            t.Columns.Add("description", Type.GetType("System.String"))
            t.Columns.Add("capoturno", Type.GetType("System.Boolean"))
            t.Columns.Add("operaio", Type.GetType("System.Boolean"))
            t.Columns.Add("presente", Type.GetType("System.Boolean"))
            t.Columns.Add("manutenzione", Type.GetType("System.Boolean"))
            t.Columns.Add("sostCapoturno", Type.GetType("System.Boolean"))

            ' Only active states are listed, so a deactivated state drops out of the grid at the
            ' next refresh. Row order follows the collection's Values.
            For Each record In datiStatiPresenza.getStatiAttivi.Values
                r = t.NewRow
                r("id") = record.id
                r("descrizione") = record.descrizione
                r("description") = record.description
                r("capoturno") = record.carica_capoturno
                r("operaio") = record.carica_operaio
                r("presente") = record.presente
                r("manutenzione") = record.manutenzione
                r("sostCapoturno") = record.sostituzioneCapoturno
                t.Rows.Add(r)
            Next

            ' Binding creates one grid column per table column, and the column setup below needs
            ' those columns to exist.
            grdStatiPresenza.DataSource = t

            With grdStatiPresenza
                ' The id stays hidden but is read back on double-click to find the record.
                .Columns("id").Visible = False
                .Columns("descrizione").HeaderText = "Descrizione"
                .Columns("description").HeaderText = "Description"
                .Columns("capoturno").HeaderText = "Capoturno"
                .Columns("operaio").HeaderText = "Disponibile su" & vbNewLine & "lavoro cantieri"
                .Columns("presente").HeaderText = "Presente"
                .Columns("manutenzione").HeaderText = "Manutenzione"
                .Columns("sostCapoturno").HeaderText = "Sostit. capoturno"

                ' With full-row selection, SelectedCells(0) in the double-click handler belongs to
                ' the clicked row.
                .AutoResizeColumns()
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

        Catch ex As Exception
            MsgBox("Errore aggiornamento elenco stati presenza. " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Errore")
            utility.LogErrore("frmStatiPresenza", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the Italian description is required, so an empty English one passes. With "" it warns,
    ''' moves focus to the field and returns False, and the caller saves nothing.
    ''' </summary>
    Public Function VerificaDati() As Boolean
        If txtDescrizione.Text.Length = 0 Then
            MsgBox("Inserire la descrizione!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Dati incompleti")
            txtDescrizione.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The confirmation comes before validation, so answering Yes with an empty description still
    ''' stops at VerificaDati and leaves the fields untouched. The values are copied onto
    ''' recordCorrente in place, and chkStatistiche is stored as presente.
    ''' </summary>
    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        If MsgBox("Modificare i dati dello stato selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Conferma") = MsgBoxResult.Yes Then
            If VerificaDati() Then
                With recordCorrente
                    .descrizione = txtDescrizione.Text
                    .description = txtDescription.Text
                    .carica_operaio = chkOperaio.Checked
                    .carica_capoturno = chkCapoturno.Checked
                    .presente = chkStatistiche.Checked
                    .manutenzione = chkManutenzione.Checked
                    .sostituzioneCapoturno = chkSostituzioneCapoturno.Checked
                End With

                ' The form resets only if the save succeeds. On failure it stays in edit mode with
                ' the user's values, so the change can be tried again.
                Try
                    datiStatiPresenza.ModificaStato(recordCorrente)
                    AggiornaGriglia()
                    SvuotaCampi()
                    DisabilitaInserimento()
                    ModalitaIniziale()
                Catch ex As Exception
                    MsgBox("Errore modifica stato presenza. " & ex.Message)
                    utility.LogErrore("frmStatiPresenza", "Errore modifica stato presenza. " & ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click
        If VerificaDati() Then
            Dim r As New PMClasses.StatiPresenza.recordStatoPresenza
            ' The id comes from getMaxId before the record is saved. New states are always created
            ' active, so they appear in the refreshed grid.
            r.id = datiStatiPresenza.getMaxId()
            r.descrizione = txtDescrizione.Text
            r.description = txtDescription.Text
            r.carica_capoturno = chkCapoturno.Checked
            r.carica_operaio = chkOperaio.Checked
            r.presente = chkStatistiche.Checked
            r.manutenzione = chkManutenzione.Checked
            r.sostituzioneCapoturno = chkSostituzioneCapoturno.Checked
            r.attivo = True
            Try
                datiStatiPresenza.InserisciStato(r)
                AggiornaGriglia()
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox("Errore inserimento stato presenza. " & ex.Message)
                utility.LogErrore("frmStatiPresenza", "Errore inserimento stato presenza. " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' DisattivaStato takes the state out of the active list, and the restore window can bring it
    ''' back.
    ''' </summary>
    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click
        If MsgBox("Eliminare lo stato selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Conferma") = MsgBoxResult.Yes Then
            Try
                datiStatiPresenza.DisattivaStato(recordCorrente)
                AggiornaGriglia()
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox("Errore eliminazione stato presenza. " & ex.Message)
                utility.LogErrore("frmStatiPresenza", "Errore eliminazione stato presenza. " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        AbilitaInserimento()
        ModInserimento()
        txtDescrizione.Focus()
    End Sub

    ''' <summary>
    ''' Opens frmRipristina as an MDI child of frmMain and gives it this form's data object with the
    ''' "stato_presenza" key to list restorable entries. This form's grid is not refreshed here.
    ''' </summary>
    Private Sub cmdRipristina_Click(sender As System.Object, e As System.EventArgs) Handles cmdRipristina.Click
        frmRipristina.MdiParent = frmMain
        frmRipristina.CaricaElenco("stato_presenza", datiStatiPresenza)
        frmRipristina.Show()
    End Sub

    ''' <summary>
    ''' CaricaStati must run before AggiornaGriglia, which reads the active states. The form then
    ''' starts empty, locked and in initial mode.
    ''' </summary>
    Private Sub frmStatiPresenza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        datiStatiPresenza.CaricaStati()
        AggiornaGriglia()
        SvuotaCampi()
        DisabilitaInserimento()
        ModalitaIniziale()
    End Sub

    Private Sub grdStatiPresenza_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdStatiPresenza.DoubleClick
        ' Does nothing when no cell is selected, for example on a double-click in an empty grid.
        If grdStatiPresenza.SelectedCells.Count > 0 Then
            SvuotaCampi()
            Dim riga As DataGridViewRow = grdStatiPresenza.Rows(grdStatiPresenza.SelectedCells(0).RowIndex)
            ' The hidden id cell is the key for the lookup: a row with id 3 loads
            ' getStatiAttivi.Item(3).
            Dim id As Integer = Int(riga.Cells("id").Value)
            recordCorrente = datiStatiPresenza.getStatiAttivi.Item(id)
            With recordCorrente
                txtDescrizione.Text = .descrizione
                txtDescription.Text = .description
                chkCapoturno.Checked = .carica_capoturno
                chkOperaio.Checked = .carica_operaio
                chkStatistiche.Checked = .presente
                chkManutenzione.Checked = .manutenzione
                chkSostituzioneCapoturno.Checked = .sostituzioneCapoturno
            End With
            txtDescrizione.Focus()
            AbilitaInserimento()
            ModModifica()
        End If
    End Sub
End Class
