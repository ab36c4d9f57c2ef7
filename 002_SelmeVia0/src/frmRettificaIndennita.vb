' A Windows Forms form for viewing, adding, editing and deleting allowance assignments on the date
' chosen in the date picker. On load it fills the operaio, capoturno and indennita combo boxes. It
' keeps the lists behind them in fields, so each combo's SelectedIndex maps directly to an entry
' of its list. The grid shows the assignments for the picker's date and reloads whenever that date
' changes or data is saved. Double-clicking a row loads that assignment into recordCorrente, which
' the modify and delete buttons then act on.
Imports PMClasses

Public Class frmRettificaIndennita
    Private datiIndennita As New indennita
    ''' <summary>
    ''' Holds either the record built by cmdInserisci or the one loaded by a grid double-click;
    ''' cmdModifica and cmdElimina act on it and are enabled only by ModModifica, which runs after a
    ''' successful load.
    ''' </summary>
    Private recordCorrente As indennita.recordIndennitaAssegnata
    Private elencoIndennita As List(Of indennita.recordIndennita)
    Private datiOperai As New Operai
    ''' <summary>
    ''' elencoCapiturno is the subset of elencoOperai whose capoturno flag is True, in the same
    ''' order, and matches cmbCapoturno item for item.
    ''' </summary>
    Private elencoOperai, elencoCapiturno As List(Of Operai.operaio)

#Region "Modifica modalità interfaccia"
    ''' <summary>
    ''' Only Nuovo is enabled and Enter triggers it, so no modify, insert or delete can start
    ''' without first choosing a mode.
    ''' </summary>
    Private Sub ModalitaIniziale()
        Me.cmdElimina.Enabled = False
        Me.cmdModifica.Enabled = False
        Me.cmdInserisci.Enabled = False
        Me.cmdNuovo.Enabled = True
        Me.AcceptButton = Me.cmdNuovo
    End Sub
    Private Sub ModModifica()
        Me.cmdElimina.Enabled = True
        Me.cmdModifica.Enabled = True
        Me.cmdInserisci.Enabled = False
        Me.cmdNuovo.Enabled = True
        Me.AcceptButton = Me.cmdModifica
    End Sub
    Private Sub ModInserimento()
        Me.cmdElimina.Enabled = False
        Me.cmdModifica.Enabled = False
        Me.cmdInserisci.Enabled = True
        Me.cmdNuovo.Enabled = True
        Me.AcceptButton = Me.cmdInserisci
    End Sub
    Private Sub AbilitaInserimento()
        Me.cmbCapoturno.Enabled = True
        Me.cmbOperaio.Enabled = True
        Me.cmbIndennita.Enabled = True
        Me.nudIndennita.Enabled = True

    End Sub
    Private Sub DisabilitaInserimento()
        Me.cmbCapoturno.Enabled = False
        Me.cmbOperaio.Enabled = False
        Me.cmbIndennita.Enabled = False
        Me.nudIndennita.Enabled = False
    End Sub
    ''' <summary>
    ''' Index -1 leaves each combo with no selection, which VerificaDati treats as missing data for
    ''' operaio and indennita.
    ''' </summary>
    Private Sub SvuotaCampi()
        Me.cmbCapoturno.SelectedIndex = -1
        Me.cmbOperaio.SelectedIndex = -1
        Me.cmbIndennita.SelectedIndex = -1

        Me.nudIndennita.Value = 1
    End Sub
#End Region


    ''' <summary>
    ''' Items are appended without clearing, so the index-to-list mapping stays correct only if this
    ''' runs once, as it does from Load.
    ''' </summary>
    Private Sub PopolaCombo()
        elencoOperai = Me.datiOperai.GetOperaiAttiviOrdinati
        elencoCapiturno = New List(Of Operai.operaio)
        For Each oper In elencoOperai
            ' A capoturno appears in both combos at different positions: with [A capo, B, C capo],
            ' C is index 1 in cmbCapoturno but index 2 in cmbOperaio.
            If oper.capoturno = True Then
                Me.elencoCapiturno.Add(oper)
                Me.cmbCapoturno.Items.Add(oper.cognome + " " + oper.nome)
            End If

            Me.cmbOperaio.Items.Add(oper.cognome + " " + oper.nome)
        Next
        Me.elencoIndennita = datiIndennita.GetIndennita
        For Each ind In elencoIndennita
            Me.cmbIndennita.Items.Add(ind.descrizione)
        Next
    End Sub

    Private Sub AggiornaGriglia()
        Me.grdIndennita.DataSource = datiIndennita.GetIndennitaAssegnateDT(Me.dtpIndennita.Value)
        Me.grdIndennita.AutoResizeColumns()
        ' Column 0 is hidden but still read by the double-click handler as the assignment id.
        Me.grdIndennita.Columns(0).Visible = False
    End Sub

    Private Sub frmRettificaIndennita_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Call SvuotaCampi()
        Call DisabilitaInserimento()
        Call ModalitaIniziale()
        Call PopolaCombo()
        ' Changing the date may raise ValueChanged, which refreshes the grid; the explicit call
        ' below fills it even when the event does not fire.
        Me.dtpIndennita.Value = Today
        Call AggiornaGriglia()
    End Sub
    ''' <summary>
    ''' The capoturno is optional; the function stops at the first missing required selection, after
    ''' showing its message.
    ''' </summary>
    Private Function VerificaDati() As Boolean
        If Me.cmbOperaio.SelectedIndex < 0 Then
            MsgBox("Selezionare l'operaio a cui assegnare l'indennità!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If
        If Me.cmbIndennita.SelectedIndex < 0 Then
            MsgBox("Selezionare l'indennità da assegnare!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If

        Return True
    End Function

    Private Sub cmdNuovo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuovo.Click
        Call AbilitaInserimento()
        Call SvuotaCampi()
        Call ModInserimento()


    End Sub

    Private Sub cmdInserisci_Click(sender As System.Object, e As System.EventArgs) Handles cmdInserisci.Click
        If VerificaDati() = True Then
            Try
                recordCorrente = New indennita.recordIndennitaAssegnata
                With recordCorrente
                    .data = Me.dtpIndennita.Value
                    .dataInserimento = Today
                    .idIndennita = elencoIndennita(Me.cmbIndennita.SelectedIndex).id
                    ' An assignment with no capoturno is stored with matricola -1.
                    If Me.cmbCapoturno.SelectedIndex > -1 Then
                        .matricolaCapoturno = elencoCapiturno(Me.cmbCapoturno.SelectedIndex).matricola
                    Else
                        .matricolaCapoturno = -1

                    End If
                    .matricolaOperaio = elencoOperai(Me.cmbOperaio.SelectedIndex).matricola
                    .numeroIndennita = Me.nudIndennita.Value
                End With
                datiIndennita.AssegnaIndennita(recordCorrente)
                Call AggiornaGriglia()
                Call SvuotaCampi()
                Call DisabilitaInserimento()
                Call ModalitaIniziale()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
            End Try
        End If
    End Sub

    Private Sub grdIndennita_DoubleClick(sender As Object, e As System.EventArgs) Handles grdIndennita.DoubleClick
        ' With nothing selected there is no row to read, so the handler returns without changing
        ' state.
        If Me.grdIndennita.SelectedCells.Count = 0 Then Exit Sub
        Dim row As DataGridViewRow = Me.grdIndennita.Rows(Me.grdIndennita.SelectedCells(0).RowIndex)
        Dim idRettifica As Integer = Int(row.Cells(0).Value)

        Try
            recordCorrente = datiIndennita.GetIndennitaAssegnataById(idRettifica)
            ' Clearing first means a value not found in the lists below leaves its combo empty
            ' instead of showing the previous selection.
            Call SvuotaCampi()
            Call AbilitaInserimento()
            Call ModModifica()
            With recordCorrente
                ' Setting the date can raise ValueChanged, reloading the grid for the record's
                ' date.
                Me.dtpIndennita.Value = .data


                ' A stored capoturno of -1 matches no entry, so the combo stays empty.
                For count = 0 To elencoCapiturno.Count - 1
                    If elencoCapiturno(count).matricola = .matricolaCapoturno Then
                        Me.cmbCapoturno.SelectedIndex = count
                        Exit For
                    End If
                Next

                ' If the worker is not in elencoOperai, the combo stays at -1 and VerificaDati
                ' will block a later modification until one is chosen.
                For count = 0 To elencoOperai.Count - 1
                    If elencoOperai(count).matricola = .matricolaOperaio Then
                        Me.cmbOperaio.SelectedIndex = count
                        Exit For
                    End If
                Next
                For count = 0 To elencoIndennita.Count - 1
                    If elencoIndennita(count).id = .idIndennita Then
                        Me.cmbIndennita.SelectedIndex = count
                        Exit For
                    End If
                Next
                Me.nudIndennita.Value = .numeroIndennita

            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    ''' <summary>
    ''' The loaded record is updated in place after the user confirms; its identity comes from the
    ''' earlier double-click.
    ''' </summary>
    Private Sub cmdModifica_Click(sender As System.Object, e As System.EventArgs) Handles cmdModifica.Click
        If MsgBox("Modificare i dati dell'assegnazione indennità corrente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma modifica") = MsgBoxResult.Yes Then
            If VerificaDati() = True Then
                Try
                    With recordCorrente
                        If Me.cmbCapoturno.SelectedIndex > -1 Then
                            .matricolaCapoturno = elencoCapiturno(Me.cmbCapoturno.SelectedIndex).matricola
                        Else
                            .matricolaCapoturno = -1
                        End If
                        .matricolaOperaio = elencoOperai(Me.cmbOperaio.SelectedIndex).matricola
                        .idIndennita = elencoIndennita(cmbIndennita.SelectedIndex).id
                        .numeroIndennita = Me.nudIndennita.Value
                        ' The date comes from the picker, so changing it before saving moves the
                        ' assignment to the new date.
                        .data = dtpIndennita.Value
                    End With
                    datiIndennita.ModificaIndennitaAssegnata(recordCorrente)
                    Call SvuotaCampi()
                    Call DisabilitaInserimento()
                    Call ModalitaIniziale()
                    ' The reload runs after the fields are cleared, showing the saved change in
                    ' the grid.
                    Call AggiornaGriglia()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the record last loaded by a double-click, after a yes/no confirmation; on error the
    ''' message is shown and the mode is left unchanged.
    ''' </summary>
    Private Sub cmdElimina_Click(sender As System.Object, e As System.EventArgs) Handles cmdElimina.Click
        If MsgBox("Eliminare i dati dell'assegnazione indennità corrente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma eliminazione") = MsgBoxResult.Yes Then
            Try
                datiIndennita.EliminaIndennitaAssegnata(recordCorrente)
                Call SvuotaCampi()
                Call DisabilitaInserimento()
                Call ModalitaIniziale()
                Call AggiornaGriglia()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Every date change, including the one made when loading a record, reloads the grid for that
    ''' date.
    ''' </summary>
    Private Sub dtpIndennita_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpIndennita.ValueChanged
        Call AggiornaGriglia()
    End Sub
End Class
