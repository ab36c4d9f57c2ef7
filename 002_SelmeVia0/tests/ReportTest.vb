' Report: Nuovo report, Indici rapporto tecnico, Dati KPI specifici, Dati gasolio
' parziali, Utilizzo esplosivo, Indennità; each job through its form, its file read back with NPOI;
' then the rules of the figures. The rows typed here carry ids 9301-9306 and matricole T930-T933,
' on 2 and 3 March 2020, and are removed at the end of each test.
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports SelmeVia._0

<Collection("BancaDati")>
Public Class ReportTest
    Inherits TestDati

    Private Shared ReadOnly G1 As New Date(2020, 3, 2)
    Private Shared ReadOnly G2 As New Date(2020, 3, 3)
    Private ReadOnly salvato As String = IO.Path.Combine(IO.Path.GetTempPath(), "report_prova.xls")

    Public Sub New()
        Pulisci()
        Esegui("insert into turno (id, nome, attivo) values (9301, 'Turno R', @p0)", True)
        Esegui("insert into operaio (matricola, cognome, nome, capoturno, attivo) values ('T930', 'Rossi', 'Mario', @p0, @p0), ('T931', 'Bianchi', 'Luca', @p1, @p0), " &
               "('T932', 'Verdi', 'Paolo', @p1, @p0), ('T933', 'Neri', 'Ugo', @p1, @p0)", True, False)
        Esegui("insert into stato_presenza (id_stato, descrizione, presente, attivo) values (9301, 'Lavoro R', @p0, @p0), (9302, 'Malattia R', @p1, @p0)", True, False)
        Esegui("insert into livelli (id, descrizione, attivo) values (9301, 'Livello R', @p0)", True)
        Esegui("insert into cdc (id, cdc, descrizione, attivo) values (9301, 'C1', 'Coltivazione R', @p0)", True)
        Esegui("insert into subledger (id, subledger, descrizione, attivo) values (9301, 'S1', 'Sub uno', @p0), (9302, 'S2', 'Sub due', @p0)", True)
        Esegui("insert into cantiere (id, nome, zona, livello, subledger, attivo) values (9301, 'Nord R', 0, 9301, 9301, @p0), (9302, 'Sud R', 1, 9301, 9302, @p0), " &
               "(9303, 'EstSud R', 3, 9301, 9301, @p0)", True)
        Esegui("insert into lavoro (id, descrizione, cdc, coltivazione, ripiena, rampe, attivo) values (9301, 'Coltivazione R', 9301, @p0, @p1, @p1, @p0), " &
               "(9302, 'Ripiena R', 9301, @p1, @p0, @p1, @p0), (9303, 'Rampa R', 9301, @p1, @p1, @p0, @p0)", True, False)
        Esegui("insert into macchine (id, descrizione, tipo, tonnellate, mq, attiva) values (9301, 'Pala R', 'Pala', 10, null, @p0), (9302, 'Dumper R', 'Ripiena', null, 5, @p0)", True)
        Esegui("insert into materiale (id, descrizione, unita, codice_magazzino, attivo) values (9301, 'Cemento R', 'kg', 'M1', @p0)", True)
        Esegui("insert into esplosivo (id, descrizione, attivo) values (9301, 'Esplosivo R', @p0)", True)
        ' 9301 Nord cultivation under talc, 9302 Sud cultivation under cement (coefficient 50), 9303 ramp in the Estensione Sud, 9304 Nord backfill.
        Esegui("insert into rapportino (id, data, settimana, turno, capoturno, cantiere, lavoro, coefficiente, ore_tot, sotto_talco, sotto_cemento, metri_scavo, dettaglio_turno) values " &
               "(9301, @p0, 10, 9301, 'T930', 9301, 9301, 80, 8, @p2, @p3, null, 'Mattino'), (9302, @p1, 10, 9301, 'T930', 9302, 9301, 50, 8, @p3, @p2, null, 'Mattino'), " &
               "(9303, @p1, 10, 9301, 'T930', 9303, 9303, 80, 8, @p2, @p3, 4, 'Notte'), (9304, @p1, 10, 9301, 'T930', 9301, 9302, 80, 8, @p2, @p3, null, 'Notte')", G1, G2, True, False)
        Esegui("insert into estrazione (id, rapportino, pala, ore, bianco, grigio, doc, sterile, sterile_talcoso, tonnellateBenna) values " &
               "(9301, 9301, 9301, 6, 2, 5, 1, 3, 1, 10), (9302, 9302, 9301, 6, 1, 4, 0, 0, 0, 10), (9303, 9303, 9301, 6, 0, 0, 0, 6, 0, 10), (9304, 9304, 9301, 2, 0, 0, 0, 1, 0, 10)")
        Esegui("insert into ripiena (id, rapportino, mezzo, ore, viaggi) values (9301, 9304, 9302, 3, 6)")
        Esegui("insert into cdc_operai (id, data, matricola, rapportino, ore) values (9301, @p0, 'T931', 9301, 8), (9302, @p0, 'T932', 9301, 8), " &
               "(9303, @p1, 'T933', 9304, 8), (9304, @p1, 'T931', 9302, 8), (9305, @p1, 'T932', 9303, 4)", G1, G2)
        Esegui("insert into utilizzo_materiale (id, rapportino, materiale, quantita) values (9301, 9301, 9301, 100)")
        Esegui("insert into utilizzo_esplosivo (id, rapportino, esplosivo, quantita) values (9301, 9301, 9301, 25), (9302, 9303, 9301, 12)")
        Esegui("insert into presenza (id, data, settimana, matricola, stato, turno) values (9301, @p0, 10, 'T931', 9301, 9301), (9302, @p0, 10, 'T932', 9301, 9301), " &
               "(9303, @p0, 10, 'T933', 9301, 9301), (9304, @p1, 10, 'T931', 9301, 9301), (9305, @p1, 10, 'T932', 9302, 9301), (9306, @p1, 10, 'T933', 9301, 9301)", G1, G2)
        Esegui("insert into trasportato (id, giorno, fisso, stock_nord, trasp_nord) values (9301, @p0, @p2, 100, 0), (9302, @p1, @p3, 0, 20)", G1.AddDays(-1), G1, True, False)
        Esegui("insert into consumi_gasolio (id, data_da, data_a, litri) values (9301, @p0, @p1, 1000)", G1, G2)
        Esegui("update impostazioni_gasolio set perc_produzione = 60, min_ripiena1 = 0, max_ripiena1 = 1000, perc_ripiena1 = 20, min_ripiena2 = 5000, perc_ripiena2 = 50, " &
               "min_scavo1 = 0, max_scavo1 = 1000, perc_scavo1 = 10, min_scavo2 = 5000, perc_scavo2 = 30 where id = 1")
        Esegui("insert into obbiettivi_KPI (anno, mese, estrazione_talco, produttivita_ut_talco_sottoTalco) values (2020, 3, 1000, 50)")
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        Pulisci()
    End Sub

    Private Shared Sub Pulisci()
        For Each sql As String In {"delete from utilizzo_esplosivo where id between 9301 and 9306", "delete from utilizzo_materiale where id between 9301 and 9306",
                                   "delete from cdc_operai where id between 9301 and 9306", "delete from estrazione where id between 9301 and 9306",
                                   "delete from ripiena where id between 9301 and 9306", "delete from rapportino where id between 9301 and 9306", "delete from avanzamento_galleria where FK_Cantiere = 9301",
                                   "delete from presenza where id between 9301 and 9306", "delete from anomalie_presenze_operai where FK_Operaio like 'T93%'",
                                   "delete from anomalie_presenze where Descrizione = 'Ritardo R'", "delete from indennita_assegnate where matricola_operaio like 'T93%'",
                                   "delete from indennita where descrizione = 'Trasferta R'", "delete from trasportato where giorno between '20200301' and '20200303'",
                                   "delete from consumi_gasolio where id = 9301", "delete from obbiettivi_KPI where anno = 2020", "delete from giorni_lavorativi where data = '20200302'",
                                   "delete from materiale where id = 9301", "delete from esplosivo where id = 9301", "delete from macchine where id between 9301 and 9302",
                                   "delete from cantiere where id between 9301 and 9303", "delete from livelli where id = 9301", "delete from subledger where id between 9301 and 9302",
                                   "delete from lavoro where id between 9301 and 9304", "delete from cdc where id = 9301", "delete from stato_presenza where id_stato between 9301 and 9302",
                                   "delete from operaio where matricola like 'T93%'", "delete from turno where id = 9301",
                                   "update impostazioni_gasolio set perc_produzione = 0, max_ripiena1 = 0, perc_ripiena1 = 0, min_ripiena2 = 0, perc_ripiena2 = 0, " &
                                   "max_scavo1 = 0, perc_scavo1 = 0, min_scavo2 = 0, perc_scavo2 = 0 where id = 1"}
            Esegui(sql)
        Next
        IO.File.Delete(IO.Path.Combine(IO.Path.GetTempPath(), "report_prova.xls"))
    End Sub

    ''' <summary>The sheets of the workbook saved, read with NPOI.</summary>
    Private Function Libro() As IWorkbook
        Using file = IO.File.OpenRead(salvato)
            Return WorkbookFactory.Create(file)
        End Using
    End Function

    ''' <summary>A cell's value: a Double for numbers, else its text ("" when empty).</summary>
    Private Shared Function Cella(foglio As ISheet, indirizzo As String) As Object
        Dim rif As New CellReference(indirizzo)
        Dim c = foglio.GetRow(rif.Row)?.GetCell(rif.Col)
        If c Is Nothing Then Return ""
        If c.CellType = CellType.Numeric Then Return c.NumericCellValue
        Return c.ToString()
    End Function

    Private Shared Function Celle(foglio As ISheet, ParamArray indirizzi() As String) As Object()
        Return indirizzi.Select(Function(c) Cella(foglio, c)).ToArray()
    End Function

    ''' <summary>The row (1-based) whose column A holds the text.</summary>
    Private Shared Function Riga(foglio As ISheet, testo As String) As Integer
        For r As Integer = 0 To foglio.LastRowNum
            If foglio.GetRow(r)?.GetCell(0)?.ToString() = testo Then Return r + 1
        Next
        Return -1
    End Function

    <Fact>
    Public Sub NuovoReport_OgniFoglio_ConIDatiDelPeriodo()
        Dim frm As New frmNuovoReport
        frm.Show()
        ' The end may go back to the start's month only once the start has moved (ValueChanged: Mono raises no CloseUp).
        frm.dataInizio.Value = G1
        frm.dataFine.Value = G2
        For Each chk In {frm.chkDettaglioProd, frm.chkStatPersonale, frm.chkConsumiCdc, frm.chkOreOperaiLavoro, frm.chkDettaglioProduzione, frm.chkDettaglioPersonale,
                         frm.chkDettaglioMacchine, frm.chkDettaglioMateriali, frm.chkReportHSE, frm.chkMetriTopografi}
            chk.Checked = True
        Next
        Using messaggi As New RispostaMessaggi With {.FileDaSalvare = salvato}
            frm.cmdCrea.PerformClick()
            Attendi(Function() frm.cmdCrea.Enabled)
            Assert.Empty(messaggi.Testi)
        End Using
        Dim libro = Me.Libro()
        Assert.Equal(12, libro.NumberOfSheets)
        Dim riepilogo = libro.GetSheet("Riepilogo produzione")
        ' Worker shifts (8 h) and hours of cultivation; DOC, white, grey talc and grey waste by zone and roof: Nord under talc (D), Sud under cement (H).
        Assert.Equal(New Object() {2.0, 1.0, 16.0, 10.0, 20.0, 10.0, 40.0, 20.0, 10.0, 20.0}, Celle(riepilogo, "D6", "H6", "D7", "D8", "D9", "H9", "D11", "H11", "D12", "H12"))
        ' Talcose and cultivation waste, other waste, ramp metres (total and Est. Sud) and tonnes, backfill m³, transported and stock at the end.
        Assert.Equal(New Object() {10.0, 30.0, 10.0, 4.0, 4.0, 60.0, 30.0, 20.0, 180.0}, Celle(riepilogo, "D14", "D15", "C16", "C22", "F22", "F23", "D25", "C38", "C39"))
        Dim dati = libro.GetSheet("Dati")
        Assert.Equal(New Object() {30.0, 40.0, 40.0, 0.0, 20.0, 150.0}, Celle(dati, "C5", "D5", "AH5", "AX5", "BJ5", "BK5"))
        Assert.Equal(New Object() {30.0, 60.0, 10.0, 4.0, 180.0}, Celle(dati, "K6", "AP6", "AX6", "BI6", "BK6"))
        Dim statistiche = libro.GetSheet("Statistiche Personale")
        Assert.Equal(New Object() {"PRESENTI", 5.0, "- Lavoro R", 5.0, "ASSENTI", 1.0, "- Malattia R", "TOTALE", 6.0},
                     Celle(statistiche, "A5", "B5", "A6", "B6", "A7", "B7", "A8", "A9", "B9"))
        Dim consumi = libro.GetSheet("Consumi cdc")
        Assert.Equal(New Object() {"Cdc: C1", "Subledger: S1", "M1", "Cemento R", 100.0, "kg"}, Celle(consumi, "A4", "A5", "A7", "B7", "C7", "D7"))
        Assert.Equal("Consumi materiali per centro di costo", Cella(consumi, "A3"))
        ' 1000 l: 60% by talc (70 t Nord on S1, 30 t Sud on S2), 20% to the backfill (S1), 10% to the ramps (S1).
        Dim gasolio = libro.GetSheet("Gasolio")
        Assert.Equal(720.0, Cella(gasolio, "B" & Riga(gasolio, "Subledger: S1") + 1))
        Assert.Equal(180.0, Cella(gasolio, "B" & Riga(gasolio, "Subledger: S2") + 1))
        Dim ore = libro.GetSheet("Ore Operai")
        Assert.Equal(New Object() {16.0, 8.0, 8.0, 4.0}, Celle(ore, "B4", "C4", "B5", "B7"))
        Assert.Equal(4, libro.GetSheet("Dettaglio Produzione").LastRowNum)
    End Sub

    <Fact>
    Public Sub NuovoReport_NullaScelto_FineSegueInizio_SoloRiepilogo()
        Dim frm As New frmNuovoReport
        frm.Show()
        frm.dataInizio.Value = G1
        frm.dataFine.Value = G1
        ' A start after the end: the end follows it, to a month on, and never stays before it.
        frm.dataInizio.Value = G2
        Assert.Equal(G2.AddMonths(1).AddDays(-1), frm.dataFine.Value)
        Using messaggi As New RispostaMessaggi With {.FileDaSalvare = salvato}
            frm.cmdCrea.PerformClick()
            Attendi(Function() frm.cmdCrea.Enabled)
        End Using
        Dim libro = Me.Libro()
        Assert.Equal(1, libro.NumberOfSheets)
        ' From 3 March: the Nord cultivation of the 2nd left out, the Est. Sud ramp in.
        Assert.Equal(New Object() {0.0, 0.0, 60.0}, {"D8", "D15", "F23"}.Select(Function(c) Cella(libro.GetSheet("Riepilogo produzione"), c)))
    End Sub

    <Fact>
    Public Sub NuovoReport_DettaglioProduzione_TotaleEAvanzamento()
        ' An exploration report at 10:00 on the last day of a 12 m advance period, its only advancing report: 1 DOC and 2 waste buckets of 10 t.
        Esegui("insert into lavoro (id, descrizione, cdc, esplorazione, attivo) values (9304, 'Esplorazione R', 9301, @p0, @p0)", True)
        Esegui("insert into rapportino (id, data, settimana, turno, capoturno, cantiere, lavoro, coefficiente, ore_tot, effettuato_avanzamento, dettaglio_turno) values " &
               "(9305, @p0, 10, 9301, 'T930', 9301, 9304, 80, 8, @p1, 'Mattino')", G2.AddHours(10), True)
        Esegui("insert into estrazione (id, rapportino, pala, ore, bianco, grigio, doc, sterile, sterile_talcoso, tonnellateBenna) values (9305, 9305, 9301, 2, 0, 0, 1, 2, 0, 10)")
        Esegui("insert into avanzamento_galleria (Dal, Al, FK_Cantiere, Metri) values (@p0, @p1, 9301, 12)", G1, G2)
        Dim frm As New frmNuovoReport
        frm.Show()
        frm.dataInizio.Value = G1
        frm.dataFine.Value = G2
        frm.chkDettaglioProduzione.Checked = True
        Using messaggi As New RispostaMessaggi With {.FileDaSalvare = salvato}
            frm.cmdCrea.PerformClick()
            Attendi(Function() frm.cmdCrea.Enabled)
        End Using
        Dim foglio = Me.Libro().GetSheet("Dettaglio Produzione")
        Dim riga = Enumerable.Range(1, foglio.LastRowNum).Select(Function(r) foglio.GetRow(r)).Single(Function(r) r.GetCell(9).ToString() = "Esplorazione R")
        ' T sums the talc and the exploration waste in Q; U and Y take the whole 12 m.
        Assert.Equal(New Double() {20.0, 30.0, 12.0, 12.0}, {16, 19, 20, 24}.Select(Function(c) riga.GetCell(c).NumericCellValue))
    End Sub

    <Fact>
    Public Sub Indici_SulloSchermo()
        Dim frm As New frmIndici
        frm.Show()
        frm.selDataDal.Value = G1
        frm.selDataAl.Value = G2.AddHours(10)
        frm.cmbMateriale.SelectedIndex = frm.cmbMateriale.Items.IndexOf("Cemento R")
        frm.cmdCalcMatProd.PerformClick()
        Assert.Equal(("1,00000", "unità / tons. talco"), (frm.lblValore.Text, frm.lblUnita.Text))
        frm.TabControl1.SelectedTab = frm.TabPage2
        frm.cmbEsplosivoScavo.SelectedIndex = frm.cmbEsplosivoScavo.Items.IndexOf("Esplosivo R")
        frm.cmdCalcEspScavo.PerformClick()
        Assert.Equal("0,20000", frm.lblValoreEsp.Text)
        frm.TabControl1.SelectedTab = frm.TabPage3
        frm.cmdCalcProdOperai.PerformClick()
        Assert.Equal("0,24000", frm.lblValoreOperai.Text)
    End Sub

    <Fact>
    Public Sub KPI_ConIValoriScritti()
        Dim frm As New frmReportKPI
        frm.Show()
        frm.dtpInizio.Value = G1.AddHours(9)
        frm.dtpFine.Value = G2.AddHours(9)
        frm.nudDensita.Value = 3
        frm.nudSezione.Value = 10
        ' Coefficient box unticked: 80% for all the figures, whatever the spinner says.
        frm.nudCoefficiente.Value = 60
        ' A report entered a week after the period does not add its days to the days passed.
        Esegui("insert into rapportino (id, data, settimana, turno, capoturno, cantiere, lavoro, coefficiente, ore_tot) values (9306, @p0, 11, 9301, 'T930', 9301, 9301, 80, 8)", G2.AddDays(7))
        Using messaggi As New RispostaMessaggi(DialogResult.No)
            frm.cmdCrea.PerformClick()
            Attendi(Function() messaggi.Testi.Count > 0)
            Assert.Equal(New Object() {"Visualizzare in dettaglio i passaggi per la creazione del report?"}, messaggi.Testi)
        End Using
        Dim kpi As ISheet
        Using file = IO.File.OpenRead(IO.Path.Combine(My.Application.Info.DirectoryPath, "TempReport.xls"))
            kpi = WorkbookFactory.Create(file).GetSheet("KPI")
        End Using
        ' Talc at 80%: 70 t Nord + 42 t Sud; density and section as typed; Nord under talc: (70 talc + 30 cultivation + 10 grey waste) t over 2 shifts.
        Assert.Equal(New Object() {1000.0, 112.0, 888.0, 3.0, 10.0, 55.0, 1.83}, Celle(kpi, "D10", "E10", "F10", "H27", "H28", "D38", "G38"))
        ' 112 t over the 2 working days of the period; the coefficient used.
        Assert.Equal(New Object() {56.0, 0.8}, Celle(kpi, "H10", "H26"))
        ' Backfill 30 m³ over 1 shift; Estensione Sud ramps: 60 t over half a shift, in metres at 3 t/m³ and 10 m².
        Assert.Equal(New Object() {30.0, 120.0, 4.0, 70.0, 30.0, 2.0, 1.0}, Celle(kpi, "D46", "D57", "F57", "D61", "E62", "D69", "E70"))
    End Sub

    <Fact>
    Public Sub NuovoReportEKPI_SenzaModello_LErroreEMostrato()
        Dim modelli = IO.Path.Combine(My.Application.Info.DirectoryPath, "Modelli"), nascosti = {"ProvaReportb.xls", "ReportDettaglioKPI.xls"}
        For Each f In nascosti
            IO.File.Move(IO.Path.Combine(modelli, f), IO.Path.Combine(modelli, f & ".via"))
        Next
        Try
            Dim frm As New frmNuovoReport
            frm.Show()
            Using messaggi As New RispostaMessaggi With {.FileDaSalvare = salvato}
                frm.cmdCrea.PerformClick()
                Attendi(Function() frm.cmdCrea.Enabled)
                ' No save of a report that was not made.
                Assert.StartsWith("Errore creazione report. ", messaggi.Testi.Single())
            End Using
            Dim kpi As New frmReportKPI
            kpi.Show()
            Using messaggi As New RispostaMessaggi(DialogResult.OK, DialogResult.No)
                kpi.cmdCrea.PerformClick()
                Attendi(Function() messaggi.Testi.Count = 2)
                ' The form's own error, then its end as usual: no workbook was opened to close.
                Assert.StartsWith("Errore creazione report KPI avanzato. ", messaggi.Testi(0))
                Assert.Equal("Visualizzare in dettaglio i passaggi per la creazione del report?", messaggi.Testi(1))
            End Using
        Finally
            For Each f In nascosti
                IO.File.Move(IO.Path.Combine(modelli, f & ".via"), IO.Path.Combine(modelli, f))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub GasolioParziali_CumulatiPerSubledger()
        Dim frm As New frmReportGasolioParziali
        frm.Show()
        frm.dtpGiorno.Value = G1.AddDays(-1)
        frm.cmdAggiungiIntervallo.PerformClick()
        frm.dtpGiorno.Value = G2
        frm.cmdAggiungiIntervallo.PerformClick()
        Using messaggi As New RispostaMessaggi With {.FileDaSalvare = salvato}
            frm.cmdGeneraReport.PerformClick()
            Assert.Empty(messaggi.Testi)
        End Using
        Dim foglio = Libro().GetSheet("Dettaglio gasolio")
        ' Rows: cost centre, subledger, litres of the period (cumulated).
        Assert.Equal({"C1 S1 720", "C1 S2 180"}, {4, 5}.Select(Function(r) String.Join(" ", Celle(foglio, "B" & r, "C" & r, "D" & r))).OrderBy(Function(t) t))
    End Sub

    <Fact>
    Public Sub UtilizzoEsplosivo_FiltratoPerEsplosivo()
        Dim frm As New frmReportUtilizzoEsplosivo
        frm.Show()
        frm.dtpInizio.Value = G1
        frm.dtpFine.Value = G2
        ' Every report: one Nord period, its backfill report's 10 t of waste in, closed by the next site ("-").
        Using messaggi As New RispostaMessaggi With {.FileDaSalvare = salvato}
            frm.cmdCreaReport.PerformClick()
        End Using
        Dim tutti = Libro().GetSheetAt(0)
        Assert.Equal(New Object() {"Nord R [9301]", 1.0, 25.0, 70.0, 120.0, "-", ""}, Celle(tutti, "A2", "B2", "E2", "F2", "G2", "I2", "A3"))
        IO.File.Delete(salvato)
        frm.chkFiltraEsplosivo.Checked = True
        frm.cmbEsplosivo.SelectedIndex = frm.cmbEsplosivo.Items.IndexOf("Esplosivo R")
        Using messaggi As New RispostaMessaggi With {.FileDaSalvare = salvato}
            frm.cmdCreaReport.PerformClick()
            Assert.Empty(messaggi.Testi)
        End Using
        ' Only the reports that used it: the Nord period, closed by the ramp's blasting, without the backfill report's 10 t of waste.
        Dim foglio = Libro().GetSheetAt(0)
        Assert.Equal(New Object() {"Nord R [9301]", 1.0, "Esplosivo R", 25.0, 70.0, 110.0, "UE"}, Celle(foglio, "A2", "B2", "D2", "E2", "F2", "G2", "I2"))
        Assert.Equal("", Cella(foglio, "A3"))
    End Sub

    <Fact>
    Public Sub Indennita_DettaglioESintesi()
        Esegui("insert into indennita (descrizione, importo, attivo) values ('Trasferta R', 10.5, @p0)", True)
        Dim id As Integer = CInt(Valore("select id from indennita where descrizione = 'Trasferta R'"))
        Esegui("insert into indennita_assegnate (data, id_indennita, matricola_operaio, matricola_capoturno, numero_indennita, note) values " &
               "(@p0, @p2, 'T931', 'T930', 2, 'nota'), (@p1, @p2, 'T931', '-1', 1, null)", G1, G2, id)
        Esegui("insert into anomalie_presenze (Descrizione, Attivo) values ('Ritardo R', @p0)", True)
        Esegui("insert into anomalie_presenze_operai (Data, FK_Anomalia, FK_Operaio, FK_Capoturno, Ore, Minuti, Note) values " &
               "(@p0, (select Id from anomalie_presenze where Descrizione = 'Ritardo R'), 'T931', 'T930', 0, 30, 'treno')", G1)
        Dim frm As New frmReportIndennità
        frm.Show()
        frm.dtpDataDal.Value = G1
        frm.dtpDataAl.Value = G2
        Using messaggi As New RispostaMessaggi With {.FileDaSalvare = salvato}
            frm.cmdGenera.PerformClick()
            Assert.Empty(messaggi.Testi)
        End Using
        Dim foglio = Libro().GetSheet("Indennità")
        Assert.Equal(New Object() {"T931", "Bianchi Luca", "Trasferta R", "Rossi Mario", "02/03/2020", 2.0, 10.5, 21.0, "nota", "Lavoro R (Turno R)", "Nord R - Coltivazione R: 8 ore", "Ritardo R 0:30 treno"},
                     Celle(foglio, "B4", "C4", "D4", "E4", "F4", "G4", "H4", "I4", "J4", "K4", "L4", "M4"))
        Assert.Equal(New Object() {"", "Sud R - Coltivazione R: 8 ore"}, Celle(foglio, "E5", "L5"))
        frm.chkCapoturno.Checked = False
        IO.File.Delete(salvato)
        Using messaggi As New RispostaMessaggi With {.FileDaSalvare = salvato}
            frm.cmdGenera.PerformClick()
        End Using
        foglio = Libro().GetSheet("Indennità")
        Assert.Equal(New Object() {"T931", "Trasferta R", 3.0, 10.5, 31.5, ""}, Celle(foglio, "B4", "D4", "E4", "F4", "G4", "B5"))
    End Sub

    <Fact>
    Public Sub Regole_CoefficienteZonaRampaDelCantiereTetto()
        Dim sterile As New PMClasses.Sterile
        ' Nord: talcose 10 + cultivation 30 + other 10, and the grey's waste: 50 t at the reports' 80% or at the 60% given.
        Assert.Equal(60.0, sterile.TotaleSterile(G1, G2, -1, 0).totaleNord, 6)
        Assert.Equal(70.0, sterile.TotaleSterile(G1, G2, -1, 60).totaleNord, 6)
        Dim estSud = sterile.TotaleSterile(G1, G2, 3, 0)
        Assert.Equal((60.0, 0.0), (estSud.scavoRampeEstSud, estSud.totaleNord))
        ' A site flagged as ramp makes the waste and the shifts of its reports (cultivation 9301, backfill 9304) ramp ones; a report under talc and cement counts under talc.
        Esegui("update cantiere set rampa = @p0 where id = 9301", True)
        Esegui("update rapportino set sotto_talco = @p0 where id = 9302", True)
        Dim nord = sterile.TotaleSterile(G1, G2, -1, 0)
        Assert.Equal((40.0, 0.0), (nord.scavoRampeNord, nord.coltivazioneNordSottoTalco))
        Dim personale As New PMClasses.StatistichePersonale
        Assert.Equal((0.0, 3.0), (personale.getGiornateOperaiEstrazione(G1, G2, -1).nordSottoTalco, personale.getGiornateOperaiScavo(G1, G2).nordSottoTalco))
        Dim talco = New PMClasses.Produzione().TotaleProduzioneDettagliata(G1, G2).totaleTalco
        Assert.Equal((30.0, 0.0), (talco.sudSottoTalco, talco.sudSottoCemento))
    End Sub

    <Fact>
    Public Sub Regole_GasolioSecondoLeFasce()
        ' 30 m³ of backfill past the first band and in the second: 50%; 60 t of ramps under the first band: nothing.
        Esegui("update impostazioni_gasolio set max_ripiena1 = 20, min_ripiena2 = 25, min_scavo1 = 100 where id = 1")
        Dim gasolio As New PMClasses.ConsumiGasolio
        Dim litri = Function(dal As Date, al As Date, subledger As Integer) CType(CType(gasolio.GasolioPerCdc(dal, al)(9301), PMClasses.ConsumiGasolio.gasolioCdc).dettagliGasolioCdc(subledger), PMClasses.ConsumiGasolio.dettaglioGasolioCdc).gasolio
        Assert.Equal((920.0, 180.0), (litri(G1, G2, 9301), litri(G1, G2, 9302)))
        ' The period's litres shared among all its reports, the days asked for taking their part: 2 March holds Nord's production, 3 March the backfill.
        Assert.Equal((420.0, 500.0), (litri(G1, G1, 9301), litri(G2, G2, 9301)))
    End Sub

    <Fact>
    Public Sub Regole_IndiciPerTettoTousVenantRipiena()
        Dim indici As New PMClasses.RapportoTecnico
        Dim cemento As New PMClasses.RapportoTecnico.parametriGenericiIndice With {.dataInizio = G1, .dataFine = G2, .sottoCemento = True}
        Dim tutte = cemento
        tutte.sottoTalco = True
        Dim tousVenant As New PMClasses.RapportoTecnico.parametriSpecificiProduzione With {.tousVenent = True}
        Assert.Equal(8 / 30, indici.operaiPerTonnProduzione(cemento, Nothing), 6)
        ' Every bucket of the two cultivation reports: 120 t and 50 t.
        Assert.Equal(100 / 170, indici.materialePerTonnProduzione(9301, tutte, tousVenant), 6)
        Assert.Equal(8 / 30, indici.operaiPerMqRipiena(tutte, False), 6)
        ' Nothing produced (no ramp under cement): 0.
        Assert.Equal(0.0, indici.operaiPerTonsScavo(cemento))
    End Sub

    <Fact>
    Public Sub Regole_GiorniLavorativiEAssenze()
        Dim giorni As New PMClasses.GiorniLavorativi
        ' From Saturday 29 February to Tuesday 3 March: Monday and Tuesday; then Monday marked as a holiday.
        Assert.Equal(2, giorni.giorniLavorativiPeriodo(G1.AddDays(-2), G2.AddHours(8)))
        giorni.Modifica(G1, False)
        Assert.Equal(1, giorni.giorniLavorativiPeriodo(G1.AddDays(-2), G2))
        Assert.Equal(G2, giorni.DataUltimoInserimento)
        Dim personale As New PMClasses.StatistichePersonale
        Esegui("update presenza set data = @p0 where id = 9306", G1.AddDays(-2))
        Assert.Equal((5, 1), (personale.getDatiAssenteismo(G1.AddDays(-2), G2, False).presenti, personale.getDatiAssenteismo(G1.AddDays(-2), G2, False).assenti))
        Assert.Equal(4, personale.getDatiAssenteismo(G1.AddDays(-2), G2, True).presenti)
        ' Present (not in maintenance) on the days with attendance: 3, 1 and 1.
        Assert.Equal(5 / 3, personale.getPresentiProduzione(G1.AddDays(-2), G2).media, 6)
    End Sub

End Class
