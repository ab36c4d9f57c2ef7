Namespace Global.PMClasses

    ''' <summary>
    ''' Attendance states (table stato_presenza, key id_stato). Deleting only clears attivo;
    ''' frmRipristina sets it again. Every save reads the table again, so the lists the forms
    ''' rebuild their grids from follow it.
    ''' </summary>
    Public Class StatiPresenza

        ''' <summary>
        ''' One row of stato_presenza, whose key column is id_stato; the flags are kept as read, and
        ''' attivo picks the table CaricaStati files it in.
        ''' </summary>
        Public Structure recordStatoPresenza
            Dim id As Integer
            Dim descrizione As String
            ''' <summary>The English description.</summary>
            Dim description As String
            Dim carica_capoturno As Boolean
            Dim carica_operaio As Boolean
            ''' <summary>
            ''' presente and manutenzione are what StatistichePersonale reads for attendance:
            ''' presente splits present from absent days, and a present row that is also in
            ''' maintenance is left out of the production average.
            ''' </summary>
            Dim presente As Boolean
            Dim manutenzione As Boolean
            Dim sostituzioneCapoturno As Boolean
            Dim attivo As Boolean
        End Structure

        ''' <summary>
        ''' Keyed by id and empty until the first CaricaStati; each reload assigns new instances, so
        ''' a table obtained before a save keeps the old rows and must be fetched again.
        ''' </summary>
        Private attivi As New Hashtable
        Private inattivi As New Hashtable

        Public Sub CaricaStati()
            ' Building into new tables and swapping them in at the end keeps the old lists whole
            ' if the read fails or a repeated id makes Hashtable.Add throw.
            Dim nuoviAttivi As New Hashtable, nuoviInattivi As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select id_stato, descrizione, description, carica_capoturno, carica_operaio, presente, manutenzione, sostituzione_capoturno, attivo from stato_presenza").Rows
                Dim s As New recordStatoPresenza
                s.id = CInt(riga("id_stato"))
                s.descrizione = TestoCampo(riga("descrizione"))
                s.description = TestoCampo(riga("description"))
                s.carica_capoturno = VeroCampo(riga("carica_capoturno"))
                s.carica_operaio = VeroCampo(riga("carica_operaio"))
                s.presente = VeroCampo(riga("presente"))
                s.manutenzione = VeroCampo(riga("manutenzione"))
                s.sostituzioneCapoturno = VeroCampo(riga("sostituzione_capoturno"))
                s.attivo = VeroCampo(riga("attivo"))
                If s.attivo Then nuoviAttivi.Add(s.id, s) Else nuoviInattivi.Add(s.id, s)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>Active states by id.</summary>
        Public Function getStatiAttivi() As Hashtable
            ' The cached table itself, not a copy.
            Return attivi
        End Function

        ''' <summary>Deleted states by id.</summary>
        Public Function getStatiInattivi() As Hashtable
            Return inattivi
        End Function

        Public Function getMaxId() As Integer
            ' The column name is passed because this table's key is id_stato, not id.
            Return ProssimoId("stato_presenza", "id_stato")
        End Function

        Public Sub InserisciStato(r As recordStatoPresenza)
            ' posizione is always written as 0 and no method of this class sets it later; the id
            ' comes from the record, so it must be assigned before the call.
            utility.EseguiSql("insert into stato_presenza (id_stato, descrizione, attivo, posizione, description, carica_capoturno, carica_operaio, presente, manutenzione, sostituzione_capoturno) " &
                              "values (@id, @descrizione, @attivo, 0, @description, @capoturno, @operaio, @presente, @manutenzione, @sostituzione)",
                              ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@attivo", r.attivo), ParametroSql("@description", r.description),
                              ParametroSql("@capoturno", r.carica_capoturno), ParametroSql("@operaio", r.carica_operaio), ParametroSql("@presente", r.presente),
                              ParametroSql("@manutenzione", r.manutenzione), ParametroSql("@sostituzione", r.sostituzioneCapoturno))
            CaricaStati()
        End Sub

        Public Sub ModificaStato(r As recordStatoPresenza)
            ' Every flag and both descriptions are rewritten, but attivo and posizione stay as
            ' stored; since attendance rows are joined to their state whenever the statistics run,
            ' changing presente or manutenzione alters the figures of past days too.
            utility.EseguiSql("update stato_presenza set descrizione = @descrizione, description = @description, carica_capoturno = @capoturno, carica_operaio = @operaio, " &
                              "presente = @presente, manutenzione = @manutenzione, sostituzione_capoturno = @sostituzione where id_stato = @id",
                              ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@description", r.description),
                              ParametroSql("@capoturno", r.carica_capoturno), ParametroSql("@operaio", r.carica_operaio), ParametroSql("@presente", r.presente),
                              ParametroSql("@manutenzione", r.manutenzione), ParametroSql("@sostituzione", r.sostituzioneCapoturno))
            CaricaStati()
        End Sub

        Public Sub DisattivaStato(r As recordStatoPresenza)
            ImpostaAttivo(r.id, False)
        End Sub

        Public Sub RiattivaStato(r As recordStatoPresenza)
            ImpostaAttivo(r.id, True)
        End Sub

        Private Sub ImpostaAttivo(id As Integer, attivo As Boolean)
            ' Changes only attivo; the statistics query joins stato_presenza without checking
            ' attivo, so attendance recorded in a disabled state is still counted.
            utility.EseguiSql("update stato_presenza set attivo = @attivo where id_stato = @id", ParametroSql("@id", id), ParametroSql("@attivo", attivo))
            CaricaStati()
        End Sub

    End Class

End Namespace
