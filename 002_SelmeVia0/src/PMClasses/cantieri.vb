Namespace Global.PMClasses

    ''' <summary>
    ''' Work sites (table cantiere, with the descriptions of their level and subledger). Deleting
    ''' only clears attivo; frmRipristina sets it again. Every save reads the table again, so the
    ''' lists the forms rebuild their grids from follow it.
    ''' </summary>
    Public Class cantieri

        Public Structure cantiere
            Dim id As Integer
            ''' <summary>The name of the site (column nome).</summary>
            Dim descrizione As String
            ''' <summary>0 Rodoretto Nord, 1 Rodoretto Sud, 2 Generale, 3 Estensione Sud, 4 Estensione Nord.</summary>
            Dim zona As Integer
            ''' <summary>0 when the site has no level.</summary>
            Dim idLivello As Integer
            ''' <summary>"n.a." when the site has no level.</summary>
            Dim descLivello As String
            ''' <summary>0 when the site has no subledger ("Non impostato").</summary>
            Dim idSubledger As Integer
            ''' <summary>"n.a." when the site has no subledger.</summary>
            Dim descSubledger As String
            Dim rampa As Boolean
            Dim esplorazione As Boolean
            Dim attivo As Boolean
        End Structure

        Private attivi As New Hashtable
        Private inattivi As New Hashtable

        Public Sub CaricaCantieri()
            Dim nuoviAttivi As New Hashtable, nuoviInattivi As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select c.id, c.nome, c.zona, c.livello, l.descrizione as descLivello, c.subledger, s.descrizione as descSubledger, c.rampa, c.esplorazione, c.attivo " &
                                                             "from cantiere c left join livelli l on l.id = c.livello left join subledger s on s.id = c.subledger").Rows
                Dim c As New cantiere
                c.id = CInt(riga("id"))
                c.descrizione = TestoCampo(riga("nome"))
                c.zona = InteroCampo(riga("zona"))
                c.idLivello = InteroCampo(riga("livello"))
                c.descLivello = If(IsDBNull(riga("descLivello")), "n.a.", CStr(riga("descLivello")))
                c.idSubledger = InteroCampo(riga("subledger"))
                c.descSubledger = If(IsDBNull(riga("descSubledger")), "n.a.", CStr(riga("descSubledger")))
                c.rampa = VeroCampo(riga("rampa"))
                c.esplorazione = VeroCampo(riga("esplorazione"))
                c.attivo = VeroCampo(riga("attivo"))
                If c.attivo Then nuoviAttivi.Add(c.id, c) Else nuoviInattivi.Add(c.id, c)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>Active sites by id.</summary>
        Public Function getCantieriAttivi() As Hashtable
            Return attivi
        End Function

        ''' <summary>Deleted sites by id.</summary>
        Public Function getCantieriInattivi() As Hashtable
            Return inattivi
        End Function

        Public Function getMaxId() As Integer
            Return ProssimoId("cantiere")
        End Function

        Public Sub InserisciCantiere(r As cantiere)
            utility.EseguiSql("insert into cantiere (id, nome, zona, posizione, attivo, livello, subledger, rampa, esplorazione) values (@id, @nome, @zona, 0, @attivo, @livello, @subledger, @rampa, @esplorazione)",
                              ParametroSql("@id", r.id), ParametroSql("@nome", r.descrizione), ParametroSql("@zona", r.zona), ParametroSql("@attivo", r.attivo),
                              ParametroSql("@livello", IdFacoltativo(r.idLivello)), ParametroSql("@subledger", IdFacoltativo(r.idSubledger)),
                              ParametroSql("@rampa", r.rampa), ParametroSql("@esplorazione", r.esplorazione))
            CaricaCantieri()
        End Sub

        Public Sub ModificaCantiere(r As cantiere)
            utility.EseguiSql("update cantiere set nome = @nome, zona = @zona, livello = @livello, subledger = @subledger, rampa = @rampa, esplorazione = @esplorazione where id = @id",
                              ParametroSql("@id", r.id), ParametroSql("@nome", r.descrizione), ParametroSql("@zona", r.zona),
                              ParametroSql("@livello", IdFacoltativo(r.idLivello)), ParametroSql("@subledger", IdFacoltativo(r.idSubledger)),
                              ParametroSql("@rampa", r.rampa), ParametroSql("@esplorazione", r.esplorazione))
            CaricaCantieri()
        End Sub

        Public Sub EliminaCantiere(r As cantiere)
            ImpostaAttivo(r.id, False)
        End Sub

        Public Sub RiattivaCantiere(r As cantiere)
            ImpostaAttivo(r.id, True)
        End Sub

        Private Sub ImpostaAttivo(id As Integer, attivo As Boolean)
            utility.EseguiSql("update cantiere set attivo = @attivo where id = @id", ParametroSql("@id", id), ParametroSql("@attivo", attivo))
            CaricaCantieri()
        End Sub

        ''' <summary>The level or subledger id, or NULL for 0 (none chosen).</summary>
        Private Function IdFacoltativo(id As Integer) As Object
            If id = 0 Then Return DBNull.Value
            Return id
        End Function

    End Class

End Namespace
