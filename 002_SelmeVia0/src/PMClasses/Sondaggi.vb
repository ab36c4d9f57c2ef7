Namespace Global.PMClasses

    ''' <summary>The exploratory drillings (table sondaggi): site, name, days of the drilling, metres and shifts.</summary>
    Public Class Sondaggi

        Public Structure recordSondaggi
            Dim id As Integer
            Dim idCantiere As Integer
            Dim nomeSondaggio As String
            Dim dataInizioForo As Date
            Dim dataFineForo As Date
            Dim metriTotali As Double
            Dim turni As Double
        End Structure

        ''' <summary>
        ''' The drillings under way in some day from dal to al, in order of start: columns id,
        ''' idCantiere, cantiere (its name), nome, inizio_foro, fine_foro, metri, turni.
        ''' </summary>
        Public Function GetSondaggiDT(dal As Date, al As Date) As DataTable
            Return utility.LeggiTabella("select s.id, s.cantiere as idCantiere, c.nome as cantiere, s.nome, s.inizio_foro, s.fine_foro, s.metri, s.turni " &
                                        "from sondaggi s join cantiere c on c.id = s.cantiere " &
                                        "where s.inizio_foro < @al and (s.fine_foro is null or s.fine_foro >= @dal) order by s.inizio_foro",
                                        ParametroSql("@dal", dal.Date), ParametroSql("@al", al.Date.AddDays(1)))
        End Function

        Public Function GetRecordById(id As Integer) As recordSondaggi
            Dim riga As DataRow = utility.LeggiTabella("select id, cantiere, nome, inizio_foro, fine_foro, metri, turni from sondaggi where id = @id", ParametroSql("@id", id)).Rows(0)
            Dim r As New recordSondaggi
            r.id = CInt(riga("id"))
            r.idCantiere = CInt(riga("cantiere"))
            r.nomeSondaggio = TestoCampo(riga("nome"))
            r.dataInizioForo = CDate(riga("inizio_foro"))
            r.dataFineForo = If(IsDBNull(riga("fine_foro")), r.dataInizioForo, CDate(riga("fine_foro")))
            r.metriTotali = RealeCampo(riga("metri"))
            r.turni = RealeCampo(riga("turni"))
            Return r
        End Function

        ''' <summary>Adds the drilling (the table gives it its id); the days are stored without the time of day.</summary>
        Public Sub InserisciRecord(r As recordSondaggi)
            utility.EseguiSql("insert into sondaggi (cantiere, nome, inizio_foro, fine_foro, metri, turni) values (@cantiere, @nome, @inizio, @fine, @metri, @turni)", Parametri(r))
        End Sub

        Public Sub ModificaRecord(r As recordSondaggi)
            utility.EseguiSql("update sondaggi set cantiere = @cantiere, nome = @nome, inizio_foro = @inizio, fine_foro = @fine, metri = @metri, turni = @turni where id = @id", Parametri(r))
        End Sub

        Public Sub EliminaRecord(r As recordSondaggi)
            utility.EseguiSql("delete from sondaggi where id = @id", ParametroSql("@id", r.id))
        End Sub

        Private Function Parametri(r As recordSondaggi) As SqlClient.SqlParameter()
            Return {ParametroSql("@id", r.id), ParametroSql("@cantiere", r.idCantiere), ParametroSql("@nome", r.nomeSondaggio), ParametroSql("@inizio", r.dataInizioForo.Date),
                    ParametroSql("@fine", r.dataFineForo.Date), ParametroSql("@metri", r.metriTotali), ParametroSql("@turni", r.turni)}
        End Function

    End Class

End Namespace
