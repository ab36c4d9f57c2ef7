' Keeps the list of active centri di costo held in one cdc object and lets the user add, change
' and delete entries. Load fills that object with CaricaCdc, and AggiornaGriglia copies its active
' entries into a DataTable bound to grdCdc. Each successful button action rebuilds the grid and
' returns the form to its initial state. The form switches between three button modes: initial,
' insert and modify. Double-clicking a grid row is the only place that sets cdcCorretne, and it is
' the only path into modify mode, where the modify and delete commands act on that entry.
Imports PMClasses

Public Class frmAnagraficaCdc

    ''' <summary>
    ''' Holds the data for the whole form; the grid, the edit handlers and frmRipristina all work on
    ''' this same instance.
    ''' </summary>
    Private datiCdc As New cdc
    ''' <summary>
    ''' Stays Nothing until a grid row is double-clicked. The modify and delete buttons stay
    ''' disabled until then, because only ModModifica enables them.
    ''' </summary>
    Private cdcCorretne As cdc.elementoCdc

    ''' <summary>
    ''' Only New and Restore are usable here, and Enter triggers New.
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
    ''' Used after a row has been loaded into the text boxes, so Enter triggers Modifica on that
    ''' entry.
    ''' </summary>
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

        txtCdc.Text = ""
        txtDescrizione.Text = ""

    End Sub

    Private Sub AbilitaInserimento()

        txtCdc.Enabled = True
        txtDescrizione.Enabled = True

    End Sub

    Private Sub DisabilitaInserimento()

        txtCdc.Enabled = False
        txtDescrizione.Enabled = False

    End Sub

    ''' <summary>
    ''' Builds a fresh table on every call, so removed or deactivated entries drop out of the grid.
    ''' Columns are later addressed by position, so the order id, cdc, descrizione must match the
    ''' indexes used below. On error the message is shown and logged, and the previous grid content
    ''' stays bound.
    ''' </summary>
    Public Sub AggiornaGriglia()

        Dim tabella As New DataTable
        Dim riga As DataRow
        Dim elemento As cdc.elementoCdc

        Try

            tabella.Columns.Add("id", Type.GetType("System.Int32"))
            tabella.Columns.Add("cdc", Type.GetType("System.String"))
            tabella.Columns.Add("descrizione", Type.GetType("System.String"))

            For Each elemento In datiCdc.getElencoCdcAttivi.Values

                riga = tabella.NewRow

                riga("id") = elemento.id
                riga("cdc") = elemento.cdc
                riga("descrizione") = elemento.descrizione

                tabella.Rows.Add(riga)

            Next

            grdCdc.DataSource = tabella

            ' The id column is hidden but kept, because the double-click handler reads it to find
            ' the entry again.
            grdCdc.Columns(0).Visible = False
            grdCdc.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            grdCdc.Columns(1).HeaderText = "Centro di costo"
            grdCdc.Columns(2).HeaderText = "Descrizione"

            grdCdc.AutoResizeColumns()

        Catch ex As Exception

            MsgBox("Errore aggiornamento griglia. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmAnagraficaCdc", "Errore aggiornamento griglia. " & ex.Message)

        End Try

    End Sub

    Private Sub frmAnagraficaCdc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The data must be loaded before the grid is filled, since AggiornaGriglia reads from
        ' datiCdc.
        datiCdc.CaricaCdc()

        AggiornaGriglia()

        ModalitaIniziale()
        SvuotaCampi()
        DisabilitaInserimento()

    End Sub

    ''' <summary>
    ''' Checks only for empty text, so a value made only of spaces counts as filled in.
    ''' </summary>
    Private Function VerificaDati() As Boolean

        If txtCdc.Text.Length = 0 Then
            MsgBox("Inserire il centro di costo!", MsgBoxStyle.Exclamation, "Dati incompleti")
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

        txtCdc.Focus()

    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click

        Dim elemento As New cdc.elementoCdc

        If VerificaDati() Then

            elemento.id = datiCdc.getMaxId
            elemento.cdc = txtCdc.Text
            elemento.descrizione = txtDescrizione.Text
            elemento.attivo = True

            ' If the insert fails, the fields and insert mode are kept, so the user can correct
            ' them and retry.
            Try

                datiCdc.InserisciCdc(elemento)
                AggiornaGriglia()

                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()

            Catch ex As Exception

                MsgBox("Errore inserimento nuovo centro di costo. " & ex.Message, MsgBoxStyle.Critical, "Errore inserimento centro di costo")
                utility.LogErrore("frmAnagraficaCdc", "Errore inserimento nuovo centro di costo. " & ex.Message)

            End Try

        End If

    End Sub

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click

        Dim elemento As cdc.elementoCdc

        elemento = cdcCorretne

        ' Confirmation is asked first, and validation runs only after the user answers Yes.
        If MsgBox("Modificare i dati del centro di costo corrente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Modifica") = MsgBoxResult.Yes Then

            If VerificaDati() Then

                elemento.cdc = txtCdc.Text
                elemento.descrizione = txtDescrizione.Text

                Try

                    ' On failure the edited text and modify mode stay as they are.
                    datiCdc.ModificaCdc(elemento)
                    AggiornaGriglia()

                    SvuotaCampi()
                    DisabilitaInserimento()
                    ModalitaIniziale()

                Catch ex As Exception

                    MsgBox("Errore modifica centro di costo. " & ex.Message, MsgBoxStyle.Critical, "Errore modifica centro di costo")
                    utility.LogErrore("frmAnagraficaCdc", "Errore modifica centro di costo. " & ex.Message)

                End Try

            End If

        End If

    End Sub

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click

        If MsgBox("Eliminare il centro di costo selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Elimina") = MsgBoxResult.Yes Then

            Try

                ' Acts on the entry chosen by the last double-click, not on whatever row is
                ' currently highlighted.
                datiCdc.EliminaCdc(cdcCorretne)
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

        frmRipristina.MdiParent = frmMain
        ' Passes the same datiCdc instance, so the restore form works on the data this form uses.
        frmRipristina.CaricaElenco("cdc", datiCdc)
        frmRipristina.Show()

    End Sub

    Private Sub grdCdc_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdCdc.DoubleClick

        Dim id As Integer
        Dim riga As DataGridViewRow

        ' With FullRowSelect, the first selected cell gives the row that was clicked.
        If grdCdc.SelectedCells.Count > 0 Then

            riga = grdCdc.Rows(grdCdc.SelectedCells(0).RowIndex)

            ' The hidden id is read back and used to look the entry up in the active list. The
            ' text boxes are then filled from that entry rather than from the grid cells.
            id = Int(riga.Cells("id").Value)
            cdcCorretne = datiCdc.getElencoCdcAttivi.Item(id)

            SvuotaCampi()
            txtCdc.Text = cdcCorretne.cdc
            txtDescrizione.Text = cdcCorretne.descrizione

            ModModifica()
            AbilitaInserimento()

        End If

    End Sub

End Class
