Namespace Global.PMClasses

    ''' <summary>
    ''' Kinds of workshop intervention (table tipi_intervento_officina). Deleting only clears
    ''' attivo; frmRipristina sets it again. Every save reads the table again, so the lists the
    ''' forms rebuild their grids from follow it.
    ''' </summary>
    Public Class TipiInterventiOfficina

        ''' <summary>
        ''' One row of tipi_intervento_officina; attivo decides whether CaricaTipiInterventi files
        ''' it among the active or the deleted kinds.
        ''' </summary>
        Public Structure recordTipoIntervento
            Dim id As Integer
            Dim descrizione As String
            Dim attivo As Boolean
        End Structure

        ''' <summary>
        ''' Keyed by id and empty until the first load; each reload replaces these with new
        ''' instances, so callers must fetch them again after a save.
        ''' </summary>
        Private attivi As New Hashtable
        Private inattivi As New Hashtable

        Public Sub CaricaTipiInterventi()
            ' The new tables are assigned only after every row is read, so a failed read or a
            ' repeated id, which makes Add throw, leaves the old lists in place.
            Dim nuoviAttivi As New Hashtable, nuoviInattivi As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select id, descrizione, attivo from tipi_intervento_officina").Rows
                Dim r As New recordTipoIntervento
                r.id = CInt(riga("id"))
                r.descrizione = TestoCampo(riga("descrizione"))
                r.attivo = VeroCampo(riga("attivo"))
                If r.attivo Then nuoviAttivi.Add(r.id, r) Else nuoviInattivi.Add(r.id, r)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>Active kinds by id.</summary>
        Public Function getTipiAttivi() As Hashtable
            ' The cached table itself; edits a caller makes to it last until the next reload.
            Return attivi
        End Function

        ''' <summary>Deleted kinds by id.</summary>
        Public Function getTipiInattivi() As Hashtable
            Return inattivi
        End Function

        Public Function getMaxId() As Integer
            Return ProssimoId("tipi_intervento_officina")
        End Function

        Public Sub InserisciTipo(r As recordTipoIntervento)
            ' Writes r.id and r.attivo as given: the id must be set first, and a record with
            ' attivo False is filed as deleted at once.
            utility.EseguiSql("insert into tipi_intervento_officina (id, descrizione, attivo) values (@id, @descrizione, @attivo)",
                              ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@attivo", r.attivo))
            CaricaTipiInterventi()
        End Sub

        Public Sub ModificaTipo(r As recordTipoIntervento)
            ' Only the description changes; attivo is left alone.
            utility.EseguiSql("update tipi_intervento_officina set descrizione = @descrizione where id = @id", ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione))
            CaricaTipiInterventi()
        End Sub

        Public Sub DisabilitaTipo(r As recordTipoIntervento)
            ' Reads only r.id from the record.
            ImpostaAttivo(r.id, False)
        End Sub

        Public Sub RiabilitaTipo(r As recordTipoIntervento)
            ImpostaAttivo(r.id, True)
        End Sub

        Private Sub ImpostaAttivo(id As Integer, attivo As Boolean)
            ' Shared by both state changes; the reload moves the entry from one table to the
            ' other.
            utility.EseguiSql("update tipi_intervento_officina set attivo = @attivo where id = @id", ParametroSql("@id", id), ParametroSql("@attivo", attivo))
            CaricaTipiInterventi()
        End Sub

    End Class

End Namespace
