' Rettifiche dati > Produzione: the shift reports of a day (frmRapportini), their header, and their
' lines through frmModDettagliProd and its panels. Each test starts from the same reports of
' 10/03/2025, typed below with ids from 9001, and removes them at its end.
Imports System.Reflection
Imports SelmeVia._0

<Collection("BancaDati")>
Public Class RapportiniTest
    Implements IDisposable

    ''' <summary>
    ''' Reports 9001 and 9002 fall on this day. Report 9003 is put on the day after, so every list
    ''' of the day must leave it out.
    ''' </summary>
    Private Shared ReadOnly Giorno As New Date(2025, 3, 10)

    Public Sub New()
        Pulisci()
        Esegui("insert into turno (id, nome, attivo) values (9001, 'Primo', @p0), (9002, 'Secondo', @p0)", True)
        Esegui("insert into operaio (matricola, cognome, nome, capoturno, attivo) values ('T901', 'Rossi', 'Mario', @p0, @p0), ('T902', 'Bianchi', 'Luca', @p1, @p0)", True, False)
        Esegui("insert into cantiere (id, nome, zona, attivo) values (9001, 'Cantiere uno', 0, @p0), (9002, 'Cantiere due', 0, @p0)", True)
        Esegui("insert into lavoro (id, descrizione, zona, attivo) values (9001, 'Coltivazione prova', 0, @p0)", True)
        ' The tonnellate of the Pala gives the 10 t bucket, and the mq of the Dumper gives the
        ' area per trip used in Totali. The Jumbo has neither and serves the utilizzo_macchine
        ' lines.
        Esegui("insert into macchine (id, descrizione, tipo, tonnellate, mq, attiva) values (9001, 'Pala prova', 'Pala', 10, null, @p0), " &
               "(9002, 'Dumper prova', 'Ripiena', null, 5, @p0), (9003, 'Jumbo prova', 'Altro', null, null, @p0)", True)
        Esegui("insert into esplosivo (id, descrizione, attivo) values (9001, 'Esplosivo prova', @p0)", True)
        Esegui("insert into materiale (id, descrizione, unita, coltivazione, attivo) values (9001, 'Materiale prova', 'kg', @p0, @p0)", True)
        Esegui("insert into stato_presenza (id_stato, descrizione, attivo) values (9001, 'Presente prova', @p0)", True)
        ' Report 9002 carries ore_tot 3, matching the cdc_operai row below; reports 9001 and 9003
        ' start at 0.
        Esegui("insert into rapportino (id, data, settimana, turno, capoturno, cantiere, lavoro, coefficiente, ore_tot, dettaglio_turno) values " &
               "(9001, @p0, 11, 9001, 'T901', 9001, 9001, 80, 0, 'Mattino'), (9002, @p0, 11, 9002, 'T901', 9002, 9001, 80, 3, 'Pomeriggio'), " &
               "(9003, @p1, 11, 9001, 'T901', 9001, 9001, 80, 0, 'Mattino')", Giorno, Giorno.AddDays(1))
        ' 2 white, 5 grey, 1 DOC, 3 waste, 1 talc-bearing waste buckets of 10 t at 80%: 70 t of talc, 50 t of waste.
        Esegui("insert into estrazione (id, rapportino, pala, ore, bianco, grigio, doc, sterile, sterile_talcoso, tonnellateBenna) values (9001, 9001, 9001, 6, 2, 5, 1, 3, 1, 10)")
        ' Luca Bianchi is there 8 hours that day, 3 of them already on report 9002.
        Esegui("insert into presenza (id, data, settimana, matricola, stato, turno, ore_tot) values (9001, @p0, 11, 'T902', 9001, 9002, 8)", Giorno)
        ' These 3 hours on report 9002 leave 8 - 3 = 5 hours for report 9001, which is the value
        ' the personnel test expects in a new panel.
        Esegui("insert into cdc_operai (id, data, settimana, matricola, rapportino, ore, db) values (9001, @p0, 11, 'T902', 9002, 3, 80)", Giorno)
    End Sub

    ''' <summary>
    ''' The open forms are copied into a list first, because closing a form removes it from
    ''' Application.OpenForms while the loop walks it. Closing also disposes the default instances,
    ''' so the next test gets new ones from My.Forms.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            frm.Close()
        Next
        Pulisci()
    End Sub

    ''' <summary>
    ''' Rows that point at reports go first, then the reports, then the registry rows the reports
    ''' point at. This also removes the ripiena row from Totali and the lines added through the
    ''' editors.
    ''' </summary>
    Private Shared Sub Pulisci()
        For Each tabella As String In {"utilizzo_materiale", "utilizzo_esplosivo", "utilizzo_macchine", "ripiena", "estrazione", "cdc_operai"}
            Esegui("delete from " & tabella & " where rapportino between 9001 and 9003")
        Next
        For Each sql As String In {"delete from rapportino where id between 9001 and 9003", "delete from presenza where id = 9001",
                                   "delete from stato_presenza where id_stato = 9001", "delete from materiale where id = 9001",
                                   "delete from esplosivo where id = 9001", "delete from macchine where id between 9001 and 9003",
                                   "delete from lavoro where id = 9001", "delete from cantiere where id between 9001 and 9002",
                                   "delete from operaio where matricola in ('T901', 'T902')", "delete from turno where id between 9001 and 9002"}
            Esegui(sql)
        Next
    End Sub

    <Fact>
    Public Sub ElencoDelGiorno_MostraIRapportiniDelGiornoConITotali()
        Dim frm = ApriGiorno()
        Dim grd = Ctl(Of DataGridView)(frm, "grdRapportini")
        ' Only ids above 9000 are kept, since other reports of that day may already be in the
        ' database. The ids are sorted so that the grid's own order does not matter.
        Assert.Equal({9001, 9002}, grd.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("id").Value)).Where(Function(i) i > 9000).OrderBy(Function(i) i))
        Dim rigaRapportino = Riga(grd, 9001)
        ' The shift column joins the shift name with dettaglio_turno, and the shift leader is
        ' shown as surname then name.
        Assert.Equal("Primo - Mattino", rigaRapportino.Cells("turno").Value)
        Assert.Equal("Rossi Mario", rigaRapportino.Cells("nomCapoturno").Value)
        Assert.Equal("Cantiere uno", rigaRapportino.Cells("cantiere").Value)
        Assert.Equal(70.0, rigaRapportino.Cells("totProduzione").Value)
        Assert.Equal(50.0, rigaRapportino.Cells("totSterile").Value)
    End Sub

    <Fact>
    Public Sub ModificaIntestazione_ScriveTurnoCantiereECoefficiente()
        Dim frm = ApriRapportino()
        ' The combo holds shift names, so the selection is read and set by name.
        Assert.Equal("Primo", Ctl(Of ComboBox)(frm, "cmbTurno").SelectedItem)
        ' With no shift chosen (as when the report's shift is no longer active) the change is refused.
        Ctl(Of ComboBox)(frm, "cmbTurno").SelectedIndex = -1
        Using messaggi As New RispostaMessaggi()
            Chiama(frm, "cmdModifica_Click")
            Assert.Equal({"Selezionare il turno!"}, messaggi.Testi)
        End Using
        Ctl(Of ComboBox)(frm, "cmbTurno").SelectedItem = "Secondo"
        Ctl(Of ComboBox)(frm, "cmbCantiere").SelectedItem = "Cantiere due"
        Ctl(Of NumericUpDown)(frm, "nudCoefficiente").Value = 70
        ' The confirmation is answered Yes, and the single captured text shows that the question
        ' was asked exactly once.
        Using messaggi As New RispostaMessaggi(DialogResult.Yes)
            Chiama(frm, "cmdModifica_Click")
            Assert.Equal({"Modificare i dati del rapportino selezionato?"}, messaggi.Testi)
        End Using
        Assert.Equal(9002, CInt(Valore("select turno from rapportino where id = 9001")))
        Assert.Equal(9002, CInt(Valore("select cantiere from rapportino where id = 9001")))
        Assert.Equal(70.0, CDbl(Valore("select coefficiente from rapportino where id = 9001")))
        ' The grid is reloaded after the change and shows the new shift name with the unchanged
        ' 'Mattino'.
        Assert.Equal("Secondo - Mattino", Riga(Ctl(Of DataGridView)(frm, "grdRapportini"), 9001).Cells("turno").Value)
    End Sub

    <Fact>
    Public Sub EliminaRapportino_TogliePureLeSueRighe()
        Dim frm = ApriRapportino()
        Using messaggi As New RispostaMessaggi(DialogResult.Yes)
            Chiama(frm, "cmdElimina_Click")
        End Using
        Assert.Equal(0, CInt(Valore("select count(*) from rapportino where id = 9001")))
        ' The estrazione row of report 9001 is gone together with the report.
        Assert.Equal(0, CInt(Valore("select count(*) from estrazione where rapportino = 9001")))
        Assert.Null(Riga(Ctl(Of DataGridView)(frm, "grdRapportini"), 9001))
        ' Once the row has gone, the edit button is left disabled.
        Assert.False(Ctl(Of Button)(frm, "cmdModifica").Enabled)
    End Sub

    ''' <summary>Adds a line with valori, changes its field campo to nuovo, deletes it; checks colonna of tabella at each step.</summary>
    <Theory>
    <InlineData("cmdModPale", "estrazione", "bianco", 2, "4", New String() {"Pala prova", "2", "1", "0", "0", "0", "0"})>
    <InlineData("cmdModMezzi", "ripiena", "viaggi", 2, "6", New String() {"Dumper prova", "3", "4"})>
    <InlineData("cmdModEsplosivo", "utilizzo_esplosivo", "quantita", 1, "20", New String() {"Esplosivo prova", "12,5"})>
    <InlineData("cmdModMacchine", "utilizzo_macchine", "ore", 2, "7,5", New String() {"Jumbo prova", Nothing, "5"})>
    Public Sub Righe_AggiuntaModificaEliminazione(pulsante As String, tabella As String, colonna As String, campo As Integer, nuovo As String, valori() As String)
        ' The campo argument indexes Campi, the panel's non-label fields. For estrazione, field 0
        ' is the loader, field 1 is "2" hours and field 2 is bianco "1". Decimals such as "12,5"
        ' are written with a comma for CDbl to read as 12.5 under the culture the tests run in.
        Dim editor = ApriSezione(pulsante)
        Chiama(editor, "cmdAggiungi_Click")
        Compila(Pannelli(editor).Last(), valori)
        Salva(editor)
        ' The newest line of report 9001 in the table is taken as the one with the largest id.
        Dim id As Integer = Valore("select max(id) from " & tabella & " where rapportino = 9001")
        ' As a lambda, leggi reads the database again after every save, with id bound as @p0.
        Dim leggi = Function() CDbl(Valore("select " & colonna & " from " & tabella & " where id = @p0", id))
        Assert.Equal(CDbl(valori(campo)), leggi())

        editor = ApriSezione(pulsante)
        ' After reopening, the panel is found by the value it shows rather than by position.
        ' Single needs exactly one match; for estrazione, the seeded row shows bianco 2 and the
        ' new one shows 1.
        Dim pannello = Pannelli(editor).Single(Function(p) Campi(p)(campo).Text = valori(campo))
        Campi(pannello)(campo).Text = nuovo
        Salva(editor)
        Assert.Equal(CDbl(nuovo), leggi())

        editor = ApriSezione(pulsante)
        ' The count is checked straight after the confirmed deletion, with no Salva.
        Elimina(Pannelli(editor).Single(Function(p) Campi(p)(campo).Text = nuovo))
        Assert.Equal(0, CInt(Valore("select count(*) from " & tabella & " where id = @p0", id)))
    End Sub

    <Fact>
    Public Sub Materiali_SceltiAggiuntiModificatiEliminati()
        Dim editor = ApriSezione("cmdModMateriali")
        ' Chosen four times, one at a time: the four panels fill the first page.
        For i As Integer = 1 To 4
            Chiama(editor, "cmdAggiungi_Click")
            ' The material picker is reached through its default instance, the same one the editor
            ' opens.
            Dim scelta = Predefinito(Of frmSceltaMateriale)()
            Ctl(Of CheckBox)(scelta, "chkColtivazione").Checked = True
            ' Setting Checked from code does not raise Click, so the handler is run by hand.
            ' 'Materiale prova' is inserted with coltivazione True, so it has to be in the list
            ' for IndexOf to find it.
            Chiama(scelta, "chkColtivazione_Click")
            Dim lista = Ctl(Of CheckedListBox)(scelta, "lstMateriali")
            lista.SetItemChecked(lista.Items.IndexOf("Materiale prova"), True)
            Chiama(scelta, "cmdConferma_Click")
        Next
        Assert.Equal(1, Ctl(Of TabControl)(editor, "tabControlli").TabCount)
        ' The first panel is kept and the other three are confirmed away. Skip returns a sequence,
        ' which needs ToList for ForEach.
        Pannelli(editor).Skip(1).ToList().ForEach(AddressOf Elimina)
        ' The material is already chosen, so only the first field, the quantity, is typed.
        Compila(Pannelli(editor).Single(), {"3"})
        Salva(editor)
        Assert.Equal(3.0, CDbl(Valore("select quantita from utilizzo_materiale where rapportino = 9001 and materiale = 9001")))
        ' The main form's materials grid shows the saved quantity.
        Assert.Equal("3", Ctl(Of DataGridView)(Predefinito(Of frmRapportini), "grdMateriali").Rows(0).Cells("qta").FormattedValue)

        editor = ApriSezione("cmdModMateriali")
        Compila(Pannelli(editor).Single(), {"4"})
        Salva(editor)
        ' Reopening the section shows the stored line, and saving it again rewrites the same
        ' quantity.
        Assert.Equal(4.0, CDbl(Valore("select quantita from utilizzo_materiale where rapportino = 9001")))

        Elimina(Pannelli(ApriSezione("cmdModMateriali")).Single())
        Assert.Equal(0, CInt(Valore("select count(*) from utilizzo_materiale where rapportino = 9001")))
    End Sub

    <Fact>
    Public Sub Operai_AggiuntoConLeOreRimanentiPoiModificatoEdEliminato()
        Dim editor = ApriSezione("cmdModPersonale")
        ' The picker is started before the click so that it is already polling when the worker
        ' dialog appears.
        Using New SceltaOperaio("T902")
            Chiama(editor, "cmdAggiungi_Click")
        End Using
        Dim pannello = Pannelli(editor).Single()
        ' The panel proposes the hours T902 still has that day: 8 present minus 3 on report 9002
        ' gives 5.
        Assert.Equal("5", Campi(pannello)(0).Text)
        ' Nothing keeps the proposed 5 hours, and only the second field is typed.
        Compila(pannello, {Nothing, "85"})
        Salva(editor)
        Assert.Equal(5.0, CDbl(Valore("select ore from cdc_operai where rapportino = 9001 and matricola = 'T902'")))
        ' The worker line takes the week of report 9001, which is 11.
        Assert.Equal(11, CInt(Valore("select settimana from cdc_operai where rapportino = 9001")))
        ' The report's ore_tot follows its worker hours: 5 here, 6 after the change, and 0 once
        ' the worker is removed.
        Assert.Equal(5.0, CDbl(Valore("select ore_tot from rapportino where id = 9001")))

        editor = ApriSezione("cmdModPersonale")
        Compila(Pannelli(editor).Single(), {"6"})
        Salva(editor)
        Assert.Equal(6.0, CDbl(Valore("select ore_tot from rapportino where id = 9001")))

        editor = ApriSezione("cmdModPersonale")
        Elimina(Pannelli(editor).Single())
        ' Unlike the lines in the Theory, this deletion is followed by a save.
        Salva(editor)
        Assert.Equal(0, CInt(Valore("select count(*) from cdc_operai where rapportino = 9001")))
        Assert.Equal(0.0, CDbl(Valore("select ore_tot from rapportino where id = 9001")))
    End Sub

    <Fact>
    Public Sub RigaIncompleta_RifiutataENonScritta()
        Dim editor = ApriSezione("cmdModEsplosivo")
        Chiama(editor, "cmdAggiungi_Click")
        ' The quantity is left empty, so the line is incomplete.
        Compila(Pannelli(editor).Single(), {"Esplosivo prova", ""})
        Using messaggi As New RispostaMessaggi()
            ' The save handler is called directly, because Salva would fail on the expected
            ' message.
            Chiama(editor, "cmdModifica_Click")
            Assert.Equal({"Dati incompleti, compilare tutti i campi e riprovare."}, messaggi.Testi)
        End Using
        ' The editor stays open after the refusal, so the line can be completed.
        Assert.False(editor.IsDisposed)
        Assert.Equal(0, CInt(Valore("select count(*) from utilizzo_esplosivo where rapportino = 9001")))
    End Sub

    <Fact>
    Public Sub EliminandoUnPannello_LePagineSiRicompattano()
        Dim editor = ApriSezione("cmdModMacchine")
        ' Seven panels need a second page, while six fit on one, as the asserts below show.
        ' Removing the first panel moves the rest back onto a single page.
        For i As Integer = 1 To 7
            Chiama(editor, "cmdAggiungi_Click")
        Next
        Assert.Equal(2, Ctl(Of TabControl)(editor, "tabControlli").TabCount)
        Elimina(Pannelli(editor).First())
        Assert.Equal(1, Ctl(Of TabControl)(editor, "tabControlli").TabCount)
        Assert.Equal(6, Pannelli(editor).Count)
    End Sub

    <Fact>
    Public Sub Totali_DaBenneTonnellateECoefficienteDelRapportino()
        ' The range starts and ends at 15:00 of the test day, so it covers that day only and
        ' leaves out report 9003.
        Dim rapportini = New PMClasses.rapportini().CaricaDati(Giorno.AddHours(15), Giorno.AddHours(15))
        Assert.False(rapportini.ContainsKey(9003))
        Dim r As PMClasses.rapportini.rapportino = rapportini(9001)
        ' The bucket counts come back as inserted, and the totals match the figures worked out in
        ' the constructor.
        Assert.Equal({2.0, 5.0, 1.0, 3.0, 70.0, 50.0}, {r.bianco, r.grigio, r.doc, r.sterile, r.totProduzione, r.totSterile})
        ' The report id and the row id are both 9001.
        Dim pala As PMClasses.Estrazione.recordEstrazione = New PMClasses.Estrazione().CaricaDati(9001)(9001)
        Assert.Equal(70.0, pala.totProduzione)
        ' The Dumper carries 5 mq per trip, so 4 trips give 5 × 4 = 20 mq. Pulisci removes this
        ' row.
        Esegui("insert into ripiena (id, rapportino, mezzo, ore, viaggi) values (9001, 9001, 9002, 2, 4)")
        Dim mezzo As PMClasses.Ripiena.recordRipiena = New PMClasses.Ripiena().CaricaDati(9001)(9001)
        Assert.Equal(20.0, mezzo.mqRipiena)
    End Sub

    ' --- the steps of the user, and reading the screens ---

    ''' <summary>frmRapportini listing the test day, the calendar set at 15:00.</summary>
    Private Shared Function ApriGiorno() As frmRapportini
        Dim frm = Predefinito(Of frmRapportini)()
        Using messaggi As New RispostaMessaggi()
            ' The form is shown and the day is set while messages are captured, so any message
            ' during loading fails the test.
            frm.Show()
            Ctl(Of DateTimePicker)(frm, "selData").Value = Giorno.AddHours(15)
            Assert.Empty(messaggi.Testi)
        End Using
        Return frm
    End Function

    ''' <summary>Report 9001 opened with a double-click on its row.</summary>
    Private Shared Function ApriRapportino() As frmRapportini
        Dim frm = ApriGiorno()
        Dim grd = Ctl(Of DataGridView)(frm, "grdRapportini")
        ' The row is made current before the double-click handler runs.
        grd.CurrentCell = Riga(grd, 9001).Cells(1)
        Using messaggi As New RispostaMessaggi()
            Chiama(frm, "grdRapportini_DoubleClick")
            Assert.Empty(messaggi.Testi)
        End Using
        Return frm
    End Function

    ''' <summary>The details tab of report 9001, then one section's "Modifica dati...".</summary>
    Private Shared Function ApriSezione(pulsante As String) As frmModDettagliProd
        Dim frm = ApriRapportino()
        Using messaggi As New RispostaMessaggi()
            ' The section buttons sit on the second tab, which is selected before the click.
            Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
            Chiama(frm, pulsante & "_Click")
            Assert.Empty(messaggi.Testi)
        End Using
        ' The button opens the editor's default instance, so the same instance is returned here.
        Return Predefinito(Of frmModDettagliProd)()
    End Function

    Private Shared Sub Salva(editor As frmModDettagliProd)
        Using messaggi As New RispostaMessaggi()
            ' Any message at all, whether an error or a question, fails the save.
            Chiama(editor, "cmdModifica_Click")
            Assert.Empty(messaggi.Testi)
        End Using
    End Sub

    Private Shared Sub Elimina(pannello As PMControls.pannelloDettaglio)
        Using messaggi As New RispostaMessaggi(DialogResult.Yes)
            ' The deletion question is answered Yes.
            Chiama(pannello, "cmdElimina_Click")
            Assert.Equal({"Eliminare i dati selezionati?"}, messaggi.Testi)
        End Using
    End Sub

    Private Shared Function Pannelli(editor As frmModDettagliProd) As List(Of PMControls.pannelloDettaglio)
        ' Each page's first control holds the panels. Pages are read in order, so First and Last
        ' follow the order on screen.
        Return Ctl(Of TabControl)(editor, "tabControlli").TabPages.Cast(Of TabPage) _
            .SelectMany(Function(p) p.Controls(0).Controls.Cast(Of PMControls.pannelloDettaglio)).ToList()
    End Function

    ''' <summary>The lists and boxes of a panel, in the order it shows them.</summary>
    Private Shared Function Campi(pannello As Control) As List(Of Control)
        ' Labels are dropped, and the remaining fields keep the order of the layout's Controls.
        Return pannello.Controls.OfType(Of TableLayoutPanel).Single().Controls.Cast(Of Control).Where(Function(c) Not TypeOf c Is Label).ToList()
    End Function

    ''' <summary>Types valori into the panel's fields; Nothing leaves a field as it is.</summary>
    Private Shared Sub Compila(pannello As Control, valori() As String)
        Dim elenco = Campi(pannello)
        For i As Integer = 0 To valori.Length - 1
            If valori(i) Is Nothing Then Continue For
            ' For a ComboBox the item itself is selected, so the text must match an entry; any
            ' other field takes the text as typed, and "" empties it.
            If TypeOf elenco(i) Is ComboBox Then CType(elenco(i), ComboBox).SelectedItem = valori(i) Else elenco(i).Text = valori(i)
        Next
    End Sub

    Private Shared Function Riga(grd As DataGridView, id As Integer) As DataGridViewRow
        ' Nothing is returned when no row has the id, which is what the deletion test asserts.
        Return grd.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CInt(r.Cells("id").Value) = id)
    End Function

    Private Shared Function Ctl(Of T As Control)(contenitore As Control, nome As String) As T
        ' Find searches nested containers. Single fails if the name is missing or appears more
        ' than once.
        Return CType(contenitore.Controls.Find(nome, True).Single(), T)
    End Function

    ''' <summary>The program's default instance of a form (My.Forms), through which its forms call each other.</summary>
    Private Shared Function Predefinito(Of T As Form)() As T
        Dim progetto = GetType(frmRapportini).Assembly.GetType("SelmeVia._0.My.MyProject")
        ' My.MyProject.Forms is a non-public static property, so it is reached through reflection.
        Dim forms = progetto.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        ' Reading the property named after the form type returns that form's default instance,
        ' which is created if none is alive.
        Return CType(forms.GetType().GetProperty(GetType(T).Name).GetValue(forms), T)
    End Function

    ''' <summary>Runs an event handler of the form or panel, as the click of the user does.</summary>
    Private Shared Sub Chiama(oggetto As Object, metodo As String)
        Dim tipo As Type = oggetto.GetType()
        ' GetMethod does not return private methods declared on a base class, so the search climbs
        ' the base types.
        Do While tipo.GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            tipo = tipo.BaseType
        Loop
        ' Each handler is given a sender of Nothing and EventArgs.Empty.
        tipo.GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oggetto, {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Sub Esegui(sql As String, ParamArray valori() As Object)
        ' Each value is bound by its position, so the first is @p0 and the second @p1.
        mdlVariabili.utility.EseguiSql(sql, valori.Select(Function(v, i) New SqlClient.SqlParameter("@p" & i, v)).ToArray())
    End Sub

    Private Shared Function Valore(sql As String, ParamArray valori() As Object) As Object
        Return mdlVariabili.utility.LeggiValore(sql, valori.Select(Function(v, i) New SqlClient.SqlParameter("@p" & i, v)).ToArray())
    End Function

    ''' <summary>Picks the worker in frmAggiungiOperaio as soon as it opens, and presses "Aggiungi".</summary>
    Private Class SceltaOperaio
        Implements IDisposable
        ''' <summary>
        ''' This Timer raises Tick on the UI thread, so the handler can act on the dialog while it
        ''' is open.
        ''' </summary>
        Private WithEvents timer As New Timer With {.Interval = 100}
        Private ReadOnly matricola As String

        Public Sub New(matricola As String)
            Me.matricola = matricola
            timer.Start()
        End Sub

        Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
            Dim dialogo = Application.OpenForms.OfType(Of frmAggiungiOperaio).FirstOrDefault()
            ' Ticks before the dialog is visible do nothing, and polling continues every 100 ms.
            If dialogo Is Nothing OrElse Not dialogo.Visible Then Exit Sub
            timer.Stop()
            Dim grd = Ctl(Of DataGridView)(dialogo, "grdOperai")
            ' The worker's row is made current before "Aggiungi" is pressed.
            grd.CurrentCell = grd.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("matricola").Value = matricola).Cells(0)
            Ctl(Of Button)(dialogo, "cmdAggiungi").PerformClick()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Disposing stops the polling even if the dialog never appeared.
            timer.Dispose()
        End Sub
    End Class

End Class
