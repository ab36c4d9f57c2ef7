' Windows form for keeping survey records, each holding a cantiere id, a name, start and end
' drilling dates, metres and turni, stored through a PMClasses.Sondaggi object. On load it fills
' the cantiere combo and the grid. Nuovo opens the fields for a new record. Double-clicking a grid
' row loads that record into sondaggioCorrente and the fields for editing or deleting. Each
' successful insert, edit or delete refreshes the grid and returns the form to its initial mode.
' The combo and elencoCantieri are kept in the same order, so a combo index also picks the
' matching cantiere object.
Imports PMClasses

Public Class frmSondaggi

    Private datiCantieri As New cantieri

    Private datiSondaggi As New PMClasses.Sondaggi
    ''' <summary>
    ''' Holds the cantiere objects in the same order as cmbCantiere's items, so
    ''' cmbCantiere.SelectedIndex is also an index into this list. CaricaCantieri fills both
    ''' together.
    ''' </summary>
    Private elencoCantieri As New List(Of cantieri.cantiere)

    ''' <summary>
    ''' Set only by grdSondaggi_DoubleClick. Modifica and Elimina act on it, and those buttons are
    ''' enabled only by ModModifica, which the double-click calls.
    ''' </summary>
    Private sondaggioCorrente As PMClasses.Sondaggi.recordSondaggi

#Region "Routine varie"

    ''' <summary>
    ''' This routine and DisabilitaInserimento switch only the six input controls; the command
    ''' buttons are set by the three mode routines.
    ''' </summary>
    Private Sub AbilitaInserimento()
        cmbCantiere.Enabled = True
        txtNome.Enabled = True
        dtpInizioForo.Enabled = True
        dtpFineForo.Enabled = True
        nudMetri.Enabled = True
        nudTurni.Enabled = True
    End Sub

    Private Sub DisabilitaInserimento()
        cmbCantiere.Enabled = False
        txtNome.Enabled = False
        dtpInizioForo.Enabled = False
        dtpFineForo.Enabled = False
        nudMetri.Enabled = False
        nudTurni.Enabled = False
    End Sub

    Private Sub SvuotaCampi()
        ' With no cantiere selected, VerificaDati rejects the data until the user picks one.
        cmbCantiere.SelectedIndex = -1
        txtNome.Text = ""
        dtpInizioForo.Value = Now
        dtpFineForo.Value = Now
        nudMetri.Value = 0
        nudTurni.Value = 0
    End Sub

    ''' <summary>
    ''' Each mode routine sets which command buttons are live and which one Enter triggers through
    ''' AcceptButton. Nuovo stays enabled in all three modes.
    ''' </summary>
    Private Sub ModalitaIniziale()
        cmdElimina.Enabled() = False
        cmdModifica.Enabled() = False
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        Me.AcceptButton = cmdNuovo
    End Sub

    Private Sub ModModifica()
        cmdElimina.Enabled() = True
        cmdModifica.Enabled() = True
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        Me.AcceptButton = cmdModifica
    End Sub

    Private Sub ModInserimento()
        cmdElimina.Enabled() = False
        cmdModifica.Enabled() = False
        cmdInserisci.Enabled = True
        cmdNuovo.Enabled = True
        Me.AcceptButton = cmdInserisci
    End Sub

    Private Sub CaricaCantieri()
        Try
            Dim itmCantiere As cantieri.cantiere
            ' Both lists are cleared before reloading, so they stay aligned and a repeated call
            ' adds no duplicates.
            elencoCantieri.Clear()
            cmbCantiere.Items.Clear()
            datiCantieri.CaricaCantieri()
            ' Only the cantieri returned by getCantieriAttivi are offered, in the order that
            ' .Values yields them.
            For Each cantiere As cantieri.cantiere In datiCantieri.getCantieriAttivi.Values
                itmCantiere = cantiere
                elencoCantieri.Add(itmCantiere)
                cmbCantiere.Items.Add(itmCantiere.descrizione)
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    Private Sub AggiornaGriglia()
        Try
            ' The grid shows only the records in the range chosen in dtpVisDal and dtpVisAl.
            grdSondaggi.DataSource = datiSondaggi.GetSondaggiDT(dtpVisDal.Value, dtpVisAl.Value)

            Dim dataCorrente As Date
            For riga As Integer = 0 To grdSondaggi.Rows.Count - 1
                'devo gestire due casi speciali:
                '      - data inizio foro
                '      - data fine foro
                'se non sono valori nulli formatto la data come dato breve (gg/mm/aaa)
                If IsDBNull(grdSondaggi.Rows(riga).Cells(4).Value) = False Then
                    ' Cells 4 and 5 are read as the two drilling dates, so this formatting and the
                    ' headers below depend on the column order of the table from GetSondaggiDT.
                    dataCorrente = grdSondaggi.Rows(riga).Cells(4).Value
                    grdSondaggi.Rows(riga).Cells(4).ValueType() = Type.GetType("System.String")
                    grdSondaggi.Rows(riga).Cells(4).Value = FormatDateTime(dataCorrente, DateFormat.ShortDate)
                End If

                'fine foro
                If IsDBNull(grdSondaggi.Rows(riga).Cells(5).Value) = False Then
                    dataCorrente = grdSondaggi.Rows(riga).Cells(5).Value
                    grdSondaggi.Rows(riga).Cells(5).ValueType() = Type.GetType("System.String")
                    grdSondaggi.Rows(riga).Cells(5).Value = FormatDateTime(dataCorrente, DateFormat.ShortDate)
                End If
            Next

            'modifico l'intestazione della griglia
            With grdSondaggi
                ' Column 0 holds the record id that the double-click handler reads back, so it is
                ' hidden but must stay first.
                .Columns(0).Visible = False
                .Columns(1).Visible = False

                .Columns(2).HeaderText = "Cantiere"
                .Columns(3).HeaderText = "Nome sondaggio"
                .Columns(4).HeaderText = "Inizio foro"
                .Columns(5).HeaderText = "Fine foro"
                .Columns(6).HeaderText = "Metri"
                .Columns(7).HeaderText = "Turni"

                .AutoResizeColumns()
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

#End Region

#Region "Eventi form"

    Private Sub frmSondaggi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SvuotaCampi()
        DisabilitaInserimento()

        ' The cantieri must be loaded before any row is double-clicked, because that handler maps
        ' the record's cantiere to a combo index through elencoCantieri.
        CaricaCantieri()

        ModalitaIniziale()

        AggiornaGriglia()
    End Sub

    Private Sub cmdNuovo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        AbilitaInserimento()

        ModInserimento()
        cmbCantiere.Focus()
    End Sub

    ''' <summary>
    ''' Checks only that a cantiere is chosen and the name is not empty. Dates, metres and turni are
    ''' taken as they are, so an end date earlier than the start still passes.
    ''' </summary>
    Private Function VerificaDati() As Boolean
        If cmbCantiere.SelectedIndex < 0 Then
            MsgBox("Selezionare un cantiere!", MsgBoxStyle.Exclamation, "Dati incompleti")
            cmbCantiere.Focus()
            Return False
        End If

        ' A name made only of spaces has a length above zero and is accepted.
        If txtNome.Text.Length = 0 Then
            MsgBox("Inserire il nome del sondaggio!", MsgBoxStyle.Exclamation, "Dati incompleti")
            txtNome.Focus()
            Return False
        End If

        Return True
    End Function

    Private Sub cmdInserisci_Click(sender As System.Object, e As System.EventArgs) Handles cmdInserisci.Click
        Dim dati As New Sondaggi.recordSondaggi

        If VerificaDati() = False Then Exit Sub

        ' This index lookup relies on elencoCantieri and the combo items being in the same order.
        dati.idCantiere = elencoCantieri.Item(cmbCantiere.SelectedIndex).id
        dati.nomeSondaggio = txtNome.Text
        dati.dataInizioForo = dtpInizioForo.Value
        dati.dataFineForo = dtpFineForo.Value
        dati.metriTotali = nudMetri.Value
        dati.turni = nudTurni.Value

        Try
            ' If the insert throws, the fields stay filled and enabled and the mode is unchanged,
            ' so the user can correct the data and retry.
            datiSondaggi.InserisciRecord(dati)

            AggiornaGriglia()

            DisabilitaInserimento()
            SvuotaCampi()
            ModalitaIniziale()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    Private Sub cmdModifica_Click(sender As System.Object, e As System.EventArgs) Handles cmdModifica.Click
        ' The confirmation comes before validation, so answering No changes nothing.
        If MsgBox("Modificare i dati del sondaggio selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") <> MsgBoxResult.Yes Then Exit Sub

        If VerificaDati() = False Then Exit Sub

        ' The fields of sondaggioCorrente are overwritten before the save. If ModificaRecord
        ' throws, the object already holds the edited values.
        With sondaggioCorrente
            .idCantiere = elencoCantieri.Item(cmbCantiere.SelectedIndex).id
            .nomeSondaggio = txtNome.Text
            .dataInizioForo = dtpInizioForo.Value
            .dataFineForo = dtpFineForo.Value
            .metriTotali = nudMetri.Value
            .turni = nudTurni.Value
        End With

        Try
            datiSondaggi.ModificaRecord(sondaggioCorrente)

            AggiornaGriglia()

            DisabilitaInserimento()
            SvuotaCampi()
            ModalitaIniziale()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    Private Sub cmdElimina_Click(sender As System.Object, e As System.EventArgs) Handles cmdElimina.Click
        If MsgBox("Eliminare i dati del sondaggio selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") <> MsgBoxResult.Yes Then Exit Sub

        Try
            ' Deletes the record last loaded by a double-click on the grid.
            datiSondaggi.EliminaRecord(sondaggioCorrente)
            AggiornaGriglia()

            DisabilitaInserimento()
            SvuotaCampi()
            ModalitaIniziale()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    Private Sub grdSondaggi_DoubleClick(sender As System.Object, e As System.EventArgs) Handles grdSondaggi.DoubleClick
        Try
            If grdSondaggi.SelectedCells.Count > 0 Then
                ' Takes the row of the first selected cell, so double-clicking any cell of a row
                ' picks that row.
                Dim rigaCorrente As DataGridViewRow = grdSondaggi.Rows(grdSondaggi.SelectedCells.Item(0).RowIndex)

                ' Reads the id from the hidden first column.
                Dim idCorrente As Integer = Int(rigaCorrente.Cells(0).Value)
                sondaggioCorrente = datiSondaggi.GetRecordById(idCorrente)

                With sondaggioCorrente
                    ' Resetting to -1 first means that a record whose cantiere is not among the
                    ' active ones shows no cantiere, and VerificaDati then blocks saving until one
                    ' is chosen.
                    cmbCantiere.SelectedIndex = -1
                    For i As Integer = 0 To elencoCantieri.Count - 1
                        If elencoCantieri(i).id = .idCantiere Then
                            cmbCantiere.SelectedIndex = i
                            Exit For
                        End If
                    Next
                    txtNome.Text = .nomeSondaggio

                    dtpInizioForo.Value = .dataInizioForo
                    dtpFineForo.Value = .dataFineForo

                    ' nudTurni keeps the default NumericUpDown range of 0 to 100, so a stored value
                    ' outside it makes this assignment throw, and the Catch below reports it.
                    ' nudMetri's maximum is raised to fit the stored metres.
                    nudMetri.Maximum = Math.Max(nudMetri.Maximum, CType(.metriTotali, Decimal))
                    nudMetri.Value = CType(.metriTotali, Decimal)
                    nudTurni.Value = CType(.turni, Decimal)
                End With

                ' The fields are enabled and edit mode is set only after every field has been
                ' filled. If an assignment above throws, the mode stays as it was, although
                ' sondaggioCorrente already holds the newly loaded record.
                AbilitaInserimento()
                ModModifica()

                cmbCantiere.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    Private Sub cmdVisualizza_Click(sender As Object, e As EventArgs) Handles cmdVisualizza.Click
        ' Reloads the grid for the dates currently set in dtpVisDal and dtpVisAl.
        AggiornaGriglia()
    End Sub

#End Region

End Class
