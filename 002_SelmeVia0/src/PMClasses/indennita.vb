Namespace Global.PMClasses

    ''' <summary>
    ''' Allowances (indennità): the kinds of allowance with their amount (table indennita), and
    ''' the allowances given to the workers day by day (table indennita_assegnate). Deleting a
    ''' kind only clears attivo, so the allowances already assigned keep their kind.
    ''' </summary>
    Public Class indennita

        Public Structure recordIndennita
            Dim id As Integer
            Dim descrizione As String
            Dim importo As Decimal
        End Structure

        ''' <summary>An allowance given to a worker on a day (table indennita_assegnate).</summary>
        Public Structure recordIndennitaAssegnata
            Dim id As Integer
            Dim data As Date
            Dim dataInserimento As Date
            Dim idIndennita As Integer
            Dim matricolaOperaio As String
            ''' <summary>The shift leader who gave it; "-1" when none is given.</summary>
            Dim matricolaCapoturno As String
            Dim numeroIndennita As Decimal
            ''' <summary>For the reports: "cognome nome" of the worker and of the shift leader, the kind's description and amount, the note.</summary>
            Dim nominativoOperaio As String
            Dim nominativoCapoturno As String
            Dim descrizioneIndennita As String
            Dim importoIndennita As Decimal
            Dim noteIndennita As String
        End Structure

        ''' <summary>The active kinds for the grid: id, descrizione, importo, attivo.</summary>
        Public Function GetIndennitaDT() As DataTable
            Return utility.LeggiTabella("select id, descrizione, importo, attivo from indennita where attivo = @attivo order by descrizione", ParametroSql("@attivo", True))
        End Function

        ''' <summary>The active kinds, in order of description.</summary>
        Public Function GetIndennita() As List(Of recordIndennita)
            Dim elenco As New List(Of recordIndennita)
            For Each riga As DataRow In GetIndennitaDT().Rows
                elenco.Add(Record(riga))
            Next
            Return elenco
        End Function

        Public Function GetIndennitaById(id As Integer) As recordIndennita
            Return Record(utility.LeggiTabella("select id, descrizione, importo from indennita where id = @id", ParametroSql("@id", id)).Rows(0))
        End Function

        ''' <summary>Adds a kind; the table gives it its id.</summary>
        Public Sub InserisciIndennita(r As recordIndennita)
            utility.EseguiSql("insert into indennita (descrizione, importo, attivo) values (@descrizione, @importo, @attivo)",
                              ParametroSql("@descrizione", r.descrizione), ParametroSql("@importo", r.importo), ParametroSql("@attivo", True))
        End Sub

        Public Sub ModificaIndennita(r As recordIndennita)
            utility.EseguiSql("update indennita set descrizione = @descrizione, importo = @importo where id = @id",
                              ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@importo", r.importo))
        End Sub

        Public Sub EliminaIndennita(r As recordIndennita)
            utility.EseguiSql("update indennita set attivo = @attivo where id = @id", ParametroSql("@id", r.id), ParametroSql("@attivo", False))
        End Sub

        ''' <summary>
        ''' The allowances given on the day, by worker: columns id, Operaio, Indennita, Numero,
        ''' Capoturno (empty when none is given), Inserita (the day it was entered).
        ''' </summary>
        Public Function GetIndennitaAssegnateDT(giorno As Date) As DataTable
            Return utility.LeggiTabella("select a.id, o.cognome + ' ' + o.nome as Operaio, i.descrizione as Indennita, a.numero_indennita as Numero, " &
                                        "isnull(c.cognome + ' ' + c.nome, '') as Capoturno, a.data_inserimento as Inserita from indennita_assegnate a " &
                                        "join operaio o on o.matricola = a.matricola_operaio join indennita i on i.id = a.id_indennita " &
                                        "left join operaio c on c.matricola = a.matricola_capoturno where a.data >= @dal and a.data < @al order by o.cognome, o.nome",
                                        ParametroSql("@dal", giorno.Date), ParametroSql("@al", giorno.Date.AddDays(1)))
        End Function

        Public Function GetIndennitaAssegnataById(id As Integer) As recordIndennitaAssegnata
            Dim riga As DataRow = utility.LeggiTabella("select * from indennita_assegnate where id = @id", ParametroSql("@id", id)).Rows(0)
            Dim r As New recordIndennitaAssegnata
            r.id = CInt(riga("id"))
            r.data = CDate(riga("data"))
            If Not IsDBNull(riga("data_inserimento")) Then r.dataInserimento = CDate(riga("data_inserimento"))
            r.idIndennita = CInt(riga("id_indennita"))
            r.matricolaOperaio = CStr(riga("matricola_operaio"))
            r.matricolaCapoturno = If(IsDBNull(riga("matricola_capoturno")), "-1", CStr(riga("matricola_capoturno")))
            r.numeroIndennita = ImportoCampo(riga("numero_indennita"))
            Return r
        End Function

        ''' <summary>Gives the allowance (the table gives the row its id); the day is stored without the time of day.</summary>
        Public Sub AssegnaIndennita(r As recordIndennitaAssegnata)
            utility.EseguiSql("insert into indennita_assegnate (data, data_inserimento, id_indennita, matricola_operaio, matricola_capoturno, numero_indennita) " &
                              "values (@data, @inserimento, @indennita, @operaio, @capoturno, @numero)", ParametriAssegnata(r))
        End Sub

        Public Sub ModificaIndennitaAssegnata(r As recordIndennitaAssegnata)
            utility.EseguiSql("update indennita_assegnate set data = @data, id_indennita = @indennita, matricola_operaio = @operaio, matricola_capoturno = @capoturno, " &
                              "numero_indennita = @numero where id = @id", ParametriAssegnata(r))
        End Sub

        Public Sub EliminaIndennitaAssegnata(r As recordIndennitaAssegnata)
            utility.EseguiSql("delete from indennita_assegnate where id = @id", ParametroSql("@id", r.id))
        End Sub

        ''' <summary>The allowances given in the days dal to al (times of day ignored), by worker and day.</summary>
        Public Function GetIndennitaPeriodo(dal As Date, al As Date) As List(Of recordIndennitaAssegnata)
            Dim elenco As New List(Of recordIndennitaAssegnata)
            For Each riga As DataRow In utility.LeggiTabella("select a.*, o.cognome, o.nome, c.cognome as cognomeCapoturno, c.nome as nomeCapoturno, i.descrizione, i.importo " &
                                                             "from indennita_assegnate a join operaio o on o.matricola = a.matricola_operaio join indennita i on i.id = a.id_indennita " &
                                                             "left join operaio c on c.matricola = a.matricola_capoturno where a.data >= @dal and a.data < @al " &
                                                             "order by o.cognome, o.nome, a.data, i.descrizione", ParametroSql("@dal", dal.Date), ParametroSql("@al", al.Date.AddDays(1))).Rows
                elenco.Add(New recordIndennitaAssegnata With {.id = CInt(riga("id")), .data = CDate(riga("data")), .idIndennita = CInt(riga("id_indennita")),
                    .matricolaOperaio = CStr(riga("matricola_operaio")), .matricolaCapoturno = TestoCampo(riga("matricola_capoturno")),
                    .numeroIndennita = ImportoCampo(riga("numero_indennita")), .nominativoOperaio = riga("cognome") & " " & riga("nome"),
                    .nominativoCapoturno = Trim(TestoCampo(riga("cognomeCapoturno")) & " " & TestoCampo(riga("nomeCapoturno"))),
                    .descrizioneIndennita = TestoCampo(riga("descrizione")), .importoIndennita = ImportoCampo(riga("importo")), .noteIndennita = TestoCampo(riga("note"))})
            Next
            Return elenco
        End Function

        ''' <summary>The allowances given in the days dal to al, one row a worker and kind with their number summed.</summary>
        Public Function GetSintesiIndennitaPeriodo(dal As Date, al As Date) As List(Of recordIndennitaAssegnata)
            Return (From r In GetIndennitaPeriodo(dal, al)
                    Group By r.matricolaOperaio, r.nominativoOperaio, r.idIndennita, r.descrizioneIndennita, r.importoIndennita Into numero = Sum(r.numeroIndennita)
                    Select New recordIndennitaAssegnata With {.matricolaOperaio = matricolaOperaio, .nominativoOperaio = nominativoOperaio, .idIndennita = idIndennita,
                        .descrizioneIndennita = descrizioneIndennita, .importoIndennita = importoIndennita, .numeroIndennita = numero}).ToList()
        End Function

        ''' <summary>The attendance of the worker that day: state and shift.</summary>
        Public Function GetDettaglioPresenza(giorno As Date, matricola As String) As String
            Return Dettaglio("select s.descrizione + ' (' + t.nome + ')' from presenza p left join stato_presenza s on s.id_stato = p.stato " &
                             "left join turno t on t.id = p.turno where p.matricola = @matricola and p.data >= @dal and p.data < @al", giorno, matricola)
        End Function

        ''' <summary>The work of the worker that day in the shift reports: site, work and hours.</summary>
        Public Function GetDettaglioLavoro(giorno As Date, matricola As String) As String
            Return Dettaglio("select c.nome + ' - ' + l.descrizione + ': ' + cast(o.ore as nvarchar(20)) + ' ore' from cdc_operai o join rapportino r on r.id = o.rapportino " &
                             "join cantiere c on c.id = r.cantiere join lavoro l on l.id = r.lavoro where o.matricola = @matricola and r.data >= @dal and r.data < @al", giorno, matricola)
        End Function

        ''' <summary>The anomalies recorded for the worker that day: kind, hours:minutes and note.</summary>
        Public Function GetDettaglioAnomalia(giorno As Date, matricola As String) As String
            Return Dettaglio("select a.Descrizione + ' ' + cast(isnull(p.Ore, 0) as nvarchar(10)) + ':' + cast(isnull(p.Minuti, 0) as nvarchar(10)) + ' ' + isnull(p.Note, '') " &
                             "from anomalie_presenze_operai p join anomalie_presenze a on a.Id = p.FK_Anomalia where p.FK_Operaio = @matricola and p.Data >= @dal and p.Data < @al",
                             giorno, matricola)
        End Function

        ''' <summary>The texts of the query's first column for the worker and day, joined by "; ".</summary>
        Private Function Dettaglio(sql As String, giorno As Date, matricola As String) As String
            Return String.Join("; ", utility.LeggiTabella(sql, ParametroSql("@matricola", matricola), ParametroSql("@dal", giorno.Date),
                                                          ParametroSql("@al", giorno.Date.AddDays(1))).Rows.Cast(Of DataRow).Select(Function(r) Trim(TestoCampo(r(0)))))
        End Function

        Private Function ParametriAssegnata(r As recordIndennitaAssegnata) As SqlClient.SqlParameter()
            Return {ParametroSql("@id", r.id), ParametroSql("@data", r.data.Date), ParametroSql("@inserimento", r.dataInserimento.Date), ParametroSql("@indennita", r.idIndennita),
                    ParametroSql("@operaio", r.matricolaOperaio), ParametroSql("@capoturno", r.matricolaCapoturno), ParametroSql("@numero", r.numeroIndennita)}
        End Function

        Private Function Record(riga As DataRow) As recordIndennita
            Dim r As New recordIndennita
            r.id = CInt(riga("id"))
            r.descrizione = TestoCampo(riga("descrizione"))
            r.importo = ImportoCampo(riga("importo"))
            Return r
        End Function

    End Class

End Namespace
