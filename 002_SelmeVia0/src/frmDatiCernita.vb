' Manages the records handled by `cernita` through one date picker, three numeric text boxes
' (production, sterile, loss) and a grid. The grid lists the records dated within 15 days either
' side of the picker's date. `datiVisualizzati` caches those records, and a double-click in the
' grid looks one up there by id and copies it into `recordCorrente`. Modifica and Elimina then act
' on `recordCorrente`. The `mod*` routines switch between three button states, and each successful
' write clears and disables the fields, resets the buttons and reloads the grid.
Imports PMClasses

Public Class frmDatiCernita

    ''' <summary>
    ''' Every load, insert, update, delete and id request goes through this object.
    ''' </summary>
    Private datiCernita As New cernita
    ''' <summary>
    ''' Stays False while the grid is being rebuilt and after a failed load, so double-clicks are
    ''' ignored until the grid and `datiVisualizzati` agree again.
    ''' </summary>
    Private selezioneAbilitata As Boolean = False
    ''' <summary>
    ''' Holds the records currently in the grid, so a double-click can find the full record by id
    ''' without querying again.
    ''' </summary>
    Private datiVisualizzati As New ArrayList
    ''' <summary>
    ''' Holds the record last picked in the grid; only the double-click handler sets it, and
    ''' Modifica and Elimina read it.
    ''' </summary>
    Dim recordCorrente As cernita.recordCernita

    ''' <summary>
    ''' Idle state: the only action offered is starting a new record.
    ''' </summary>
    Private Sub modIniziale()
        cmdNuovo.Enabled = True
        cmdElimina.Enabled = False
        cmdInserisci.Enabled = False
        cmdModifica.Enabled = False
    End Sub

    ''' <summary>
    ''' Used after a record is picked: it can be saved or deleted, but not inserted again.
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
    ''' Resetting the date to Now also moves the grid's window if `AggiornaGriglia` runs after this.
    ''' </summary>
    Private Sub svuotaCampi()
        dataInserimento.Value = Now
        txtPerdita.Text = "0"
        txtProduzione.Text = "0"
        txtSterile.Text = "0"
    End Sub

    Private Sub disattivaCampi()
        dataInserimento.Enabled = False
        txtPerdita.Enabled = False
        txtProduzione.Enabled = False
        txtSterile.Enabled = False
    End Sub

    Private Sub attivaCampi()
        dataInserimento.Enabled = True
        txtPerdita.Enabled = True
        txtProduzione.Enabled = True
        txtSterile.Enabled = True
    End Sub

    Private Sub AggiornaGriglia()
        Dim dati As New DataTable
        Dim nuovoRecord As DataRow
        Dim recCor As cernita.recordCernita
        Dim style As New DataGridViewCellStyle
        selezioneAbilitata = False
        datiVisualizzati.Clear()

        ' For a picker date D the window runs from D−15 to D+15 days, a span of 31 days.
        Dim dataInizio = DateAdd(DateInterval.Day, -15, dataInserimento.Value)
        Dim dataFine = DateAdd(DateInterval.Day, 15, dataInserimento.Value)
        Try
            datiVisualizzati = datiCernita.caricaDati(dataInizio, dataFine)

            ' Left untyped and hidden below; the double-click handler converts it back with
            ' `CInt`.
            dati.Columns.Add("id")
            dati.Columns.Add("Data", Type.GetType("System.DateTime"))
            dati.Columns.Add("Produzione", Type.GetType("System.Double"))
            dati.Columns.Add("Sterile", Type.GetType("System.Double"))
            dati.Columns.Add("Perdita", Type.GetType("System.Double"))

            For Each recCor In datiVisualizzati
                nuovoRecord = dati.NewRow
                nuovoRecord("id") = recCor.id
                ' Only the short date text reaches the DateTime column, so the time of day is not
                ' shown.
                nuovoRecord("Data") = FormatDateTime(recCor.data, DateFormat.ShortDate)
                nuovoRecord("Produzione") = recCor.produzione
                nuovoRecord("Sterile") = recCor.sterile
                nuovoRecord("Perdita") = recCor.perdita
                dati.Rows.Add(nuovoRecord)
            Next

            grdDatiEsistenti.DataSource = dati
            grdDatiEsistenti.AutoResizeColumns()
            ' These column indexes depend on the order of the `Columns.Add` calls: 0 is id, 1 is
            ' Data and 2 to 4 are the quantities.
            grdDatiEsistenti.Columns(0).Visible = False
            style.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Shows a missing quantity as 0 instead of an empty cell.
            style.NullValue = 0
            grdDatiEsistenti.Columns(2).DefaultCellStyle = style
            grdDatiEsistenti.Columns(3).DefaultCellStyle = style
            grdDatiEsistenti.Columns(4).DefaultCellStyle = style
            grdDatiEsistenti.RowHeadersVisible = False
            selezioneAbilitata = True 'abilita la selezione dei record da modificare/eliminare
        Catch ex As Exception
            utility.LogErrore("frmDatiCernita", "Errore aggiornamento griglia. " & ex.Message)
            MsgBox("Errore aggiornamento griglia!", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub cmdNuovo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuovo.Click
        svuotaCampi()
        modInserisci()
        attivaCampi()
        dataInserimento.Focus()
    End Sub

    ''' <summary>
    ''' Checks loss, then production, then sterile, and stops at the first non-numeric field with
    ''' its own message.
    ''' </summary>
    Private Function verificaDati() As Boolean
        If IsNumeric(txtPerdita.Text) = False Then
            MsgBox("La perdita in tonnellate dev'essere un valore numerico.", MsgBoxStyle.Exclamation, "Dati errati")
            Return False
        End If
        If IsNumeric(txtProduzione.Text) = False Then
            MsgBox("La produzione in tonnellate dev'essere un valore numerico.", MsgBoxStyle.Exclamation, "Dati errati")
            Return False
        End If
        If IsNumeric(txtSterile.Text) = False Then
            MsgBox("Lo sterile in tonnellate dev'essere un valore numerico.", MsgBoxStyle.Exclamation, "Dati errati")
            Return False
        End If
        Return True
    End Function

    Private Sub cmdInserisci_Click(sender As System.Object, e As System.EventArgs) Handles cmdInserisci.Click
        Dim nuovoRecord As cernita.recordCernita
        If verificaDati() = True Then
            ' The new record's id comes from `getMaxId` before the insert.
            nuovoRecord.id = datiCernita.getMaxId()
            nuovoRecord.data = dataInserimento.Value
            nuovoRecord.produzione = CDbl(txtProduzione.Text)
            nuovoRecord.sterile = CDbl(txtSterile.Text)
            nuovoRecord.perdita = CDbl(txtPerdita.Text)
            datiCernita.inserisciRecord(nuovoRecord)
            svuotaCampi()
            disattivaCampi()
            modIniziale()
            ' `svuotaCampi` has already reset the date to Now, so the reloaded grid centres on the
            ' current date.
            AggiornaGriglia()
        End If
    End Sub

    Private Sub frmDatiCernita_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modIniziale()
        disattivaCampi()
        AggiornaGriglia()
    End Sub

    ' Also on CellDoubleClick: Mono raises no CellContentDoubleClick.
    Private Sub grdDatiEsistenti_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdDatiEsistenti.CellContentDoubleClick, grdDatiEsistenti.CellDoubleClick
        ' Needs `selezioneAbilitata` set, and only the selected cell's row index matters.
        Dim riga As DataGridViewRow
        Dim idRecord As Integer
        Dim recCerca As cernita.recordCernita
        If selezioneAbilitata = True Then
            If grdDatiEsistenti.SelectedCells.Count > 0 Then 'la cella di identificazione riga è sempre la prima selezionata
                riga = grdDatiEsistenti.Rows(grdDatiEsistenti.SelectedCells.Item(0).RowIndex)
                ' Reads the id from hidden column 0 of that row.
                idRecord = CInt(riga.Cells(0).Value)
                ' Searches linearly; when no id matches, the fields and buttons stay as they were.
                For Each recCerca In datiVisualizzati
                    If recCerca.id = idRecord Then
                        recordCorrente = recCerca
                        With recordCorrente
                            dataInserimento.Value = .data
                            txtPerdita.Text = .perdita
                            txtProduzione.Text = .produzione
                            txtSterile.Text = .sterile
                        End With
                        modModifica()
                        attivaCampi()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub cmdModifica_Click(sender As System.Object, e As System.EventArgs) Handles cmdModifica.Click
        If verificaDati() = True Then
            If MsgBox("Procedere con la modifica?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.Yes Then
                ' The fields of `recordCorrente` are overwritten but its id is kept, so
                ' `modificaRecord` can address the same record.
                recordCorrente.data = dataInserimento.Value
                recordCorrente.perdita = CDbl(txtPerdita.Text)
                recordCorrente.produzione = CDbl(txtProduzione.Text)
                recordCorrente.sterile = CDbl(txtSterile.Text)
                Try
                    datiCernita.modificaRecord(recordCorrente)
                    ' The grid is reloaded before `svuotaCampi`, so the window still centres on
                    ' the edited record's date.
                    AggiornaGriglia()
                    svuotaCampi()
                    disattivaCampi()
                    modIniziale()
                Catch ex As Exception
                    utility.LogErrore("frmDatiCernita", "Errore nella modifica del record. " & ex.Message)
                    MsgBox("Errore nella modifica del record", MsgBoxStyle.Critical, "Operazione non riuscita")
                    Exit Sub
                End Try
            End If
        End If
    End Sub

    Private Sub cmdElimina_Click(sender As System.Object, e As System.EventArgs) Handles cmdElimina.Click
        ' Elimina is enabled only by `modModifica`, after a double-click has filled
        ' `recordCorrente`.
        If MsgBox("Procedere con l'eliminazione?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.Yes Then
            Try
                datiCernita.eliminaRecord(recordCorrente)
                ' Reloading before clearing keeps the grid centred on the deleted record's date.
                AggiornaGriglia()
                svuotaCampi()
                disattivaCampi()
                modIniziale()
            Catch ex As Exception
                utility.LogErrore("frmDatiCernita", "Errore nell'eliminazione del record. " & ex.Message)
                MsgBox("Errore nell'eliminazione del record", MsgBoxStyle.Critical, "Operazione non riuscita")
                Exit Sub
            End Try
        End If
    End Sub
End Class
