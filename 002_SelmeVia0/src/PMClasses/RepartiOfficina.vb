Namespace Global.PMClasses

    ''' <summary>
    ''' Workshop departments (table reparti_officina). Deleting only clears attivo; frmRipristina
    ''' sets it again. Every save reads the table again, so the lists the forms rebuild their grids
    ''' from follow it.
    ''' </summary>
    Public Class RepartiOfficina

        ''' <summary>
        ''' One row of reparti_officina; id is the key in both hashtables, so a repeated id would
        ''' make Hashtable.Add throw during the load.
        ''' </summary>
        Public Structure recordRepartoOfficina
            Dim id As Integer
            Dim descrizione As String
            Dim attivo As Boolean
        End Structure

        ''' <summary>
        ''' Empty until CaricaReparti runs; each load swaps in new tables, so a table fetched
        ''' earlier keeps the old contents.
        ''' </summary>
        Private attivi As New Hashtable
        Private inattivi As New Hashtable

        Public Sub CaricaReparti()
            ' The new tables are assigned only after the loop, so the previous lists survive a
            ' query or conversion that fails part way.
            Dim nuoviAttivi As New Hashtable, nuoviInattivi As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select id, descrizione, attivo from reparti_officina").Rows
                Dim r As New recordRepartoOfficina
                r.id = CInt(riga("id"))
                r.descrizione = TestoCampo(riga("descrizione"))
                r.attivo = VeroCampo(riga("attivo"))
                ' Each department lands in exactly one table, chosen by attivo.
                If r.attivo Then nuoviAttivi.Add(r.id, r) Else nuoviInattivi.Add(r.id, r)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>Active departments by id.</summary>
        Public Function getRepartiAttivi() As Hashtable
            Return attivi
        End Function

        ''' <summary>Deleted departments by id.</summary>
        Public Function getRepartiInattivi() As Hashtable
            Return inattivi
        End Function

        ''' <summary>
        ''' The value comes from ProssimoId for this table. InserisciReparto writes r.id exactly as
        ''' given, so the caller must set the id before inserting.
        ''' </summary>
        Public Function getMaxId() As Integer
            Return ProssimoId("reparti_officina")
        End Function

        Public Sub InserisciReparto(r As recordRepartoOfficina)
            utility.EseguiSql("insert into reparti_officina (id, descrizione, attivo) values (@id, @descrizione, @attivo)",
                              ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@attivo", r.attivo))
            CaricaReparti()
        End Sub

        Public Sub ModificaReparto(r As recordRepartoOfficina)
            ' Only descrizione changes; id and attivo stay, so editing a deleted department leaves
            ' it deleted.
            utility.EseguiSql("update reparti_officina set descrizione = @descrizione where id = @id", ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione))
            CaricaReparti()
        End Sub

        ''' <summary>
        ''' Only r.id is used; the other fields of r are ignored.
        ''' </summary>
        Public Sub DisabilitaReparto(r As recordRepartoOfficina)
            ImpostaAttivo(r.id, False)
        End Sub

        Public Sub RiabilitaReparto(r As recordRepartoOfficina)
            ImpostaAttivo(r.id, True)
        End Sub

        Private Sub ImpostaAttivo(id As Integer, attivo As Boolean)
            utility.EseguiSql("update reparti_officina set attivo = @attivo where id = @id", ParametroSql("@id", id), ParametroSql("@attivo", attivo))
            ' Reloading moves the department between the active and deleted tables.
            CaricaReparti()
        End Sub

    End Class

End Namespace
