Namespace Global.PMClasses

    ''' <summary>
    ''' Metres of gallery advanced by a site in a month (table avanzamento_galleria: Dal the first
    ''' day of the month, Al the last).
    ''' </summary>
    Public Class avanzamentoGalleria

        ''' <summary>
        ''' anno and mese are not columns; caricaDati copies them from its arguments, and Parametri
        ''' rebuilds Dal and Al from them.
        ''' </summary>
        Public Structure recordAvanzamento
            Dim id As Integer
            Dim anno As Integer
            Dim mese As Integer
            Dim idLivello As Integer
            Dim descLivello As String
            Dim idCantiere As Integer
            Dim descCantiere As String
            Dim metri As Double
        End Structure

        ''' <summary>The advances of the month, of the sites of the level (-1 every level).</summary>
        Public Function caricaDati(mese As Integer, anno As Integer, idLivello As Integer) As ArrayList
            ' The query returns every site's advance for the month, and the level is filtered here
            ' in code. isnull(c.livello, -1) gives a site without a level the id -1, so for
            ' example idLivello 3 keeps only level-3 sites, and sites with no level appear only
            ' when -1 (every level) is asked.
            Dim elenco As New ArrayList
            For Each riga As DataRow In utility.LeggiTabella("select a.Id, a.Metri, c.id as idCantiere, c.nome, isnull(c.livello, -1) as idLivello, l.descrizione " &
                                                             "from avanzamento_galleria a join cantiere c on c.id = a.FK_Cantiere left join livelli l on l.id = c.livello " &
                                                             "where a.Dal = @dal order by c.nome", ParametroSql("@dal", New Date(anno, mese, 1))).Rows
                Dim r As New recordAvanzamento With {.id = CInt(riga("Id")), .anno = anno, .mese = mese, .idLivello = CInt(riga("idLivello")),
                    .descLivello = TestoCampo(riga("descrizione")), .idCantiere = CInt(riga("idCantiere")), .descCantiere = TestoCampo(riga("nome")),
                    .metri = RealeCampo(riga("Metri"))}
                ' The inner join with cantiere drops advances whose site has no row in cantiere.
                ' Dal must equal the first of the month exactly, as Parametri writes it.
                If idLivello = -1 OrElse r.idLivello = idLivello Then elenco.Add(r)
            Next
            Return elenco
        End Function

        ''' <summary>
        ''' The key column of this table is spelled Id.
        ''' </summary>
        Public Function getMaxId() As Integer
            Return ProssimoId("avanzamento_galleria", "Id")
        End Function

        ''' <summary>The table gives the row its id.</summary>
        Public Sub InserisciRecord(r As recordAvanzamento)
            ' Id is left out of the insert, so r.id is ignored here even though Parametri still
            ' supplies @id.
            utility.EseguiSql("insert into avanzamento_galleria (Dal, Al, FK_Cantiere, Metri) values (@dal, @al, @cantiere, @metri)", Parametri(r))
        End Sub

        Public Sub ModificaRecord(r As recordAvanzamento)
            utility.EseguiSql("update avanzamento_galleria set Dal = @dal, Al = @al, FK_Cantiere = @cantiere, Metri = @metri where Id = @id", Parametri(r))
        End Sub

        ''' <summary>
        ''' Only r.id is used.
        ''' </summary>
        Public Sub eliminaRecord(r As recordAvanzamento)
            utility.EseguiSql("delete from avanzamento_galleria where Id = @id", ParametroSql("@id", r.id))
        End Sub

        Private Function Parametri(r As recordAvanzamento) As SqlClient.SqlParameter()
            ' New Date throws when mese is outside 1 to 12. For mese 4, Dal is the 1st, and Al is
            ' the 1st of month 5 minus one day, the 30th; a month stays inside a single row this
            ' way.
            Dim dal As New Date(r.anno, r.mese, 1)
            Return {ParametroSql("@id", r.id), ParametroSql("@dal", dal), ParametroSql("@al", dal.AddMonths(1).AddDays(-1)),
                    ParametroSql("@cantiere", r.idCantiere), ParametroSql("@metri", r.metri)}
        End Function

    End Class

End Namespace
