Namespace Global.PMClasses

    ''' <summary>
    ''' Checks of the data entered: the attendance of each day (presenza) against the workers'
    ''' hours in the shift reports (cdc_operai of the rapportino of that day). Shift leaders can
    ''' put in a report only a worker whose attendance state allows it
    ''' (stato_presenza.carica_operaio), so a worker in a report without such a state, or with
    ''' no attendance that day, is an anomaly.
    ''' </summary>
    Public Class Anomalie

        Public Structure RecordAnomalia
            Dim data As Date
            Dim descrizione As String
        End Structure

        ''' <summary>The anomalies of the days dal to al, in order of day.</summary>
        Public Function CercaAnomaliePresenze(dal As Date, al As Date) As List(Of RecordAnomalia)
            Dim anomalie As New List(Of RecordAnomalia)
            Dim parametri = Function() {ParametroSql("@dal", dal.Date), ParametroSql("@al", al.Date.AddDays(1))}
            Dim ore As New Dictionary(Of String, Double)
            Dim nomi As New Dictionary(Of String, String)
            For Each riga As DataRow In utility.LeggiTabella("select r.data, c.matricola, o.cognome, o.nome, sum(c.ore) as ore from cdc_operai c join rapportino r on r.id = c.rapportino " &
                                                             "join operaio o on o.matricola = c.matricola where r.data >= @dal and r.data < @al " &
                                                             "group by r.data, c.matricola, o.cognome, o.nome", parametri()).Rows
                Dim chiave As String = GiornoOperaio(riga)
                ore(chiave) = If(ore.ContainsKey(chiave), ore(chiave), 0) + RealeCampo(riga("ore"))
                nomi(chiave) = Nominativo(riga)
            Next
            Dim presenze As New HashSet(Of String)
            For Each riga As DataRow In utility.LeggiTabella("select p.data, p.matricola, o.cognome, o.nome, s.descrizione, s.carica_operaio from presenza p " &
                                                             "join operaio o on o.matricola = p.matricola join stato_presenza s on s.id_stato = p.stato " &
                                                             "where p.data >= @dal and p.data < @al", parametri()).Rows
                Dim chiave As String = GiornoOperaio(riga)
                presenze.Add(chiave)
                If Not VeroCampo(riga("carica_operaio")) AndAlso ore.ContainsKey(chiave) Then
                    Aggiungi(anomalie, riga("data"), Nominativo(riga) & ": stato """ & TestoCampo(riga("descrizione")) & """ ma " & ore(chiave) & " ore nei rapportini")
                End If
            Next
            For Each chiave As String In ore.Keys
                If Not presenze.Contains(chiave) Then
                    Aggiungi(anomalie, Date.ParseExact(chiave.Substring(0, 8), "yyyyMMdd", Nothing), nomi(chiave) & ": " & ore(chiave) & " ore nei rapportini ma nessuna presenza inserita")
                End If
            Next
            Return anomalie.OrderBy(Function(a) a.data).ThenBy(Function(a) a.descrizione).ToList()
        End Function

        ''' <summary>Day and matricola.</summary>
        Private Function GiornoOperaio(riga As DataRow) As String
            Return CDate(riga("data")).ToString("yyyyMMdd") & CStr(riga("matricola"))
        End Function

        Private Function Nominativo(riga As DataRow) As String
            Return CStr(riga("matricola")) & " " & TestoCampo(riga("cognome")) & " " & TestoCampo(riga("nome"))
        End Function

        Private Sub Aggiungi(anomalie As List(Of RecordAnomalia), data As Date, descrizione As String)
            anomalie.Add(New RecordAnomalia With {.data = CDate(data).Date, .descrizione = descrizione})
        End Sub

    End Class

End Namespace
