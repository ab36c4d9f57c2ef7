' Shows a grid of glossary site activities and lets the user add, rename, soft-delete and restore
' them through one data context held for the form's lifetime. Each action reads or changes
' attivitaCorrente, saves through dataModel.SaveChanges, then rebuilds the grid and returns the
' form to its initial mode. Double-clicking a grid row loads that record into attivitaCorrente and
' enables Modifica and Elimina, so one of them can only be used after a row has been
' double-clicked. Nuovo clears the field and switches to insert mode.
Imports LinqDataAccess.Produzione.Model
Imports LinqDataAccess.Produzione.Repository

Public Class frmGlossarioAttivitaCantieri

#Region "Variabili"

    ''' <summary>
    ''' Every query and save in the form goes through this one context, so an entity loaded here and
    ''' changed later is written by the next SaveChanges.
    ''' </summary>
    Dim dataModel As ProduzioneDataModel = LinqDataAccess.LinqDALGlobals.Instance.GetNewProduzioneDataContext()
    ''' <summary>
    ''' Set either by a grid double-click (an existing record) or by cmdInserisci (a new one);
    ''' Modifica and Elimina act on whatever it holds.
    ''' </summary>
    Dim attivitaCorrente As GlossarioAttivitaCantieri
    Dim repository As New GlossarioAttivitaCantieriRepository

#End Region

#Region "Funzioni e routine"

    ''' <summary>
    ''' The three mode routines each set all five buttons and the AcceptButton, so Enter runs the
    ''' action that fits the current mode.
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

    Private Sub SvuotaCampi()
        txtNome.Text = String.Empty
    End Sub

    Private Sub AbilitaInserimento()
        txtNome.Enabled = True
    End Sub

    Private Sub DisabilitaInserimento()
        txtNome.Enabled = False
    End Sub

    Public Sub AggiornaGriglia()
        ' A new table is built on every refresh, so the grid never keeps rows from a previous
        ' load.
        Dim tabella As New DataTable
        Dim riga As DataRow

        Try
            ' Column order matters: after binding, column 0 ("id") is hidden and column 1 gets its
            ' header by position.
            tabella.Columns.Add("id", Type.GetType("System.Int32"))
            tabella.Columns.Add("descrizione", Type.GetType("System.String"))

            For Each attivita As GlossarioAttivitaCantieri In repository.GetAttivitaCantieriAttive(dataModel)
                riga = tabella.NewRow
                riga.Item("id") = attivita.Id
                riga.Item("descrizione") = attivita.Nome
                tabella.Rows.Add(riga)
            Next

            grdAttivita.DataSource = tabella
            grdAttivita.Columns(0).Visible = False
            grdAttivita.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            grdAttivita.Columns(1).HeaderText = "Nome breve"
            grdAttivita.AutoResizeColumns()

        Catch ex As Exception
            MsgBox("Errore aggiornamento griglia. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmGlossarioAttivitaCantieri", "Errore aggiornamento griglia. " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the grid first, then puts the buttons and the text box in their idle state.
    ''' </summary>
    Private Sub frmGlossarioAttivitaCantieri_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AggiornaGriglia()
        ModalitaIniziale()
        SvuotaCampi()
        DisabilitaInserimento()
    End Sub

    Private Function VerificaDati() As Boolean
        ' Only an empty field is rejected; a name of spaces has Length above zero and passes.
        If txtNome.Text.Length = 0 Then
            MsgBox("Inserire il nome!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If

        Return True
    End Function

#End Region

#Region "Eventi"

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        AbilitaInserimento()
        ModInserimento()
        txtNome.Focus()
    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click
        ' A fresh object is created before validation, so even a rejected insert replaces
        ' attivitaCorrente.
        attivitaCorrente = New GlossarioAttivitaCantieri

        If VerificaDati() Then
            attivitaCorrente.Nome = txtNome.Text
            ' New records always start flagged active.
            attivitaCorrente.Attiva = True

            Try
                repository.Add(dataModel, attivitaCorrente)
                dataModel.SaveChanges()

                AggiornaGriglia()
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox("Errore inserimento nuova attività cantieri in glossario. " & ex.Message, MsgBoxStyle.Critical, "Errore inserimento attività")
                utility.LogErrore("frmAttivitaMacchine", "Errore inserimento nuova attività cantieri in glossario. " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        If MsgBox("Modificare i dati dell'attività corrente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Modifica") = MsgBoxResult.Yes Then
            If VerificaDati() Then
                attivitaCorrente.Nome = txtNome.Text
                Try
                    ' The same Add call used for inserts is made on the record loaded by the
                    ' double-click, and SaveChanges then writes the new name.
                    repository.Add(dataModel, attivitaCorrente)
                    dataModel.SaveChanges()

                    AggiornaGriglia()
                    SvuotaCampi()
                    DisabilitaInserimento()
                    ModalitaIniziale()
                Catch ex As Exception
                    MsgBox("Errore modifica attività  cantieri in glossario. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                    utility.LogErrore("frmAttivitaMacchine", "Errore modifica attività  cantieri in glossario. " & ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click
        If MsgBox("Eliminare l'attività selezionata?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Elimina") = MsgBoxResult.Yes Then
            Try
                ' Deletion only sets the flag to False and saves; the record remains in the store.
                attivitaCorrente.Attiva = False
                dataModel.SaveChanges()

                AggiornaGriglia()
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox("Errore eliminazione attività cantieri in glossario. " & ex.Message, MsgBoxStyle.Critical, "Errore eliminazione centro di costo")
                utility.LogErrore("frmAnagraficaCdc", "Errore eliminazione attività cantieri in glossario. " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdRipristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRipristina.Click
        ' The table name is passed with Nothing as the second argument; ShowDialog is modal, so
        ' the refresh below runs only after that dialog closes.
        frmRipristina.CaricaElenco("GlossarioAttivitaCantieri", Nothing)
        frmRipristina.ShowDialog()

        AggiornaGriglia()
        SvuotaCampi()
        DisabilitaInserimento()
        ModalitaIniziale()
    End Sub

#End Region

    Private Sub grdAttivita_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAttivita.DoubleClick
        ' Skips double-clicks that leave no cell selected, such as on an empty grid.
        If grdAttivita.SelectedCells.Count > 0 Then
            ' The row is taken from the first selected cell, which with FullRowSelect is a cell of
            ' the clicked row.
            Dim rigaSelezionata As DataGridViewRow = grdAttivita.Rows(grdAttivita.SelectedCells(0).RowIndex)
            Dim idAttivita As Integer

            ' Reads the hidden column by name; Int truncates and CInt converts, so a stored 7
            ' gives 7.
            idAttivita = CInt(Int(rigaSelezionata.Cells("id").Value))

            ' The record is fetched again through the shared context instead of being built from
            ' grid values, so later edits act on a tracked entity.
            attivitaCorrente = repository.GetAttivitaCantieriById(dataModel, idAttivita)

            SvuotaCampi()

            txtNome.Text = attivitaCorrente.Nome

            ' Switches to edit mode last, after the text box holds the loaded name.
            ModModifica()
            AbilitaInserimento()
        End If
    End Sub
End Class
