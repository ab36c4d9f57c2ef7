' Inserimento Dati: cernita, consumi gasolio and their settings, monthly materials,
' budget; and the rules of the transported talc: production of the shift reports, stock
' recalculation, numbers typed with a comma. The rows typed here carry ids from 9101 and are
' removed at the end of each test.
Imports System.Reflection
Imports SelmeVia._0

''' <summary>What the data-entry tests share: SQL with parameters @p0, @p1, ... and the form's handlers.</summary>
Public MustInherit Class TestDati
    Implements IDisposable

    ''' <summary>
    ''' This is read once, when the class is first used, so a run that crosses midnight keeps the
    ''' earlier day for every test.
    ''' </summary>
    Protected Shared ReadOnly Oggi As Date = Today

    ''' <summary>
    ''' The open forms are copied into a list first, because closing a form removes it from
    ''' Application.OpenForms while the loop runs.
    ''' </summary>
    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            frm.Close()
        Next
    End Sub

    Protected Shared Sub Esegui(sql As String, ParamArray valori() As Object)
        mdlVariabili.utility.EseguiSql(sql, valori.Select(Function(v, i) New SqlClient.SqlParameter("@p" & i, v)).ToArray())
    End Sub

    ''' <summary>
    ''' Parameters are named as in Esegui. The single value read comes back as Object, and callers
    ''' convert it with CInt, CDbl or CBool.
    ''' </summary>
    Protected Shared Function Valore(sql As String, ParamArray valori() As Object) As Object
        Return mdlVariabili.utility.LeggiValore(sql, valori.Select(Function(v, i) New SqlClient.SqlParameter("@p" & i, v)).ToArray())
    End Function

    ''' <summary>Runs an event handler of the form or control, as the user's click does.</summary>
    Protected Shared Sub Chiama(oggetto As Object, metodo As String)
        ' The handler is looked up by name among the non-public instance methods and is given
        ' Nothing as sender. A handler that reads sender cannot be run this way. A wrong name
        ' makes GetMethod return Nothing, and the Invoke then throws.
        oggetto.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oggetto, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>Selects the first grid row whose column holds the value, as a click on it does.</summary>
    Protected Shared Sub Seleziona(grd As DataGridView, colonna As Integer, valore As Object)
        ' Equals compares the boxed values together with their types, so valore must have the
        ' cell's type: 120.5 matches a Double cell but not a Decimal one. If no row matches, First
        ' throws.
        grd.CurrentCell = grd.Rows.Cast(Of DataGridViewRow).First(Function(r) Equals(r.Cells(colonna).Value, valore)).Cells(colonna)
    End Sub

    ''' <summary>The cells of a grid column, as text.</summary>
    Protected Shared Function Colonna(grd As DataGridView, indice As Integer) As List(Of String)
        ' Convert.ToString formats numbers in the current culture, which gives the expected 120,5,
        ' and turns DBNull or Nothing into an empty string.
        Return grd.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(indice).Value)).ToList()
    End Function

End Class

<Collection("BancaDati")>
Partial Public Class DatiInseritiTest
    Inherits TestDati

    ''' <summary>
    ''' xUnit makes a new instance for every test, so each test starts by clearing whatever an
    ''' interrupted run left behind.
    ''' </summary>
    Public Sub New()
        Pulisci()
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        Pulisci()
    End Sub

    Private Shared Sub Pulisci()
        ' cernita, consumi_gasolio, consumi_mensili and trasportato are emptied whole. The other
        ' tables lose only the test ids, and budget loses only the year 2031 used below.
        For Each sql As String In {"delete from cernita", "delete from consumi_gasolio", "delete from consumi_mensili", "delete from budget where anno = 2031",
                                   "delete from estrazione where id between 9101 and 9110", "delete from utilizzo_materiale where id between 9101 and 9110", "delete from rapportino where id between 9101 and 9110",
                                   "delete from trasportato", "delete from materiale where id = 9101", "delete from macchine where id = 9101",
                                   "delete from cantiere where id between 9101 and 9104", "delete from lavoro where id = 9101",
                                   "delete from operaio where matricola = 'T910'", "delete from turno where id = 9101"}
            Esegui(sql)
        Next
    End Sub

    <Fact>
    Public Sub Cernita_NumeroNonValidoRifiutato_PoiInseritaEMostrata()
        Dim frm As New frmDatiCernita
        frm.Show()
        frm.cmdNuovo.PerformClick()
        frm.txtProduzione.Text = "120,5"
        frm.txtSterile.Text = "30"
        ' Only the loss is wrong, so its message is the only one expected and nothing is written.
        frm.txtPerdita.Text = "due"
        Using messaggi As New RispostaMessaggi
            frm.cmdInserisci.PerformClick()
            Assert.Equal({"La perdita in tonnellate dev'essere un valore numerico."}, messaggi.Testi)
        End Using
        Assert.Equal(0, CInt(Valore("select count(*) from cernita")))
        frm.txtPerdita.Text = "2,5"
        frm.cmdInserisci.PerformClick()
        Assert.Equal(2.5, CDbl(Valore("select perdita from cernita where data = @p0 and produzione = 120.5", Oggi)))
        Assert.Equal({"120,5"}, Colonna(frm.grdDatiEsistenti, 2))
        ' A double-click on the row loads it for editing (Mono raises it as CellDoubleClick only).
        Seleziona(frm.grdDatiEsistenti, 2, 120.5)
        ' Column 2 of row 0, the one row inserted.
        frm.grdDatiEsistenti.GetType().GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.grdDatiEsistenti, {New DataGridViewCellEventArgs(2, 0)})
        Assert.Equal("2,5", frm.txtPerdita.Text)
        Assert.True(frm.cmdModifica.Enabled)
    End Sub

    <Fact>
    Public Sub Gasolio_LitriNonValidiRifiutati_PoiPeriodoInserito()
        Dim frm As New frmGasolio
        frm.Show()
        frm.cmdNuovo.PerformClick()
        ' The end day's lower bound follows the start day as it changes.
        frm.dtpDataDal.Value = Oggi.AddDays(-7)
        frm.dtpDataAl.Value = Oggi
        frm.txtLitri.Text = "mille"
        Using messaggi As New RispostaMessaggi
            frm.cmdInserisci.PerformClick()
            Assert.Equal({"Litri inseriti non validi!"}, messaggi.Testi)
        End Using
        ' A decimal point is accepted here as well as a comma, and the grid shows the value back
        ' with a comma.
        frm.txtLitri.Text = "1250.5"
        frm.cmdInserisci.PerformClick()
        Assert.Equal(1250.5, CDbl(Valore("select litri from consumi_gasolio where data_da = @p0 and data_a = @p1", Oggi.AddDays(-7), Oggi)))
        Assert.Equal({"1250,5"}, Colonna(frm.grdDatiCaricati, 3))
    End Sub

    <Fact>
    Public Sub ImpostazioniGasolio_ValoreMancanteRifiutato_PoiSalvateConLaVirgola()
        Dim frm As New frmImpostazioniGasolio
        frm.Show()
        ' All eleven boxes are filled, so only the box emptied next can be refused.
        For Each txt In {frm.txtMaxRampe1, frm.txtMaxRipiena1, frm.txtMinRampe1, frm.txtMinRampe2, frm.txtMinRipiena1, frm.txtMinRipiena2,
                         frm.txtPercProduzione, frm.txtPercRampe1, frm.txtPercRampe2, frm.txtPercRipiena1, frm.txtPercRipiena2}
            txt.Text = "10"
        Next
        frm.txtPercProduzione.Text = ""
        Using messaggi As New RispostaMessaggi(DialogResult.Yes)
            frm.cmbSalva.PerformClick()
            ' The confirmation comes before the check. The Yes is used up there, and the missing
            ' value still stops the save.
            Assert.Equal({"Modificare le impostazioni per ripartire il gasolio?", "Valore mancante!"}, messaggi.Testi)
        End Using
        frm.txtPercProduzione.Text = "42,5"
        frm.txtMaxRampe1.Text = "1500.25"
        Using messaggi As New RispostaMessaggi(DialogResult.Yes)
            frm.cmbSalva.PerformClick()
            Assert.Equal("Impostazioni salvate correttamente.", messaggi.Testi.Last())
        End Using
        Assert.Equal(42.5, CDbl(Valore("select perc_produzione from impostazioni_gasolio where id = 1")))
        ' txtMaxRampe1 is stored in the max_scavo1 column of the single settings row, id 1. Both
        ' the point and the comma are read as decimal separators.
        Assert.Equal(1500.25, CDbl(Valore("select max_scavo1 from impostazioni_gasolio where id = 1")))
        Dim riaperta As New frmImpostazioniGasolio
        riaperta.Show()
        Assert.Equal("42,5", riaperta.txtPercProduzione.Text)
        Assert.Equal("1500,25", riaperta.txtMaxRampe1.Text)
    End Sub

    <Fact>
    Public Sub ConsumoMensile_SenzaMaterialeRifiutato_PoiInserito()
        Esegui("insert into materiale (id, descrizione, unita, ins_mensile, attivo) values (9101, 'Cemento prova', 't', @p0, @p0)", True)
        Dim frm As New frmConsumiMensili
        frm.Show()
        frm.cmdNuovo.PerformClick()
        frm.dtpDataDal.Value = Oggi.AddDays(-3)
        frm.dtpDataAl.Value = Oggi
        frm.txtQuantita.Text = "12,5"
        Using messaggi As New RispostaMessaggi
            frm.cmdInserisci.PerformClick()
            Assert.Equal({"Selezionare il materiale!"}, messaggi.Testi)
        End Using
        frm.cmbMateriale.SelectedItem = "Cemento prova"
        ' Choosing the material shows its unit, taken from its materiale row.
        Assert.Equal("t", frm.lblUnita.Text)
        frm.cmdInserisci.PerformClick()
        Assert.Equal(12.5, CDbl(Valore("select quantita from consumi_mensili where materiale = 9101 and data_inizio = @p0", Oggi.AddDays(-3))))
        ' The grid is expected to show the material's description, not its id.
        Assert.Equal({"Cemento prova"}, Colonna(frm.grdConsumi, 4))
    End Sub

    <Fact>
    Public Sub Budget_ProduzioneNonValidaRifiutata_PoiInseritoERiletto()
        Dim frm As New frmBudget
        frm.Show()
        ' A distant year keeps the test apart from real budget rows, and Pulisci deletes only
        ' 2031.
        frm.txtAnno.Text = "2031"
        frm.cmdNuovo.PerformClick()
        ' Index 2 is March, stored as mese = 3 and shown in the grid as Marzo.
        frm.cmbMese.SelectedIndex = 2
        frm.txtProdTalco.Text = "mille"
        frm.txtProdTV.Text = "800"
        frm.txtRipNord.Text = "300"
        frm.txtRipSud.Text = "250"
        Using messaggi As New RispostaMessaggi
            frm.cmdInserisci.PerformClick()
            Assert.Equal({"Verificare la produzione di talco prevista!"}, messaggi.Testi)
        End Using
        frm.txtProdTalco.Text = "1500,5"
        frm.cmdInserisci.PerformClick()
        Assert.Equal(1500.5, CDbl(Valore("select prod_talco from budget where anno = 2031 and mese = 3")))
        Assert.Equal({"Marzo"}, Colonna(frm.grdBudget, 0))
        ' The month chosen again is shown for editing.
        frm.cmbMese.SelectedIndex = 2
        Assert.Equal("1500,5", frm.txtProdTalco.Text)
        Assert.True(frm.cmdModifica.Enabled)
        ' A quantity emptied before Modifica is refused like one typed wrong.
        frm.txtProdTalco.Text = ""
        Using messaggi As New RispostaMessaggi(DialogResult.Yes)
            frm.cmdModifica.PerformClick()
            Assert.Equal({"Procedere con la modifica dei dati?", "Verificare la produzione di talco prevista!"}, messaggi.Testi)
        End Using
        ' The refused change leaves the stored 1500,5 as it was.
        Assert.Equal(1500.5, CDbl(Valore("select prod_talco from budget where anno = 2031 and mese = 3")))
    End Sub

    ''' <summary>
    ''' Two reports of the day: zone Nord, 2 white + 1 DOC + 5 grey buckets of 10 t at 80%; zone
    ''' Estensione Sud, 4 grey buckets of 10 t at 50%.
    ''' </summary>
    Private Shared Sub RapportiniDelGiorno(giorno As Date)
        ' The figures the tests below expect match this data. In Nord, the 2 white and 1 DOC
        ' buckets count in full as 30 t, and the 5 grey give 50 × 0.8 = 40, so 70 in all. In Est
        ' Sud, the 4 grey give 40 × 0.5 = 20. The date may carry a time of day, and it is stored
        ' as given.
        Esegui("insert into turno (id, nome, attivo) values (9101, 'Turno prova', @p0)", True)
        Esegui("insert into operaio (matricola, cognome, nome, attivo) values ('T910', 'Neri', 'Aldo', @p0)", True)
        Esegui("insert into cantiere (id, nome, zona, attivo) values (9101, 'Nord prova', 0, @p0), (9103, 'Est Sud prova', 3, @p0)", True)
        Esegui("insert into lavoro (id, descrizione, attivo) values (9101, 'Coltivazione prova', @p0)", True)
        Esegui("insert into macchine (id, descrizione, tipo, tonnellate, attiva) values (9101, 'Pala prova', 'Pala', 10, @p0)", True)
        Esegui("insert into rapportino (id, data, settimana, turno, capoturno, cantiere, lavoro, coefficiente, ore_tot) values " &
               "(9101, @p0, 1, 9101, 'T910', 9101, 9101, 80, 8), (9102, @p0, 1, 9101, 'T910', 9103, 9101, 50, 8)", giorno)
        Esegui("insert into estrazione (id, rapportino, pala, ore, bianco, grigio, doc, tonnellateBenna) values " &
               "(9101, 9101, 9101, 6, 2, 5, 1, 10), (9102, 9102, 9101, 6, 0, 4, 0, 10)")
    End Sub

    <Fact>
    Public Sub Produzione_BenneTonnellateECoefficiente()
        RapportiniDelGiorno(Oggi.AddHours(7))
        Dim produzione As New PMClasses.Produzione
        ' The reports are dated 07:00 and the range is given as 15:00 on both ends, so only the
        ' date counts. A coefficient of 0 keeps each report's own, and zone -1 takes every zone.
        Dim totali = produzione.TotaleProduzione(Oggi.AddHours(15), Oggi.AddHours(15), 0, -1)
        Assert.Equal(70.0, totali.totNord, 6)
        Assert.Equal(20.0, totali.totEstSud, 6)
        Assert.Equal(0.0, totali.totSud)
        Assert.Equal(90.0, totali.prodTotale, 6)
        ' A coefficient of the report overrides those of the shift reports; a zone filter keeps that zone alone.
        Assert.Equal(30.0 + 90.0 * 0.6, produzione.TotaleProduzione(Oggi, Oggi, 60, -1).prodTotale, 6)
        ' Zone 3 keeps only site 9103, which gives 20.
        Assert.Equal(20.0, produzione.TotaleProduzione(Oggi, Oggi, 0, 3).prodTotale, 6)
        ' There are no reports tomorrow, so the total is zero.
        Assert.Equal(0.0, produzione.TotaleProduzione(Oggi.AddDays(1), Oggi.AddDays(1), 0, -1).prodTotale)
    End Sub

    <Fact>
    Public Sub RicalcoloStock_DalGiornoFissoAlSuccessivo()
        Dim giorno1 = Oggi.AddDays(-3), giorno2 = Oggi.AddDays(-2), giorno3 = Oggi.AddDays(-1)
        RapportiniDelGiorno(giorno3)
        Dim trasportato As New PMClasses.Trasportato
        ' Day 1: stock counted by hand. Day 2: 10 t of Nord carried away. Day 3: only production (no record). Today: counted again.
        trasportato.InserisciRecord(New PMClasses.Trasportato.RecordTrasportato With {.id = 1, .giorno = giorno1.AddHours(9), .fisso = True, .stockNord = 100, .stockEstSud = 5})
        trasportato.InserisciRecord(New PMClasses.Trasportato.RecordTrasportato With {.id = 2, .giorno = giorno2, .traspNord = 10, .stockNord = 999})
        trasportato.InserisciRecord(New PMClasses.Trasportato.RecordTrasportato With {.id = 3, .giorno = Oggi, .fisso = True, .stockNord = 50})
        ' The time of day on the starting date does not stop day 2 from being recalculated.
        trasportato.RicalcolaStock(giorno2.AddHours(15))
        Dim giorni = trasportato.LeggiDati(giorno1, Oggi)
        Dim r2 As PMClasses.Trasportato.RecordTrasportato = giorni(giorno2)
        ' The 999 typed is replaced: 100 - 10 = 90, with no production on that day.
        Assert.Equal(90.0, r2.stockNord)
        Dim r3 As PMClasses.Trasportato.RecordTrasportato = giorni(giorno3)
        Assert.Equal(70.0, r3.prodNord, 6)
        ' Day 3 has no record, yet it is returned with its production added: 90 + 70 = 160 Nord
        ' and 5 + 20 = 25 Est Sud.
        Assert.Equal(160.0, r3.stockNord, 6)
        Assert.Equal(25.0, r3.stockEstSud, 6)
        Dim fisso As PMClasses.Trasportato.RecordTrasportato = giorni(Oggi)
        ' A fixed day keeps the 50 counted by hand.
        Assert.Equal(50.0, fisso.stockNord)
        ' The record before today is day 3, with 160.
        Assert.Equal(160.0, trasportato.recordPrecedente(Oggi.AddHours(10)).stockNord, 6)
    End Sub

    <Theory>
    <InlineData("12.5")>
    <InlineData("12,5")>
    Public Sub ConsumoMensile_QuantitaColPuntoOColaVirgola(quantita As String)
        Esegui("insert into materiale (id, descrizione, attivo) values (9101, 'Ghiaia prova', @p0)", True)
        Dim consumi As New PMClasses.consumiMensili
        consumi.InserisciRecord(New PMClasses.consumiMensili.recordConsumi With {.id = 9101, .idMateriale = 9101, .dataInizio = Oggi, .dataFine = Oggi, .quantita = quantita})
        ' Whether the string uses a point or a comma, the stored quantity is expected to be 12.5.
        Assert.Equal(12.5, CDbl(Valore("select quantita from consumi_mensili where id = 9101")))
    End Sub

End Class
