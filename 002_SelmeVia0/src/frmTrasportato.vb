' Edits one day's production, transported quantity and stock for four areas (Nord, Sud, EstSud,
' EstNord) through PMClasses.Trasportato. Changing the date in selData loads that day's record
' into the text boxes and switches to edit mode. When the day has no record, it fills production
' from Produzione totals, sets transport to zero and switches to insert mode. Leaving a production
' or transport box recomputes stock from the previous record, unless chkFisso lets the user type
' it. Insert and edit save the record, ask the data layer to recompute stock from that date, then
' reload the day and a grid covering fifteen days either side.
Imports PMClasses

Public Class frmTrasportato
    ''' <summary>
    ''' Data-layer object used for every read, insert, update and stock recalculation on this form.
    ''' </summary>
    Dim datiTrasportato As New PMClasses.Trasportato
    ''' <summary>
    ''' Stays False until the Load handler sets it, so AggiornaGriglia builds nothing before then.
    ''' </summary>
    Private aggiornamentoAbilitato As Boolean
    ''' <summary>
    ''' Lets a grid double-click change the date only after a grid rebuild has finished without
    ''' error.
    ''' </summary>
    Dim selezioneAbilitata As Boolean = False
    ''' <summary>
    ''' Records shown in the grid, from fifteen days before to fifteen days after the selected date.
    ''' </summary>
    Dim datiVisualizzati As Hashtable
    ''' <summary>
    ''' Record loaded for the selected day, which cmdModifica writes back; it is set to Nothing when
    ''' the day has no stored record.
    ''' </summary>
    Dim recordCorrente As Trasportato.RecordTrasportato

    ''' <summary>
    ''' Turns all three action buttons off until the first date load picks insert or edit mode.
    ''' </summary>
    Private Sub ModalitaIniziale()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = False

    End Sub
    ''' <summary>
    ''' Edit mode: Enter triggers cmdModifica, and delete is enabled because a stored record exists
    ''' for the day.
    ''' </summary>
    Private Sub ModModifica()
        cmdElimina.Enabled = True
        cmdModifica.Enabled = True
        cmdInserisci.Enabled = False
        Me.AcceptButton = cmdModifica
    End Sub
    ''' <summary>
    ''' Insert mode: Enter triggers cmdInserisci.
    ''' </summary>
    Private Sub ModInserimento()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = True
        Me.AcceptButton = cmdInserisci

    End Sub

    Private Sub DisabilitaInserimento()

        txtStockN.Enabled = False
        txtStockS.Enabled = False
        txtStockES.Enabled = False
        txtStockEN.Enabled = False
        txtTraspN.Enabled = False
        txtTraspS.Enabled = False


    End Sub

    ''' <summary>
    ''' Normal entry: North and South stock boxes are enabled but read-only, so they show the
    ''' computed value, and chkFisso is enabled so the user can switch to fixed stock.
    ''' </summary>
    Private Sub AbilitaInserimento()
        txtStockN.Enabled = True
        txtStockS.Enabled = True
        txtStockES.Enabled = True
        txtStockEN.Enabled = True
        txtTraspN.Enabled = True
        txtTraspS.Enabled = True

        txtStockN.ReadOnly = True
        txtStockS.ReadOnly = True

        chkFisso.Enabled = True
    End Sub
    ''' <summary>
    ''' Fixed-stock entry: North and South stock boxes become writable, and chkFisso's own state is
    ''' not changed here.
    ''' </summary>
    Private Sub AbilitaInserimentoFisso()

        txtStockN.Enabled = True
        txtStockS.Enabled = True
        txtStockES.Enabled = True
        txtStockEN.Enabled = True
        txtTraspN.Enabled = True
        txtTraspS.Enabled = True

        txtStockN.ReadOnly = False
        txtStockS.ReadOnly = False

    End Sub


    ''' <summary>
    ''' Switches which stock boxes accept typing, and puts focus on North stock so the user can type
    ''' it at once.
    ''' </summary>
    Private Sub chkFisso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFisso.CheckedChanged
        If chkFisso.Checked Then
            AbilitaInserimentoFisso()
            txtStockN.Focus()
        Else
            AbilitaInserimento()
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected day into the boxes and picks edit or insert mode, then rebuilds the grid
    ''' around the new date.
    ''' </summary>
    Private Sub selData_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selData.ValueChanged
        Dim ProduzioneDati As New Produzione
        Dim totali As PMClasses.Produzione.totaliProduzione
        Dim risultato As PMClasses.Trasportato.RecordTrasportato
        Dim datiLetti As Hashtable
        ' Asks for a range that starts and ends on the selected date.
        datiLetti = datiTrasportato.LeggiDati(selData.Value, selData.Value)

        If datiLetti.Count > 0 Then
            ' The key is built from year, month and day only, so a time of day in selData.Value
            ' does not break the lookup.
            Dim dataRicercata As New Date(selData.Value.Year, selData.Value.Month, selData.Value.Day)
            risultato = datiLetti(dataRicercata)

            ' Kept so cmdModifica can write the edits back onto the same record, including its id.
            recordCorrente = risultato

            txtProdN.Text = risultato.prodNord
            txtProdS.Text = risultato.prodSud
            txtProdES.Text = risultato.prodEstSud
            txtProdEN.Text = risultato.prodEstNord
            txtTraspN.Text = risultato.traspNord
            txtTraspS.Text = risultato.traspSud
            txtTraspES.Text = risultato.traspEstSud
            txtTraspEN.Text = risultato.traspEstNord
            txtStockN.Text = risultato.stockNord
            txtStockS.Text = risultato.stockSud
            txtStockES.Text = risultato.stockEstSud
            txtStockEN.Text = risultato.stockEstNord
            ' The three totals are summed from the record's own fields rather than read from
            ' storage.
            txtPTot.Text = risultato.prodSud + risultato.prodNord + risultato.prodEstSud + risultato.prodEstNord
            txtTraspTot.Text = risultato.traspNord + risultato.traspSud + risultato.traspEstSud + risultato.traspEstNord
            txtStockTot.Text = risultato.stockSud + risultato.stockNord + risultato.stockEstSud + risultato.stockEstNord

            ' The stored fisso flag decides whether North and South stock open writable. The
            ' explicit call also covers the case where Checked already has that value, because
            ' then no CheckedChanged event fires.
            If risultato.fisso Then
                chkFisso.Checked = True
                AbilitaInserimentoFisso()

            Else
                chkFisso.Checked = False
                AbilitaInserimento()

            End If
            ModModifica()

        Else
            ' With no stored record, production comes from the Produzione totals for the day and
            ' transport starts at zero, so ricalcolaStock derives stock as previous stock plus
            ' production.
            ModInserimento()
            totali = ProduzioneDati.TotaleProduzione(selData.Value, selData.Value, 0, -1)

            txtProdN.Text = totali.totNord
            txtProdS.Text = totali.totSud
            txtProdES.Text = totali.totEstSud
            txtProdEN.Text = totali.totEstNord
            txtPTot.Text = totali.prodTotale
            txtTraspN.Text = 0
            txtTraspS.Text = 0
            txtTraspES.Text = 0
            txtTraspEN.Text = 0

            chkFisso.Checked = False
            ricalcolaStock()

            ' Cleared so a record from another day is not kept as the edit target.
            recordCorrente = Nothing
        End If
        AggiornaGriglia()

    End Sub
    ''' <summary>
    ''' Recomputes each area's stock as the previous record's stock plus production minus transport,
    ''' then refreshes the three total boxes. For example, previous North stock 100 with production
    ''' 40 and transport 30 gives 110.
    ''' </summary>
    Private Sub ricalcolaStock()
        ' Leaves every box untouched while any transport box is not numeric, for example while it
        ' is empty. Production boxes are not checked here.
        If Not IsNumeric(txtTraspN.Text) OrElse Not IsNumeric(txtTraspS.Text) OrElse Not IsNumeric(txtTraspES.Text) OrElse Not IsNumeric(txtTraspEN.Text) Then Exit Sub

        Dim prodN As Double
        Dim prodS As Double
        Dim prodES As Double
        Dim prodEN As Double
        Dim traspN As Double
        Dim traspS As Double
        Dim traspES As Double
        Dim traspEN As Double
        Dim prodTotale As Double
        Dim traspTotale As Double
        Dim stockTotale As Double
        Dim stockOldN As Double
        Dim stockOldS As Double
        Dim stockOldES As Double
        Dim stockOldEN As Double

        Dim stockNNew As Double
        Dim stockSNew As Double
        Dim stockESNew As Double
        Dim stockENNew As Double

        Dim recordPrecedente As PMClasses.Trasportato.RecordTrasportato
        Try
            ' Fetches the previous record by the selected date. On failure the user is told, the
            ' error is logged, and nothing is recalculated.
            recordPrecedente = datiTrasportato.recordPrecedente(selData.Value)
        Catch ex As Exception
            MsgBox("Errore recupero dati trasportato per ricalcolare lo stock!", MsgBoxStyle.Exclamation, "Errore caricamento dati")
            utility.LogErrore("frmTrasportato", "Errore recupero dati trasportato per ricalcolare lo stock!" + ex.Message)
            Exit Sub
        End Try

        stockOldN = recordPrecedente.stockNord
        stockOldS = recordPrecedente.stockSud
        stockOldES = recordPrecedente.stockEstSud
        stockOldEN = recordPrecedente.stockEstNord
        prodN = utility.ConvertiAVirgola(txtProdN.Text)
        prodS = utility.ConvertiAVirgola(txtProdS.Text)
        prodES = utility.ConvertiAVirgola(txtProdES.Text)
        prodEN = utility.ConvertiAVirgola(txtProdEN.Text)
        traspN = utility.ConvertiAVirgola(txtTraspN.Text)
        traspS = utility.ConvertiAVirgola(txtTraspS.Text)
        traspES = utility.ConvertiAVirgola(txtTraspES.Text)
        traspEN = utility.ConvertiAVirgola(txtTraspEN.Text)

        ' In fixed mode the stock boxes are read back as typed, so the totals reflect the typed
        ' values.
        If chkFisso.Checked Then
            stockNNew = utility.ConvertiAVirgola(txtStockN.Text)
            stockSNew = utility.ConvertiAVirgola(txtStockS.Text)
            stockESNew = utility.ConvertiAVirgola(txtStockES.Text)
            stockENNew = utility.ConvertiAVirgola(txtStockEN.Text)
        Else
            stockNNew = stockOldN + prodN - traspN
            stockSNew = stockOldS + prodS - traspS
            stockESNew = stockOldES + prodES - traspES
            stockENNew = stockOldEN + prodEN - traspEN
        End If

        prodTotale = prodN + prodS + prodES + prodEN
        traspTotale = traspN + traspS + traspES + traspEN
        ' Stock total is summed from the new stock values, so in fixed mode it is the sum of the
        ' typed ones.
        stockTotale = stockNNew + stockSNew + stockESNew + stockENNew

        ' While chkFisso is checked the four stock boxes keep the values typed by hand.
        txtStockN.Text = stockNNew
        txtStockS.Text = stockSNew
        txtStockES.Text = stockESNew
        txtStockEN.Text = stockENNew
        txtPTot.Text = prodTotale
        txtTraspTot.Text = traspTotale
        txtStockTot.Text = stockTotale


    End Sub

    ''' <summary>
    ''' Each of the eight production and transport boxes recalculates when it loses focus, but only
    ''' if it is not empty.
    ''' </summary>
    Private Sub txtProdN_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProdN.LostFocus
        If txtProdN.Text.Length > 0 Then
            ricalcolaStock()
        End If
    End Sub

    Private Sub txtProdS_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProdS.LostFocus
        If txtProdS.Text.Length > 0 Then
            ricalcolaStock()
        End If
    End Sub

    Private Sub txtProdES_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProdES.LostFocus
        If txtProdES.Text.Length > 0 Then
            ricalcolaStock()
        End If
    End Sub

    Private Sub txtProdEN_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProdEN.LostFocus
        If txtProdEN.Text.Length > 0 Then
            ricalcolaStock()
        End If
    End Sub
    Private Sub txtTraspN_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTraspN.LostFocus
        If txtTraspN.Text.Length > 0 Then
            ricalcolaStock()
        End If
    End Sub

    Private Sub txtTraspS_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTraspS.LostFocus
        If txtTraspS.Text.Length > 0 Then
            ricalcolaStock()
        End If
    End Sub

    Private Sub txtTraspES_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTraspES.LostFocus
        If txtTraspES.Text.Length > 0 Then
            ricalcolaStock()
        End If
    End Sub

    Private Sub txtTraspEN_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTraspEN.LostFocus
        If txtTraspEN.Text.Length > 0 Then
            ricalcolaStock()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from a DataTable of the records from fifteen days before to fifteen days
    ''' after the selected date, sorted by date. The order in which columns are added fixes the
    ''' indexes used for the header texts below, so adding or moving a column means renumbering
    ''' those indexes.
    ''' </summary>
    Private Sub AggiornaGriglia()
        Dim dati As Trasportato.RecordTrasportato
        Dim riga As DataRow
        Dim tab As New DataTable
        Dim stilecella As New DataGridViewCellStyle

        frmElaborazione.Show()
        If aggiornamentoAbilitato = False Then Exit Sub
        ' Double-click selection stays blocked during the rebuild. It is turned back on only at
        ' the end of the Try, so it stays blocked if the rebuild fails.
        selezioneAbilitata = False
        Try

            tab.Columns.Add("Data", Type.GetType("System.DateTime"))
            tab.Columns.Add("ProdNord", Type.GetType("System.Double"))
            tab.Columns.Add("TraspNord", Type.GetType("System.Double"))
            tab.Columns.Add("StockNord", Type.GetType("System.Double"))
            tab.Columns.Add("ProdSud", Type.GetType("System.Double"))
            tab.Columns.Add("TraspSud", Type.GetType("System.Double"))
            tab.Columns.Add("StockSud", Type.GetType("System.Double"))
            tab.Columns.Add("ProdEstSud", Type.GetType("System.Double"))
            tab.Columns.Add("TraspEstSud", Type.GetType("System.Double"))
            tab.Columns.Add("StockEstSud", Type.GetType("System.Double"))
            tab.Columns.Add("ProdEstNord", Type.GetType("System.Double"))
            tab.Columns.Add("TraspEstNord", Type.GetType("System.Double"))
            tab.Columns.Add("StockEstNord", Type.GetType("System.Double"))
            tab.Columns.Add("StockTot", Type.GetType("System.Double"))
            tab.Columns.Add("Fisso", Type.GetType("System.Boolean"))

            ' The window is centred on selData.Value, so it moves each time the date changes.
            datiVisualizzati = datiTrasportato.LeggiDati(DateAdd(DateInterval.Day, -15, selData.Value), DateAdd(DateInterval.Day, 15, selData.Value))

            For Each dati In datiVisualizzati.Values
                riga = tab.NewRow
                riga("Data") = dati.giorno
                riga("ProdNord") = dati.prodNord
                riga("TraspNord") = dati.traspNord
                riga("StockNord") = dati.stockNord
                riga("ProdSud") = dati.prodSud
                riga("TraspSud") = dati.traspSud
                riga("StockSud") = dati.stockSud
                riga("ProdEstSud") = dati.prodEstSud
                riga("TraspEstSud") = dati.traspEstSud
                riga("StockEstSud") = dati.stockEstSud
                riga("ProdEstNord") = dati.prodEstNord
                riga("TraspEstNord") = dati.traspEstNord
                riga("StockEstNord") = dati.stockEstNord
                riga("Fisso") = dati.fisso
                ' Row total of the four stocks, formatted to two decimals by FormatNumber and
                ' stored into a Double column.
                riga("StockTot") = FormatNumber(dati.stockNord + dati.stockSud + dati.stockEstSud + dati.stockEstNord, 2)
                tab.Rows.Add(riga)
            Next

            grdTrasportato.DataSource = tab
            grdTrasportato.AutoResizeColumns()

            ' Sorting on the first column orders the rows by date, because Hashtable values come
            ' in no fixed order.
            grdTrasportato.Sort(grdTrasportato.Columns(0), ComponentModel.ListSortDirection.Ascending)

            grdTrasportato.Columns(0).HeaderText = "Data"
            grdTrasportato.Columns(1).HeaderText = "Produzione Nord"
            grdTrasportato.Columns(2).HeaderText = "Trasportato Nord"
            grdTrasportato.Columns(3).HeaderText = "Stock Nord"
            grdTrasportato.Columns(4).HeaderText = "Produzione Sud"
            grdTrasportato.Columns(5).HeaderText = "Trasportato Sud"
            grdTrasportato.Columns(6).HeaderText = "Stock Sud"
            grdTrasportato.Columns(7).HeaderText = "Produzione Est. Sud"
            grdTrasportato.Columns(8).HeaderText = "Trasportato Est. Sud"
            grdTrasportato.Columns(9).HeaderText = "Stock Est. Sud"
            grdTrasportato.Columns(10).HeaderText = "Produzione Est. Nord"
            grdTrasportato.Columns(11).HeaderText = "Trasportato Est. Nord"
            grdTrasportato.Columns(12).HeaderText = "Stock Est. Nord"
            grdTrasportato.Columns(13).HeaderText = "Stock Totale"
            grdTrasportato.Columns(14).HeaderText = "Fisso"

            stilecella.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Right-aligns columns 1 to 7, from Produzione Nord through Produzione Est. Sud.
            For colonna As Integer = 1 To 7
                grdTrasportato.Columns(colonna).DefaultCellStyle = stilecella
            Next


            selezioneAbilitata = True
        Catch ex As Exception
            MsgBox("Errore visualizzazione dati trasportato! " + ex.Message, MsgBoxStyle.Critical, "Errore aggiornamento griglia!")
            utility.LogErrore("frmTrasportato", "Errore visualizzazione dati trasportato! " + ex.Message)

        End Try
        frmElaborazione.Close()

    End Sub
    ''' <summary>
    ''' Starts with all buttons off and enables grid refresh. It then loads the control's current
    ''' date as if the user had picked it, passing Nothing because the handler ignores its
    ''' arguments.
    ''' </summary>
    Private Sub frmTrasportato_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ModalitaIniziale()
        aggiornamentoAbilitato = True
        selData_ValueChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Builds a new record from the boxes, takes its id from getMaxId, and saves it. It then asks
    ''' the data layer to recompute stock from this date and reloads the day, which now finds the
    ''' record and switches to edit mode.
    ''' </summary>
    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click
        Dim dati As PMClasses.Trasportato.RecordTrasportato

        frmElaborazione.Show()
        dati.id = datiTrasportato.getMaxId
        dati.fisso = chkFisso.Checked
        dati.giorno = selData.Value
        dati.prodNord = utility.ConvertiAVirgola(txtProdN.Text)
        dati.prodSud = utility.ConvertiAVirgola(txtProdS.Text)
        dati.prodEstSud = utility.ConvertiAVirgola(txtProdES.Text)
        dati.prodEstNord = utility.ConvertiAVirgola(txtProdEN.Text)
        dati.traspNord = utility.ConvertiAVirgola(txtTraspN.Text)
        dati.traspSud = utility.ConvertiAVirgola(txtTraspS.Text)
        dati.traspEstSud = utility.ConvertiAVirgola(txtTraspES.Text)
        dati.traspEstNord = utility.ConvertiAVirgola(txtTraspEN.Text)
        dati.stockNord = utility.ConvertiAVirgola(txtStockN.Text)
        dati.stockSud = utility.ConvertiAVirgola(txtStockS.Text)
        dati.stockEstSud = utility.ConvertiAVirgola(txtStockES.Text)
        dati.stockEstNord = utility.ConvertiAVirgola(txtStockEN.Text)

        Try
            datiTrasportato.InserisciRecord(dati)
            MsgBox("Dati inseriti correttamente", MsgBoxStyle.Information, "Inserimento effettuato")
            ModModifica()
            ' Unchecking restores normal entry, and the reload below sets the box again from the
            ' stored fisso flag.
            chkFisso.Checked = False


            ' Runs inside the Try after a successful insert, so a failed insert never triggers a
            ' stock recalculation.
            datiTrasportato.RicalcolaStock(selData.Value)
            AggiornaGriglia()
            selData_ValueChanged(Nothing, Nothing)
        Catch ex As Exception
            MsgBox("Errore inserimento nuovo record! " + ex.Message, MsgBoxStyle.Critical, "Errore inserimento dati")
            utility.LogErrore("frmTrasportato", "Errore inserimento nuovo record! " + ex.Message)

        End Try
        frmElaborazione.Close()
    End Sub

    ''' <summary>
    ''' Writes the box values onto recordCorrente, which keeps the id loaded by
    ''' selData_ValueChanged, and saves it. The same uncheck, recompute and reload sequence follows
    ''' as for insert. The button is enabled only in edit mode, where the last load set
    ''' recordCorrente.
    ''' </summary>
    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        frmElaborazione.Show()
        recordCorrente.fisso = chkFisso.Checked
        recordCorrente.giorno = selData.Value
        recordCorrente.prodNord = utility.ConvertiAVirgola(txtProdN.Text)
        recordCorrente.prodSud = utility.ConvertiAVirgola(txtProdS.Text)
        recordCorrente.prodEstSud = utility.ConvertiAVirgola(txtProdES.Text)
        recordCorrente.prodEstNord = utility.ConvertiAVirgola(txtProdEN.Text)
        recordCorrente.traspNord = utility.ConvertiAVirgola(txtTraspN.Text)
        recordCorrente.traspSud = utility.ConvertiAVirgola(txtTraspS.Text)
        recordCorrente.traspEstSud = utility.ConvertiAVirgola(txtTraspES.Text)
        recordCorrente.traspEstNord = utility.ConvertiAVirgola(txtTraspEN.Text)
        recordCorrente.stockNord = utility.ConvertiAVirgola(txtStockN.Text)
        recordCorrente.stockSud = utility.ConvertiAVirgola(txtStockS.Text)
        recordCorrente.stockEstSud = utility.ConvertiAVirgola(txtStockES.Text)
        recordCorrente.stockEstNord = utility.ConvertiAVirgola(txtStockEN.Text)

        Try
            datiTrasportato.ModificaRecord(recordCorrente)
            MsgBox("Dati modificati correttamente", MsgBoxStyle.Information, "Modifica effettuata")
            ModModifica()
            chkFisso.Checked = False
            datiTrasportato.RicalcolaStock(selData.Value)
            AggiornaGriglia()
            selData_ValueChanged(Nothing, Nothing)
        Catch ex As Exception
            MsgBox("Errore modifica record! " + ex.Message, MsgBoxStyle.Critical,
                   "Errore modifica dati")
            utility.LogErrore("frmTrasportato", "Errore modifica record! " + ex.Message)

        End Try

        frmElaborazione.Close()
    End Sub

    ''' <summary>
    ''' Sets insert mode and reloads the date. The reload picks the mode again, so a day that
    ''' already has a record returns to edit mode.
    ''' </summary>
    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        ModInserimento()
        selData_ValueChanged(Nothing, Nothing)

    End Sub

    ' Also on CellDoubleClick: Mono raises no CellContentDoubleClick.
    Private Sub grdTrasportato_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTrasportato.CellContentDoubleClick, grdTrasportato.CellDoubleClick

        ' Moves selData to the date of the clicked row. The resulting ValueChanged event loads
        ' that day and rebuilds the grid around it.
        Dim dgRiga As DataGridViewRow

        ' Ignored while the grid is being rebuilt or after a failed rebuild.
        If selezioneAbilitata Then
            If grdTrasportato.SelectedCells.Count > 0 Then

                ' Uses the row of the first selected cell rather than e.RowIndex.
                dgRiga = grdTrasportato.Rows(grdTrasportato.SelectedCells.Item(0).RowIndex)
                selData.Value = CDate(dgRiga.Cells("Data").Value)

            End If
        End If

    End Sub

    Private Sub txtStockES_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStockES.TextChanged

    End Sub

    Private Sub txtProdES_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProdES.TextChanged

    End Sub

    Private Sub txtStockTot_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStockTot.TextChanged

    End Sub

    Private Sub grdTrasportato_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTrasportato.CellContentClick

    End Sub

    Private Sub txtStockS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStockS.TextChanged

    End Sub
End Class
