Namespace Global.PMClasses

    ''' <summary>
    ''' Workshop systems (table sistemi_officina). Deleting only clears attivo; frmRipristina sets
    ''' it again. Every save reads the table again, so the lists the forms rebuild their grids from
    ''' follow it.
    ''' </summary>
    Public Class SistemiOfficina

        ''' <summary>
        ''' One row of sistemi_officina; attivo decides which of the two id tables CaricaSistemi
        ''' files it in.
        ''' </summary>
        Public Structure recordSistemaOfficina
            Dim id As Integer
            Dim descrizione As String
            Dim attivo As Boolean
        End Structure

        ''' <summary>
        ''' Both tables are keyed by id and stay empty until the first CaricaSistemi; each reload
        ''' swaps in new instances, so a table fetched earlier keeps the old rows.
        ''' </summary>
        Private attivi As New Hashtable
        Private inattivi As New Hashtable

        Public Sub CaricaSistemi()
            ' The fresh tables are assigned only at the end, so a failed read, or a repeated id
            ' that makes Add throw, leaves the previous lists in place.
            Dim nuoviAttivi As New Hashtable, nuoviInattivi As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select id, descrizione, attivo from sistemi_officina").Rows
                Dim r As New recordSistemaOfficina
                r.id = CInt(riga("id"))
                r.descrizione = TestoCampo(riga("descrizione"))
                r.attivo = VeroCampo(riga("attivo"))
                If r.attivo Then nuoviAttivi.Add(r.id, r) Else nuoviInattivi.Add(r.id, r)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>Active systems by id.</summary>
        Public Function getSistemiAttivi() As Hashtable
            ' Returns the cached table itself, so a caller that edits it changes what others see
            ' until the next reload.
            Return attivi
        End Function

        ''' <summary>Deleted systems by id.</summary>
        Public Function getSistemiInattivi() As Hashtable
            Return inattivi
        End Function

        Public Function getMaxId() As Integer
            Return ProssimoId("sistemi_officina")
        End Function

        ''' <summary>
        ''' The id is written as given, so it must be set first, for example from getMaxId; a record
        ''' with attivo False goes straight to the deleted list.
        ''' </summary>
        Public Sub InserisciSistema(r As recordSistemaOfficina)
            utility.EseguiSql("insert into sistemi_officina (id, descrizione, attivo) values (@id, @descrizione, @attivo)",
                              ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@attivo", r.attivo))
            CaricaSistemi()
        End Sub

        Public Sub ModificaSistema(r As recordSistemaOfficina)
            ' Only descrizione is written; the record's attivo is ignored here.
            utility.EseguiSql("update sistemi_officina set descrizione = @descrizione where id = @id", ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione))
            CaricaSistemi()
        End Sub

        Public Sub DisabilitaSistema(r As recordSistemaOfficina)
            ImpostaAttivo(r.id, False)
        End Sub

        Public Sub RiabilitaSistema(r As recordSistemaOfficina)
            ImpostaAttivo(r.id, True)
        End Sub

        Private Sub ImpostaAttivo(id As Integer, attivo As Boolean)
            ' An id with no row updates nothing, and the lists come back unchanged.
            utility.EseguiSql("update sistemi_officina set attivo = @attivo where id = @id", ParametroSql("@id", id), ParametroSql("@attivo", attivo))
            CaricaSistemi()
        End Sub

    End Class

End Namespace
