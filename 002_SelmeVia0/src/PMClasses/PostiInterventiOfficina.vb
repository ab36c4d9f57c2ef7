Namespace Global.PMClasses

    ''' <summary>
    ''' Workshop places (table posti_intervento_officina). Deleting only clears attivo;
    ''' frmRipristina sets it again. Every save reads the table again, so the lists the forms
    ''' rebuild their grids from follow it.
    ''' </summary>
    Public Class PostiInterventiOfficina

        ''' <summary>
        ''' One row of posti_intervento_officina; id is the key in both hashtables, so a repeated id
        ''' would make Hashtable.Add throw during the load.
        ''' </summary>
        Public Structure recordPostoIntervento
            Dim id As Integer
            Dim descrizione As String
            Dim attivo As Boolean
        End Structure

        ''' <summary>
        ''' Empty until CaricaPostiInterventi runs; each load swaps in new tables, so a table
        ''' fetched earlier keeps the old contents.
        ''' </summary>
        Private attivi As New Hashtable
        Private inattivi As New Hashtable

        Public Sub CaricaPostiInterventi()
            ' The new tables are assigned only after the loop, so the previous lists survive a
            ' query or conversion that fails part way.
            Dim nuoviAttivi As New Hashtable, nuoviInattivi As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select id, descrizione, attivo from posti_intervento_officina").Rows
                Dim r As New recordPostoIntervento
                r.id = CInt(riga("id"))
                r.descrizione = TestoCampo(riga("descrizione"))
                r.attivo = VeroCampo(riga("attivo"))
                ' Each place lands in exactly one table, chosen by attivo.
                If r.attivo Then nuoviAttivi.Add(r.id, r) Else nuoviInattivi.Add(r.id, r)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>Active places by id.</summary>
        Public Function getPostiAttivi() As Hashtable
            Return attivi
        End Function

        ''' <summary>Deleted places by id.</summary>
        Public Function getPostiInattivi() As Hashtable
            Return inattivi
        End Function

        ''' <summary>
        ''' The value comes from ProssimoId for this table. InserisciPosto writes r.id exactly as
        ''' given, so the caller must set the id before inserting.
        ''' </summary>
        Public Function getMaxId() As Integer
            Return ProssimoId("posti_intervento_officina")
        End Function

        Public Sub InserisciPosto(r As recordPostoIntervento)
            utility.EseguiSql("insert into posti_intervento_officina (id, descrizione, attivo) values (@id, @descrizione, @attivo)",
                              ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@attivo", r.attivo))
            CaricaPostiInterventi()
        End Sub

        Public Sub ModificaPosto(r As recordPostoIntervento)
            ' Only descrizione changes; id and attivo stay, so editing a deleted place leaves it
            ' deleted.
            utility.EseguiSql("update posti_intervento_officina set descrizione = @descrizione where id = @id", ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione))
            CaricaPostiInterventi()
        End Sub

        ''' <summary>
        ''' Only r.id is used; the other fields of r are ignored.
        ''' </summary>
        Public Sub DisabilitaPosto(r As recordPostoIntervento)
            ImpostaAttivo(r.id, False)
        End Sub

        Public Sub RiabilitaPosto(r As recordPostoIntervento)
            ImpostaAttivo(r.id, True)
        End Sub

        Private Sub ImpostaAttivo(id As Integer, attivo As Boolean)
            utility.EseguiSql("update posti_intervento_officina set attivo = @attivo where id = @id", ParametroSql("@id", id), ParametroSql("@attivo", attivo))
            ' Reloading moves the place between the active and deleted tables.
            CaricaPostiInterventi()
        End Sub

    End Class

End Namespace
