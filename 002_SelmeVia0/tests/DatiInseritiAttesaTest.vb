' The data-entry jobs whose forms show the wait window frmElaborazione: Inserimento Dati >
' Trasportato, Rettifiche dati > Trasportato and > Consumi materiali.
Imports NPOI.HSSF.UserModel
Imports SelmeVia._0

Partial Public Class DatiInseritiTest

    <Fact>
    Public Sub Trasportato_ProduzioneDeiRapportini_StockRicalcolato_TrasportoNonValidoIgnorato()
        RapportiniDelGiorno(Oggi)
        ' Call lets a method of a newly built instance run as a statement. Yesterday's stock is
        ' fixed at 100 Nord.
        Call New PMClasses.Trasportato().InserisciRecord(New PMClasses.Trasportato.RecordTrasportato With {.id = 1, .giorno = Oggi.AddDays(-1), .fisso = True, .stockNord = 100})
        Dim frm As New frmTrasportato
        frm.Show()
        ' Nord production is 70 and Est Sud 20, from RapportiniDelGiorno. The stock shown is 100 +
        ' 70 = 170.
        Assert.Equal("70", frm.txtProdN.Text)
        Assert.Equal("20", frm.txtProdES.Text)
        Assert.Equal("170", frm.txtStockN.Text)
        frm.txtTraspN.Text = "30,5"
        Chiama(frm, "txtTraspN_LostFocus")
        ' Leaving the Nord transport box subtracts it: 170 - 30,5 = 139,5.
        Assert.Equal("139,5", frm.txtStockN.Text)
        frm.txtTraspS.Text = "molto"
        frm.txtTraspN.Text = "40"
        Chiama(frm, "txtTraspN_LostFocus")
        ' While the South box holds no number, the stock is not recalculated, even though Nord
        ' changed to 40.
        Assert.Equal("139,5", frm.txtStockN.Text)
        frm.txtTraspS.Text = "0"
        frm.txtTraspN.Text = "30,5"
        Using messaggi As New RispostaMessaggi
            frm.cmdInserisci.PerformClick()
            Assert.Equal({"Dati inseriti correttamente"}, messaggi.Testi)
        End Using
        Assert.Equal(139.5, CDbl(Valore("select stock_nord from trasportato where giorno = @p0", Oggi)))
        Assert.Equal(30.5, CDbl(Valore("select trasp_nord from trasportato where giorno = @p0", Oggi)))
        Assert.True(frm.cmdModifica.Enabled)
        ' The total production is 70 Nord plus 20 Est Sud.
        Assert.Equal("90", frm.txtPTot.Text)
        Assert.Contains("139,5", Colonna(frm.grdTrasportato, 3))
        ' Stock counted by hand (fixed) stays as typed when a transport box is left.
        frm.chkFisso.Checked = True
        frm.txtStockN.Text = "500"
        Chiama(frm, "txtTraspN_LostFocus")
        Assert.Equal("500", frm.txtStockN.Text)
    End Sub

    <Fact>
    Public Sub RicalcolaTrasportato_DalGiornoScelto()
        RapportiniDelGiorno(Oggi)
        Dim trasportato As New PMClasses.Trasportato
        trasportato.InserisciRecord(New PMClasses.Trasportato.RecordTrasportato With {.id = 1, .giorno = Oggi.AddDays(-1), .fisso = True, .stockNord = 100})
        trasportato.InserisciRecord(New PMClasses.Trasportato.RecordTrasportato With {.id = 2, .giorno = Oggi, .traspNord = 10})
        Dim frm As New frmRicalcolaTrasportato
        frm.Show()
        ' The noon time on the chosen date still lets today be recalculated.
        frm.selData.Value = Oggi.AddHours(12)
        Using messaggi As New RispostaMessaggi
            frm.cmdRicalcola.PerformClick()
            Assert.Equal({"Ricalcolo trasportato completato."}, messaggi.Testi)
        End Using
        ' Yesterday's fixed 100, plus today's production of 70, less the 10 carried away, gives
        ' 160.
        Assert.Equal(160.0, CDbl(Valore("select stock_nord from trasportato where giorno = @p0", Oggi)), 6)
    End Sub

    <Fact>
    Public Sub ConsumiMateriali_ControllatiColFoglioDiMagazzino_PoiCorretti()
        RapportiniDelGiorno(Oggi)
        Esegui("insert into materiale (id, descrizione, costo, attivo) values (9101, 'Olio prova', 2, @p0)", True)
        ' Report 9101 uses 5 + 5 of the oil and report 9102 another 5. The grid therefore expects
        ' 15, against the sheet's 9, and a total cost of 15 × 2 = 30,00.
        Esegui("insert into utilizzo_materiale (id, rapportino, materiale, quantita) values (9101, 9101, 9101, 5), (9102, 9101, 9101, 5), (9103, 9102, 9101, 5)")
        Dim foglio As String = IO.Path.Combine(IO.Path.GetTempPath(), "magazzino_prova.xls")
        Dim libro As New HSSFWorkbook
        Dim righe = libro.CreateSheet("Magazzino")
        ' Columns 1 code, 3 description, 7 kind of row, 17 its figure: the warehouse's export as frmImportaMateriali reads it.
        Dim contenuto = {({"Codice", "Descrizione", "Tipo"}, 0.0), ({"M1", "Olio prova", "Qty"}, 9.0), ({"M1", "Olio prova", "Cost"}, 2.0)}
        For i As Integer = 0 To 2
            Dim r = righe.CreateRow(i)
            r.CreateCell(0).SetCellValue(contenuto(i).Item1(0))
            r.CreateCell(2).SetCellValue(contenuto(i).Item1(1))
            r.CreateCell(6).SetCellValue(contenuto(i).Item1(2))
            r.CreateCell(16).SetCellValue(contenuto(i).Item2)
        Next
        Using file = IO.File.Create(foglio)
            libro.Write(file)
        End Using

        Dim frm As New frmConsumiMateriali
        frm.Show()
        ' A double-click on the grid before loading does nothing.
        Gestore(frm, "grdConsumi_DoubleClick")
        frm.dateStart.Value = Oggi
        frm.dateEnd.Value = Oggi
        frm.txtPercorso.Text = foglio
        ' cmdCaricaDati is enabled directly, since the path is set in txtPercorso.
        frm.cmdCaricaDati.Enabled = True
        frm.cmdCaricaDati.PerformClick()
        Assert.Equal({"15"}, Colonna(frm.grdConsumi, 2))
        Assert.Equal({"9"}, Colonna(frm.grdConsumi, 3))
        Assert.Equal("30,00", frm.txtCostoTotale.Text)
        ' OK acknowledges the completion message and Yes asks for the reload. After that, the
        ' stored use and the grid both show the sheet's 9.
        Using messaggi As New RispostaMessaggi(DialogResult.OK, DialogResult.Yes)
            frm.cmdCorreggi.PerformClick()
            Assert.Equal({"Rettifica valori completata.", "Ricaricare i dati in tabella per verificare i consumi ricalcolati?"}, messaggi.Testi)
        End Using
        Assert.Equal(9.0, CDbl(Valore("select sum(quantita) from utilizzo_materiale where materiale = 9101")))
        Assert.Equal({"9"}, Colonna(frm.grdConsumi, 2))
    End Sub

End Class
