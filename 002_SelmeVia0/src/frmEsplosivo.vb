' Windows Forms editor for explosive records held by an Esplosivo data object. On load it reads
' the data, lists active records in a grid and leaves the entry fields locked. Double-clicking a
' row copies that record into recordCorrente and the fields for editing, while Nuovo clears the
' fields for a fresh insert. Modifica, Inserisci and Elimina write through datiEsplosivi and, on
' success, rebuild the grid and return the form to its idle state. Three mode methods decide which
' buttons are live and which one Enter triggers.
Imports PMClasses
Public Class frmEsplosivo
    ''' <summary>
    ''' Set only by the grid double-click. Modifica and Elimina are enabled only after that and are
    ''' disabled again by every reset, so they act on the last row picked.
    ''' </summary>
    Private recordCorrente As Esplosivo.esplosivo
    ''' <summary>
    ''' One data source is shared by the grid, every write and the restore form opened by
    ''' Ripristina.
    ''' </summary>
    Private datiEsplosivi As New Esplosivo
    Private Sub AbilitaInserimento()
        txtCodice.Enabled = True
        txtNome.Enabled = True
        nudCosto.Enabled = True
    End Sub
    Private Sub DisabilitaInserimento()
        txtCodice.Enabled = False
        txtNome.Enabled = False
        nudCosto.Enabled = False
    End Sub
    Private Sub SvuotaCampi()
        txtCodice.Text = ""
        txtNome.Text = ""
        nudCosto.Value = 0
    End Sub
    ''' <summary>
    ''' Idle state: no record is selected, so only Nuovo and Ripristina work, and Enter starts a new
    ''' entry.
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
    ''' Edit state, entered only from the grid double-click: Enter confirms the change, and
    ''' Inserisci stays off so a loaded record can't be saved as a new one.
    ''' </summary>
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
    ''' Builds a new DataTable from the active records on every call rather than updating rows in
    ''' place. The id column is kept but hidden so the double-click handler can read it back. Cost
    ''' is not shown in the grid.
    ''' </summary>
    Sub AggiornaGriglia()
        Dim tabella As New DataTable
        Dim riga As DataRow
        Dim es As Esplosivo.esplosivo
        Try
            With tabella
                .Columns.Add("id", Type.GetType("System.Int32"))
                .Columns.Add("nome", Type.GetType("System.String"))
                .Columns.Add("codice", Type.GetType("System.String"))
            End With
            For Each es In datiEsplosivi.getEsplosiviAttivi.Values
                With es
                    riga = tabella.NewRow()
                    riga("id") = .id
                    riga("nome") = .descrizione
                    riga("codice") = .codiceMagazzino
                    tabella.Rows.Add(riga)
                End With
            Next
            With grdEsplosivo
                .DataSource = tabella
                .Columns("id").Visible = False
                .Columns("nome").HeaderText = "Descrizione"
                .Columns("codice").HeaderText = "Codice" & vbCrLf & "Magazzino"
                .AutoResizeColumns()
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmEsplosivo", ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only the name is required; an empty warehouse code or a zero cost passes.
    ''' </summary>
    Function VerificaDati() As Boolean
        If txtNome.Text.Length = 0 Then
            MsgBox("Inserire il nome dell'esplosivo!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        ' Confirmation is asked before validation, so a missing name is reported only after the
        ' user answers Yes.
        If MsgBox("Procedere con la modifica dell'esplosivo selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Conferma") = MsgBoxResult.Yes Then
            If VerificaDati() = True Then
                With recordCorrente
                    .descrizione = txtNome.Text
                    .codiceMagazzino = txtCodice.Text
                    .costo = nudCosto.Value
                End With
                ' The form is reset only if the write succeeds. On an exception the fields keep
                ' the user's input and the mode is unchanged, so the user can retry.
                Try
                    datiEsplosivi.ModificaEsplosivo(recordCorrente)
                    AggiornaGriglia()
                    SvuotaCampi()
                    DisabilitaInserimento()
                    ModalitaIniziale()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                    utility.LogErrore("frmEsplosivo", ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click
        If VerificaDati() = True Then
            Dim es As Esplosivo.esplosivo
            With es
                ' The new id is taken from getMaxId, and the record starts active with posizione
                ' 0.
                .id = datiEsplosivi.getMaxId
                .descrizione = txtNome.Text
                .codiceMagazzino = txtCodice.Text
                .attivo = True
                .posizione = 0
                .costo = nudCosto.Value
            End With
            Try
                datiEsplosivi.InserisciEsplosivo(es)
                AggiornaGriglia()
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmEsplosivo", ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click
        If MsgBox("Eliminare l'esplosivo selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Conferma") = MsgBoxResult.Yes Then
            Try
                ' The selected record is passed to DisabilitaEsplosivo rather than removed here,
                ' and the grid is then rebuilt from the active list.
                datiEsplosivi.DisabilitaEsplosivo(recordCorrente)
                AggiornaGriglia()
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmEsplosivo", ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        AbilitaInserimento()
        ModInserimento()
        txtNome.Focus()
    End Sub

    Private Sub cmdRipristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRipristina.Click
        ' The restore form gets this same datiEsplosivi instance and opens inside frmMain without
        ' blocking. This grid is not rebuilt here, so changes made there show up after the next
        ' rebuild.
        frmRipristina.MdiParent = frmMain
        frmRipristina.CaricaElenco("esplosivo", datiEsplosivi)
        frmRipristina.Show()
    End Sub

    Private Sub frmEsplosivo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Data must be loaded before AggiornaGriglia reads the active records.
        datiEsplosivi.CaricaDati()
        AggiornaGriglia()
        SvuotaCampi()
        DisabilitaInserimento()
        ModalitaIniziale()
    End Sub

    Private Sub grdEsplosivo_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdEsplosivo.DoubleClick
        Dim indice As Integer
        Dim riga As DataGridViewRow
        If grdEsplosivo.SelectedCells.Count > 0 Then
            ' Takes the row of the first selected cell; with FullRowSelect this is the
            ' double-clicked row. Its hidden id is then used as the key into the active records.
            riga = grdEsplosivo.Rows(grdEsplosivo.SelectedCells().Item(0).RowIndex)
            indice = Int(riga.Cells("id").Value)
            recordCorrente = datiEsplosivi.getEsplosiviAttivi(indice)
            With recordCorrente
                txtCodice.Text = .codiceMagazzino
                txtNome.Text = .descrizione
                ' NumericUpDown.Value rejects a value outside the control's Minimum and Maximum
                ' with an ArgumentOutOfRangeException.
                nudCosto.Value = .costo
                AbilitaInserimento()
                ModModifica()
                txtNome.Focus()
            End With
        End If
    End Sub
End Class
