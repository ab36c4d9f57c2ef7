' Shows the indennita records from `datiIndennita` in a grid and lets the user add, edit or delete
' them through one description box and one amount box. On load, the fields are cleared and
' disabled, the grid is filled, and only New is available. New opens the fields for an insert.
' Double-clicking a grid row loads that record into `indennitaCorrente` and enables Modify and
' Delete. After each successful write, the grid is reloaded and the form returns to its initial
' state.
Imports PMClasses

Public Class frmIndennita
    Dim datiIndennita As New indennita()

    Private Sub AggiornaGriglia()
        Try
            grdIndennita.DataSource = datiIndennita.GetIndennitaDT()
            ' Column 0 holds the record id, which the double-click handler reads back from the
            ' hidden cell, so it must stay first in the table that `GetIndennitaDT` returns.
            grdIndennita.Columns(0).Visible = False
            grdIndennita.Columns(3).Visible = False
            grdIndennita.AutoResizeColumns()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try

    End Sub

    Private Sub SvuotaCampi()
        txtDescrizione.Text = String.Empty
        nudImporto.Value = 0
    End Sub

    Private Sub DisabilitaCampi()
        txtDescrizione.Enabled = False
        nudImporto.Enabled = False
    End Sub

    Private Sub AbilitaCampi()
        txtDescrizione.Enabled = True
        nudImporto.Enabled = True
    End Sub

    ''' <summary>
    ''' The three mode methods decide which buttons are usable and which one Enter triggers through
    ''' `AcceptButton`.
    ''' </summary>
    Private Sub ModalitaIniziale()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        Me.AcceptButton = cmdNuovo
    End Sub

    Private Sub ModModifica()
        cmdElimina.Enabled = True
        cmdModifica.Enabled = True
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        Me.AcceptButton = cmdModifica
    End Sub

    Private Sub ModInserimento()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = True
        cmdNuovo.Enabled = True
        Me.AcceptButton = cmdInserisci
    End Sub

    Private Function VerificaDati() As Boolean
        ' Text made only of spaces passes this check, because `IsNullOrEmpty` rejects only Nothing
        ' or "".
        If String.IsNullOrEmpty(txtDescrizione.Text) Then
            MsgBox("Inserire la descrizione", MsgBoxStyle.Exclamation, "Dati incompleti")
            VerificaDati = False
            Exit Function
        End If
        ' An amount of zero counts as missing, so a zero-valued record cannot be saved.
        If nudImporto.Value = 0 Then
            MsgBox("Inserire l'importo", MsgBoxStyle.Exclamation, "Dati incompleti")
            VerificaDati = False
            Exit Function
        End If
        VerificaDati = True
    End Function

    Private Sub frmIndennita_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SvuotaCampi()
        DisabilitaCampi()
        AggiornaGriglia()
        ModalitaIniziale()
    End Sub

    ''' <summary>
    ''' This field is set only by the grid double-click, which is the only path that enables Modify
    ''' and Delete, so both act on the last record loaded.
    ''' </summary>
    Dim indennitaCorrente As indennita.recordIndennita

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        AbilitaCampi()
        ModInserimento()
    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click
        Dim nuovaIndennita As indennita.recordIndennita
        nuovaIndennita = New indennita.recordIndennita
        If VerificaDati() Then
            nuovaIndennita.descrizione = txtDescrizione.Text
            nuovaIndennita.importo = nudImporto.Value
            Try
                datiIndennita.InserisciIndennita(nuovaIndennita)
                AggiornaGriglia()
                SvuotaCampi()
                DisabilitaCampi()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                ' On failure the form keeps its fields and mode, so the user can correct the
                ' values and retry.
                Exit Sub
            End Try
        End If
    End Sub

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        ' `And` does not short-circuit, so `VerificaDati` runs and may show its warning even when
        ' the user answers No.
        If MsgBox("Modificare i dati dell'indennità corrente?", vbQuestion + vbYesNo, "Conferma") = MsgBoxResult.Yes And _
            VerificaDati() Then
            With indennitaCorrente
                .descrizione = txtDescrizione.Text
                .importo = nudImporto.Value
            End With
            Try
                ' The record keeps the id it had when it was loaded, and only its description and
                ' amount are overwritten from the fields.
                datiIndennita.ModificaIndennita(indennitaCorrente)
                AggiornaGriglia()
                SvuotaCampi()
                DisabilitaCampi()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                Exit Sub
            End Try
        End If
    End Sub

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click
        If MsgBox("Eliminare i dati dell'indennità corrente?", vbQuestion + vbYesNo, "Conferma") = MsgBoxResult.Yes Then
            Try
                ' Deletion uses the loaded record as it is, and any edits typed into the fields
                ' are ignored.
                datiIndennita.EliminaIndennita(indennitaCorrente)
                AggiornaGriglia()
                SvuotaCampi()
                DisabilitaCampi()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                Exit Sub
            End Try
        End If
    End Sub

    Private Sub grdIndennita_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIndennita.DoubleClick
        If grdIndennita.SelectedCells.Count > 0 Then
            Dim riga As DataGridViewRow
            ' Only the row of the first selected cell is used, even when several rows are
            ' selected.
            riga = grdIndennita.Rows(grdIndennita.SelectedCells.Item(0).RowIndex)
            ' `Int` truncates the cell value, so an id stored as 12.0 becomes 12.
            Dim idIndennita As Integer = Int(riga.Cells(0).Value)

            Try
                indennitaCorrente = datiIndennita.GetIndennitaById(idIndennita)
                With indennitaCorrente
                    txtDescrizione.Text = .descrizione
                    ' If the stored amount is outside the NumericUpDown's Minimum or Maximum, this
                    ' assignment throws and the catch below reports it before the edit mode is
                    ' set.
                    nudImporto.Value = .importo
                End With
                AbilitaCampi()
                ModModifica()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                Exit Sub
            End Try

        End If
    End Sub
End Class
