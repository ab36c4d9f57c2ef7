''' <summary>
''' Records daily staff attendance for the date in selData. It loads that day's records into
''' grdPresenze and lets the user add, change or delete one record, built from the matricola, stato
''' and turno combo boxes. On load the state and shift lookups are filled first, then the grid, then
''' the worker list, because CaricaOperai hides workers already present in the grid. datiCaricati
''' holds the day's records and recordCorrente holds the one picked by double-click, which Modifica
''' and Elimina act on. Three mode routines switch button enablement and the Enter key, and each
''' successful save or delete reloads the grid and returns to initial mode.
''' </summary>
Public Class frmPresenze
    Private datiOperai As New PMClasses.Operai
    Private datiPresenze As New PMClasses.presenzePersonale
    Private datiStati As New PMClasses.StatiPresenza
    Private datiTurni As New PMClasses.Turni

    ''' <summary>
    ''' The records for the selected date returned by CaricaDati, looked up by the value of the
    ''' grid's hidden id column.
    ''' </summary>
    Private datiCaricati As Hashtable
    ''' <summary>
    ''' Set by a double-click on the grid. After a save or delete it is replaced by an empty record.
    ''' </summary>
    Private recordCorrente As PMClasses.presenzePersonale.recordPresenza
    ''' <summary>
    ''' Active workers, looked up by the matricola shown in cmbMatricola.
    ''' </summary>
    Private elencoOperai As Hashtable
    ''' <summary>
    ''' Maps each state description shown in cmbStato back to its record, so the id can be saved.
    ''' </summary>
    Private elencoStati As New Hashtable
    ''' <summary>
    ''' Maps each shift name shown in cmbTurno back to its record, so the id can be saved.
    ''' </summary>
    Private elencoTurni As New Hashtable

    ''' <summary>
    ''' Initial mode: only Nuovo is enabled, and Enter triggers it.
    ''' </summary>
    Private Sub ModalitaIniziale()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True

        Me.AcceptButton = cmdNuovo
    End Sub
    ''' <summary>
    ''' Edit mode after a double-click: Enter saves the changes through cmdModifica.
    ''' </summary>
    Private Sub ModModifica()
        cmdElimina.Enabled = True
        cmdModifica.Enabled = True
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True

        Me.AcceptButton = cmdModifica
    End Sub
    ''' <summary>
    ''' Insert mode after Nuovo: Enter adds the new record.
    ''' </summary>
    Private Sub ModInserimento()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = True
        cmdNuovo.Enabled = True

        Me.AcceptButton = cmdInserisci
    End Sub
    Private Sub AbilitaInserimento()
        cmbMatricola.Enabled = True
        cmbStato.Enabled = True
        cmbTurno.Enabled = True
    End Sub
    Private Sub DisabilitaInserimento()
        cmbMatricola.Enabled = False
        cmbStato.Enabled = False
        cmbTurno.Enabled = False
    End Sub
    ''' <summary>
    ''' Clearing the matricola fires its SelectedIndexChanged handler, which ignores index -1, so
    ''' the name box is cleared explicitly here.
    ''' </summary>
    Private Sub SvuotaCampi()
        cmbMatricola.SelectedIndex = -1
        cmbStato.SelectedIndex = -1
        cmbTurno.SelectedIndex = -1
        txtNominativo.Text = ""
    End Sub

    ''' <summary>
    ''' Rebuilds the table from scratch on every call and replaces the grid's DataSource. Headers
    ''' are set by column index, so the column order below must match the indexes used after the
    ''' loop.
    ''' </summary>
    Private Sub VisualizzaDati()
        Dim tabella As New DataTable
        Dim riga As DataRow
        Dim record As PMClasses.presenzePersonale.recordPresenza

        Try
            ' Reloading here keeps datiCaricati in step with the ids now shown in the grid.
            datiCaricati = datiPresenze.CaricaDati(selData.Value)

            tabella.Columns.Add("id", Type.GetType("System.Int32"))
            tabella.Columns.Add("data", Type.GetType("System.DateTime"))
            tabella.Columns.Add("settimana", Type.GetType("System.Int32"))
            tabella.Columns.Add("matricola", Type.GetType("System.String"))
            tabella.Columns.Add("nominativo", Type.GetType("System.String"))
            tabella.Columns.Add("stato", Type.GetType("System.String"))
            tabella.Columns.Add("turno", Type.GetType("System.String"))

            ' Row order follows the Hashtable's enumeration, not date or matricola.
            For Each record In datiCaricati.Values
                riga = tabella.NewRow

                riga("id") = record.id
                riga("data") = record.data
                riga("settimana") = record.settimana
                riga("matricola") = record.matricola
                riga("nominativo") = record.nominativo
                riga("stato") = record.descStato
                riga("turno") = record.descTurno

                tabella.Rows.Add(riga)
            Next

            grdPresenze.DataSource = tabella
            ' The id column is hidden but still read by name in the double-click handler.
            grdPresenze.Columns(0).Visible = False
            grdPresenze.Columns(1).HeaderText = "Data"
            grdPresenze.Columns(2).HeaderText = "Sett."
            grdPresenze.Columns(3).HeaderText = "Matricola"
            grdPresenze.Columns(4).HeaderText = "Nominativo"
            grdPresenze.Columns(5).HeaderText = "Stato Presenza"
            grdPresenze.Columns(6).HeaderText = "Turno"

            grdPresenze.AutoResizeColumns()
            grdPresenze.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Catch ex As Exception
            MsgBox("Errore caricamento presenze. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmPresenzde", "Errore caricamento presenze. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' CaricaOperai must run after VisualizzaDati, because it filters workers against the rows
    ''' already in the grid.
    ''' </summary>
    Private Sub frmPresenze_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        CaricaStati()
        CaricaTurni()
        VisualizzaDati()
        CaricaOperai()
        SvuotaCampi()
        DisabilitaInserimento()
        ModalitaIniziale()
    End Sub

    ' Also on ValueChanged: Mono raises no CloseUp, and the grid must show the day chosen.
    Private Sub selData_CloseUp(sender As Object, e As System.EventArgs) Handles selData.CloseUp, selData.ValueChanged
        VisualizzaDati()
        CaricaOperai()
    End Sub
    ''' <summary>
    ''' Offers only active workers with no row for the day, so nobody is entered twice on one date.
    ''' Example: if the grid holds A and B and the active workers are A, B and C, only C is listed.
    ''' Each worker is compared with every grid row.
    ''' </summary>
    Private Sub CaricaOperai()
        Dim operaio As PMClasses.Operai.operaio
        Dim esiste As Boolean
        Dim riga As DataGridViewRow
        Dim i As Integer

        Try
            datiOperai.CaricaOperai()
            cmbMatricola.Items.Clear()
            elencoOperai = datiOperai.getOperaiAttivi

            For Each operaio In elencoOperai.Values
                esiste = False
                For i = 0 To grdPresenze.RowCount - 1
                    riga = grdPresenze.Rows(i)
                    If riga.Cells("matricola").Value = operaio.matricola Then
                        esiste = True
                    End If
                Next
                If Not esiste Then
                    cmbMatricola.Items.Add(operaio.matricola)
                End If
            Next
        Catch ex As Exception
            MsgBox("Errore caricamento operai. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmPresenzde", "Errore caricamento operai. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both the combo box and the lookup are cleared before refilling. A duplicate description
    ''' would make Hashtable.Add throw, which ends the loop and lands in the Catch.
    ''' </summary>
    Private Sub CaricaStati()
        Dim statoPresenza As PMClasses.StatiPresenza.recordStatoPresenza
        Try
            datiStati.CaricaStati()
            cmbStato.Items.Clear()
            elencoStati.Clear()

            For Each statoPresenza In datiStati.getStatiAttivi.Values
                cmbStato.Items.Add(statoPresenza.descrizione)
                elencoStati.Add(statoPresenza.descrizione, statoPresenza)
            Next
        Catch ex As Exception
            MsgBox("Errore caricamento stati presenza. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmPresenzde", "Errore caricamento stati presenza. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs once, at load. A duplicate shift name would make Hashtable.Add throw, which stops the
    ''' fill and is caught below.
    ''' </summary>
    Private Sub CaricaTurni()
        Dim turno As PMClasses.Turni.turno
        Try
            datiTurni.CaricaTurni()
            cmbTurno.Items.Clear()

            For Each turno In datiTurni.getTurniAttivi.Values
                elencoTurni.Add(turno.nome, turno)
                cmbTurno.Items.Add(turno.nome)
            Next
        Catch ex As Exception
            MsgBox("Errore caricamento turni. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmPresenzde", "Errore caricamento turni. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the record from the row of the first selected cell and loads it into the inputs.
    ''' </summary>
    Private Sub grdPresenze_DoubleClick(sender As Object, e As System.EventArgs) Handles grdPresenze.DoubleClick
        Dim riga As DataGridViewRow
        Dim rif As Integer

        If grdPresenze.SelectedCells.Count = 0 Then
            Exit Sub
        End If

        riga = grdPresenze.Rows(grdPresenze.SelectedCells(0).RowIndex)
        rif = Int(riga.Cells("id").Value)

        ' The id read from the hidden cell is the key into datiCaricati.
        recordCorrente = datiCaricati(rif)

        AbilitaInserimento()
        ModModifica()

        txtNominativo.Text = recordCorrente.nominativo
        ' The matricola list is narrowed to this record's worker and locked, so an edit can change
        ' the state and shift but not the worker.
        cmbMatricola.Items.Clear()
        cmbMatricola.Items.Add(recordCorrente.matricola)
        ' Setting the item fires cmbMatricola_SelectedIndexChanged, which fills the name and
        ' selects the worker's default shift.
        cmbMatricola.SelectedItem = recordCorrente.matricola
        cmbMatricola.Enabled = False
        ' If the description is no longer among the active states, IndexOf gives -1 and the box
        ' stays empty, so VerificaDati blocks the save.
        cmbStato.SelectedIndex = cmbStato.Items.IndexOf(recordCorrente.descStato)
        ' This runs after the matricola is set, so the record's own shift overrides the worker's
        ' default one.
        cmbTurno.SelectedIndex = cmbTurno.Items.IndexOf(recordCorrente.descTurno)
    End Sub

    ''' <summary>
    ''' CaricaOperai is called again because a double-click may have left only one matricola in the
    ''' list.
    ''' </summary>
    Private Sub cmdNuovo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuovo.Click
        AbilitaInserimento()
        SvuotaCampi()
        ModInserimento()
        CaricaOperai()
    End Sub

    ''' <summary>
    ''' Shows "cognome nome" and preselects the shift whose id equals the worker's turno. If no
    ''' shift matches, cmbTurno is left as it was.
    ''' </summary>
    Private Sub cmbMatricola_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbMatricola.SelectedIndexChanged
        Dim operaio As PMClasses.Operai.operaio
        Dim turno As PMClasses.Turni.turno

        If cmbMatricola.SelectedIndex > -1 Then
            ' elencoOperai holds only the workers listed by CaricaOperai, keyed by the same
            ' matricola.
            operaio = elencoOperai(cmbMatricola.SelectedItem)
            txtNominativo.Text = operaio.cognome & " " & operaio.nome

            For Each turno In elencoTurni.Values
                If turno.id = operaio.turno Then
                    cmbTurno.SelectedItem = turno.nome
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Checks matricola, then stato, then turno, and stops at the first empty one with its own
    ''' message.
    ''' </summary>
    Private Function VerificaDati() As Boolean
        If cmbMatricola.SelectedIndex = -1 Then
            MsgBox("Selezionare la matricola", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If
        If cmbStato.SelectedIndex = -1 Then
            MsgBox("Selezionare lo stato", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If
        If cmbTurno.SelectedIndex = -1 Then
            MsgBox("Selezionare il turno", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The date and ISO week come from the current selData value, not the record's original date.
    ''' </summary>
    Private Sub cmdModifica_Click(sender As System.Object, e As System.EventArgs) Handles cmdModifica.Click
        Dim statoP As PMClasses.StatiPresenza.recordStatoPresenza
        Dim turno As PMClasses.Turni.turno

        If VerificaDati() Then
            ' The combo texts are mapped back through the lookups to get the state and shift ids
            ' to store.
            statoP = elencoStati(cmbStato.SelectedItem)
            turno = elencoTurni(cmbTurno.SelectedItem)

            recordCorrente.data = selData.Value
            recordCorrente.settimana = utility.SettimanaIso(selData.Value)
            recordCorrente.descStato = statoP.descrizione
            recordCorrente.descTurno = turno.nome
            recordCorrente.idStato = statoP.id
            recordCorrente.idTurno = turno.id
            recordCorrente.matricola = cmbMatricola.SelectedItem

            Try
                datiPresenze.ModificaDati(recordCorrente)

                ' The saved record is dropped so the form holds no selection in initial mode.
                recordCorrente = New PMClasses.presenzePersonale.recordPresenza
                VisualizzaDati()
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox("Errore modifica dati presenze. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmPresenze", "Errore modifica dati presenze. " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdInserisci_Click(sender As System.Object, e As System.EventArgs) Handles cmdInserisci.Click
        Dim statoP As PMClasses.StatiPresenza.recordStatoPresenza
        Dim turno As PMClasses.Turni.turno
        Dim record As New PMClasses.presenzePersonale.recordPresenza

        If VerificaDati() Then
            statoP = elencoStati(cmbStato.SelectedItem)
            turno = elencoTurni(cmbTurno.SelectedItem)

            ' The new record's id is taken from datiPresenze before the other fields are filled.
            record.id = datiPresenze.getMaxId
            record.data = selData.Value
            record.settimana = utility.SettimanaIso(selData.Value)
            record.descStato = statoP.descrizione
            record.descTurno = turno.nome
            record.idStato = statoP.id
            record.idTurno = turno.id
            record.matricola = cmbMatricola.SelectedItem

            Try
                datiPresenze.InserisciRecord(record)

                ' Reloading the grid makes the new worker's row appear, and the next CaricaOperai
                ' will leave that worker out.
                VisualizzaDati()
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox("Errore inserimento dati presenze. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmPresenze", "Errore inserimento dati presenze. " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation and leaves everything unchanged on No. A failure here is shown in a
    ''' message box but not logged.
    ''' </summary>
    Private Sub cmdElimina_Click(sender As System.Object, e As System.EventArgs) Handles cmdElimina.Click
        Try
            If MsgBox("Eliminare i dati selezionati?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.No Then
                Exit Sub
            End If

            datiPresenze.EliminaDati(recordCorrente)
            recordCorrente = New PMClasses.presenzePersonale.recordPresenza
            VisualizzaDati()
            SvuotaCampi()
            DisabilitaInserimento()
            ModalitaIniziale()
        Catch ex As Exception
            MsgBox("Errore eliminazione dati presenza", MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub
End Class
