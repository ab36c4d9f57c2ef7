' A Windows Forms screen for maintaining workshop intervention types: it loads records through a
' TipiInterventiOfficina object, lists the active ones in a grid, and lets the user add, edit or
' deactivate them. Three button modes (initial, edit, insert) set which command buttons are
' enabled and which one Enter triggers. Double-clicking a grid row copies that record into
' interventoCorrente, and the edit and delete handlers act on it. After each successful save the
' form clears and locks the text box, returns to the initial mode and rebuilds the grid.
Imports PMClasses

Public Class frmTipiInterventiOfficina

    'OGGETTODI ACCESSO AI DATI DEI TIPI DI INTERVENTO DI OFFCINA
    Private datiTipiInterventi As New TipiInterventiOfficina
    ''' <summary>
    ''' Filled only by the grid double-click handler; cmdModifica and cmdElimina work on whatever
    ''' record it last received.
    ''' </summary>
    Private interventoCorrente As TipiInterventiOfficina.recordTipoIntervento

    Private Sub AbilitaInserimento()

        Me.txtDescrizione.Enabled = True

    End Sub

    ''' <summary>
    ''' LIMITA L'INSERIMENTO DELLA DESCRIZIONE
    ''' </summary>
    Private Sub DisabilitaInserimento()

        Me.txtDescrizione.Enabled = False

    End Sub


    Private Sub SvuotaCampi()

        Me.txtDescrizione.Text = ""

    End Sub

    ''' <summary>
    ''' Only Nuovo and Ripristina are enabled, so nothing can be saved, edited or deleted until a
    ''' row is picked or a new entry is started.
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
    ''' Reached after a row double-click, so Elimina and Modifica are only enabled while
    ''' interventoCorrente holds a selected record.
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
    ''' Only Inserisci can save here, so a new entry cannot be sent through the edit path by
    ''' mistake.
    ''' </summary>
    Private Sub ModInserimento()

        Me.cmdElimina.Enabled = False
        Me.cmdModifica.Enabled = False
        Me.cmdInserisci.Enabled = True
        Me.cmdNuovo.Enabled = True
        Me.cmdRipristina.Enabled = True
        Me.AcceptButton = Me.cmdInserisci

    End Sub


    ''' <summary>
    ''' AGGIORNA LA GRIGLIA PRINCIPALE
    ''' </summary>
    Public Sub AggiornaGriglia()

        Dim dr As DataRow
        ' The table is rebuilt from scratch on each refresh and rebound, so the grid always
        ' mirrors the current result of getTipiAttivi.
        Dim dt As New DataTable
        Dim iter As TipiInterventiOfficina.recordTipoIntervento

        Try

            dt.Columns.Add("id", Type.GetType("System.Int32"))
            dt.Columns.Add("descrizione", Type.GetType("System.String"))

            For Each iter In datiTipiInterventi.getTipiAttivi.Values

                dr = dt.NewRow
                dr("id") = iter.id
                dr("descrizione") = iter.descrizione
                dt.Rows.Add(dr)

            Next

            Me.grdInterventi.DataSource = dt
            ' The id stays in the bound data while hidden, because the double-click handler reads
            ' it back from the row's cells.
            Me.grdInterventi.Columns("id").Visible = False
            Me.grdInterventi.Columns("descrizione").HeaderText = "Descrizione tipo intervento"
            Me.grdInterventi.AutoResizeColumns()
            Me.grdInterventi.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        Catch ex As Exception

            MsgBox("Errore aggiornamento elenco tipi interventi officina. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmTipiInterventiOfficina", ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' VERIFICA L'INSERIMENTO DEI DATI
    ''' </summary>
    ''' <returns>TRUE SE I DATI SONO CORRETTI</returns>
    Private Function VerificaDati() As Boolean

        ' Only an empty string is rejected; a description made of spaces, such as " ", has length
        ' 1 and passes.
        If Me.txtDescrizione.Text.Length = 0 Then
            MsgBox("Inserire la descrizione!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If

        Return True

    End Function

    Private Sub frmTipiInterventiOfficina_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Data must be loaded before AggiornaGriglia, since the grid is filled from getTipiAttivi.
        datiTipiInterventi.CaricaTipiInterventi()

        SvuotaCampi()
        DisabilitaInserimento()
        ModalitaIniziale()
        AggiornaGriglia()

    End Sub

    Private Sub cmdNuovo_Click(sender As Object, e As System.EventArgs) Handles cmdNuovo.Click

        SvuotaCampi()
        AbilitaInserimento()
        ModInserimento()
        Me.txtDescrizione.Focus()

    End Sub

    Private Sub cmdModifica_Click(sender As Object, e As System.EventArgs) Handles cmdModifica.Click

        ' Confirmation comes first and validation second; the text is copied into
        ' interventoCorrente only after both succeed.
        If MsgBox("Modificare i dati del tipo di intervento selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.Yes Then

            If VerificaDati() Then

                ' If ModificaTipo throws, the form stays in edit mode with the text kept, so the
                ' user can retry.
                interventoCorrente.descrizione = Me.txtDescrizione.Text

                Try

                    datiTipiInterventi.ModificaTipo(interventoCorrente)

                    SvuotaCampi()
                    DisabilitaInserimento()
                    ModalitaIniziale()
                    AggiornaGriglia()

                Catch ex As Exception

                    MsgBox("Errore modifica tipo intervento officina. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                    utility.LogErrore("frmTipiInterventiOfficina", ex.Message)

                End Try

            End If

        End If

    End Sub

    Private Sub cmdInserisci_Click(sender As Object, e As System.EventArgs) Handles cmdInserisci.Click

        If VerificaDati() Then

            Dim intervento As TipiInterventiOfficina.recordTipoIntervento

            ' The id is whatever getMaxId returns; this form does not check it against the
            ' existing records.
            intervento.id = datiTipiInterventi.getMaxId
            intervento.descrizione = Me.txtDescrizione.Text
            ' New records are created active, which is what getTipiAttivi lists in the grid.
            intervento.attivo = True

            Try

                datiTipiInterventi.InserisciTipo(intervento)

                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
                AggiornaGriglia()

            Catch ex As Exception

                MsgBox("Errore inserimento nuovo tipo intervento officina. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmTipiInterventiOfficina", ex.Message)

            End Try

        End If

    End Sub

    Private Sub grdInterventi_DoubleClick(sender As Object, e As System.EventArgs) Handles grdInterventi.DoubleClick

        ' With FullRowSelect the first selected cell belongs to the clicked row, and its row index
        ' is used to find the hidden id.
        If grdInterventi.SelectedCells.Count > 0 Then

            Dim dgr As DataGridViewRow
            Dim idIntervento As Integer

            'SELEZIONE LA RIGA SU CUI SI E' FATTO DOPPIO CLICK
            dgr = grdInterventi.Rows.Item(grdInterventi.SelectedCells(0).RowIndex)
            'RECUPERO L'ID
            idIntervento = Int(dgr.Cells.Item("id").Value)
            'CARICO I DATI DEL TIPO DI INTERVENTO SELEZIONATO
            Me.interventoCorrente = datiTipiInterventi.getTipiAttivi(idIntervento)
            'MODIFICO LA GUI PER PERMETTERE LE VARIE OPERAZIONI
            With Me.interventoCorrente
                Me.txtDescrizione.Text = .descrizione
            End With
            ' Edit mode plus an unlocked text box lets the user change the description, or delete
            ' the record.
            ModModifica()
            AbilitaInserimento()

        End If

    End Sub

    Private Sub cmdElimina_Click(sender As Object, e As System.EventArgs) Handles cmdElimina.Click

        If MsgBox("Eliminare il tipo di intervento selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.Yes Then

            'INFINE, DISABILTITO IL TIPO DI INTERVENTO SELEZIONATO
            Try

                ' Deletion goes through DisabilitaTipo on the record chosen by the last
                ' double-click, followed by the same reset sequence as the other saves.
                Me.datiTipiInterventi.DisabilitaTipo(interventoCorrente)

                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
                AggiornaGriglia()

            Catch ex As Exception

                MsgBox("Errore inserimento nuovo tipo intervento officina. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmTipiInterventiOfficina", ex.Message)

            End Try

        End If

    End Sub

    Private Sub cmdRipristina_Click(sender As Object, e As System.EventArgs) Handles cmdRipristina.Click

        ' The restore form is shown as an MDI child of frmMain and receives this form's data
        ' object with a key string naming the record kind.
        frmRipristina.MdiParent = frmMain
        frmRipristina.CaricaElenco("tipoInterventiOfficina", Me.datiTipiInterventi)
        frmRipristina.Show()

    End Sub

End Class
