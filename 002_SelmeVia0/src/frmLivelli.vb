' Windows Forms screen for maintaining "livello" records. It lists the active ones in a grid and
' lets the user add, rename or deactivate them, and it opens frmRipristina to bring deactivated
' ones back. datiLivelli is loaded once on Load and shared by every handler. livelloCorrente
' carries the record picked by double-click into the edit and delete handlers. The Modalita/Mod
' methods switch which buttons are enabled and which one Enter triggers.
Imports PMClasses
Imports PMClasses.livelli

Public Class frmLivelli
    ''' <summary>
    ''' Set only in grdLivelli_DoubleClick. cmdModifica and cmdElimina are enabled only after that,
    ''' through ModModifica, so both act on this record.
    ''' </summary>
    Private livelloCorrente As livello
    ''' <summary>
    ''' Filled by CaricaDati in Load and passed as the same object to frmRipristina.
    ''' </summary>
    Private datiLivelli As New livelli

    Private Sub AbilitaInserimento()
        txtDescrizione.Enabled = True
    End Sub
    Private Sub DisabilitaInserimento()
        txtDescrizione.Enabled = False
    End Sub

    Private Sub SvuotaCampi()
        txtDescrizione.Text = ""
    End Sub
    ''' <summary>
    ''' Only New and Restore are usable here. Enter presses New, because no record is selected yet.
    ''' </summary>
    Private Sub ModalitaIniziale()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        Me.AcceptButton = cmdNuovo
    End Sub

    Private Sub ModModifica()
        cmdElimina.Enabled = True
        cmdModifica.Enabled = True
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        Me.AcceptButton = cmdModifica
    End Sub
    Private Sub ModInserimento()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = True
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        Me.AcceptButton = cmdInserisci
    End Sub

    ''' <summary>
    ''' Builds a fresh DataTable from the active records on every call. Errors are shown and logged
    ''' but not rethrown, so a failed refresh leaves the form open.
    ''' </summary>
    Public Sub AggiornaGriglia()
        Dim dt As New DataTable
        Dim newRow As DataRow
        Dim curLiv As livello
        Try
            dt.Columns.Add("id", Type.GetType("System.Int32"))
            dt.Columns.Add("nome", Type.GetType("System.String"))
            For Each curLiv In datiLivelli.getLivelliAttivi.Values
                newRow = dt.NewRow
                newRow("id") = curLiv.id
                newRow("nome") = curLiv.descrizione
                dt.Rows.Add(newRow)
            Next
            With grdLivelli
                .DataSource = dt
                ' The id column is hidden but still bound, because the double-click handler reads
                ' it to find the record.
                .Columns("id").Visible = False
                .Columns("nome").HeaderText = "Descrizione livello"
                .AutoResizeColumns()
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With
        Catch ex As Exception
            MsgBox("Errore aggiornamento elenco livelli. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmLivelli", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only checks that the text is not empty, so a single space (length 1) passes.
    ''' </summary>
    Public Function VerificaDati() As Boolean
        If Me.txtDescrizione.Text.Length = 0 Then
            MsgBox("Inserire la descrizione!", MsgBoxStyle.Exclamation, "Dati mancanti")
            Return False
        Else
            Return True
        End If
    End Function


    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        If MsgBox("Modificare il livello selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.Yes Then
            If VerificaDati() Then
                ' Copies the edited text onto the selected record before it is passed to
                ' ModificaLivello.
                livelloCorrente.descrizione = txtDescrizione.Text
                datiLivelli.ModificaLivello(livelloCorrente)
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
                AggiornaGriglia()
            End If
        End If

    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click
        If Not VerificaDati() Then Return
        Dim newLivello As New livello
        newLivello.id = datiLivelli.getMaxId
        newLivello.descrizione = txtDescrizione.Text
        ' New records get an empty cdc, are active and take Posizione 0.
        newLivello.cdc = ""
        newLivello.attivo = True
        newLivello.Posizione = 0
        Try
            ' The form resets only after a successful insert. On an exception the typed text stays
            ' in place for another try.
            datiLivelli.InserisciLivello(newLivello)
            SvuotaCampi()
            DisabilitaInserimento()
            ModalitaIniziale()
            AggiornaGriglia()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmLivelli", ex.Message)
        End Try
    End Sub

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click
        If MsgBox("Eliminare il livello selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.Yes Then
            Try
                ' Deactivates rather than removes the record. It leaves the grid because only
                ' active records are listed, and it stays available to the restore form.
                datiLivelli.DisattivaLivello(livelloCorrente)
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
                AggiornaGriglia()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmLivelli", ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        AbilitaInserimento()
        txtDescrizione.Focus()
        ModInserimento()
    End Sub

    Private Sub cmdRipristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRipristina.Click
        frmRipristina.MdiParent = frmMain
        ' The "livello" string and the shared data object tell the restore form what to list.
        frmRipristina.CaricaElenco("livello", datiLivelli)
        frmRipristina.Show()
    End Sub

    Private Sub frmLivelli_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Data must be loaded before the grid is built. The field is then cleared and disabled, so
        ' the user must press New or double-click a row.
        datiLivelli.CaricaDati()
        AggiornaGriglia()
        SvuotaCampi()
        DisabilitaInserimento()
        ModalitaIniziale()
    End Sub

    Private Sub grdLivelli_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdLivelli.DoubleClick
        ' FullRowSelect, set when the grid is built, makes a double-click select a whole row. The
        ' row index comes from the first selected cell.
        If grdLivelli.SelectedRows.Count > 0 Then
            Dim curRow As DataGridViewRow
            Dim curId As Integer
            curRow = grdLivelli.Rows(grdLivelli.SelectedCells(0).RowIndex)
            curId = Int(curRow.Cells("id").Value)
            ' Looks up the record in the active collection by the hidden id, so a row that is
            ' listed always matches an entry.
            livelloCorrente = datiLivelli.getLivelliAttivi(curId)
            txtDescrizione.Text = livelloCorrente.descrizione
            AbilitaInserimento()
            ModModifica()
        End If
    End Sub
End Class
