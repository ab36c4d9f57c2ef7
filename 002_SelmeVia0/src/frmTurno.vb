' Maintains the list of shifts through a Turni instance: it shows the active shifts in a grid and
' lets the user add, edit or remove them. The three button modes set which commands are enabled
' and which one Enter triggers. A separate pair of helpers enables or disables the input fields.
' Double-clicking a row loads that shift into turnoCorrente and the fields, and the edit and
' delete buttons then act on it. After each successful save, the form clears the fields, returns
' to initial mode and rebuilds the grid. On load, CaricaTurni must run before the grid is filled.
Imports System.Windows
Imports PMClasses

Public Class frmTurno

    Private datiTurni As New Turni
    ''' <summary>
    ''' Set only by a double-click on the grid. The edit and delete handlers both act on whatever
    ''' this holds.
    ''' </summary>
    Private turnoCorrente As Turni.turno

    Private Sub AbilitaInserimento()
        txtNome.Enabled = True
        chkVisibileCapiturno.Enabled = True
        chkVisibileCapiturnoIndennita.Enabled = True
        chkRettificaDati.Enabled = True
    End Sub


    Private Sub DisabilitaInserimento()
        txtNome.Enabled = False
        chkVisibileCapiturno.Enabled = False
        chkVisibileCapiturnoIndennita.Enabled = False
        chkRettificaDati.Enabled = False
    End Sub

    Private Sub SvuotaCampi()
        txtNome.Text = ""
        chkVisibileCapiturno.Checked = False
        chkVisibileCapiturnoIndennita.Checked = False
        chkRettificaDati.Checked = False
    End Sub

    ''' <summary>
    ''' Edit, delete and insert are disabled, so nothing can reach turnoCorrente until a row is
    ''' picked or Nuovo is pressed. Enter starts a new entry.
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
    ''' Entered after a row is double-clicked. Enter saves the changes, and delete becomes available
    ''' for the loaded shift.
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
    ''' Only Inserisci saves in this mode, so a new entry cannot overwrite turnoCorrente. Enter
    ''' submits it.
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
    ''' Builds a new DataTable on every call from the values of getTurniAttivi, so the grid shows
    ''' only what that collection returns. The hidden id column is what the double-click handler
    ''' reads back as the lookup key. Its name must match the name used there. Any error is shown to
    ''' the user and logged.
    ''' </summary>
    Public Sub AggiornaGriglia()
        Dim rigaTab As DataRow
        Dim tabella As New DataTable
        Dim elemento As Turni.turno
        Try
            tabella.Columns.Add("id", System.Type.GetType("System.Int32"))
            tabella.Columns.Add("nome", System.Type.GetType("System.String"))
            tabella.Columns.Add("capiturno", System.Type.GetType("System.Boolean"))
            tabella.Columns.Add("capiturnoPers", System.Type.GetType("System.Boolean"))
            tabella.Columns.Add("rettifica", System.Type.GetType("System.Boolean"))

            For Each elemento In datiTurni.getTurniAttivi.Values
                rigaTab = tabella.NewRow
                rigaTab("id") = elemento.id
                rigaTab("nome") = elemento.nome
                rigaTab("capiturno") = elemento.visibileCapiturno
                rigaTab("capiturnoPers") = elemento.visibileCapiturnoAssenzeIndennita
                rigaTab("rettifica") = elemento.rettificaDati
                tabella.Rows.Add(rigaTab)
            Next

            ' Binding creates the grid columns from the table. This is why the column settings
            ' below must come after it.
            grdTurni.DataSource = tabella

            grdTurni.Columns("id").Visible = False
            grdTurni.Columns("nome").HeaderText = "Nome turno"
            grdTurni.Columns("capiturno").HeaderText = "Visibile capiturno"
            grdTurni.Columns("capiturnoPers").HeaderText = "Visibile capiturno pers."
            grdTurni.Columns("rettifica").HeaderText = "Rettifica dati"
            grdTurni.AutoResizeColumns()
            grdTurni.SelectionMode = DataGridViewSelectionMode.FullRowSelect


        Catch ex As Exception
            MsgBox("Errore aggiornamento elenco turni. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmTurno", ex.Message)
        End Try
    End Sub

    Private Sub frmTurno_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Loads the data first, so that getTurniAttivi has content when AggiornaGriglia runs at
        ' the end.
        datiTurni.CaricaTurni()
        SvuotaCampi()
        DisabilitaInserimento()
        ModalitaIniziale()
        AggiornaGriglia()
    End Sub

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        AbilitaInserimento()
        ModInserimento()
        txtNome.Focus()
    End Sub
    ''' <summary>
    ''' Checks only that the name is not empty. A name made of spaces passes.
    ''' </summary>
    Private Function VerificaDati() As Boolean
        If txtNome.Text.Length = 0 Then
            MsgBox("Inserire il nome del turno!", MsgBoxStyle.Exclamation, "Dati incompleti")
            txtNome.Focus()
            Return False
        Else
            Return True
        End If
    End Function
    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        ' The confirmation comes before validation, so an empty name is reported only after the
        ' user answers Yes.
        If MsgBox("Modificare i dati del turno selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.Yes Then
            If VerificaDati() Then
                ' Copies the edited fields onto turnoCorrente before saving. If ModificaTurno
                ' throws, the form stays in edit mode with the typed values kept, so the user can
                ' retry.
                With turnoCorrente
                    .nome = txtNome.Text
                    .visibileCapiturno = chkVisibileCapiturno.Checked
                    .visibileCapiturnoAssenzeIndennita = chkVisibileCapiturnoIndennita.Checked
                    .rettificaDati = chkRettificaDati.Checked
                End With
                Try
                    datiTurni.ModificaTurno(turnoCorrente)
                    SvuotaCampi()
                    DisabilitaInserimento()
                    ModalitaIniziale()
                    AggiornaGriglia()
                Catch ex As Exception
                    MsgBox("Errore modifica turno. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                    utility.LogErrore("frmTurno", "Errore modifica turno. " & ex.Message)
                End Try
            End If
        End If

    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click
        If VerificaDati() Then
            Dim nuovoTurno As Turni.turno
            ' The value returned by getMaxId is used directly as the new id, with no further
            ' change here.
            nuovoTurno.id = datiTurni.getMaxId()
            nuovoTurno.nome = txtNome.Text
            nuovoTurno.visibileCapiturno = chkVisibileCapiturno.Checked
            nuovoTurno.visibileCapiturnoAssenzeIndennita = chkVisibileCapiturnoIndennita.Checked
            nuovoTurno.rettificaDati = chkRettificaDati.Checked
            ' Marked active so the new shift appears when the grid is rebuilt from getTurniAttivi.
            nuovoTurno.attivo = True
            Try
                datiTurni.InserisciTurno(nuovoTurno)
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
                AggiornaGriglia()
            Catch ex As Exception
                MsgBox("Errore inserimento turno. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmTurno", "Errore inserimento turno. " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub grdTurni_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTurni.DoubleClick
        ' The grid uses FullRowSelect, so the first selected cell identifies the whole row. If
        ' nothing is selected, the double-click is ignored.
        If grdTurni.SelectedCells.Count > 0 Then
            Dim riga As DataGridViewRow
            riga = grdTurni.Rows(grdTurni.SelectedCells(0).RowIndex)
            Dim id As Integer
            ' The hidden id cell is converted with Int and then used as the key into
            ' getTurniAttivi.
            id = Int(riga.Cells("id").Value)
            turnoCorrente = datiTurni.getTurniAttivi.Item(id)
            With turnoCorrente
                txtNome.Text = .nome
                chkVisibileCapiturno.Checked = .visibileCapiturno
                chkVisibileCapiturnoIndennita.Checked = .visibileCapiturnoAssenzeIndennita
                chkRettificaDati.Checked = .rettificaDati
            End With
            ModModifica()
            AbilitaInserimento()
        End If

    End Sub

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click
        If MsgBox("Eliminare il turno selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.Yes Then
            Try
                ' Removal goes through DisabilitaTurno and not a delete call. The grid is then
                ' rebuilt from getTurniAttivi.
                datiTurni.DisabilitaTurno(turnoCorrente)
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
                AggiornaGriglia()
            Catch ex As Exception
                MsgBox("Errore eliminazione turno. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmTurno", "Errore eliminazione turno. " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdRipristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRipristina.Click
        ' Opens the restore form as a child of frmMain. It passes the same datiTurni instance, so
        ' the restore form works on the data loaded here.
        frmRipristina.MdiParent = frmMain
        frmRipristina.CaricaElenco("turno", datiTurni)
        frmRipristina.Show()


    End Sub
End Class
