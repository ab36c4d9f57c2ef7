' Maintains the list of active sites: a grid shows them, and one shared set of fields is used to
' create, change or delete a site through the datiCantieri object. Load fills the level and
' subledger combo boxes and keeps lookup tables that map each displayed description back to its
' record, then builds the grid. Double-clicking a row copies that site into the fields and
' switches to edit mode, while cmdNuovo clears the fields for insertion. The three mode methods
' decide which buttons are live and which one Enter triggers, and each successful save or delete
' refreshes the grid and returns to the initial mode.
Imports PMClasses

Public Class frmCantieri

    ''' <summary>
    ''' Source for every grid refresh, insert, change and delete. CaricaCantieri must run before
    ''' getCantieriAttivi is read.
    ''' </summary>
    Dim datiCantieri As New cantieri
    ''' <summary>
    ''' Site loaded by the last grid double-click. cmdModifica starts from it, so an edit applies to
    ''' the row that was double-clicked last.
    ''' </summary>
    Dim cantiereCorrente As cantieri.cantiere
    ''' <summary>
    ''' Maps each combo description to its livello record so the selected text can be turned back
    ''' into an id. Keys are descriptions, so Hashtable.Add throws if two active levels share a
    ''' description or if CaricaLivelli runs again without clearing this table.
    ''' </summary>
    Dim livelliCaricati As New Hashtable
    ''' <summary>
    ''' Same description-to-record lookup for subledgers, including the placeholder entry added
    ''' first.
    ''' </summary>
    Dim subledgerCaricati As New Hashtable

    Private Sub CaricaLivelli()
        Dim datiLivelli As New livelli
        Dim livello As livelli.livello
        cmbLivello.Items.Clear()
        datiLivelli.CaricaDati()
        ' The combo text and the hashtable key are the same description, which is how the insert
        ' and edit handlers find the record again.
        For Each livello In datiLivelli.getLivelliAttivi.Values
            cmbLivello.Items.Add(livello.descrizione)
            livelliCaricati.Add(livello.descrizione, livello)
        Next
    End Sub

    Private Sub CaricaSubledger()
        Dim datiSub As New Subledger
        Dim elemento As Subledger.elementoSubledger

        cmbSubLedger.Items.Clear()

        datiSub.CaricaSubledger()

        'prepara il valore di default
        elemento.attivo = True
        ' Placeholder with id 0 is added before the real entries, so it sits at index 0. Choosing
        ' it stores id 0 and this description on the site.
        elemento.descrizione = "Non impostato"
        elemento.id = 0
        elemento.subledger = "Non impostato"
        cmbSubLedger.Items.Add(elemento.descrizione)
        subledgerCaricati.Add(elemento.descrizione, elemento)

        For Each elemento In datiSub.getElencoSubledgerAttivi.Values
            cmbSubLedger.Items.Add(elemento.descrizione)
            subledgerCaricati.Add(elemento.descrizione, elemento)
        Next
    End Sub

#Region "Gestione modalita"

    ''' <summary>
    ''' Nothing is loaded yet, so only new and restore are live and Enter triggers cmdNuovo.
    ''' grdCantieri_SelectionChanged can still re-enable cmdElimina.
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
    ''' Edit mode follows a double-click, and Enter triggers cmdModifica.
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
    ''' Insert mode follows cmdNuovo, and Enter triggers cmdInserisci.
    ''' </summary>
    Private Sub ModInserimento()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = True

        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True

        Me.AcceptButton = cmdInserisci
    End Sub

#End Region

#Region "Gestione Campi"
    Private Sub SvuotaCampi()
        txtNome.Text = ""
        ' SelectedIndex -1 leaves no selection. The save handlers read that as "do not set level
        ' or subledger".
        cmbLivello.SelectedIndex = -1
        cmbSubLedger.SelectedIndex = -1
        ' All five zone options are cleared, so VerificaDati refuses a save until one is chosen
        ' again.
        optGenerale.Checked = False
        optNord.Checked = False
        optSud.Checked = False
        optEstensioneSud.Checked = False
        optEstensioneNord.Checked = False
        chkRampa.Checked = False
        chkEsplorazione.Checked = False
    End Sub

    Private Sub AttivaCampi()
        txtNome.Enabled = True
        cmbLivello.Enabled = True
        cmbSubLedger.Enabled = True
        ' Enabling the group box also enables the option buttons inside it.
        gbZona.Enabled = True
        chkRampa.Enabled = True
        chkEsplorazione.Enabled = True
    End Sub

    Private Sub DisattivaCampi()
        txtNome.Enabled = False
        cmbLivello.Enabled = False
        cmbSubLedger.Enabled = False
        gbZona.Enabled = False
        chkRampa.Enabled = False
        chkEsplorazione.Enabled = False
    End Sub
#End Region


    ''' <summary>
    ''' Sites are loaded before the grid is built, and both combos are filled before the fields are
    ''' cleared and locked.
    ''' </summary>
    Private Sub frmCantieri_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        datiCantieri.CaricaCantieri()
        Me.ModalitaIniziale()
        Me.CaricaLivelli()
        Me.CaricaSubledger()
        Me.SvuotaCampi()
        Me.DisattivaCampi()
        Me.AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch with a new DataTable on each call, so it shows the current
    ''' state of datiCantieri after any insert, edit or delete.
    ''' </summary>
    Sub AggiornaGriglia()
        Try
            Dim dt As New DataTable
            Dim dr As DataRow
            Dim cantiere As cantieri.cantiere

            dt.Columns.Add("id", Type.GetType("System.Int32"))
            dt.Columns.Add("descrizione", Type.GetType("System.String"))
            dt.Columns.Add("zona", Type.GetType("System.String"))
            dt.Columns.Add("livello", Type.GetType("System.String"))
            dt.Columns.Add("subledger", Type.GetType("System.String"))
            dt.Columns.Add("rampa", Type.GetType("System.Boolean"))
            dt.Columns.Add("esplorazione", Type.GetType("System.Boolean"))

            For Each cantiere In datiCantieri.getCantieriAttivi.Values
                dr = dt.NewRow
                dr("id") = cantiere.id
                dr("descrizione") = cantiere.descrizione
                ' Zone codes 0 to 4 must match the ones written by the save handlers and read by
                ' the double-click handler. Any other value leaves the cell empty.
                Select Case cantiere.zona
                    Case 0
                        dr("zona") = "Rod. Nord"
                    Case 1
                        dr("zona") = "Rod. Sud"
                    Case 2
                        dr("zona") = "Generale"
                    Case 3
                        dr("zona") = "Esten. Sud"
                    Case 4
                        dr("zona") = "Esten. Nord"
                End Select
                dr("livello") = cantiere.descLivello
                dr("subledger") = cantiere.descSubledger
                dr("rampa") = cantiere.rampa
                dr("esplorazione") = cantiere.esplorazione

                dt.Rows.Add(dr)
            Next
            ' Binding creates the grid columns in the order they were added above, so the indexes
            ' 0 to 6 below depend on that order. Column 0 holds the id, which is hidden but is
            ' still read by the delete and double-click handlers.
            grdCantieri.DataSource = dt
            grdCantieri.Columns(0).Visible = False

            grdCantieri.Columns(1).HeaderText = "Descrizione"
            grdCantieri.Columns(2).HeaderText = "Zona"
            grdCantieri.Columns(3).HeaderText = "Livello"
            grdCantieri.Columns(4).HeaderText = "Subledger"
            grdCantieri.Columns(5).HeaderText = "Rampa"
            grdCantieri.Columns(6).HeaderText = "Esplorazione"
            grdCantieri.SelectionMode = DataGridViewSelectionMode.FullRowSelect


            grdCantieri.AutoResizeColumns()
        Catch ex As Exception
            ' On failure the error is shown and logged, and the grid keeps its previous content.
            MsgBox("Errore aggiornamento griglia. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmCantieri", "Errore aggiornamento griglia. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears and unlocks the fields for a new site, with focus placed on the name.
    ''' </summary>
    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        Me.SvuotaCampi()
        Me.AttivaCampi()
        Me.ModInserimento()
        txtNome.Focus()
    End Sub

    ''' <summary>
    ''' Only the name and the zone are required, and level and subledger may stay empty. An empty
    ''' name fails, but a name made only of spaces passes.
    ''' </summary>
    Private Function VerificaDati() As Boolean
        If txtNome.Text.Length = 0 Then
            MsgBox("Inserire il nome del cantiere!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If

        ' Not uses a non-short-circuit And, so all five options are read. The check fails only
        ' when none of them is checked.
        If Not optGenerale.Checked And Not optNord.Checked And Not optSud.Checked And Not optEstensioneSud.Checked And Not optEstensioneNord.Checked Then
            MsgBox("Selezionare la zona!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If

        Return True
    End Function

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click
        Dim temp As New cantieri.cantiere
        Dim livello As livelli.livello
        Dim elemSubledger As Subledger.elementoSubledger

        If Me.VerificaDati Then
            ' The new id comes from datiCantieri.getMaxId.
            temp.id = datiCantieri.getMaxId
            temp.attivo = True
            temp.descrizione = txtNome.Text
            ' zona
            If optGenerale.Checked Then temp.zona = 2
            If optNord.Checked Then temp.zona = 0
            If optSud.Checked Then temp.zona = 1
            If optEstensioneSud.Checked Then temp.zona = 3
            If optEstensioneNord.Checked Then temp.zona = 4
            ' livello
            If cmbLivello.SelectedIndex >= 0 Then
                ' SelectedItem is the description string, which is also the hashtable key.
                livello = livelliCaricati(cmbLivello.SelectedItem)
                temp.idLivello = livello.id
                temp.descLivello = livello.descrizione
            End If
            ' subledger
            If cmbSubLedger.SelectedIndex >= 0 Then
                elemSubledger = subledgerCaricati(cmbSubLedger.SelectedItem)
                temp.idSubledger = elemSubledger.id
                temp.descSubledger = elemSubledger.descrizione
            End If

            temp.rampa = chkRampa.Checked
            temp.esplorazione = chkEsplorazione.Checked

            ' Fields are cleared only after both the insert and the refresh succeed, so on failure
            ' the typed data stays for another attempt.
            Try
                datiCantieri.InserisciCantiere(temp)
                Me.AggiornaGriglia()
                Me.SvuotaCampi()
                Me.DisattivaCampi()
                Me.ModalitaIniziale()
            Catch ex As Exception
                MsgBox("Errore inserimento cantiere. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmCantieri", "Errore inserimento cantiere. " & ex.Message)
            End Try

        End If
    End Sub

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        Dim temp As cantieri.cantiere
        Dim livello As livelli.livello
        Dim elemSubledger As Subledger.elementoSubledger

        ' temp starts from the double-clicked site. Fields not set below, such as id and attivo,
        ' and the level or subledger when none is selected, keep their stored values.
        temp = Me.cantiereCorrente
        If MsgBox("Modificare il cantiere selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Modifica") = MsgBoxResult.Yes Then
            If Me.VerificaDati Then
                temp.descrizione = txtNome.Text
                If optGenerale.Checked Then temp.zona = 2
                If optNord.Checked Then temp.zona = 0
                If optSud.Checked Then temp.zona = 1
                If optEstensioneSud.Checked Then temp.zona = 3
                If optEstensioneNord.Checked Then temp.zona = 4
                If cmbLivello.SelectedIndex > -1 Then
                    livello = livelliCaricati(cmbLivello.SelectedItem)
                    temp.idLivello = livello.id
                    temp.descLivello = livello.descrizione
                End If
                If cmbSubLedger.SelectedIndex > -1 Then
                    elemSubledger = subledgerCaricati(cmbSubLedger.SelectedItem)
                    temp.idSubledger = elemSubledger.id
                    temp.descSubledger = elemSubledger.descrizione
                End If

                temp.rampa = chkRampa.Checked
                temp.esplorazione = chkEsplorazione.Checked

                Try
                    datiCantieri.ModificaCantiere(temp)
                    Me.AggiornaGriglia()
                    Me.SvuotaCampi()
                    Me.DisattivaCampi()
                    Me.ModalitaIniziale()
                Catch ex As Exception
                    MsgBox("Errore modifica cantiere. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                    utility.LogErrore("frmCantieri", "Errore modifica cantiere. " & ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click
        Dim MyText As String = "Eliminare"
        Dim id As Integer
        Dim elenco As New Dictionary(Of Integer, cantieri.cantiere)

        ' Builds the prompt text, for example "Eliminare i 3 cantieri selezionati?" followed by
        ' one name per line.
        If grdCantieri.SelectedRows.Count = 1 Then
            MyText = MyText & " il cantiere selezionato?"
        Else
            MyText = MyText & " i " & grdCantieri.SelectedRows.Count & " cantieri selezionati?"
        End If

        For Each dr In Me.grdCantieri.SelectedRows
            ' The id comes from the hidden column 0 of each selected row.
            id = Int(dr.Cells("id").Value)
            ' Each selected site is read into elenco, so cantiereCorrente is left as it was.
            elenco.Add(id, datiCantieri.getCantieriAttivi(id))
            MyText = MyText & vbNewLine & elenco(id).descrizione
        Next

        If MessageBox.Show(MyText, "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Try
                ' If one deletion throws, the loop stops at that point and the handler does not
                ' undo sites already passed to EliminaCantiere. The grid then keeps showing its
                ' earlier rows.
                For Each item As KeyValuePair(Of Integer, cantieri.cantiere) In elenco
                    datiCantieri.EliminaCantiere(item.Value)
                Next
                Me.AggiornaGriglia()
                Me.SvuotaCampi()
                Me.DisattivaCampi()
                Me.ModalitaIniziale()
            Catch ex As Exception
                MsgBox("Errore eliminazione cantieri. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmCantieri", "Errore eliminazione cantiere. " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdRipristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRipristina.Click
        ' Passes the same datiCantieri object, so the restore form works on the data this form
        ' uses.
        frmRipristina.MdiParent = frmMain
        frmRipristina.CaricaElenco("cantiere", datiCantieri)
        frmRipristina.Show()
    End Sub

    Private Sub grdCantieri_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCantieri.DoubleClick
        Dim Riga As DataGridViewRow
        Dim id As Integer

        If grdCantieri.SelectedCells.Count > 0 Then
            ' Uses the row of the first selected cell, so when several rows are selected only one
            ' site is loaded.
            Riga = grdCantieri.Rows(grdCantieri.SelectedCells(0).RowIndex)
            id = Int(Riga.Cells("id").Value)
            cantiereCorrente = datiCantieri.getCantieriAttivi(id)

            txtNome.Text = cantiereCorrente.descrizione
            ' zona
            Select Case cantiereCorrente.zona
                Case 0
                    optNord.Checked = True
                Case 1
                    optSud.Checked = True
                Case 2
                    optGenerale.Checked = True
                Case 3
                    optEstensioneSud.Checked = True
                Case 4
                    optEstensioneNord.Checked = True
            End Select
            ' An empty description or "n.a." means no subledger. IndexOf returns -1 for a
            ' description not in the combo, which also clears the selection.
            If cantiereCorrente.descSubledger.Length > 0 And cantiereCorrente.descSubledger <> "n.a." Then
                cmbSubLedger.SelectedIndex = cmbSubLedger.Items.IndexOf(cantiereCorrente.descSubledger)
            Else
                cmbSubLedger.SelectedIndex = -1
            End If
            ' Same rule for the level: empty, "n.a." or a description not listed leaves no level
            ' selected.
            If cantiereCorrente.descLivello.Length > 0 And cantiereCorrente.descLivello <> "n.a." Then
                cmbLivello.SelectedIndex = cmbLivello.Items.IndexOf(cantiereCorrente.descLivello)
            Else
                cmbLivello.SelectedIndex = -1
            End If
            chkRampa.Checked = cantiereCorrente.rampa
            chkEsplorazione.Checked = cantiereCorrente.esplorazione

            ' Switches to edit mode and unlocks the fields, so cmdModifica and Enter act on
            ' cantiereCorrente.
            Me.ModModifica()
            Me.AttivaCampi()
        End If
    End Sub

    Private Sub grdCantieri_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCantieri.SelectionChanged
        ' This runs after every selection change, so cmdElimina follows the grid selection and can
        ' be enabled in initial or insert mode whenever rows are selected.
        If grdCantieri.SelectedRows.Count > 0 Then
            cmdElimina.Enabled = True
        Else
            cmdElimina.Enabled = False
        End If
    End Sub

    Private Sub optGenerale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optGenerale.CheckedChanged

    End Sub
End Class
