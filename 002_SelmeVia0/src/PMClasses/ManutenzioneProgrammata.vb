Namespace Global.PMClasses

    ''' <summary>
    ''' Scheduled maintenance of the workshop, every scadenza km (table manutenzione_programmata).
    ''' Deleting only clears attivo; frmRipristina sets it again. Every save reads the table again,
    ''' so the lists the forms rebuild their grids from follow it.
    ''' </summary>
    Public Class ManutenzioneProgrammata

        ''' <summary>
        ''' One row of manutenzione_programmata; scadenza is held as Decimal but stored as a whole
        ''' number.
        ''' </summary>
        Public Structure recordManutenzioneProgrammata
            Dim id As Integer
            Dim descrizione As String
            Dim scadenza As Decimal
            Dim attivo As Boolean
        End Structure

        ''' <summary>
        ''' Records by id, split by attivo. Each load builds new tables and swaps them in, so tables
        ''' handed out before keep their old contents.
        ''' </summary>
        Private attivi As New Hashtable
        Private inattivi As New Hashtable

        Public Sub CaricaElenchiManutenzioneProgrammata()
            Dim nuoviAttivi As New Hashtable, nuoviInattivi As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select id, descrizione, scadenza, attivo from manutenzione_programmata").Rows
                Dim r As New recordManutenzioneProgrammata
                r.id = CInt(riga("id"))
                r.descrizione = TestoCampo(riga("descrizione"))
                r.scadenza = ImportoCampo(riga("scadenza"))
                r.attivo = VeroCampo(riga("attivo"))
                ' Add throws on a repeated id, so such a table stops the load and the old tables
                ' stay.
                If r.attivo Then nuoviAttivi.Add(r.id, r) Else nuoviInattivi.Add(r.id, r)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>Active scheduled maintenance by id.</summary>
        Public Function getManutenzioneProgrammataAttivi() As Hashtable
            Return attivi
        End Function

        ''' <summary>Deleted scheduled maintenance by id.</summary>
        Public Function getManutenzioneProgrammataInattivi() As Hashtable
            Return inattivi
        End Function

        Public Function getMaxId() As Integer
            Return ProssimoId("manutenzione_programmata")
        End Function

        Public Sub InserisciManutenzioneProgrammata(r As recordManutenzioneProgrammata)
            ' CInt rounds scadenza to the nearest whole number, ties to the even one: 2.5 is
            ' stored as 2 and 3.5 as 4. A value beyond the Integer range throws before the insert.
            utility.EseguiSql("insert into manutenzione_programmata (id, descrizione, scadenza, attivo) values (@id, @descrizione, @scadenza, @attivo)",
                              ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@scadenza", CInt(r.scadenza)), ParametroSql("@attivo", r.attivo))
            CaricaElenchiManutenzioneProgrammata()
        End Sub

        Public Sub ModificaManutenzioneProgrammata(r As recordManutenzioneProgrammata)
            ' attivo is not written, so an edit leaves the record in its list; scadenza is rounded
            ' as in the insert.
            utility.EseguiSql("update manutenzione_programmata set descrizione = @descrizione, scadenza = @scadenza where id = @id",
                              ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@scadenza", CInt(r.scadenza)))
            CaricaElenchiManutenzioneProgrammata()
        End Sub

        ''' <summary>
        ''' Only r.id is used; the other fields of r are not saved.
        ''' </summary>
        Public Sub DisattivaManutenzioneProgrammata(r As recordManutenzioneProgrammata)
            ImpostaAttivo(r.id, False)
        End Sub

        Public Sub RiattivaManutenzioneProgrammata(r As recordManutenzioneProgrammata)
            ImpostaAttivo(r.id, True)
        End Sub

        Private Sub ImpostaAttivo(id As Integer, attivo As Boolean)
            ' Writes only attivo, then reloads so the record shows in the other table.
            utility.EseguiSql("update manutenzione_programmata set attivo = @attivo where id = @id", ParametroSql("@id", id), ParametroSql("@attivo", attivo))
            CaricaElenchiManutenzioneProgrammata()
        End Sub

    End Class

End Namespace
