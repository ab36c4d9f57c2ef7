Imports SelmeVia._0

''' <summary>
''' Users of the shift leaders' application (frmUtenti, table permessi): add, new password, delete,
''' and passwords that differ are refused.
''' </summary>
<Collection("BancaDati")>
Public Class UtentiCapiturnoTests
    Implements IDisposable

    ''' <summary>
    ''' Closes the forms a test opened, so each test starts without the windows left open by the one
    ''' before.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ChiudiForm()
    End Sub

    ''' <summary>A user put in directly; returns its id.</summary>
    Private Function NuovoUtente(nome As String) As Integer
        ' The new id is one past the largest in permessi: with a largest id of 41, the user gets
        ' 42.
        Dim id As Integer = ValoreDb("select max(id) from permessi", 0) + 1
        ' The password is stored as the plain text 'x', not as a hash, so a test can tell whether
        ' the form has since replaced it.
        utility.EseguiSql("insert into permessi (id, nominativo, password) values (" & id & ", @nome, 'x')", New SqlClient.SqlParameter("@nome", nome))
        Return id
    End Function

    ''' <summary>
    ''' Finds the grid row whose first cell holds the id and double-clicks its second cell, as a
    ''' user picking the user would; First throws if the grid does not list that id.
    ''' </summary>
    Private Sub ScegliUtente(frm As Form, id As Integer)
        Dim griglia = Controllo(Of DataGridView)(frm, "grdUtenti")
        Dim riga = griglia.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = id)
        griglia.CurrentCell = riga.Cells(1)
        Gestore(frm, "grdUtenti_CellDoubleClick", New DataGridViewCellEventArgs(1, riga.Index))
    End Sub

    <Fact>
    Public Sub AggiungeUnCapoturnoConLaSuaPassword()
        ' The matricola is the first four hex digits of a new GUID, and the surname comes from
        ' NomeNuovo, so the new worker can be found again by either value.
        Dim matricola = Guid.NewGuid().ToString("N").Substring(0, 4), cognome = NomeNuovo("Capo")
        ' The worker below is put in shift 9001, so that shift must exist first.
        AssicuraRiga("turno", 9001, "insert into turno (id, nome, attivo) values (9001, 'Turno di prova', 1)")
        ' The worker is marked as an active shift leader; the test then picks it in cmbCapiturno
        ' by its surname followed by its first name.
        utility.EseguiSql("insert into operaio (matricola, cognome, nome, turno, capoturno, attivo) values (@p0, @p1, 'Mario', 9001, 1, 1)",
                          New SqlClient.SqlParameter("@p0", matricola), New SqlClient.SqlParameter("@p1", cognome))
        Dim frm = Apri("frmUtenti")
        Using messaggi As New RispostaMessaggi()
            Imposta(frm, "chkCapiturno", True)
            Imposta(frm, "cmbCapiturno", cognome & " Mario")
            Imposta(frm, "txtPassword", "segreta")
            Imposta(frm, "txtPassword2", "segreta")
            Clic(frm, "cmdAggiungiUtente")
            ' Adding with matching passwords must show no message at all.
            Assert.Empty(messaggi.Testi)
        End Using
        ' Single also checks that exactly one permessi row points to this worker through its
        ' capoturno column.
        Dim riga = TabellaDb("select * from permessi where capoturno = @p0", matricola).Rows.Cast(Of DataRow).Single()
        Assert.Equal(cognome & " Mario", riga("nominativo"))
        ' The form stores the md5 hash of the typed password, never the password itself.
        Assert.Equal(utility.md5Hash("segreta"), riga("password"))
        Assert.Contains(cognome & " Mario", Controllo(Of DataGridView)(frm, "grdUtenti").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)))
    End Sub

    <Fact>
    Public Sub DaUnaNuovaPassword()
        Dim id = NuovoUtente(NomeNuovo("Utente"))
        Dim frm = Apri("frmUtenti")
        ScegliUtente(frm, id)
        Imposta(frm, "txtPassword", "nuova")
        ' A confirmation that differs is refused, and the old password stays.
        Imposta(frm, "txtPassword2", "nuvoa")
        Using messaggi As New RispostaMessaggi()
            Clic(frm, "cmdCambiaPassword")
            Assert.Equal({"Le password non coincidono!"}, messaggi.Testi)
        End Using
        ' The refused change leaves the original plain 'x' in place.
        Assert.Equal("x", ValoreDb("select password from permessi where id = @p0", Nothing, id))
        Imposta(frm, "txtPassword2", "nuova")
        Clic(frm, "cmdCambiaPassword")
        Assert.Equal(utility.md5Hash("nuova"), ValoreDb("select password from permessi where id = @p0", Nothing, id))
    End Sub

    <Fact>
    Public Sub Elimina()
        Dim id = NuovoUtente(NomeNuovo("Utente"))
        Dim frm = Apri("frmUtenti")
        ' Picking the user sits inside the message catcher too, so the deletion question is the
        ' only message expected.
        Using messaggi As New RispostaMessaggi()
            ScegliUtente(frm, id)
            Clic(frm, "cmdElimina")
            Assert.Equal({"Eliminare l'utente selezionato?"}, messaggi.Testi)
        End Using
        Assert.Equal(0, ValoreDb("select count(*) from permessi where id = @p0", 0, id))
        ' The user must be gone both from the table and from the grid shown by the form.
        Assert.DoesNotContain(id, Controllo(Of DataGridView)(frm, "grdUtenti").Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells(0).Value)))
    End Sub

    <Fact>
    Public Sub RifiutaPasswordDiverse()
        ' A snapshot of the whole permessi table, compared again at the end to prove that nothing
        ' was written.
        Dim prima = Contenuto("permessi")
        Dim frm = Apri("frmUtenti")
        Using messaggi As New RispostaMessaggi()
            Imposta(frm, "txtUtente", NomeNuovo("Utente"))
            Imposta(frm, "txtPassword", "una")
            Imposta(frm, "txtPassword2", "altra")
            Clic(frm, "cmdAggiungiUtente")
            Assert.Equal({"Le password non coincidono!"}, messaggi.Testi)
        End Using
        Assert.Equal(prima, Contenuto("permessi"))
    End Sub

End Class
