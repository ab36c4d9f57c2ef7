''' <summary>
''' Windows form for maintaining the machine list: a grid shows the active machines, and a detail
''' panel is used to create, edit or deactivate one machine and link it to machine activities.
''' Machine records go through the shared datiMacchine object, while activity links go through the
''' repository and the single dataModel context, which is committed with SaveChanges. The Load
''' handler fills the machine cache and the activity checklist before the grid is built.
''' Double-clicking a row loads macchinaCorrente and snapshots its linked activities in
''' lstAttivitaIniziali. The Modifica handler then diffs the checked items against that snapshot to
''' decide which links to add or remove.
''' </summary>
Public Class frmMacchine
    ''' <summary>
    ''' Machine chosen by the last grid double-click; the Modifica, Elimina and Letture handlers act
    ''' on it, and those buttons are enabled only after ModModifica.
    ''' </summary>
    Private macchinaCorrente As PMClasses.Macchine.macchina
    ''' <summary>
    ''' Machine cache filled by CaricaMacchine in the Load handler; getMacchineAttive is read both
    ''' by its Values for the grid and by id for the double-click lookup.
    ''' </summary>
    Private datiMacchine As New PMClasses.Macchine

    ''' <summary>
    ''' Active activities in the order their descriptions were added to chklstAttivita; checked
    ''' items are mapped back to entities by matching Descrizione, so two activities with the same
    ''' description resolve to the first one.
    ''' </summary>
    Private lstAttivita As IList(Of LinqDataAccess.Produzione.Model.AttivitaMacchine)
    ''' <summary>
    ''' Activities linked to macchinaCorrente when it was loaded; this is the baseline the Modifica
    ''' handler diffs against, and it is emptied by cmdNuovo.
    ''' </summary>
    Private lstAttivitaIniziali As New List(Of LinqDataAccess.Produzione.Model.AttivitaMacchine)

    ''' <summary>
    ''' One data context for the form's lifetime; associations added or removed through the
    ''' repository are only committed when SaveChanges is called on it.
    ''' </summary>
    Private dataModel As LinqDataAccess.Produzione.Model.ProduzioneDataModel = LinqDataAccess.LinqDALGlobals.Instance.GetNewProduzioneDataContext()
    Private repository As LinqDataAccess.Produzione.Repository.AttivitaMacchineRepository = New LinqDataAccess.Produzione.Repository.AttivitaMacchineRepository()

    Private Sub AbilitaInserimento()
        txtCaratteristica.Enabled = True
        txtCodice.Enabled = True
        txtCdcOfficina.Enabled = True
        txtNome.Enabled = True
        cmbTipo.Enabled = True
        chkVisibileCapiturno.Enabled = True
        chkVisibileOfficina.Enabled = True
        chkGasolio.Enabled = True
        chkSpecificaAttivita.Enabled = True
    End Sub

    Private Sub DisabilitaInserimento()
        txtCaratteristica.Enabled = False
        txtCodice.Enabled = False
        txtCdcOfficina.Enabled = False
        txtNome.Enabled = False
        cmbTipo.Enabled = False
        chkVisibileCapiturno.Enabled = False
        chkVisibileOfficina.Enabled = False
        chkGasolio.Enabled = False
        chkSpecificaAttivita.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears every input and unchecks every activity but leaves the items in chklstAttivita in
    ''' place. Setting SelectedIndex to -1 also raises cmbTipo_SelectedIndexChanged.
    ''' </summary>
    Private Sub SvuotaCampi()
        txtCaratteristica.Text = ""
        txtCodice.Text = ""
        txtCdcOfficina.Text = ""
        txtNome.Text = ""
        cmbTipo.SelectedIndex = -1

        chkVisibileCapiturno.Checked = False
        chkVisibileOfficina.Checked = False
        chkGasolio.Checked = False
        chkSpecificaAttivita.Checked = False
        For i As Integer = 0 To chklstAttivita.Items.Count - 1
            chklstAttivita.SetItemChecked(i, False)
        Next
    End Sub

    ''' <summary>
    ''' The three mode methods set which command buttons are enabled and which one AcceptButton
    ''' points to, so the Enter key fires the action that fits the current mode.
    ''' </summary>
    Private Sub ModalitaIniziale()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        cmdLetture.Enabled = False
        Me.AcceptButton = cmdNuovo
    End Sub

    Private Sub ModModifica()
        cmdElimina.Enabled = True
        cmdModifica.Enabled = True
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        cmdLetture.Enabled = True
        Me.AcceptButton = cmdModifica
    End Sub

    Private Sub ModInserimento()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = True
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        cmdLetture.Enabled = False
        Me.AcceptButton = cmdInserisci
    End Sub

    Private Sub CaricaAttivitaMacchine()
        ' Rebuilds both the entity list and the checklist from the same query, so index i in the
        ' checklist matches item i in lstAttivita.
        lstAttivita = repository.GetAttivitaMacchineAttive(dataModel).ToList
        chklstAttivita.Items.Clear()
        For Each attivita As LinqDataAccess.Produzione.Model.AttivitaMacchine In lstAttivita
            chklstAttivita.Items.Add(attivita.Descrizione)
        Next

    End Sub

    'aggiorna il contenuto della griglia macchine
    Public Sub AggiornaGriglia()
        ' Builds a new DataTable on each call and rebinds it, so the grid always mirrors the
        ' current contents of getMacchineAttive.
        Dim r As DataRow
        Dim t As DataTable = New DataTable
        Dim macchina As PMClasses.Macchine.macchina
        Try
            ' The hidden "id" column is what grdMacchine_DoubleClick reads to find the machine
            ' again.
            t.Columns.Add("id", Type.GetType("System.Int32"))
            t.Columns.Add("tipo", Type.GetType("System.String"))
            t.Columns.Add("descrizione", Type.GetType("System.String"))
            t.Columns.Add("codice", Type.GetType("System.String"))
            t.Columns.Add("cdc", Type.GetType("System.String"))
            t.Columns.Add("tonnellate", Type.GetType("System.Double"))

            t.Columns.Add("mc", Type.GetType("System.Double"))
            t.Columns.Add("portata", Type.GetType("System.Double"))

            t.Columns.Add("gasolio", Type.GetType("System.Boolean"))
            t.Columns.Add("capiturno", Type.GetType("System.Boolean"))
            t.Columns.Add("officina", Type.GetType("System.Boolean"))
            For Each macchina In datiMacchine.getMacchineAttive.Values
                r = t.NewRow
                r.Item("id") = macchina.id
                r.Item("tipo") = macchina.tipo
                r.Item("descrizione") = macchina.descrizione
                r.Item("codice") = macchina.codice
                r.Item("tonnellate") = macchina.tonnellate
                ' The column is named "mc" but is filled from the mq field; the header set below
                ' labels it as cubic metres per trip.
                r.Item("mc") = macchina.mq
                r.Item("portata") = macchina.portata
                r.Item("gasolio") = macchina.gasolio
                r.Item("capiturno") = macchina.visibileCapiturno
                r.Item("officina") = macchina.visibileOfficina
                r.Item("cdc") = macchina.cdcOfficina
                t.Rows.Add(r)
            Next
            With grdMacchine
                .DataSource = t
                'impostazione delle didascalie delle colonne
                .Columns("id").Visible = False
                .Columns("tipo").HeaderText = "Tipo Macchina"
                .Columns("descrizione").HeaderText = "Descrizione"
                .Columns("codice").HeaderText = "Codice officina"
                .Columns("tonnellate").HeaderText = "Tons. / benna"
                .Columns("mc").HeaderText = "mc/viaggio(ciclo)"
                .Columns("portata").HeaderText = "Portata (q)"
                .Columns("gasolio").HeaderText = "Gasolio"
                .Columns("capiturno").HeaderText = "Visibile" & System.Environment.NewLine & "Capiturno"
                .Columns("officina").HeaderText = "Visibile" & System.Environment.NewLine & "Officina"
                .Columns("cdc").HeaderText = "CDC Officina"

                'selezione a piena riga
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .AutoResizeColumns()
            End With

        Catch ex As Exception
            ' Any error while building or binding the table is shown to the user and logged, so
            ' the grid may keep its previous data.
            MsgBox("Errore aggiornamento elenco macchine. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            mdlVariabili.utility.LogErrore("frmMacchine", "Errore aggiornamento elenco macchine. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False at the first failing check and puts focus on that control. An empty
    ''' Caratteristica passes; "abc" fails; "12" passes. The numeric check does not depend on the
    ''' type selected.
    ''' </summary>
    Public Function VerificaDati() As Boolean
        If txtNome.Text.Length = 0 Then
            MsgBox("Inserire il nome della macchina!", vbExclamation, "Dati incompleti")
            txtNome.Focus()
            Return False
        End If

        If cmbTipo.SelectedIndex = -1 Then
            MsgBox("Specificare il tipo del mezzo.", vbExclamation, "Dati incompleti")
            cmbTipo.Focus()
            Return False
        End If

        If txtCaratteristica.Text.Length > 0 And Not IsNumeric(txtCaratteristica.Text) Then
            MsgBox(lblCaratteristica.Text & ": deve essere un valore numerico", vbExclamation, "Dati incompleti")
            txtCaratteristica.Focus()
            Return False
        End If

        Return True
    End Function


    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        ' The confirmation is asked before validation, so answering Yes can still end on a
        ' validation message with nothing saved.
        If MsgBox("Modificare i dati della macchina corrente?", vbQuestion + vbYesNo, "Conferma") = vbYes Then
            If VerificaDati() Then
                With macchinaCorrente
                    .descrizione = txtNome.Text
                    .codice = txtCodice.Text
                    .gasolio = chkGasolio.Checked

                    ' Only the measure matching the type is overwritten from txtCaratteristica.
                    ' For example, editing a "Pala" sets tonnellate and leaves mq and portata
                    ' unchanged; "Solo Officina" updates none of the three.
                    Select Case cmbTipo.SelectedItem
                        Case "Pala"
                            .tonnellate = mdlVariabili.utility.ConvertiAVirgola(txtCaratteristica.Text)
                        Case "Ripiena"
                            .mq = mdlVariabili.utility.ConvertiAVirgola(txtCaratteristica.Text)
                        Case "Altro"
                            .portata = mdlVariabili.utility.ConvertiAVirgola(txtCaratteristica.Text)
                    End Select

                    .tipo = cmbTipo.SelectedItem

                    .visibileCapiturno = chkVisibileCapiturno.Checked
                    .visibileOfficina = chkVisibileOfficina.Checked
                    .specificaAttivita = chkSpecificaAttivita.Checked
                    .cdcOfficina = txtCdcOfficina.Text

                End With

                Try
                    ' The machine record is written through datiMacchine before the activity links
                    ' are changed in dataModel.
                    datiMacchine.ModificaMacchina(macchinaCorrente)

                    'aggiornamento attivita associate
                    Dim lstAgg As New List(Of LinqDataAccess.Produzione.Model.AttivitaMacchine)
                    ' Diffs the checked items against the snapshot. With initial links {A, B} and
                    ' checked items {B, C}: C gets a new association, A is removed, and B is left
                    ' as it is.
                    For Each attivita As Object In chklstAttivita.CheckedItems
                        Dim a As LinqDataAccess.Produzione.Model.AttivitaMacchine = lstAttivita.FirstOrDefault(Function(x) x.Descrizione = attivita)
                        lstAgg.Add(a)
                        ' Contains uses the entity type's equality, so this only treats an
                        ' activity as already linked when the instance from lstAttivita compares
                        ' equal to the one in the snapshot.
                        If Not lstAttivitaIniziali.Contains(a) Then
                            Dim m As New LinqDataAccess.Produzione.Model.MacchineAttivita()
                            m.FK_Attivita = a.Id
                            m.FK_Macchina = macchinaCorrente.id
                            repository.AggiungiAssociazione(dataModel, m)
                        End If
                    Next

                    For Each attivita As LinqDataAccess.Produzione.Model.AttivitaMacchine In lstAttivitaIniziali
                        If Not lstAgg.Contains(attivita) Then
                            repository.RimuoviAssociazione(dataModel, macchinaCorrente.id, attivita.Id)
                        End If
                    Next

                    ' Commits both the additions and the removals queued on dataModel in a single
                    ' call.
                    dataModel.SaveChanges()


                    ' Once saving succeeds, the form goes back to its initial read-only state and
                    ' the grid reloads.
                    SvuotaCampi()
                    DisabilitaInserimento()
                    ModalitaIniziale()
                    AggiornaGriglia()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                    mdlVariabili.utility.LogErrore("frmMacchine", ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click
        If Not VerificaDati() Then Exit Sub

        Dim macchinaNuova As PMClasses.Macchine.macchina
        ' The new id is taken from getMaxId; the same value is then used as FK_Macchina for the
        ' activity links below.
        macchinaNuova.id = datiMacchine.getMaxId
        macchinaNuova.attiva = True
        macchinaNuova.codice = txtCodice.Text
        macchinaNuova.descrizione = txtNome.Text
        macchinaNuova.cdcOfficina = txtCdcOfficina.Text
        macchinaNuova.gasolio = chkGasolio.Checked

        Select Case cmbTipo.SelectedItem
            Case "Pala"
                macchinaNuova.tonnellate = mdlVariabili.utility.ConvertiAVirgola(txtCaratteristica.Text)
            Case "Ripiena"
                macchinaNuova.mq = mdlVariabili.utility.ConvertiAVirgola(txtCaratteristica.Text)
            Case "Altro"
                macchinaNuova.portata = mdlVariabili.utility.ConvertiAVirgola(txtCaratteristica.Text)
        End Select

        ' posizione and attiva are always fixed for a new machine; only the measure matching the
        ' selected type is filled in.
        macchinaNuova.posizione = 0
        macchinaNuova.tipo = cmbTipo.SelectedItem
        macchinaNuova.visibileCapiturno = chkVisibileCapiturno.Checked
        macchinaNuova.visibileOfficina = chkVisibileOfficina.Checked
        macchinaNuova.specificaAttivita = chkSpecificaAttivita.Checked
        Try
            datiMacchine.InserisciMacchina(macchinaNuova)
            'associazione delle attività
            For Each attivita As Object In chklstAttivita.CheckedItems
                Dim a As LinqDataAccess.Produzione.Model.AttivitaMacchine = lstAttivita.FirstOrDefault(Function(x) x.Descrizione = attivita)
                ' Checked items with no matching activity are skipped rather than stored as empty
                ' links.
                If a IsNot Nothing Then
                    Dim m As New LinqDataAccess.Produzione.Model.MacchineAttivita()
                    m.FK_Attivita = a.Id
                    m.FK_Macchina = macchinaNuova.id
                    repository.AggiungiAssociazione(dataModel, m)

                End If
            Next
            ' Inserts no rows when no activity is checked; the machine itself was already stored
            ' by InserisciMacchina.
            dataModel.SaveChanges()

            SvuotaCampi()
            DisabilitaInserimento()
            ModalitaIniziale()
            AggiornaGriglia()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
            mdlVariabili.utility.LogErrore("frmMacchine", ex.Message)
        End Try
    End Sub


    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click
        If MsgBox("Eliminare la macchina attualmente selezionata?", vbQuestion + vbYesNo, "Conferma") = vbYes Then
            Try
                ' The machine is deactivated rather than removed. Because the grid lists only
                ' getMacchineAttive, it no longer shows after AggiornaGriglia.
                datiMacchine.DisattivaMacchina(macchinaCorrente)
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
                AggiornaGriglia()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                mdlVariabili.utility.LogErrore("frmMacchine", ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Empties lstAttivitaIniziali so that snapshot data from a previously loaded machine does not
    ''' carry over into the new entry.
    ''' </summary>
    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        AbilitaInserimento()
        txtNome.Focus()
        ModInserimento()
        lstAttivitaIniziali.Clear()
    End Sub


    Private Sub cmdRipristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRipristina.Click
        ' The shared datiMacchine instance is handed to frmRipristina together with the "macchina"
        ' key, so that form works on the same cache as this one.
        frmRipristina.MdiParent = frmMain
        frmRipristina.CaricaElenco("macchina", datiMacchine)
        frmRipristina.Show()
    End Sub

    Private Sub frmMacchine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: the checklist must exist before SvuotaCampi unchecks it, and the
        ' machine cache must be loaded before AggiornaGriglia reads it.
        datiMacchine.CaricaMacchine()
        CaricaAttivitaMacchine()
        SvuotaCampi()
        DisabilitaInserimento()
        ModalitaIniziale()
        AggiornaGriglia()
    End Sub


    Private Sub grdMacchine_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMacchine.DoubleClick
        Dim r As DataGridViewRow
        Dim idMacchina As Integer

        If grdMacchine.SelectedCells.Count > 0 Then
            ' Uses the row of the first selected cell, which is the clicked row since the grid
            ' uses full-row selection.
            r = grdMacchine.Rows(grdMacchine.SelectedCells(0).RowIndex)
            idMacchina = CInt(Int(r.Cells("id").Value))
            ' Looks the machine up by the hidden id column.
            macchinaCorrente = datiMacchine.getMacchineAttive.Item(idMacchina)
            With macchinaCorrente
                txtNome.Text = .descrizione
                txtCodice.Text = .codice
                txtCdcOfficina.Text = .cdcOfficina
                ' Assigning SelectedItem raises cmbTipo_SelectedIndexChanged when the index
                ' changes, which resets the caption and visibility of the Caratteristica controls
                ' before the Select below runs.
                cmbTipo.SelectedItem = .tipo

                Select Case cmbTipo.SelectedItem
                    Case "Pala"
                        ' Only the measure matching the type is shown in txtCaratteristica; for
                        ' "Solo Officina" that box and its label are hidden instead.
                        txtCaratteristica.Text = .tonnellate
                    Case "Ripiena"
                        txtCaratteristica.Text = .mq
                    Case "Altro"
                        txtCaratteristica.Text = .portata
                    Case "Solo Officina"
                        txtCaratteristica.Visible = False
                        lblCaratteristica.Visible = False
                        chkVisibileCapiturno.Enabled = False
                        chkGasolio.Enabled = False
                End Select

                ' The stored flags are applied after the type handler has run, so they replace the
                ' defaults that "Solo Officina" sets in cmbTipo_SelectedIndexChanged.
                chkGasolio.Checked = .gasolio
                chkVisibileCapiturno.Checked = .visibileCapiturno
                chkVisibileOfficina.Checked = .visibileOfficina
                chkSpecificaAttivita.Checked = .specificaAttivita

                ' Takes the baseline snapshot for the later diff in cmdModifica_Click.
                lstAttivitaIniziali = repository.GetAttivitaDisponibiliMacchina(dataModel, .id).ToList

                ' Each checklist item is matched by description against the snapshot and checked
                ' or unchecked, so no checks are left over from a machine loaded earlier.
                For i As Integer = 0 To chklstAttivita.Items.Count - 1
                    Dim a As LinqDataAccess.Produzione.Model.AttivitaMacchine = lstAttivitaIniziali.FirstOrDefault(Function(x) x.Descrizione = chklstAttivita.Items(i))
                    If a IsNot Nothing Then
                        chklstAttivita.SetItemChecked(i, True)
                    Else
                        chklstAttivita.SetItemChecked(i, False)
                    End If
                Next

                ' AbilitaInserimento sets Enabled to True on every input control, including the
                ' two checkboxes disabled in the "Solo Officina" branch above.
                AbilitaInserimento()
                ModModifica()
            End With
        End If
    End Sub

    Private Sub cmbTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipo.SelectedIndexChanged
        ' Restores visibility and enabled states first, so that switching away from "Solo
        ' Officina" undoes what that branch hid or disabled.
        lblCaratteristica.Visible = True
        txtCaratteristica.Visible = True
        chkGasolio.Enabled = True
        chkVisibileCapiturno.Enabled = True
        chkVisibileOfficina.Enabled = True

        Select Case cmbTipo.SelectedItem
            Case "Pala"
                lblCaratteristica.Text = "Tonnellate: "
                txtCaratteristica.Focus()
            Case "Ripiena"
                lblCaratteristica.Text = "Metri cubi: "
                txtCaratteristica.Focus()
            Case "Altro"
                lblCaratteristica.Text = "Portata (tons): "
                txtCaratteristica.Focus()
            ' A workshop-only machine gets no measure, no fuel flag and no shift-leader
            ' visibility. It is forced to be visible to the workshop, and those checkboxes are
            ' locked.
            Case "Solo Officina"
                lblCaratteristica.Visible = False
                txtCaratteristica.Visible = False
                chkGasolio.Checked = False
                chkVisibileCapiturno.Checked = False
                chkVisibileOfficina.Checked = True

                chkGasolio.Enabled = False
                chkVisibileCapiturno.Enabled = False
                chkVisibileOfficina.Enabled = False
        End Select
    End Sub

    Private Sub cmdLetture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLetture.Click
        ' cmdLetture is enabled only in ModModifica, so macchinaCorrente here is the machine
        ' loaded by the last double-click.
        frmLettureMacchina.idMacchinaCorrente = macchinaCorrente.id
        frmLettureMacchina.ShowDialog()
    End Sub

    Private Sub chkSpecificaAttività_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSpecificaAttivita.CheckedChanged
        ' Resizes the form to the wide layout (735 wide, grid 705) when the box is checked, and to
        ' the narrow layout otherwise (form 460, grid 430).
        If chkSpecificaAttivita.Checked Then
            Me.Width = 735
            grdDinamics.Width = 735 - 30
        Else
            Me.Width = 443 + 17
            grdDinamics.Width = 443 - 13
        End If

    End Sub
End Class
