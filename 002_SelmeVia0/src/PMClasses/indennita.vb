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
