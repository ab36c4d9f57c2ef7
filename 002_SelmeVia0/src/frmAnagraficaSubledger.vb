' Maintenance form for subledger records: it loads them into a Subledger data object, lists the
' active ones in a grid, and lets the user insert, edit or delete them. Double-clicking a row
' stores that record in subledgerCorrente and copies it into the text boxes, and the edit and
' delete handlers then act on that stored record. Three mode methods set which buttons are enabled
' and which one Enter triggers. After each successful write the grid is rebuilt, the fields are
' cleared and locked, and the form returns to its initial mode; data errors are shown and logged,
' not rethrown.
Imports PMClasses

Public Class frmAnagraficaSubledger

    Private datiSubledger As New Subledger
    ''' <summary>
    ''' Set only by the grid double-click, which is also the only path that calls ModModifica and so
    ''' enables the edit and delete buttons that read it.
    ''' </summary>
    Private subledgerCorrente As Subledger.elementoSubledger

    ''' <summary>
    ''' Starting state with nothing selected: only New and Restore can be used.
    ''' </summary>
    Private Sub ModalitaIniziale()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        ' AcceptButton is the button clicked by Enter; each mode points it at the action that mode
        ' expects.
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
        txtSubledger.Text = ""
        txtDescrizione.Text = ""
    End Sub

    Private Sub AbilitaInserimento()
        txtSubledger.Enabled = True
        txtDescrizione.Enabled = True
    End Sub

    Private Sub DisabilitaInserimento()
        txtSubledger.Enabled = False
        txtDescrizione.Enabled = False
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from a new DataTable on every call, so the grid always mirrors the data
    ''' object's current active list.
    ''' </summary>
    Public Sub AggiornaGriglia()
        Dim dt As New DataTable
        Dim row As DataRow
        Dim s As Subledger.elementoSubledger
        Try
            dt.Columns.Add("id", Type.GetType("System.Int32"))
            dt.Columns.Add("subledger", Type.GetType("System.String"))
            dt.Columns.Add("descrizione", Type.GetType("System.String"))

            ' The same collection is looked up by id in the double-click handler, so the hidden id
            ' column is what links a grid row back to its record.
            For Each s In datiSubledger.getElencoSubledgerAttivi.Values

                row = dt.NewRow()
                row.Item("id") = s.id
                row.Item("subledger") = s.subledger
                row.Item("descrizione") = s.descrizione
                dt.Rows.Add(row)

            Next

            grdSubledger.DataSource = dt
            ' Column indexes follow the order the columns were added above: 0 is id, 1 is
            ' subledger, 2 is descrizione.
            grdSubledger.Columns(0).Visible = False
            grdSubledger.Columns(1).HeaderText = "Subledger"
            grdSubledger.Columns(2).HeaderText = "Descrizione"

            grdSubledger.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            grdSubledger.AutoResizeColumns()
        Catch ex As Exception
            MsgBox("Errore aggiornamento griglia. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmAnagraficaSubledger", "Errore aggiornamento griglia. " & ex.Message)
        End Try

    End Sub

    Private Sub frmAnagraficaSubledger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Data must be loaded before the grid is built, or the grid would show no rows.
        datiSubledger.CaricaSubledger()
        AggiornaGriglia()
        ModalitaIniziale()
        SvuotaCampi()
        DisabilitaInserimento()
    End Sub

    ''' <summary>
    ''' Fields are checked in order and the first empty one stops with its message; only length is
    ''' tested, so text made only of spaces passes.
    ''' </summary>
    Private Function VerificaDati() As Boolean
        If txtSubledger.Text.Length = 0 Then
            MsgBox("Inserire il subledger!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If

        If txtDescrizione.Text.Length = 0 Then
            MsgBox("Inserire la descrizione!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If

        Return True
    End Function
    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        AbilitaInserimento()
        ModInserimento()
        txtSubledger.Focus()
    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click
        Dim s As New Subledger.elementoSubledger
        If VerificaDati() Then
            ' The new record's id is taken straight from getMaxId.
            s.id = datiSubledger.getMaxId
            s.subledger = txtSubledger.Text
            s.descrizione = txtDescrizione.Text
            ' New records are marked active so the grid refresh that follows lists them.
            s.attivo = True
            Try
                datiSubledger.InserisciSubledger(s)
                AggiornaGriglia()
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox("Errore inserimento subledger. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmAnagraficaSubledger", "Errore inserimento subledger. " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        Dim s As Subledger.elementoSubledger = subledgerCorrente
        ' Confirmation is asked before validation, so a No leaves the record and fields untouched.
        If MsgBox("Modificare i dati del subledger selezionato?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Modifica") = MsgBoxResult.Yes Then

            If VerificaDati() Then
                ' Only the two text fields are overwritten; id and attivo keep the values of the
                ' selected record.
                s.subledger = txtSubledger.Text
                s.descrizione = txtDescrizione.Text

                Try
                    datiSubledger.ModificaSubledger(s)
                    AggiornaGriglia()
                    SvuotaCampi()
                    DisabilitaInserimento()
                    ModalitaIniziale()
                Catch ex As Exception
                    MsgBox("Errore modifica subledger. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                    utility.LogErrore("frmAnagraficaSubledger", "Errore modifica subledger. " & ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click
        ' On No nothing changes and the selected record stays loaded in edit mode.
        If MsgBox("Eliminare i dati del subledger selezionato?", MsgBoxStyle.YesNo, "Elimina") = MsgBoxResult.Yes Then
            Try
                datiSubledger.EliminaSubledger(subledgerCorrente)
                AggiornaGriglia()
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox("Errore eliminazione subledger. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmAnagraficaSubledger", "Errore eliminazione subledger. " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdRipristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRipristina.Click
        ' The restore form opens inside the main MDI window and receives this form's data object,
        ' tagged with the kind "subledger".
        frmRipristina.MdiParent = frmMain
        frmRipristina.CaricaElenco("subledger", datiSubledger)
        frmRipristina.Show()
    End Sub

    Private Sub grdSubledger_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSubledger.DoubleClick
        ' With full-row selection any selected cell identifies the row, so the first one is
        ' enough.
        If grdSubledger.SelectedCells.Count > 0 Then
            Dim riga As DataGridViewRow = grdSubledger.Rows(grdSubledger.SelectedCells(0).RowIndex)
            ' For example, a row whose hidden id cell holds 7 loads the active record stored under
            ' 7.
            Dim elementoID As Integer = Int(riga.Cells("id").Value)
            subledgerCorrente = datiSubledger.getElencoSubledgerAttivi.Item(elementoID)
            SvuotaCampi()
            txtSubledger.Text = subledgerCorrente.subledger
            txtDescrizione.Text = subledgerCorrente.descrizione
            ModModifica()
            AbilitaInserimento()
        End If
    End Sub
End Class
