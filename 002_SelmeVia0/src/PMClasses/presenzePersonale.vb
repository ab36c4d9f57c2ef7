Namespace Global.PMClasses

    ''' <summary>The attendance of the workers day by day (table presenza): state and shift.</summary>
    Public Class presenzePersonale

        ''' <summary>
        ''' One attendance row of table presenza, with the worker's name and the descriptions of the
        ''' state and shift taken from the joined tables.
        ''' </summary>
        Public Structure recordPresenza
            Dim id As Integer
            Dim data As Date
            ''' <summary>Week of the year, weeks from Monday, the first with four days in the year.</summary>
            Dim settimana As Integer
            Dim matricola As String
            ''' <summary>"cognome nome" of the worker.</summary>
            Dim nominativo As String
            Dim idStato As Integer
            Dim descStato As String
            Dim idTurno As Integer
            Dim descTurno As String
        End Structure

        ''' <summary>The attendance of the day; key = id.</summary>
        Public Function CaricaDati(giorno As Date) As Hashtable
            Dim elenco As New Hashtable
            ' The inner join with operaio drops attendance rows whose matricola has no worker. The
            ' left joins keep rows whose state or shift has no match, with a null description that
            ' is read through TestoCampo. The day is a half-open range: giorno 4 May 10:30 gives 4
            ' May 00:00 <= data < 5 May 00:00.
            For Each riga As DataRow In utility.LeggiTabella("select p.id, p.data, p.settimana, p.matricola, o.cognome, o.nome, p.stato, s.descrizione, p.turno, t.nome as nomeTurno " &
                                                             "from presenza p join operaio o on o.matricola = p.matricola left join stato_presenza s on s.id_stato = p.stato " &
                                                             "left join turno t on t.id = p.turno where p.data >= @dal and p.data < @al",
                                                             ParametroSql("@dal", giorno.Date), ParametroSql("@al", giorno.Date.AddDays(1))).Rows
                Dim r As New recordPresenza
                r.id = CInt(riga("id"))
                r.data = CDate(riga("data"))
                ' settimana is read as stored. Nothing in this class derives it from data, so
                ' whoever inserts or updates a record must fill it.
                r.settimana = CInt(riga("settimana"))
                r.matricola = CStr(riga("matricola"))
                ' The name is built as cognome, a space, then nome, matching the order used for
                ' the worker names in the allowance reports.
                r.nominativo = TestoCampo(riga("cognome")) & " " & TestoCampo(riga("nome"))
                r.idStato = CInt(riga("stato"))
                r.descStato = TestoCampo(riga("descrizione"))
                r.idTurno = CInt(riga("turno"))
                r.descTurno = TestoCampo(riga("nomeTurno"))
                ' Hashtable.Add throws on a repeated id, which would end the load partway with no
                ' table returned.
                elenco.Add(r.id, r)
            Next
            Return elenco
        End Function

        Public Function getMaxId() As Integer
            Return ProssimoId("presenza")
        End Function

        ''' <summary>The day is stored without the time of day.</summary>
        Public Sub InserisciRecord(r As recordPresenza)
            ' r.id is written as given, so it must come from getMaxId before the insert.
            utility.EseguiSql("insert into presenza (id, data, settimana, matricola, stato, turno) values (@id, @data, @settimana, @matricola, @stato, @turno)", Parametri(r))
        End Sub

        Public Sub ModificaDati(r As recordPresenza)
            ' Every column except id is rewritten, data included. A record moved to another day
            ' will no longer appear in CaricaDati for the old day.
            utility.EseguiSql("update presenza set data = @data, settimana = @settimana, matricola = @matricola, stato = @stato, turno = @turno where id = @id", Parametri(r))
        End Sub

        Public Sub EliminaDati(r As recordPresenza)
            ' The row is removed outright rather than flagged, so it disappears from every later
            ' read.
            utility.EseguiSql("delete from presenza where id = @id", ParametroSql("@id", r.id))
        End Sub

        Private Function Parametri(r As recordPresenza) As SqlClient.SqlParameter()
            ' Insert and update share these parameters, so both store data as the bare day.
            ' EliminaDati uses only @id.
            Return {ParametroSql("@id", r.id), ParametroSql("@data", r.data.Date), ParametroSql("@settimana", r.settimana), ParametroSql("@matricola", r.matricola),
                    ParametroSql("@stato", r.idStato), ParametroSql("@turno", r.idTurno)}
        End Function

    End Class

End Namespace
