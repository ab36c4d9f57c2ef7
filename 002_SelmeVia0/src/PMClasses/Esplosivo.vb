Namespace Global.PMClasses

    ''' <summary>
    ''' Explosives (table esplosivo). Deleting only clears attivo; frmRipristina sets it again.
    ''' Every save reads the table again, so the lists the forms rebuild their grids from follow it.
    ''' </summary>
    Public Class Esplosivo

        Public Structure esplosivo
            Dim id As Integer
            Dim descrizione As String
            Dim codiceMagazzino As String
            Dim costo As Decimal
            Dim posizione As Integer
            Dim attivo As Boolean
        End Structure

        ''' <summary>
        ''' Keyed by id; each row of the table lands in exactly one of the two, and both stay empty
        ''' until the first CaricaDati.
        ''' </summary>
        Private attivi As New Hashtable
        Private inattivi As New Hashtable

        Public Sub CaricaDati()
            ' New tables are filled and then swapped in, so tables returned earlier by the getters
            ' keep the old contents; to see a save, the getters have to be called again.
            Dim nuoviAttivi As New Hashtable, nuoviInattivi As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select id, descrizione, codiceMagazzino, costo, posizione, attivo from esplosivo").Rows
                Dim e As New esplosivo
                e.id = CInt(riga("id"))
                e.descrizione = TestoCampo(riga("descrizione"))
                e.codiceMagazzino = TestoCampo(riga("codiceMagazzino"))
                e.costo = ImportoCampo(riga("costo"))
                e.posizione = InteroCampo(riga("posizione"))
                e.attivo = VeroCampo(riga("attivo"))
                ' A NULL attivo counts as False, so the explosive is listed as deleted; Add throws
                ' on a repeated id, leaving the previous tables in place.
                If e.attivo Then nuoviAttivi.Add(e.id, e) Else nuoviInattivi.Add(e.id, e)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>Active explosives by id.</summary>
        Public Function getEsplosiviAttivi() As Hashtable
            ' The field itself, not a copy: changes a caller makes to it last until the next
            ' CaricaDati.
            Return attivi
        End Function

        ''' <summary>Deleted explosives by id.</summary>
        Public Function getEsplosiviInattivi() As Hashtable
            Return inattivi
        End Function

        ''' <summary>
        ''' Not the highest id but the next one, MAX(id)+1: with ids 1 to 7 stored it returns 8, and
        ''' 1 on an empty table.
        ''' </summary>
        Public Function getMaxId() As Integer
            Return ProssimoId("esplosivo")
        End Function

        Public Sub InserisciEsplosivo(r As esplosivo)
            utility.EseguiSql("insert into esplosivo (id, descrizione, posizione, attivo, codiceMagazzino, costo) values (@id, @descrizione, @posizione, @attivo, @codice, @costo)",
                              ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@posizione", r.posizione),
                              ParametroSql("@attivo", r.attivo), ParametroSql("@codice", r.codiceMagazzino), ParametroSql("@costo", r.costo))
            CaricaDati()
        End Sub

        ''' <summary>
        ''' posizione and attivo are not touched; only the three fields and the id of r are read.
        ''' </summary>
        Public Sub ModificaEsplosivo(r As esplosivo)
            utility.EseguiSql("update esplosivo set descrizione = @descrizione, codiceMagazzino = @codice, costo = @costo where id = @id",
                              ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@codice", r.codiceMagazzino), ParametroSql("@costo", r.costo))
            CaricaDati()
        End Sub

        ''' <summary>
        ''' Only r.id is read; the row stays in the table.
        ''' </summary>
        Public Sub DisabilitaEsplosivo(r As esplosivo)
            ImpostaAttivo(r.id, False)
        End Sub

        Public Sub RiabilitaEsplosivo(r As esplosivo)
            ImpostaAttivo(r.id, True)
        End Sub

        ''' <summary>
        ''' Each state change reloads both tables, which moves the explosive from one to the other.
        ''' </summary>
        Private Sub ImpostaAttivo(id As Integer, attivo As Boolean)
            utility.EseguiSql("update esplosivo set attivo = @attivo where id = @id", ParametroSql("@id", id), ParametroSql("@attivo", attivo))
            CaricaDati()
        End Sub

    End Class

End Namespace
