' Inserimento Dati and Rettifiche dati: working days, KPI targets, drillings,
' attendance, allowances given, anomalies. Workers T911 (shift leader) and T912, site 9111, shift
' 9111, states 9111 (in the reports) and 9112 (absent), allowance kind "Indennità prova".
Imports SelmeVia._0

''' <summary>
''' Joining the BancaDati collection makes xUnit run these tests one after another with the other
''' database tests, never in parallel on the same tables.
''' </summary>
<Collection("BancaDati")>
Public Class CalendarioPersonaleTest
    Inherits TestDati

    Public Sub New()
        Pulisci()
        Esegui("insert into turno (id, nome, attivo) values (9111, 'Turno prova', @p0)", True)
        Esegui("insert into operaio (matricola, cognome, nome, capoturno, turno, attivo) values ('T911', 'Verdi', 'Ugo', @p0, 9111, @p0), ('T912', 'Gialli', 'Ivo', @p1, 9111, @p0)", True, False)
        Esegui("insert into cantiere (id, nome, zona, attivo) values (9111, 'Cantiere prova', 0, @p0)", True)
        Esegui("insert into stato_presenza (id_stato, descrizione, attivo, carica_operaio) values (9111, 'Presente prova', @p0, @p0), (9112, 'Ferie prova', @p0, @p1)", True, False)
        Esegui("insert into indennita (descrizione, importo, attivo) values ('Indennità prova', 12.5, @p0)", True)
    End Sub

    ''' <summary>
    ''' The base Dispose closes the open forms before the rows they show are deleted.
    ''' </summary>
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        Pulisci()
    End Sub

    ''' <summary>
    ''' Rows that point at the test workers, site, shift, job and states are deleted before those
    ''' rows themselves. giorni_lavorativi, obbiettivi_KPI and sondaggi are emptied whole, which is
    ''' why the tests below can count all of their rows.
    ''' </summary>
    Private Shared Sub Pulisci()
        For Each sql As String In {"delete from giorni_lavorativi", "delete from obbiettivi_KPI", "delete from sondaggi", "delete from presenza where matricola like 'T91%'",
                                   "delete from indennita_assegnate where matricola_operaio like 'T91%'", "delete from indennita where descrizione = 'Indennità prova'",
                                   "delete from cdc_operai where id in (9111, 9112)", "delete from rapportino where id = 9111", "delete from lavoro where id = 9111",
                                   "delete from stato_presenza where id_stato in (9111, 9112)", "delete from cantiere where id = 9111",
                                   "delete from operaio where matricola in ('T911', 'T912')", "delete from turno where id = 9111"}
            Esegui(sql)
        Next
    End Sub

    ''' <summary>
    ''' The calendar is moved to next month, and one control is expected for each of its days. A
    ''' Monday to Friday starts as working. The first click is expected to store the opposite of
    ''' that state and the second to store it back, in the same single row rather than in a second
    ''' one.
    ''' </summary>
    <Fact>
    Public Sub GiorniLavorativi_ClicSulGiornoLoSalva()
        Dim frm As New frmGiorniLavorativi
        frm.Show()
        frm.cmdSuccessivo.PerformClick()
        Dim primo As New Date(Oggi.AddMonths(1).Year, Oggi.AddMonths(1).Month, 1)
        Dim giorni = frm.tlpCalendario.Controls.OfType(Of PMControls.giornoCalendario).ToList()
        Assert.Equal(Date.DaysInMonth(primo.Year, primo.Month), giorni.Count)
        Dim giorno = giorni.Single(Function(g) g.giorno = primo)
        Dim feriale As Boolean = primo.DayOfWeek <> DayOfWeek.Saturday AndAlso primo.DayOfWeek <> DayOfWeek.Sunday
        Assert.Equal(feriale, giorno.Lavorativo)
        Chiama(giorno, "lblGiorno_Click")
        Assert.Equal(Not feriale, CBool(Valore("select lavorativo from giorni_lavorativi where data = @p0", primo)))
        Chiama(giorno, "lblGiorno_Click")
        Assert.Equal(feriale, CBool(Valore("select lavorativo from giorni_lavorativi where data = @p0", primo)))
        Assert.Equal(1, CInt(Valore("select count(*) from giorni_lavorativi")))
    End Sub

    <Fact>
    Public Sub ObbiettiviKPI_NuovoAnno_NumeroNonValidoRifiutato_PoiSalvati()
        Dim frm As New frmObbiettivi
        frm.Show()
        ' Yes answers the only question asked, and the current year is then expected to have
        ' twelve rows, one for each month.
        Using messaggi As New RispostaMessaggi(DialogResult.Yes)
            frm.cmbAnno.SelectedItem = "Nuovo..."
            Assert.Equal({"Inserire un nuovo anno?"}, messaggi.Testi)
        End Using
        Assert.Equal(12, CInt(Valore("select count(*) from obbiettivi_KPI where anno = @p0", Oggi.Year)))
        frm.cmbAnno.SelectedItem = Oggi.Year
        ' Index 2 is March, which the queries below find as mese = 3.
        frm.cmbMese.SelectedIndex = 2
        ' One box that is not a number is enough to refuse the whole save.
        frm.txtEstrazioneTalco.Text = "molte"
        Using messaggi As New RispostaMessaggi
            frm.cmbSalvaModifica.PerformClick()
            Assert.Equal({"I dati inseriti devono essere numerici!"}, messaggi.Testi)
        End Using
        frm.txtEstrazioneTalco.Text = "15000,5"
        frm.txtBianco_Totale.Text = "40"
        frm.txtProdTalcoSTAnnuale.Text = "7,5"
        ' A monthly field left empty, which the check allows, is saved as 0.
        frm.txtRipiena.Text = ""
        Using messaggi As New RispostaMessaggi
            frm.cmbSalvaModifica.PerformClick()
            Assert.Equal({"Dati salvati correttamente!"}, messaggi.Testi)
        End Using
        Assert.Equal(15000.5, CDbl(Valore("select estrazione_talco from obbiettivi_KPI where anno = @p0 and mese = 3", Oggi.Year)))
        Assert.Equal(40.0, CDbl(Valore("select bianco_totale from obbiettivi_KPI where anno = @p0 and mese = 3", Oggi.Year)))
        Assert.Equal(0.0, CDbl(Valore("select ripiena from obbiettivi_KPI where anno = @p0 and mese = 3", Oggi.Year)))
        ' The annual figure is kept in the year's row with mese = -1, apart from the monthly rows.
        Assert.Equal(7.5, CDbl(Valore("select produttivita_ut_talco_sottoTalco from obbiettivi_KPI where anno = @p0 and mese = -1", Oggi.Year)))
        Dim riaperta As New frmObbiettivi
        riaperta.Show()
        ' Picking the month again loads the stored figures, shown back with a decimal comma.
        riaperta.cmbMese.SelectedIndex = 2
        Assert.Equal("15000,5", riaperta.txtEstrazioneTalco.Text)
        Assert.Equal("7,5", riaperta.txtProdTalcoSTAnnuale.Text)
    End Sub

    <Fact>
    Public Sub Sondaggi_SenzaCantiereRifiutato_PoiAggiuntoModificatoEliminato()
        Dim frm As New frmSondaggi
        frm.Show()
        frm.cmdNuovo.PerformClick()
        frm.txtNome.Text = "S1"
        frm.nudMetri.Value = 45
        frm.nudTurni.Value = 3
        Using messaggi As New RispostaMessaggi
            frm.cmdInserisci.PerformClick()
            Assert.Equal({"Selezionare un cantiere!"}, messaggi.Testi)
        End Using
        frm.cmbCantiere.SelectedItem = "Cantiere prova"
        frm.cmdInserisci.PerformClick()
        ' The row is found by every value typed, so this proves that name, site, metres and shifts
        ' were all saved.
        Dim id As Integer = CInt(Valore("select id from sondaggi where nome = 'S1' and cantiere = 9111 and metri = 45 and turni = 3"))
        Assert.Equal({"S1"}, Colonna(frm.grdSondaggi, 3))

        ' A drilling deeper than 100 m is loaded for editing too.
        Esegui("update sondaggi set metri = 150 where id = @p0", id)
        Seleziona(frm.grdSondaggi, 3, "S1")
        Using messaggi As New RispostaMessaggi
            ' No message is expected while the deep drilling is loaded.
            Chiama(frm, "grdSondaggi_DoubleClick")
            Assert.Empty(messaggi.Testi)
        End Using
        Assert.Equal("Cantiere prova", frm.cmbCantiere.SelectedItem)
        Assert.Equal(150D, frm.nudMetri.Value)
        frm.txtNome.Text = "S1 bis"
        ' Yes answers the confirmation asked before the change.
        Using messaggi As New RispostaMessaggi(DialogResult.Yes)
            frm.cmdModifica.PerformClick()
        End Using
        Assert.Equal("S1 bis", Valore("select nome from sondaggi where id = @p0", id))

        ' The grid must already show the new name for this selection to find the row.
        Seleziona(frm.grdSondaggi, 3, "S1 bis")
        Chiama(frm, "grdSondaggi_DoubleClick")
        Using messaggi As New RispostaMessaggi(DialogResult.Yes)
            frm.cmdElimina.PerformClick()
            Assert.Equal({"Eliminare i dati del sondaggio selezionato?"}, messaggi.Testi)
        End Using
        ' Counting the whole table works because Pulisci emptied sondaggi before the test.
        Assert.Equal(0, CInt(Valore("select count(*) from sondaggi")))
        Assert.Empty(Colonna(frm.grdSondaggi, 3))
    End Sub

    <Fact>
    Public Sub Presenze_GiornoScelto_SenzaMatricolaRifiutata_PoiInserita()
        Dim ieri As Date = Oggi.AddDays(-1)
        ' Yesterday's row for T911 means he is already recorded on the day chosen below.
        Esegui("insert into presenza (id, data, settimana, matricola, stato, turno) values (9113, @p0, 1, 'T911', 9111, 9111)", ieri)
        Dim frm As New frmPresenze
        frm.Show()
        ' The day chosen shows its attendance, and its workers are no longer offered.
        frm.selData.Value = ieri
        Assert.Contains("Verdi Ugo", Colonna(frm.grdPresenze, 4))
        frm.cmdNuovo.PerformClick()
        Assert.DoesNotContain("T911", frm.cmbMatricola.Items.Cast(Of String))
        ' The state is chosen first, so the missing worker is the only reason left for refusal.
        frm.cmbStato.SelectedItem = "Presente prova"
        Using messaggi As New RispostaMessaggi
            frm.cmdInserisci.PerformClick()
            Assert.Equal({"Selezionare la matricola"}, messaggi.Testi)
        End Using
        ' Choosing T912 is expected to fill his name and his shift from his operaio row.
        frm.cmbMatricola.SelectedItem = "T912"
        Assert.Equal("Gialli Ivo", frm.txtNominativo.Text)
        Assert.Equal("Turno prova", frm.cmbTurno.SelectedItem)
        frm.cmdInserisci.PerformClick()
        Assert.Equal(9111, CInt(Valore("select stato from presenza where matricola = 'T912' and data = @p0", ieri)))
        Assert.Contains("Gialli Ivo", Colonna(frm.grdPresenze, 4))
        ' Monday 29 December 2025 lies in week 1 of 2026, the week of Thursday 1 January.
        frm.selData.Value = New Date(2025, 12, 29)
        frm.cmdNuovo.PerformClick()
        frm.cmbStato.SelectedItem = "Presente prova"
        frm.cmbMatricola.SelectedItem = "T912"
        ' This row, like yesterday's, is removed by Pulisci through the T91% pattern.
        frm.cmdInserisci.PerformClick()
        Assert.Equal(1, CInt(Valore("select settimana from presenza where matricola = 'T912' and data = @p0", New Date(2025, 12, 29))))
    End Sub

    <Fact>
    Public Sub Indennita_SenzaOperaioRifiutata_PoiAssegnata()
        Dim frm As New frmRettificaIndennita
        frm.Show()
        frm.cmdNuovo.PerformClick()
        frm.cmbIndennita.SelectedItem = "Indennità prova"
        Using messaggi As New RispostaMessaggi
            frm.cmdInserisci.PerformClick()
            Assert.Equal({"Selezionare l'operaio a cui assegnare l'indennità!"}, messaggi.Testi)
        End Using
        ' Both lists show workers as surname followed by first name.
        frm.cmbOperaio.SelectedItem = "Gialli Ivo"
        frm.cmbCapoturno.SelectedItem = "Verdi Ugo"
        frm.nudIndennita.Value = 2
        frm.cmdInserisci.PerformClick()
        ' The assignment is expected to be dated today and to carry both matricole and the number
        ' typed.
        Assert.Equal(2D, CDec(Valore("select numero_indennita from indennita_assegnate where matricola_operaio = 'T912' and matricola_capoturno = 'T911' and data = @p0", Oggi)))
        Assert.Equal({"Gialli Ivo"}, Colonna(frm.grdIndennita, 1))
    End Sub

    <Fact>
    Public Sub Anomalie_OreSenzaPresenzaOConStatoCheNonLePermette()
        Esegui("insert into lavoro (id, descrizione, attivo) values (9111, 'Lavoro prova', @p0)", True)
        ' One report today has T911 as its shift leader, and cdc_operai gives T911 8 hours and
        ' T912 6 hours on it.
        Esegui("insert into rapportino (id, data, settimana, turno, capoturno, cantiere, lavoro, coefficiente, ore_tot) values (9111, @p0, 1, 9111, 'T911', 9111, 9111, 80, 8)", Oggi)
        Esegui("insert into cdc_operai (id, data, settimana, matricola, rapportino, ore) values (9111, @p0, 1, 'T911', 9111, 8), (9112, @p0, 1, 'T912', 9111, 6)", Oggi)
        ' T912 is put in state 9112, whose carica_operaio is false, while T911 has no attendance
        ' at all.
        Esegui("insert into presenza (id, data, settimana, matricola, stato, turno) values (9111, @p0, 1, 'T912', 9112, 9111)", Oggi)
        Dim frm As New frmAnomalie
        frm.Show()
        ' The range runs from yesterday to today, so it holds today's rows.
        frm.dtpDataDal.Value = Oggi.AddDays(-1)
        frm.dtpDataAl.Value = Oggi
        frm.cmdVerifica.PerformClick()
        ' Two anomalies are expected, in this order: hours with no attendance, then hours in a
        ' state that does not allow them, with the state's description quoted.
        Assert.Equal({"T911 Verdi Ugo: 8 ore nei rapportini ma nessuna presenza inserita", "T912 Gialli Ivo: stato ""Ferie prova"" ma 6 ore nei rapportini"},
                     Colonna(frm.grdAnomalie, 1))
        ' Both present: nothing is left, though T912 is no longer in any shift report.
        Esegui("insert into presenza (id, data, settimana, matricola, stato, turno) values (9112, @p0, 1, 'T911', 9111, 9111)", Oggi)
        Esegui("update presenza set stato = 9111 where id = 9111")
        Esegui("delete from cdc_operai where id = 9112")
        frm.cmdVerifica.PerformClick()
        Assert.Empty(Colonna(frm.grdAnomalie, 1))
    End Sub

End Class
