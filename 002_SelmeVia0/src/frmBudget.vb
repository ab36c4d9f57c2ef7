' Provides a form for entering, viewing, changing and deleting monthly budget records for one year
' through a single PMClasses.Budget instance. AggiornaVista reloads the year's records into
' datiVisualizzati and rebuilds the grid. VisualizzaDati finds the record for the chosen month and
' year in that list, loads it into the fields and sets recordCorrente, which Modifica and Elimina
' then act on. Three helpers decide which buttons are enabled, so each handler leaves the form in
' the initial, insert or modify mode. Two flags gate the work: one blocks grid refreshes until
' Load has finished, and the other ignores grid double-clicks while the grid is not ready.
Imports SelmeVia._0.mdlVariabili
Imports PMClasses.Budget

Public Class frmBudget
    ''' <summary>
    ''' Shared by every handler for loading, the existence check, insert, modify and delete.
    ''' </summary>
    Private datiBudget As New PMClasses.Budget
    ''' <summary>
    ''' Holds the list returned by getDatiBudget after the last successful AggiornaVista;
    ''' VisualizzaDati searches only this list.
    ''' </summary>
    Private datiVisualizzati As ArrayList

    Private selezioneAbilitata As Boolean = False
    Private aggiornamentoAbilitato As Boolean = False

    ''' <summary>
    ''' The record last found by VisualizzaDati; Modifica and Elimina send it to datiBudget with its
    ''' original anno and mese.
    ''' </summary>
    Private recordCorrente As PMClasses.Budget.recordBudget

    ''' <summary>
    ''' The initial state after Load and after each successful insert, modify or delete: only Nuovo
    ''' can be used.
    ''' </summary>
    Private Sub modIniziale()
        cmdNuovo.Enabled = True
        cmdElimina.Enabled = False
        cmdInserisci.Enabled = False
        cmdModifica.Enabled = False
    End Sub

    ''' <summary>
    ''' An existing record is on screen, so Inserisci stays off and the same month cannot be
    ''' inserted twice from here.
    ''' </summary>
    Private Sub modModifica()
        cmdNuovo.Enabled = True
        cmdElimina.Enabled = True
        cmdInserisci.Enabled = False
        cmdModifica.Enabled = True
    End Sub

    Private Sub modInserisci()
        cmdNuovo.Enabled = True
        cmdElimina.Enabled = False
        cmdInserisci.Enabled = True
        cmdModifica.Enabled = False
    End Sub

    ''' <summary>
    ''' txtAnno is deliberately left alone, so the chosen year survives each operation; moving
    ''' cmbMese to -1 raises SelectedIndexChanged if it was not already -1.
    ''' </summary>
    Private Sub svuotaCampi()
        cmbMese.SelectedIndex = -1
        txtProdTalco.Text = 0
        txtProdTV.Text = 0
        txtRipNord.Text = 0
        txtRipSud.Text = 0
    End Sub

    Private Sub attivaCampi()
        cmbMese.Enabled = True
        txtAnno.Enabled = True
        txtProdTalco.Enabled = True
        txtProdTV.Enabled = True
        txtRipNord.Enabled = True
        txtRipSud.Enabled = True
    End Sub

    Private Sub disattivaCampi()
        cmbMese.Enabled = False
        txtAnno.Enabled = False
        txtProdTalco.Enabled = False
        txtProdTV.Enabled = False
        txtRipNord.Enabled = False
        txtRipSud.Enabled = False
    End Sub

    Private Sub txtAnno_GotFocus( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles txtAnno.GotFocus

        txtAnno.SelectAll()

    End Sub

    ''' <summary>
    ''' Red text marks an invalid year, and VerificaDati and cmbMese_SelectedIndexChanged rely on
    ''' that colour instead of parsing again. For example, "2010" turns black and reloads the grid,
    ''' while "2008" or "2010.5" turns red and leaves the grid showing the earlier year.
    ''' </summary>
    Private Sub txtAnno_LostFocus( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtAnno.LostFocus

        If txtAnno.Text.Length > 0 Then
            If IsNumeric(txtAnno.Text) Then
                ' The text is converted implicitly: for "2010.5", 2010.5 - 2010 = 0.5, which is
                ' not 0, so the year is rejected.
                If (((txtAnno.Text - Int(txtAnno.Text)) = 0) And _
                    (CDbl(Me.txtAnno.Text) > 2008)) Then
                    txtAnno.ForeColor = Color.Black
                    AggiornaVista()
                    ' Without a month there is no record to look up, so only the grid is
                    ' refreshed.
                    If cmbMese.SelectedIndex >= 0 Then
                        VisualizzaDati()
                    End If
                Else
                    txtAnno.ForeColor = Color.Red
                End If
            Else
                txtAnno.ForeColor = Color.Red
            End If
        Else
            txtAnno.ForeColor = Color.Red
        End If

    End Sub

    Private Sub VisualizzaDati()

        ' Searches only the records loaded by the last AggiornaVista. The loop does not stop at a
        ' match, so the last match wins. If nothing matches, the fields keep their previous
        ' values, while recordCorrente stays reset and Modifica and Elimina stay disabled.
        recordCorrente = Nothing
        cmdModifica.Enabled = False
        cmdElimina.Enabled = False
        For Each rec In datiVisualizzati
            Dim riga As PMClasses.Budget.recordBudget = rec
            ' Combo index 0 stands for mese 1, the same mapping used when filling the grid and
            ' when inserting; e.g. index 2 matches mese 3.
            If (riga.anno = txtAnno.Text And
                riga.mese = cmbMese.SelectedIndex + 1) Then

                recordCorrente = riga

                txtProdTalco.Text = recordCorrente.prodTalco
                txtProdTV.Text = recordCorrente.prodTousVenent
                txtRipNord.Text = recordCorrente.ripNord
                txtRipSud.Text = recordCorrente.ripSud

                ' Turns on the fields and modify mode only when a match is found.
                attivaCampi()
                modModifica()

            End If

        Next rec

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch, passing the current year text to CaricaDati. Any error is
    ''' reported and logged, and the previous grid stays in place.
    ''' </summary>
    Private Sub AggiornaVista()
        Dim recordLetto As recordBudget
        Dim riga As DataRow
        'creazione della tabella che conterrà i dati
        Dim tabella As New DataTable

        Dim stile As New DataGridViewCellStyle

        'il datagridview deve essere aggiornato
        '  solo quando la form è in modalità
        '  operativa
        If aggiornamentoAbilitato = False Then
            Exit Sub
        End If

        'disattiva la selezione dal datagridview
        selezioneAbilitata = False

        Try

            'creazione delle colonne
            tabella.Columns.Add(New DataColumn("Mese"))
            tabella.Columns.Add(New DataColumn("Anno"))
            tabella.Columns.Add(New DataColumn("Produzione Talco"))
            tabella.Columns.Add(New DataColumn("Produzione T.V."))
            tabella.Columns.Add(New DataColumn("Ripiena Nord"))
            tabella.Columns.Add(New DataColumn("Ripiena Sud"))

            'caricamento dei dati nella tabella
            datiBudget.CaricaDati(txtAnno.Text)
            datiVisualizzati = datiBudget.getDatiBudget()

            For Each rec In datiVisualizzati

                recordLetto = rec

                ' Skips records with mese 0 or below, which also keeps cmbMese.Items from being
                ' read at index -1.
                If recordLetto.mese > 0 Then

                    riga = tabella.NewRow()

                    ' Shows the month as the combo's item text, which the grid double-click later
                    ' writes back into cmbMese.SelectedItem.
                    riga("Mese") = cmbMese.Items(recordLetto.mese - 1)
                    riga("Anno") = recordLetto.anno
                    riga("Produzione Talco") = recordLetto.prodTalco
                    riga("Produzione T.V.") = recordLetto.prodTousVenent
                    riga("Ripiena Nord") = recordLetto.ripNord
                    riga("Ripiena Sud") = recordLetto.ripSud

                    tabella.Rows.Add(riga)

                End If

            Next rec

            grdBudget.DataSource = tabella

            grdBudget.AutoResizeColumns()

            'impostazione dello stile di allineamento
            stile.Alignment = DataGridViewContentAlignment.MiddleRight

            ' Columns 2 to 5 are the four quantities and are right-aligned with one shared style;
            ' Mese and Anno keep the default alignment.
            For i = 2 To 5
                grdBudget.Columns(i).DefaultCellStyle = stile
            Next i

            ' Reached only on success, so after an exception grid double-clicks stay ignored until
            ' a later refresh works.
            selezioneAbilitata = True

        Catch ex As Exception
            MsgBox("Errore nell'aggiornamento della griglia contenente i dati inseriti!", _
                   MsgBoxStyle.Critical)
            utility.LogErrore("frmBudget", "Errore aggiornamento griglia. " +
                                       ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Checks the fields in screen order and stops at the first failure, moving focus to that
    ''' control so the user can correct it.
    ''' </summary>
    Private Function VerificaDati() As Boolean

        ' Uses the colour set by txtAnno_LostFocus instead of checking the text again.
        If txtAnno.ForeColor = Color.Red Then
            MsgBox("Controllare che l'anno sia inserito correttamente", _
                   MsgBoxStyle.Exclamation, _
                   "Dati non corretti")
            txtAnno.Focus()
            Return False
        End If

        If cmbMese.SelectedIndex < 0 Then
            MsgBox("Selezionare il mese", _
                   MsgBoxStyle.Exclamation, _
                   "Dati incompleti")
            cmbMese.Focus()
            Return False
        End If

        If txtProdTalco.Text.Length = 0 Or Not IsNumeric(txtProdTalco.Text) Then
            MsgBox("Verificare la produzione di talco prevista!", _
                   MsgBoxStyle.Exclamation, _
                   "Dati non corretti")
            txtProdTalco.Focus()
            Return False
        End If

        If txtProdTV.Text.Length = 0 Or Not IsNumeric(txtProdTV.Text) Then
            MsgBox("Verificare la produzione di tous venent prevista!", _
                   MsgBoxStyle.Exclamation, _
                   "Dati non corretti")
            txtProdTV.Focus()
            Return False
        End If

        If txtRipNord.Text.Length = 0 Or Not IsNumeric(txtRipNord.Text) Then
            MsgBox("Verificare la ripiena prevista a nord!", _
                   MsgBoxStyle.Exclamation, _
                   "Dati non corretti")
            txtRipNord.Focus()
            Return False
        End If

        If txtRipSud.Text.Length = 0 Or Not IsNumeric(txtRipSud.Text) Then
            MsgBox("Verificare la ripiena prevista a sud!", _
                   MsgBoxStyle.Exclamation, _
                   "Dati non corretti")
            txtRipSud.Focus()
            Return False
        End If

        Return True

    End Function

    Private Sub frmBudget_Load( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set while refreshes are still blocked, and it keeps the default colour, so the current
        ' year counts as valid without passing through LostFocus.
        txtAnno.Text = Year(Now)

        modIniziale()

        aggiornamentoAbilitato = False
        selezioneAbilitata = False

        svuotaCampi()
        disattivaCampi()

        ' Refreshes are allowed only after the fields are reset, so events raised by svuotaCampi
        ' cannot rebuild the grid early; then one explicit refresh follows.
        aggiornamentoAbilitato = True

        AggiornaVista()

    End Sub

    Private Sub cmdNuovo_Click( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles cmdNuovo.Click

        svuotaCampi()
        attivaCampi()

        modInserisci()

    End Sub

    Private Sub cmdInserisci_Click( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles cmdInserisci.Click

        Dim recordBudget As PMClasses.Budget.recordBudget

        Try

            If VerificaDati() = False Then
                Exit Sub
            End If

            ' An existing month and year is not inserted again; it is shown instead, and
            ' VisualizzaDati switches the form to modify mode.
            If datiBudget.datiEsistenti(cmbMese.SelectedIndex + 1, txtAnno.Text) = True Then
                MsgBox("Dati già esistenti!", MsgBoxStyle.Exclamation)
                VisualizzaDati()
                Exit Sub
            End If

            ' VerificaDati has already checked these values, but the year passes only the colour
            ' check, so CInt falls inside the Try.
            recordBudget.anno = CInt(txtAnno.Text)
            recordBudget.mese = cmbMese.SelectedIndex + 1
            recordBudget.prodTalco = CDbl(txtProdTalco.Text)
            recordBudget.prodTousVenent = CDbl(txtProdTV.Text)
            recordBudget.ripNord = CDbl(txtRipNord.Text)
            recordBudget.ripSud = CDbl(txtRipSud.Text)

            datiBudget.InserisciRecord(recordBudget)

            svuotaCampi()
            disattivaCampi()

            'aggiornamento della vista dei dati
            AggiornaVista()

            ' Set after the refresh so the form ends in the initial mode with empty, disabled
            ' fields.
            modIniziale()

        Catch ex As Exception
            MsgBox("Errore nell'inserimento dei dati!", _
                   MsgBoxStyle.Exclamation, _
                   "Errore inserimento")
            utility.LogErrore("frmBudget", "Errore inserimento dati. " +
                              ex.Message)
        End Try

    End Sub

    Private Sub cmbMese_SelectedIndexChanged( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles cmbMese.SelectedIndexChanged

        ' Looks up a record only when the year is present and not marked invalid; this also runs
        ' when svuotaCampi clears the month.
        If txtAnno.Text.Length > 0 And txtAnno.ForeColor <> Color.Red Then
            VisualizzaDati()
        End If

    End Sub

    Private Sub cmdModifica_Click( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles cmdModifica.Click

        ' Asks for confirmation before validating, so declining never triggers validation
        ' messages.
        If (MsgBox("Procedere con la modifica dei dati?", _
        MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
        "Conferma modifica dati") = vbNo) Then
            Exit Sub
        End If

        If VerificaDati() = False Then
            Exit Sub
        End If

        'caricamento eventuali modifiche apportate
        '  dall'utente al record
        recordCorrente.prodTalco = txtProdTalco.Text
        recordCorrente.prodTousVenent = txtProdTV.Text
        recordCorrente.ripNord = txtRipNord.Text
        recordCorrente.ripSud = txtRipSud.Text

        ' The texts were converted implicitly into recordCorrente above, and only the four
        ' quantities change; anno and mese still come from the record VisualizzaDati found.
        Try
            datiBudget.ModificaRecord(recordCorrente)
            svuotaCampi()
            disattivaCampi()
            modIniziale()
            AggiornaVista()
        Catch ex As Exception
            MsgBox("Errore nella modifica dei dati!", _
                   MsgBoxStyle.Exclamation, _
                   "Errore modifica")
            utility.LogErrore("frmBudget", "Errore modifica dati. " + _
                               ex.Message)
        End Try

    End Sub

    Private Sub cmdElimina_Click( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles cmdElimina.Click

        If (MsgBox("Procedere con l'eliminazione dei dati selezionati?", _
        MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
        "Conferma eliminazione dati") = vbNo) Then
            Exit Sub
        End If

        Try
            ' Deletes recordCorrente without calling VerificaDati, relying on Elimina being
            ' enabled only after VisualizzaDati has found a match.
            datiBudget.EliminaRecord(recordCorrente)
            svuotaCampi()
            disattivaCampi()
            modIniziale()
            AggiornaVista()
        Catch ex As Exception
            MsgBox("Errore nell'eliminazione dei dati!", _
            MsgBoxStyle.Exclamation, _
            "Errore eliminazione")
            utility.LogErrore("frmBudget", "Errore eliminazione dati. " + _
                               ex.Message)
        End Try

    End Sub

    Private Sub grdBudget_CellContentDoubleClick( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles grdBudget.CellContentDoubleClick, grdBudget.CellDoubleClick
        ' Also on CellDoubleClick: Mono raises no CellContentDoubleClick.

        If selezioneAbilitata = False Then
            Exit Sub
        End If

        Dim riga As DataGridViewRow
        ' Uses the row of the first selected cell instead of the event's row index.
        riga = grdBudget.Rows(grdBudget.SelectedCells(0).RowIndex)

        ' Changing the month raises SelectedIndexChanged, which searches with the old year text;
        ' the call below searches again once the year is set.
        cmbMese.SelectedItem = riga.Cells(0).Value
        ' Setting Text raises no LostFocus, so the grid is not reloaded; the row comes from the
        ' year already loaded, so VisualizzaDati can find it.
        txtAnno.Text = riga.Cells(1).Value

        VisualizzaDati()

    End Sub

End Class
