Namespace Global.PMClasses

    ''' <summary>
    ''' Cost centres (table cdc). Deleting only clears attivo; frmRipristina sets it again. Every
    ''' save reads the table again, so the lists the forms rebuild their grids from follow it.
    ''' </summary>
    Public Class cdc

        ''' <summary>
        ''' cdc holds the cost-centre code as text, separate from its descrizione; attivo decides
        ''' which list CaricaCdc files it under.
        ''' </summary>
        Public Structure elementoCdc
            Dim id As Integer
            Dim cdc As String
            Dim descrizione As String
            Dim attivo As Boolean
        End Structure

        ''' <summary>
        ''' Both tables are empty until CaricaCdc runs. CaricaCdc replaces them instead of clearing
        ''' them, so a Hashtable obtained before a save keeps its old contents.
        ''' </summary>
        Private attivi As New Hashtable
        Private inattivi As New Hashtable

        Public Sub CaricaCdc()
            Dim nuoviAttivi As New Hashtable, nuoviInattivi As New Hashtable
            ' Every row is read, active or not, and each one goes to exactly one list. Add throws
            ' on a repeated id, and because the new tables are assigned only at the end, the old
            ' lists survive such a failure.
            For Each riga As DataRow In utility.LeggiTabella("select id, cdc, descrizione, attivo from cdc").Rows
                Dim e As New elementoCdc
                e.id = CInt(riga("id"))
                e.cdc = TestoCampo(riga("cdc"))
                e.descrizione = TestoCampo(riga("descrizione"))
                e.attivo = VeroCampo(riga("attivo"))
                If e.attivo Then nuoviAttivi.Add(e.id, e) Else nuoviInattivi.Add(e.id, e)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>Active cost centres by id.</summary>
        Public Function getElencoCdcAttivi() As Hashtable
            Return attivi
        End Function

        ''' <summary>Deleted cost centres by id.</summary>
        Public Function getElencoCdcInattivi() As Hashtable
            Return inattivi
        End Function

        Public Function getMaxId() As Integer
            Return ProssimoId("cdc")
        End Function

        ''' <summary>
        ''' attivo is written from r, so a cost centre inserted with attivo False lands directly in
        ''' the deleted list after the reload. The caller supplies r.id, for example from getMaxId.
        ''' </summary>
        Public Sub InserisciCdc(r As elementoCdc)
            utility.EseguiSql("insert into cdc (id, cdc, descrizione, attivo) values (@id, @cdc, @descrizione, @attivo)",
                              ParametroSql("@id", r.id), ParametroSql("@cdc", r.cdc), ParametroSql("@descrizione", r.descrizione), ParametroSql("@attivo", r.attivo))
            CaricaCdc()
        End Sub

        ''' <summary>
        ''' attivo is not touched, so only delete and restore move a cost centre between the lists.
        ''' </summary>
        Public Sub ModificaCdc(r As elementoCdc)
            utility.EseguiSql("update cdc set cdc = @cdc, descrizione = @descrizione where id = @id",
                              ParametroSql("@id", r.id), ParametroSql("@cdc", r.cdc), ParametroSql("@descrizione", r.descrizione))
            CaricaCdc()
        End Sub

        ''' <summary>
        ''' Only r.id is used; the row stays in table cdc with attivo cleared.
        ''' </summary>
        Public Sub EliminaCdc(r As elementoCdc)
            ImpostaAttivo(r.id, False)
        End Sub

        Public Sub RiattivaCdc(r As elementoCdc)
            ImpostaAttivo(r.id, True)
        End Sub

        ''' <summary>
        ''' Shared by delete and restore; the reload moves the cost centre to the other list.
        ''' </summary>
        Private Sub ImpostaAttivo(id As Integer, attivo As Boolean)
            utility.EseguiSql("update cdc set attivo = @attivo where id = @id", ParametroSql("@id", id), ParametroSql("@attivo", attivo))
            CaricaCdc()
        End Sub

    End Class

End Namespace
