' Helpers of the list tests (ElenchiTests): each list form as a SchedaElenco, with what a test needs
' to drive it the way a user does. Forms are the program's default instances (My.Forms), the ones
' frmMain opens and frmRipristina refreshes; controls are found by name, the grid double-click is
' run through its handler. A form not in the build yet (most wait for frmMain) has no rows.
Imports System.Reflection
Imports SelmeVia._0

''' <summary>
''' One entry per list form, filled by an object initializer in Schede; the lambdas have do-nothing
''' or generic defaults, so an entry sets only what differs for its form.
''' </summary>
Public Class SchedaElenco
    ''' <summary>
    ''' Name of the form's type in SelmeVia._0 and of its property in My.Forms; TipoForm,
    ''' Predefinita and Scheda all look forms up by it.
    ''' </summary>
    Public Form As String
    ''' <summary>Table, key and flag columns, and an insert of one row from @id, @nome, @attivo.</summary>
    Public Tabella, ColonnaId, ColonnaNome As String, ColonnaAttivo As String = "attivo", NuovaRiga As String
    ''' <summary>The grid (or list) and its column showing the name, and the box where it is typed.</summary>
    Public Griglia, ColonnaGriglia, CampoNome As String
    ''' <summary>Fills the other fields of a new row right, or with the mistake that Messaggio refuses.</summary>
    Public Compila, Sbaglia As Action(Of Form)
    ''' <summary>
    ''' Text of the message box the form should show when a row is filled through Sbaglia instead of
    ''' Compila.
    ''' </summary>
    Public Messaggio As String
    ''' <summary>The form checks its data only when a row is changed, not when it is added.</summary>
    Public RifiutoInModifica As Boolean
    ''' <summary>The line frmRipristina shows for a row of that name; Nothing when there is no restore.</summary>
    Public Voce As Func(Of String, String) = Function(nome) nome
    ''' <summary>
    ''' Runs in InserisciRiga before the key is taken and the row inserted; frmLavori and frmOperai
    ''' use it to make sure the cdc or turno 9001 their insert points at exists.
    ''' </summary>
    Public Prepara As Action = Sub()
                               End Sub
    ''' <summary>Checks the other values of the row added through Compila.</summary>
    Public Controlla As Action(Of DataRow) = Sub(riga)
                                             End Sub
    ''' <summary>
    ''' Reads Tabella and ColonnaId when called, so it uses the values the initializer set; e.g. a
    ''' max of 41 gives 42, and seNullo 0 covers a Nothing result, giving 1; frmOperai replaces it
    ''' with four hex characters.
    ''' </summary>
    Public NuovoId As Func(Of Object) = Function() ValoreDb("select max(" & ColonnaId & ") from " & Tabella, 0) + 1

    ''' <summary>
    ''' An entry reads as its form name wherever it is turned into text.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Form
    End Function
End Class

''' <summary>Answers the file dialog a form opens meanwhile (Mono's managed one) with the given path.</summary>
Public Class RispostaFile
    Implements IDisposable

    ''' <summary>
    ''' Path typed into the dialog's file name box on each tick.
    ''' </summary>
    Private ReadOnly percorso As String
    ''' <summary>
    ''' A Windows Forms timer ticks through the message loop of the thread that made it, so it
    ''' answers only while that thread pumps messages, as a modal dialog's own loop or DoEvents
    ''' does.
    ''' </summary>
    Private WithEvents timer As New Timer With {.Interval = 100}

    ''' <summary>
    ''' Starts at once, so it must be made before the action that opens the dialog and disposed
    ''' after it, as in a Using block.
    ''' </summary>
    Public Sub New(percorso As String)
        Me.percorso = percorso
        timer.Start()
    End Sub

    ''' <summary>
    ''' Every 100 ms it answers the first open form whose type is named DialogForm, and does nothing
    ''' while there is none.
    ''' </summary>
    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        Dim dialogo = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "DialogForm")
        If dialogo Is Nothing Then Return
        ' The private owner field holds the FileDialog this window belongs to.
        Dim finestra = dialogo.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialogo)
        ' Fields are read through GetType(FileDialog) because they are private to that base class,
        ' and GetField on the runtime subclass type does not return a base class's private fields.
        Dim campo = Function(nome As String) GetType(FileDialog).GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(finestra)
        CType(campo("fileNameComboBox"), ComboBox).Text = percorso
        ' The click saves with the typed path as a user would, which closes the window, so a later
        ' tick finds no DialogForm.
        CType(campo("openSaveButton"), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Stops the timer; a dialog that opens after this is no longer answered.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class

''' <summary>
''' Helpers that open the program's forms, drive their controls and read or seed the test database
''' through the program's own utility.
''' </summary>
Public Module AiutiElenchi

    ''' <summary>The default instance of the form (My.Forms), shown.</summary>
    Public Function Apri(nome As String) As Form
        ' Show runs the form's Load; DoEvents then lets queued messages run before the test
        ' touches the form, since PerformClick does nothing on a form that is not shown.
        Dim frm = Predefinita(nome)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>The default instance of the form (My.Forms), made when none is there.</summary>
    Public Function Predefinita(nome As String) As Form
        ' My.MyProject and its Forms property are Friend to the program's assembly, so they are
        ' reached by reflection; reading the property named after the form gives its default
        ' instance.
        Dim forms = TipoForm("My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(nome).GetValue(forms), Form)
    End Function

    Public Function TipoForm(nome As String) As Type
        ' Full name under the program's root namespace; GetType gives Nothing for a form that is
        ' not in the build, which is what Elenchi filters on.
        Return GetType(mdlVariabili).Assembly.GetType("SelmeVia._0." & nome)
    End Function

    Public Function Controllo(Of T As Control)(frm As Form, nome As String) As T
        ' Find with True searches nested containers too; Single throws when no control or more
        ' than one has that name, so a wrong name in a scheda fails the test at once.
        Return CType(frm.Controls.Find(nome, True).Single(), T)
    End Function

    Public Sub Clic(frm As Form, bottone As String)
        Controllo(Of Button)(frm, bottone).PerformClick()
        ' DoEvents lets whatever the click queued run before the test checks the result.
        Application.DoEvents()
    End Sub

    ''' <summary>Runs a private event handler of the form (as the grid's double-click does).</summary>
    Public Sub Gestore(frm As Form, nome As String, Optional argomenti As EventArgs = Nothing)
        ' The handler gets the form as sender, not the control; a name with no matching method
        ' makes GetMethod return Nothing and the Invoke fail.
        frm.GetType().GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {frm, If(argomenti, EventArgs.Empty)})
        Application.DoEvents()
    End Sub

    ''' <summary>Picks the row showing that name: a click on it, then the double-click (a list only needs the click).</summary>
    Public Sub Scegli(frm As Form, s As SchedaElenco, nome As String)
        ' Find searches nested containers, so a grid or list inside a panel is found too.
        Dim elenco = frm.Controls.Find(s.Griglia, True).Single()
        If TypeOf elenco Is ListBox Then
            ' SelectedItem selects the item equal to the name, raising the list's selection
            ' events; a list needs no double-click, so the method returns here.
            CType(elenco, ListBox).SelectedItem = nome
            Return
        End If
        Dim griglia = CType(elenco, DataGridView)
        ' First throws when no row shows that name, e.g. when the form hides inactive rows.
        Dim riga = griglia.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(s.ColonnaGriglia).Value) = nome)
        ' Setting CurrentCell moves CurrentRow to that row; ClearSelection then Selected leave
        ' that row as the only selected one, whichever of the two a handler reads.
        griglia.CurrentCell = riga.Cells(s.ColonnaGriglia)
        griglia.ClearSelection()
        riga.Selected = True
        ' The handler name is built from the grid name, e.g. grdCantieri gives
        ' grdCantieri_DoubleClick.
        Gestore(frm, s.Griglia & "_DoubleClick")
    End Sub

    ''' <summary>The names the form's grid (or list) shows.</summary>
    Public Function Mostrati(frm As Form, s As SchedaElenco) As List(Of String)
        Dim elenco = frm.Controls.Find(s.Griglia, True).Single()
        If TypeOf elenco Is ListBox Then Return CType(elenco, ListBox).Items.Cast(Of Object).Select(Function(o) CStr(o)).ToList()
        ' A grid's names come from the ColonnaGriglia cell of each row, in the grid's order.
        Return CType(elenco, DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(s.ColonnaGriglia).Value)).ToList()
    End Function

    Public Function ValoreDb(sql As String, seNullo As Object, ParamArray parametri() As Object) As Object
        ' seNullo is returned only when LeggiValore gives Nothing; parameters are named @p0, @p1,
        ' ... by ParametriSql.
        Return If(utility.LeggiValore(sql, ParametriSql(parametri)), seNullo)
    End Function

    ''' <summary>Every row of the table as text, to see whether anything changed.</summary>
    Public Function Contenuto(tabella As String) As String
        ' Each row becomes its values joined with "|", and the rows are sorted as text before
        ' joining with line feeds, so two snapshots compare equal whatever order select * returns;
        ' e.g. rows (2, B) and (1, A) give "1|A" then "2|B".
        Return String.Join(vbLf, TabellaDb("select * from " & tabella).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).OrderBy(Function(t) t))
    End Function

    Public Function TabellaDb(sql As String, ParamArray parametri() As Object) As DataTable
        Return utility.LeggiTabella(sql, ParametriSql(parametri))
    End Function

    ''' <summary>Parameters @p0, @p1, ... in order.</summary>
    Private Function ParametriSql(valori() As Object) As SqlClient.SqlParameter()
        ' The index of each value names its parameter: values {5, "x"} give @p0 = 5 and @p1 = "x",
        ' so the SQL must use them in that order.
        Return valori.Select(Function(v, i) New SqlClient.SqlParameter("@p" & i, v)).ToArray()
    End Function

    ''' <summary>A name no earlier run has used.</summary>
    Public Function NomeNuovo(prefisso As String) As String
        ' Six hex digits of a new GUID after the prefix, e.g. "Cantiere 3fa9c1", so rows made by
        ' earlier runs do not clash with a new name.
        Return prefisso & " " & Guid.NewGuid().ToString("N").Substring(0, 6)
    End Function

    ''' <summary>Inserts a row of the list directly; returns its key.</summary>
    Public Function InserisciRiga(s As SchedaElenco, nome As String, attivo As Boolean) As Object
        ' Prepara runs first so the rows the insert refers to exist before it.
        s.Prepara()
        ' The key is taken before the insert, and even when the insert does not use it.
        Dim id = s.NuovoId()
        Dim parametri As New List(Of SqlClient.SqlParameter) From {New SqlClient.SqlParameter("@nome", nome), New SqlClient.SqlParameter("@attivo", attivo)}
        ' @id is passed only when the insert names it; for AttivitaMacchine,
        ' GlossarioAttivitaCantieri and indennita the database assigns the key.
        If s.NuovaRiga.Contains("@id") Then parametri.Add(New SqlClient.SqlParameter("@id", id))
        utility.EseguiSql(s.NuovaRiga, parametri.ToArray())
        ' Without @id the key is read back as the table's largest id after the insert, which holds
        ' because tests run one at a time.
        Return If(s.NuovaRiga.Contains("@id"), id, ValoreDb("select max(id) from " & s.Tabella, 0))
    End Function

    ''' <summary>Makes sure a row with that key exists (a cost centre, a shift the lists need).</summary>
    Public Sub AssicuraRiga(tabella As String, id As Integer, insert As String)
        ' Counts rows with the key as @p0 and runs the insert only when there are none, so
        ' repeated runs do not duplicate the row; the insert must carry the same id literal.
        If ValoreDb("select count(*) from " & tabella & " where id = @p0", 0, id) = 0 Then utility.EseguiSql(insert)
    End Sub

    Public Sub Imposta(frm As Form, nome As String, valore As Object)
        Dim c = frm.Controls.Find(nome, True).Single()
        ' Select Case True takes the first branch whose type test holds; anything else gets its
        ' Text, so a number such as 5000D arrives as its string.
        Select Case True
            Case TypeOf c Is CheckBox : CType(c, CheckBox).Checked = valore
            Case TypeOf c Is RadioButton : CType(c, RadioButton).Checked = valore
            ' A NumericUpDown throws when the value lies outside its Minimum to Maximum range.
            Case TypeOf c Is NumericUpDown : CType(c, NumericUpDown).Value = valore
            ' SelectedItem selects only an item equal to the value; with none equal, the combo's
            ' selection does not move to it.
            Case TypeOf c Is ComboBox : CType(c, ComboBox).SelectedItem = valore
            Case Else : c.Text = valore
        End Select
    End Sub

    ''' <summary>Every list form, as the tests drive it.</summary>
    Public ReadOnly Schede As SchedaElenco() = {
        New SchedaElenco With {.Form = "frmCantieri", .Tabella = "cantiere", .ColonnaId = "id", .ColonnaNome = "nome",
            .NuovaRiga = "insert into cantiere (id, nome, zona, attivo) values (@id, @nome, 0, @attivo)",
            .Griglia = "grdCantieri", .ColonnaGriglia = "descrizione", .CampoNome = "txtNome",
            .Compila = Sub(f) Imposta(f, "optNord", True), .Sbaglia = Sub(f) Imposta(f, "chkRampa", True), .Messaggio = "Selezionare la zona!"},
        New SchedaElenco With {.Form = "frmAnagraficaCdc", .Tabella = "cdc", .ColonnaId = "id", .ColonnaNome = "descrizione",
            .NuovaRiga = "insert into cdc (id, cdc, descrizione, attivo) values (@id, 'C1', @nome, @attivo)",
            .Griglia = "grdCdc", .ColonnaGriglia = "descrizione", .CampoNome = "txtDescrizione",
            .Compila = Sub(f) Imposta(f, "txtCdc", "C1"), .Sbaglia = Sub(f) Imposta(f, "txtCdc", ""), .Messaggio = "Inserire il centro di costo!",
            .Voce = Function(nome) "C1 - " & nome},
        New SchedaElenco With {.Form = "frmAnagraficaSubledger", .Tabella = "subledger", .ColonnaId = "id", .ColonnaNome = "descrizione",
            .NuovaRiga = "insert into subledger (id, subledger, descrizione, attivo) values (@id, 'S1', @nome, @attivo)",
            .Griglia = "grdSubledger", .ColonnaGriglia = "descrizione", .CampoNome = "txtDescrizione",
            .Compila = Sub(f) Imposta(f, "txtSubledger", "S1"), .Sbaglia = Sub(f) Imposta(f, "txtSubledger", ""), .Messaggio = "Inserire il subledger!",
            .Voce = Function(nome) "S1 - " & nome},
        New SchedaElenco With {.Form = "frmLivelli", .Tabella = "livelli", .ColonnaId = "id", .ColonnaNome = "descrizione",
            .NuovaRiga = "insert into livelli (id, descrizione, attivo) values (@id, @nome, @attivo)",
            .Griglia = "grdLivelli", .ColonnaGriglia = "nome", .CampoNome = "txtDescrizione",
            .Compila = Sub(f)
                       End Sub, .Sbaglia = Sub(f) Imposta(f, "txtDescrizione", ""), .Messaggio = "Inserire la descrizione!", .RifiutoInModifica = True},
        New SchedaElenco With {.Form = "frmLavori", .Tabella = "lavoro", .ColonnaId = "id", .ColonnaNome = "descrizione",
            .NuovaRiga = "insert into lavoro (id, descrizione, cdc, zona, db, attivo) values (@id, @nome, 9001, 0, 80, @attivo)",
            .Prepara = Sub() AssicuraRiga("cdc", 9001, "insert into cdc (id, cdc, descrizione, attivo) values (9001, 'C9', 'Cdc dei lavori di prova', 1)"),
            .Griglia = "grdLavori", .ColonnaGriglia = "descrizione", .CampoNome = "txtDescrizione",
            .Compila = Sub(f)
                           ' Picks the cost centre inserted by this scheda's Prepara, found by its
                           ' description.
                           Imposta(f, "cmbCdc", "Cdc dei lavori di prova")
                           ' Typed with a decimal comma; Controlla then expects 85.5 stored in db.
                           Imposta(f, "txtDb", "85,5")
                           Imposta(f, "optNord", True)
                       End Sub,
            .Sbaglia = Sub(f)
                           ' Same as Compila but txtDb stays empty, which is what the form must
                           ' refuse with Messaggio.
                           Imposta(f, "cmbCdc", "Cdc dei lavori di prova")
                           Imposta(f, "optNord", True)
                       End Sub, .Messaggio = "Inserire il rumore in db!", .Controlla = Sub(riga) Assert.Equal(85.5, CDbl(riga("db")))},
        New SchedaElenco With {.Form = "frmEsplosivo", .Tabella = "esplosivo", .ColonnaId = "id", .ColonnaNome = "descrizione",
            .NuovaRiga = "insert into esplosivo (id, descrizione, attivo) values (@id, @nome, @attivo)",
            .Griglia = "grdEsplosivo", .ColonnaGriglia = "nome", .CampoNome = "txtNome",
            .Compila = Sub(f) Imposta(f, "txtCodice", "E-1"), .Sbaglia = Sub(f) Imposta(f, "txtNome", ""), .Messaggio = "Inserire il nome dell'esplosivo!"},
        New SchedaElenco With {.Form = "frmStatiPresenza", .Tabella = "stato_presenza", .ColonnaId = "id_stato", .ColonnaNome = "descrizione",
            .NuovaRiga = "insert into stato_presenza (id_stato, descrizione, attivo) values (@id, @nome, @attivo)",
            .Griglia = "grdStatiPresenza", .ColonnaGriglia = "descrizione", .CampoNome = "txtDescrizione",
            .Compila = Sub(f) Imposta(f, "chkOperaio", True), .Sbaglia = Sub(f) Imposta(f, "txtDescrizione", ""), .Messaggio = "Inserire la descrizione!"},
        New SchedaElenco With {.Form = "frmTurno", .Tabella = "turno", .ColonnaId = "id", .ColonnaNome = "nome",
            .NuovaRiga = "insert into turno (id, nome, attivo) values (@id, @nome, @attivo)",
            .Griglia = "grdTurni", .ColonnaGriglia = "nome", .CampoNome = "txtNome",
            .Compila = Sub(f) Imposta(f, "chkVisibileCapiturno", True), .Sbaglia = Sub(f) Imposta(f, "txtNome", ""), .Messaggio = "Inserire il nome del turno!"},
        New SchedaElenco With {.Form = "frmMateriali", .Tabella = "materiale", .ColonnaId = "id", .ColonnaNome = "descrizione",
            .NuovaRiga = "insert into materiale (id, descrizione, unita, coltivazione, attivo) values (@id, @nome, 'kg', 1, @attivo)",
            .Griglia = "lstMateriali", .CampoNome = "txtDescrizione",
            .Compila = Sub(f)
                           ' Both unit and cultivation flag, matching what NuovaRiga inserts
                           ' directly.
                           Imposta(f, "txtUnita", "kg")
                           Imposta(f, "chkColtivazione", True)
                       End Sub,
            .Sbaglia = Sub(f) Imposta(f, "chkColtivazione", True), .Messaggio = "Unità di misura non inserita!"},
        New SchedaElenco With {.Form = "frmMacchine", .Tabella = "macchine", .ColonnaId = "id", .ColonnaNome = "descrizione", .ColonnaAttivo = "attiva",
            .NuovaRiga = "insert into macchine (id, descrizione, tipo, portata, attiva) values (@id, @nome, 'Altro', 12, @attivo)",
            .Griglia = "grdMacchine", .ColonnaGriglia = "descrizione", .CampoNome = "txtNome",
            .Compila = Sub(f)
                           ' Choosing the type is what Sbaglia leaves out, so that form answers
                           ' with Messaggio.
                           Imposta(f, "cmbTipo", "Altro")
                           ' Typed with a decimal comma; Controlla expects 12.5 in portata.
                           Imposta(f, "txtCaratteristica", "12,5")
                       End Sub,
            .Sbaglia = Sub(f) Imposta(f, "txtCaratteristica", "12,5"), .Messaggio = "Specificare il tipo del mezzo.", .Controlla = Sub(riga) Assert.Equal(12.5, CDbl(riga("portata")))},
        New SchedaElenco With {.Form = "frmAttivitaMacchine", .Tabella = "AttivitaMacchine", .ColonnaId = "Id", .ColonnaNome = "Descrizione", .ColonnaAttivo = "Attiva",
            .NuovaRiga = "insert into AttivitaMacchine (Descrizione, Attiva) values (@nome, @attivo)",
            .Griglia = "grdAttivita", .ColonnaGriglia = "descrizione", .CampoNome = "txtDescrizione",
            .Compila = Sub(f) Imposta(f, "chkAvanzamento", True), .Controlla = Sub(riga) Assert.True(CBool(riga("ConteggiaAvanzamento"))),
            .Sbaglia = Sub(f) Imposta(f, "txtDescrizione", ""), .Messaggio = "Inserire la descrizione!"},
        New SchedaElenco With {.Form = "frmGlossarioAttivitaCantieri", .Tabella = "GlossarioAttivitaCantieri", .ColonnaId = "Id", .ColonnaNome = "Nome", .ColonnaAttivo = "Attiva",
            .NuovaRiga = "insert into GlossarioAttivitaCantieri (Nome, Attiva) values (@nome, @attivo)",
            .Griglia = "grdAttivita", .ColonnaGriglia = "descrizione", .CampoNome = "txtNome",
            .Compila = Sub(f)
                       End Sub, .Sbaglia = Sub(f) Imposta(f, "txtNome", ""), .Messaggio = "Inserire il nome!"},
        New SchedaElenco With {.Form = "frmOperai", .Tabella = "operaio", .ColonnaId = "matricola", .ColonnaNome = "cognome",
            .NuovaRiga = "insert into operaio (matricola, cognome, nome, turno, capoturno, attivo) values (@id, @nome, 'Prova', 9001, 0, @attivo)",
            .NuovoId = Function() Guid.NewGuid().ToString("N").Substring(0, 4),
            .Prepara = Sub() AssicuraRiga("turno", 9001, "insert into turno (id, nome, attivo) values (9001, 'Turno di prova', 1)"),
            .Griglia = "grdOperai", .ColonnaGriglia = "cognome", .CampoNome = "txtCognome",
            .Compila = Sub(f)
                           ' A new four-hex-digit matricola each run, so the added worker does not
                           ' clash with an earlier one.
                           Imposta(f, "txtMatricola", Guid.NewGuid().ToString("N").Substring(0, 4))
                           Imposta(f, "txtNome", "Prova")
                           ' The turno made by this scheda's Prepara, with id 9001, which
                           ' Controlla checks in the saved row.
                           Imposta(f, "cmbTurno", "Turno di prova")
                           Imposta(f, "chkCapoturno", True)
                           ' Controlla expects this box to be saved as visibile_capiturno = True.
                           Imposta(f, "chkInsCapiturno", True)
                       End Sub,
            .Controlla = Sub(riga) Assert.Equal({"True", "True", "9001"}, {riga("capoturno").ToString(), riga("visibile_capiturno").ToString(), riga("turno").ToString()}),
            .Sbaglia = Sub(f)
                           ' Matricola and name are given but no turno, so the form should answer
                           ' with Messaggio.
                           Imposta(f, "txtMatricola", "X1")
                           Imposta(f, "txtNome", "Prova")
                       End Sub, .Messaggio = "Selezionare il turno!", .Voce = Function(nome) nome & " Prova"},
        New SchedaElenco With {.Form = "frmIndennita", .Tabella = "indennita", .ColonnaId = "id", .ColonnaNome = "descrizione",
            .NuovaRiga = "insert into indennita (descrizione, importo, attivo) values (@nome, 10, @attivo)",
            .Griglia = "grdIndennita", .ColonnaGriglia = "descrizione", .CampoNome = "txtDescrizione",
            .Compila = Sub(f) Imposta(f, "nudImporto", 12.5D), .Sbaglia = Sub(f) Imposta(f, "nudImporto", 0D), .Messaggio = "Inserire l'importo",
            .Controlla = Sub(riga) Assert.Equal(12.5D, CDec(riga("importo"))),
            .Voce = Nothing},
        New SchedaElenco With {.Form = "frmPostiInterventiOfficina", .Tabella = "posti_intervento_officina", .ColonnaId = "id", .ColonnaNome = "descrizione",
            .NuovaRiga = "insert into posti_intervento_officina (id, descrizione, attivo) values (@id, @nome, @attivo)",
            .Griglia = "grdPostiIntervento", .ColonnaGriglia = "descrizione", .CampoNome = "txtDescrizione",
            .Compila = Sub(f)
                       End Sub, .Sbaglia = Sub(f) Imposta(f, "txtDescrizione", ""), .Messaggio = "Inserire la descrizione!"},
        New SchedaElenco With {.Form = "frmRepartiOfficina", .Tabella = "reparti_officina", .ColonnaId = "id", .ColonnaNome = "descrizione",
            .NuovaRiga = "insert into reparti_officina (id, descrizione, attivo) values (@id, @nome, @attivo)",
            .Griglia = "grdReparti", .ColonnaGriglia = "descrizione", .CampoNome = "txtDescrizione",
            .Compila = Sub(f)
                       End Sub, .Sbaglia = Sub(f) Imposta(f, "txtDescrizione", ""), .Messaggio = "Inserire la descrizione!"},
        New SchedaElenco With {.Form = "frmSistemiOfficina", .Tabella = "sistemi_officina", .ColonnaId = "id", .ColonnaNome = "descrizione",
            .NuovaRiga = "insert into sistemi_officina (id, descrizione, attivo) values (@id, @nome, @attivo)",
            .Griglia = "grdSistemi", .ColonnaGriglia = "descrizione", .CampoNome = "txtDescrizione",
            .Compila = Sub(f)
                       End Sub, .Sbaglia = Sub(f) Imposta(f, "txtDescrizione", ""), .Messaggio = "Inserire la descrizione!"},
        New SchedaElenco With {.Form = "frmTipiInterventiOfficina", .Tabella = "tipi_intervento_officina", .ColonnaId = "id", .ColonnaNome = "descrizione",
            .NuovaRiga = "insert into tipi_intervento_officina (id, descrizione, attivo) values (@id, @nome, @attivo)",
            .Griglia = "grdInterventi", .ColonnaGriglia = "descrizione", .CampoNome = "txtDescrizione",
            .Compila = Sub(f)
                       End Sub, .Sbaglia = Sub(f) Imposta(f, "txtDescrizione", ""), .Messaggio = "Inserire la descrizione!"},
        New SchedaElenco With {.Form = "frmManutenzioneProgrammata", .Tabella = "manutenzione_programmata", .ColonnaId = "id", .ColonnaNome = "descrizione",
            .NuovaRiga = "insert into manutenzione_programmata (id, descrizione, scadenza, attivo) values (@id, @nome, 1000, @attivo)",
            .Griglia = "grdManutenzioniProgrammate", .ColonnaGriglia = "descrizione", .CampoNome = "txtDescrizione",
            .Compila = Sub(f) Imposta(f, "txtScadenza", 5000D), .Sbaglia = Sub(f) Imposta(f, "txtScadenza", 0D),
            .Messaggio = "Selezionare la periodicità dell'intervento in chilometri!"}
    }

    ''' <summary>The names of the forms in the build, one row each; with restore only those frmRipristina restores.</summary>
    Public Function Elenchi(conRipristino As Boolean) As IEnumerable(Of Object())
        ' One row per form whose type is in the build; with conRipristino, only entries with a
        ' Voce (frmIndennita has none), and none at all while frmRipristina is missing.
        Return Schede.Where(Function(s) TipoForm(s.Form) IsNot Nothing AndAlso (Not conRipristino OrElse (s.Voce IsNot Nothing AndAlso TipoForm("frmRipristina") IsNot Nothing))) _
                     .Select(Function(s) New Object() {s.Form})
    End Function

    Public Function Scheda(form As String) As SchedaElenco
        ' Single throws for a form name with no entry or with two.
        Return Schede.Single(Function(s) s.Form = form)
    End Function

    ''' <summary>Lets the form's events run (a background worker's reports, a dialog's timer) until the condition holds.</summary>
    Public Sub Attendi(condizione As Func(Of Boolean))
        ' Gives up after three minutes; DoEvents every 50 ms lets timers and background worker
        ' reports reach the form.
        Dim limite As Date = Now.AddMinutes(3)
        Do Until condizione() OrElse Now > limite
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        ' The condition is checked once more after the loop, so a timeout fails the test with this
        ' message.
        Assert.True(condizione(), "the job did not end")
    End Sub

    ''' <summary>Closes every form a test left open.</summary>
    Public Sub ChiudiForm()
        ' ToList copies the collection first, because closing a form removes it from OpenForms
        ' during the loop.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            frm.Close()
        Next
        ' DoEvents lets the close messages run before the next test starts.
        Application.DoEvents()
    End Sub

End Module
