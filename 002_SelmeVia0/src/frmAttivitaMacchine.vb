' Maintains the list of machine activities in one form. A grid shows the records returned by the
' repository, and the button handlers insert, edit, deactivate or restore them. One data context
' is created with the form, and every load and save in it goes through that context. The field
' attivitaCorrente carries the record picked in the grid to the edit and delete handlers. After
' each successful action the same steps run: reload the grid, clear the fields, lock the
' description box and reset the buttons.
Imports LinqDataAccess
Imports LinqDataAccess.Produzione
Imports LinqDataAccess.Produzione.Repository
Public Class frmAttivitaMacchine

    ''' <summary>
    ''' Created once for each form instance. The delete handler changes an entity fetched earlier
    ''' and saves through this same context, so that change relies on the context being shared.
    ''' </summary>
    Dim dataModel As Model.ProduzioneDataModel = LinqDALGlobals.Instance.GetNewProduzioneDataContext
    ''' <summary>
    ''' Filled by the double-click handler with an existing record, or by the insert handler with a
    ''' new one. Edit and delete only become enabled through ModModifica, which runs after a
    ''' double-click has set this field.
    ''' </summary>
    Dim attivitaCorrente As Model.AttivitaMacchine

    Dim repository As New AttivitaMacchineRepository

    ''' <summary>
    ''' Idle state: only New and Restore can be clicked, and pressing Enter triggers New.
    ''' </summary>
    Private Sub ModalitaIniziale()
        Me.cmdElimina.Enabled = False
        Me.cmdModifica.Enabled = False
        Me.cmdInserisci.Enabled = False
        Me.cmdNuovo.Enabled = True
        Me.cmdRipristina.Enabled = True
        Me.AcceptButton = Me.cmdNuovo
    End Sub

    ''' <summary>
    ''' Used after a grid row is loaded. Edit and Delete are enabled, and pressing Enter triggers
    ''' Edit.
    ''' </summary>
    Private Sub ModModifica()
        Me.cmdElimina.Enabled = True
        Me.cmdModifica.Enabled = True
        Me.cmdInserisci.Enabled = False
        Me.cmdNuovo.Enabled = True
        Me.cmdRipristina.Enabled = True
        Me.AcceptButton = Me.cmdModifica
    End Sub

    ''' <summary>
    ''' Used while a new record is being entered. Only Insert saves, and pressing Enter triggers it.
    ''' </summary>
    Private Sub ModInserimento()
        Me.cmdElimina.Enabled = False
        Me.cmdModifica.Enabled = False
        Me.cmdInserisci.Enabled = True
        Me.cmdNuovo.Enabled = True
        Me.cmdRipristina.Enabled = True
        Me.AcceptButton = Me.cmdInserisci
    End Sub

    Private Sub SvuotaCampi()
        Me.txtDescrizione.Text = String.Empty
        Me.chkAvanzamento.Checked = False
    End Sub

    Private Sub AbilitaInserimento()
        Me.txtDescrizione.Enabled = True
    End Sub

    Private Sub DisabilitaInserimento()
        Me.txtDescrizione.Enabled = False
    End Sub

    ''' <summary>
    ''' Aggiorna la grdia che riproduce l'elenco delle attività macchinari
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AggiornaGriglia()
        ' The rows are copied into an in-memory table so the grid columns can be hidden and
        ' renamed by position.
        Dim wTabAttMac As New DataTable
        Dim wRigaTab As DataRow

        Try
            wTabAttMac.Columns.Add("id", System.Type.GetType("System.Int32"))
            wTabAttMac.Columns.Add("descrizione", System.Type.GetType("System.String"))

            wTabAttMac.Columns.Add("avanzamento", System.Type.GetType("System.Boolean"))

            'attraverso il repository carico il dataset
            For Each am As Model.AttivitaMacchine In repository.GetAttivitaMacchineAttive(dataModel)
                wRigaTab = wTabAttMac.NewRow
                ' The id column is kept so the double-click handler can look the record up again.
                wRigaTab("id") = am.Id
                wRigaTab("descrizione") = am.Descrizione


                wRigaTab("avanzamento") = am.ConteggiaAvanzamento


                wTabAttMac.Rows.Add(wRigaTab)
            Next

            Me.grdAttivita.DataSource = wTabAttMac
            ' The indexes follow the order of the Add calls: 0 is id (hidden), 1 is descrizione
            ' and 2 is avanzamento.
            Me.grdAttivita.Columns(0).Visible = False

            Me.grdAttivita.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Me.grdAttivita.Columns(1).HeaderText = "Descrizione"
            Me.grdAttivita.Columns(2).HeaderText = "Conteggia Avanzamento"

            Me.grdAttivita.AutoResizeColumns()

        Catch ex As Exception
            ' On failure the error is shown and logged. The grid keeps whatever data source it
            ' already had.
            MsgBox("Errore aggiornamento griglia. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmAttivitaMacchine", "Errore aggiornamento griglia. " & ex.Message)
        End Try

    End Sub

    Private Sub frmAttivitaMacchine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid is filled first, then the buttons, fields and description box are set to their
        ' idle state.
        AggiornaGriglia()
        ModalitaIniziale()
        SvuotaCampi()
        DisabilitaInserimento()
    End Sub

    Private Function VerificaDati() As Boolean

        ' Only empty text is rejected. A single space has length 1 and passes.
        If Me.txtDescrizione.Text.Length = 0 Then
            MsgBox("Inserire la descrizione!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If


        Return True
    End Function

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()

        AbilitaInserimento()
        ModInserimento()

        txtDescrizione.Focus()
    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click

        ' The new object is created before validation. If validation fails, it is simply dropped
        ' and never added.
        attivitaCorrente = New Model.AttivitaMacchine
        If VerificaDati() Then

            attivitaCorrente.Descrizione = txtDescrizione.Text

            ' New records always start active.
            attivitaCorrente.Attiva = True

            attivitaCorrente.ConteggiaAvanzamento = Me.chkAvanzamento.Checked

            Try
                repository.Add(dataModel, attivitaCorrente)
                dataModel.SaveChanges()

                AggiornaGriglia()
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox("Errore inserimento nuova attività macchine. " & ex.Message, MsgBoxStyle.Critical, "Errore inserimento attività")
                utility.LogErrore("frmAttivitaMacchine", "Errore inserimento nuova attività. " & ex.Message)
            End Try
        End If

    End Sub

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        If MsgBox("Modificare i dati dell'attività corrente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Modifica") = MsgBoxResult.Yes Then
            If VerificaDati() Then

                ' modifichiamo l'attività
                attivitaCorrente.Descrizione = txtDescrizione.Text


                attivitaCorrente.ConteggiaAvanzamento = Me.chkAvanzamento.Checked

                Try
                    ' The loaded entity is passed to repository.Add again before saving. The
                    ' outcome depends on how Add treats an entity that the context already holds.
                    repository.Add(dataModel, attivitaCorrente)
                    dataModel.SaveChanges()

                    AggiornaGriglia()
                    SvuotaCampi()
                    DisabilitaInserimento()
                    ModalitaIniziale()
                Catch ex As Exception
                    MsgBox("Errore modifica attività macchine. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                    utility.LogErrore("frmAttivitaMacchine", "Errore modifica attività macchine. " & ex.Message)
                End Try
            End If
        End If

    End Sub

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click
        If MsgBox("Eliminare l'attività selezionata?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Elimina") = MsgBoxResult.Yes Then
            Try

                ' A soft delete: the record is kept with Attiva set to False and then saved. The
                ' grid is reloaded afterwards.
                attivitaCorrente.Attiva = False

                dataModel.SaveChanges()

                AggiornaGriglia()
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox("Errore eliminazione centro di costo. " & ex.Message, MsgBoxStyle.Critical, "Errore eliminazione centro di costo")
                utility.LogErrore("frmAnagraficaCdc", "Errore eliminazione centro di costo. " & ex.Message)
            End Try

        End If

    End Sub

    Private Sub cmdRipristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRipristina.Click

        ' The restore dialog is loaded with the "AttivitaMacchine" list and shown modally. The
        ' form is reset after it closes, whatever the user did in it.
        frmRipristina.CaricaElenco("AttivitaMacchine", Nothing)
        frmRipristina.ShowDialog()

        AggiornaGriglia()
        SvuotaCampi()
        DisabilitaInserimento()
        ModalitaIniziale()

    End Sub

    Private Sub grdAttivita_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAttivita.DoubleClick


        ' The row of the first selected cell is used. With FullRowSelect, a click selects the
        ' whole row.
        If grdAttivita.SelectedCells.Count > 0 Then
            'dobbiamo caricare i dati nella form:
            Dim riga As DataGridViewRow
            Dim idAttivita As Integer

            riga = Me.grdAttivita.Rows(grdAttivita.SelectedCells.Item(0).RowIndex)

            ' The cell value goes through Int and then CInt. For example, a stored 7 gives the id
            ' 7.
            idAttivita = CInt(Int(riga.Cells("id").Value))


            ' The record is fetched through the shared context and becomes the one that edit and
            ' delete act on.
            attivitaCorrente = repository.GetAttivitaMacchineById(dataModel, idAttivita)

            SvuotaCampi()
            Me.txtDescrizione.Text = attivitaCorrente.Descrizione

            Me.chkAvanzamento.Checked = attivitaCorrente.ConteggiaAvanzamento


            ModModifica()
            ' The description is unlocked so it can be changed before Edit is pressed.
            AbilitaInserimento()
        End If
    End Sub
End Class
