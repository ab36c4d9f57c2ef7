''' <summary>
''' Maintains the list of workers and lets the user add, edit and deactivate them, each worker being
''' tied to one active shift chosen by name from a combo box. On load, the shift and worker data are
''' read into datiTurni and datiOperai. Those collections then fill the combo box and a DataTable
''' that becomes the grid's source. Double-clicking a row copies that worker into operaioCorrente
''' and the fields, while the shift combo's events keep turnoCorrente matched to the selected name.
''' Insert, modify and delete each write through datiOperai, then clear the fields, return to the
''' initial button state and rebuild the grid.
''' </summary>
Public Class frmOperai

    ''' <summary>
    ''' The worker picked by double-clicking the grid; Modifica and Elimina act on it, so it is only
    ''' meaningful after a row has been opened.
    ''' </summary>
    Private operaioCorrente As PMClasses.Operai.operaio
    ''' <summary>
    ''' Resolved from the combo text by the two cmbTurno handlers; its id is what gets stored as the
    ''' worker's shift on insert and modify.
    ''' </summary>
    Private turnoCorrente As PMClasses.Turni.turno

    Private datiOperai As New PMClasses.Operai    'La classe di gestione dei dati
    ''' <summary>
    ''' Shared by the combo, the grid's shift-name lookup and the combo handlers, so all of them see
    ''' the same set of active shifts.
    ''' </summary>
    Private datiTurni As New PMClasses.Turni

    ''' <summary>
    ''' The matricola box's ReadOnly flag is not set here; callers set it afterwards depending on
    ''' whether a new worker or an existing one is being edited.
    ''' </summary>
    Private Sub AbilitaInserimento()
        'Abilita la funzione di inserimento editando i dati dell'operaio corrente.
        Me.txtMatricola.Enabled = True
        Me.txtCognome.Enabled = True
        Me.txtNome.Enabled = True
        Me.txtNote.Enabled = True
        Me.cmbTurno.Enabled = True
        Me.chkCapoturno.Enabled = True
        Me.chkInsCapiturno.Enabled = True
    End Sub

    Private Sub DisabilitaInserimento()
        'Disabilita la funzione di inserimento
        Me.txtMatricola.Enabled = False
        Me.txtCognome.Enabled = False
        Me.txtNome.Enabled = False
        Me.txtNote.Enabled = False
        Me.cmbTurno.Enabled = False
        Me.chkCapoturno.Enabled = False
        Me.chkInsCapiturno.Enabled = False
    End Sub

    Private Sub SvuotaCampi()
        'Svuota tutti i campi che contengono i dati
        Me.txtMatricola.Text = ""
        Me.txtCognome.Text = ""
        Me.txtNome.Text = ""
        Me.txtNote.Text = ""
        Me.cmbTurno.SelectedIndex = -1
        Me.chkCapoturno.Checked = False
        Me.chkInsCapiturno.Checked = False
    End Sub

    ''' <summary>
    ''' Each of the three mode methods sets the five buttons together and moves AcceptButton, so
    ''' Enter triggers the action that fits the current mode.
    ''' </summary>
    Private Sub ModalitaIniziale()

        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        Me.AcceptButton = Me.cmdNuovo


    End Sub

    ''' <summary>
    ''' Used only after a row has been loaded, because Modifica and Elimina assume operaioCorrente
    ''' is set.
    ''' </summary>
    Private Sub ModModifica()

        cmdElimina.Enabled = True
        cmdModifica.Enabled = True
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        Me.cmdRipristina.Enabled = True
        Me.AcceptButton = Me.cmdModifica

    End Sub

    Private Sub ModInserimento()

        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = True
        cmdNuovo.Enabled = True
        Me.cmdRipristina.Enabled = True
        Me.AcceptButton = Me.cmdInserisci

    End Sub

    ''' <summary>
    ''' Only shift names go into the combo, so an item's position says nothing about its id; the
    ''' combo handlers map the name back to a shift object.
    ''' </summary>
    Private Sub CaricaTurni()
        Dim turno As PMClasses.Turni.turno

        cmbTurno.Items.Clear()
        'carica i turni disponibili per l'assegnazione
        For Each turno In datiTurni.getTurniAttivi().Values
            cmbTurno.Items.Add(turno.nome)
        Next
        cmbTurno.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' If any step throws, the catch runs before DataSource is assigned, so the grid keeps showing
    ''' its previous contents.
    ''' </summary>
    Public Sub AggiornaGriglia()
        'ricarica i dati dal database e aggiorna la griglia.
        Try
            Dim tabella As New DataTable
            Dim riga As DataRow
            Dim operaio As PMClasses.Operai.operaio
            Dim turno As PMClasses.Turni.turno

            'Genera la struttura della tabella
            tabella.Columns.Add("matricola", Type.GetType("System.String"))
            tabella.Columns.Add("cognome", Type.GetType("System.String"))
            tabella.Columns.Add("nome", Type.GetType("System.String"))
            tabella.Columns.Add("turno", Type.GetType("System.String"))
            tabella.Columns.Add("capoturno", Type.GetType("System.Boolean"))
            tabella.Columns.Add("visibile", Type.GetType("System.Boolean"))

            ' Only active workers are listed, so a worker deactivated by Elimina disappears from
            ' the grid on the next refresh.
            For Each operaio In datiOperai.getOperaiAttivi().Values
                riga = tabella.NewRow
                riga.Item("matricola") = operaio.matricola
                riga.Item("cognome") = operaio.cognome
                riga.Item("nome") = operaio.nome
                ' The worker's turno field holds a shift id, looked up among active shifts; a
                ' worker whose shift is not active makes this lookup fail and sends the whole
                ' refresh to the catch.
                turno = datiTurni.getTurniAttivi.Item(operaio.turno)
                riga.Item("turno") = turno.nome
                riga.Item("capoturno") = operaio.capoturno
                riga.Item("visibile") = operaio.visibileCapiturno
                tabella.Rows.Add(riga)
            Next


            With Me.grdOperai
                .DataSource = tabella
                ' The grid generates its columns from the DataTable, so they can be found by the
                ' same names given to the table's columns.
                .Columns.Item("matricola").HeaderText = "Matricola"
                .Columns.Item("cognome").HeaderText = "Cognome"
                .Columns.Item("nome").HeaderText = "Nome"
                .Columns.Item("turno").HeaderText = "Turno"
                .Columns.Item("capoturno").HeaderText = "Capoturno"
                .Columns.Item("visibile").HeaderText = "Visibile ai" & vbNewLine & "capiturno"
                .AutoResizeColumns()
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

        Catch ex As Exception
            MsgBox("Errore visualizzazione dati operai esistenti. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            mdlVariabili.utility.LogErrore("frmOperai", "Errore visualizzazione dati operai esistenti. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order (shift, surname, name, matricola) and stop at the first
    ''' empty field, focusing it. Notes are optional, and text made only of spaces passes, since
    ''' only Length is tested.
    ''' </summary>
    Public Function VerificaDati() As Boolean
        'Verifica la completezza dei dati
        If Me.cmbTurno.SelectedIndex = -1 Then
            MsgBox("Selezionare il turno!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Me.cmbTurno.Focus()
            Return False
        End If

        If txtCognome.Text.Length = 0 Then
            MsgBox("Specificare il cognome!", MsgBoxStyle.Exclamation, "Dati incompleti")
            txtCognome.SelectAll()
            txtCognome.Focus()
            Return False
        End If

        If txtNome.Text.Length = 0 Then
            MsgBox("Specificare il nome!", MsgBoxStyle.Exclamation, "Dati incompleti")
            txtNome.SelectAll()
            txtNome.Focus()
            Return False
        End If

        If txtMatricola.Text.Length = 0 Then
            MsgBox("Specificare la matricola!", MsgBoxStyle.Exclamation, "Dati incompleti")
            txtMatricola.SelectAll()
            txtMatricola.Focus()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' The confirmation comes before validation, so the user confirms even when the form then turns
    ''' out to be incomplete.
    ''' </summary>
    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        'Effettua la modifica dei dati dell'operaio
        If MsgBox("Modificare i dati dell'operaio selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Conferma") = MsgBoxResult.Yes Then

            If VerificaDati() = True Then     'verifica la completizza del form
                ' The matricola is not copied back because it identifies the worker and its box is
                ' read-only in edit mode.
                With operaioCorrente
                    .capoturno = chkCapoturno.Checked
                    .cognome = txtCognome.Text
                    .nome = txtNome.Text
                    .note = txtNote.Text
                    ' turnoCorrente here comes from the SelectedIndexChanged handler, which ran
                    ' when the double-click set the combo's SelectedItem or when the user picked
                    ' another shift.
                    .turno = turnoCorrente.id
                    .visibileCapiturno = chkInsCapiturno.Checked
                End With


                Try
                    datiOperai.ModificaOperaio(operaioCorrente)
                    ' Fields are cleared only after a successful save; on an error they stay
                    ' filled so the user can correct them and retry.
                    SvuotaCampi()
                    Call DisabilitaInserimento()
                    Call ModalitaIniziale()
                    Call AggiornaGriglia()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                    mdlVariabili.utility.LogErrore("frmOperai", ex.Message)
                End Try

            End If

        End If
    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click
        'Inserisci un nuovo operaio
        If VerificaDati() Then
            Dim NuovoOperaio As PMClasses.Operai.operaio

            'Popola la struttura con i dati inseriti nel form
            With NuovoOperaio
                .matricola = txtMatricola.Text
                ' New workers always start active; Elimina later turns this off instead of
                ' removing the record.
                .attivo = True
                .capoturno = chkCapoturno.Checked
                .cognome = txtCognome.Text
                .nome = txtNome.Text
                .note = txtNote.Text
                .turno = turnoCorrente.id
                .visibileCapiturno = chkInsCapiturno.Checked
            End With

            Try
                datiOperai.InserisciOperaio(NuovoOperaio)
                SvuotaCampi()
                Call DisabilitaInserimento()
                Call ModalitaIniziale()
                Call AggiornaGriglia()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                mdlVariabili.utility.LogErrore("frmOperai", ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click
        'Esegue la disabilitazione dell'operaio
        If MsgBox("Eliminare i dati dell'operaio selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Conferma") = MsgBoxResult.Yes Then

            Try
                ' The worker is deactivated, not deleted; it can be brought back through the
                ' restore form opened by cmdRipristina.
                datiOperai.DisabilitaOperaio(operaioCorrente)
                SvuotaCampi()
                Call DisabilitaInserimento()
                Call ModalitaIniziale()
                Call AggiornaGriglia()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                mdlVariabili.utility.LogErrore("frmOperai", ex.Message)
            End Try

        End If
    End Sub

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        'Prepara i dati in modo da poter inserire un nuovo operaio
        Call SvuotaCampi()
        Call AbilitaInserimento()
        ' Edit mode leaves the matricola read-only, so it must be reopened here before a new code
        ' is typed.
        txtMatricola.ReadOnly = False
        Call ModInserimento()
        Me.txtMatricola.Focus()
    End Sub

    Private Sub cmdRipristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRipristina.Click
        ' The restore form is given the same datiOperai instance and the "operaio" kind, and is
        ' shown inside the main MDI window.
        frmRipristina.MdiParent = frmMain
        frmRipristina.CaricaElenco("operaio", datiOperai)
        frmRipristina.Show()

    End Sub

    Private Sub frmOperai_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Nel caricamento carica tutto
        datiTurni.CaricaTurni()
        datiOperai.CaricaOperai()
        Call CaricaTurni()
        Me.AggiornaGriglia()
        Call ModalitaIniziale()
        ' Clearing sets the combo index to -1, which raises SelectedIndexChanged; turnoCorrente
        ' keeps its previous value when no shift name matches.
        Call SvuotaCampi()
        Call DisabilitaInserimento()
    End Sub

    Private Sub cmbTurno_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTurno.DropDownClosed
        'Cursa il puntatore al turno correntemente selezionato:
        Dim turno As PMClasses.Turni.turno

        ' Matching is by name, so if two active shifts share a name, the one met last in the loop
        ' wins.
        For Each turno In datiTurni.getTurniAttivi.Values
            If turno.nome = cmbTurno.SelectedItem Then turnoCorrente = turno
        Next
    End Sub

    Private Sub grdOperai_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdOperai.DoubleClick
        'editing dell'operaio selezionato
        If grdOperai.SelectedCells.Count > 0 Then
            ' With full-row selection, the first selected cell is enough to find the clicked row;
            ' its matricola is the key into the active workers.
            Dim riga As DataGridViewRow = grdOperai.Rows(grdOperai.SelectedCells(0).RowIndex)
            Dim matricola As String = riga.Cells("matricola").Value
            Me.operaioCorrente = datiOperai.getOperaiAttivi.Item(matricola)
            With Me.operaioCorrente    'riempie il form con i dati dell'operaio selezionato
                txtMatricola.Text = .matricola
                txtCognome.Text = .cognome
                txtNome.Text = .nome
                txtNote.Text = .note
                Dim turno As PMClasses.Turni.turno = datiTurni.getTurniAttivi.Item(.turno)
                ' Setting SelectedItem raises SelectedIndexChanged, which updates turnoCorrente so
                ' a later Modifica stores the correct shift id.
                cmbTurno.SelectedItem = turno.nome
                chkCapoturno.Checked = .capoturno
                chkInsCapiturno.Checked = .visibileCapiturno
            End With
            Call AbilitaInserimento()
            ' The matricola is locked while editing because cmdModifica never writes it back to
            ' the worker.
            txtMatricola.ReadOnly = True
            Call ModModifica()
        End If
    End Sub

    ''' <summary>
    ''' Besides user picks, this also runs when the code sets the selection, such as on double-click
    ''' or when clearing the fields, whereas DropDownClosed covers only choices made through the
    ''' drop-down.
    ''' </summary>
    Private Sub cmbTurno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTurno.SelectedIndexChanged
        'Cursa il puntatore al turno correntemente selezionato:
        Dim turno As PMClasses.Turni.turno

        For Each turno In datiTurni.getTurniAttivi.Values
            If turno.nome = cmbTurno.SelectedItem Then turnoCorrente = turno
        Next
    End Sub
End Class
