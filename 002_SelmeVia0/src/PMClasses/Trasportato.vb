Namespace Global.PMClasses

    ''' <summary>
    ''' Talc produced, transported and in stock per day in the four zones (table trasportato):
    ''' Nord, Sud, Estensione Sud, Estensione Nord. A day is stored at midnight, whatever time of
    ''' day the caller's picker holds. A day marked fisso holds a stock measured by hand.
    ''' </summary>
    Public Class Trasportato

        Public Structure RecordTrasportato
            Dim id As Integer
            Dim giorno As Date
            ''' <summary>The stock of the day was set by hand: the recalculation starts from it.</summary>
            Dim fisso As Boolean
            Dim prodNord As Double
            Dim prodSud As Double
            Dim prodEstSud As Double
            Dim prodEstNord As Double
            Dim traspNord As Double
            Dim traspSud As Double
            Dim traspEstSud As Double
            Dim traspEstNord As Double
            Dim stockNord As Double
            Dim stockSud As Double
            Dim stockEstSud As Double
            Dim stockEstNord As Double
        End Structure

        Private Const Colonne As String = "id, giorno, fisso, prod_nord, prod_sud, prod_estsud, prod_estnord, trasp_nord, trasp_sud, trasp_estsud, " &
                                          "trasp_estnord, stock_nord, stock_sud, stock_estsud, stock_estnord"

        ''' <summary>The days from dal to al that have a record; key = the day (at midnight).</summary>
        Public Function LeggiDati(dal As Date, al As Date) As Hashtable
            Dim elenco As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select " & Colonne & " from trasportato where giorno >= @dal and giorno < @al order by giorno",
                                                             ParametroSql("@dal", dal.Date), ParametroSql("@al", al.Date.AddDays(1))).Rows
                Dim r As RecordTrasportato = Record(riga)
                elenco(r.giorno) = r
            Next
            Return elenco
        End Function

        ''' <summary>The last record before the day; all zeros when there is none.</summary>
        Public Function recordPrecedente(giorno As Date) As RecordTrasportato
            Dim righe As DataTable = utility.LeggiTabella("select top 1 " & Colonne & " from trasportato where giorno < @giorno order by giorno desc",
                                                          ParametroSql("@giorno", giorno.Date))
            If righe.Rows.Count = 0 Then Return New RecordTrasportato
            Return Record(righe.Rows(0))
        End Function

        Public Function getMaxId() As Integer
            Return ProssimoId("trasportato")
        End Function

        Public Sub InserisciRecord(r As RecordTrasportato)
            utility.EseguiSql("insert into trasportato (" & Colonne & ") values (@id, @giorno, @fisso, @prodNord, @prodSud, @prodEstSud, @prodEstNord, @traspNord, @traspSud, " &
                              "@traspEstSud, @traspEstNord, @stockNord, @stockSud, @stockEstSud, @stockEstNord)", Parametri(r))
        End Sub

        Public Sub ModificaRecord(r As RecordTrasportato)
            utility.EseguiSql("update trasportato set giorno = @giorno, fisso = @fisso, prod_nord = @prodNord, prod_sud = @prodSud, prod_estsud = @prodEstSud, " &
                              "prod_estnord = @prodEstNord, trasp_nord = @traspNord, trasp_sud = @traspSud, trasp_estsud = @traspEstSud, trasp_estnord = @traspEstNord, " &
                              "stock_nord = @stockNord, stock_sud = @stockSud, stock_estsud = @stockEstSud, stock_estnord = @stockEstNord where id = @id", Parametri(r))
        End Sub

        ''' <summary>
        ''' Recalculates the days around giorno: from the last day with a fixed stock up to it (or,
        ''' when there is none, from the first day stored), up to the day before the next fixed
        ''' stock or else to the last day with production or a record. Every day with a record or
        ''' with production takes the production of the shift reports (Produzione) and the stock
        ''' of the day before plus production minus transport; a day with production and no
        ''' record gets one, with nothing transported.
        ''' </summary>
        Public Sub RicalcolaStock(giorno As Date)
            Dim inizio As Object = utility.LeggiValore("select max(giorno) from trasportato where fisso = @fisso and giorno <= @giorno",
                                                      ParametroSql("@fisso", True), ParametroSql("@giorno", giorno.Date))
            If inizio Is Nothing Then inizio = utility.LeggiValore("select min(giorno) from trasportato")
            If inizio Is Nothing Then Exit Sub
            Dim fine As Date
            Dim fissoSuccessivo As Object = utility.LeggiValore("select min(giorno) from trasportato where fisso = @fisso and giorno > @giorno",
                                                               ParametroSql("@fisso", True), ParametroSql("@giorno", giorno.Date))
            If fissoSuccessivo IsNot Nothing Then
                fine = CDate(fissoSuccessivo).AddDays(-1)
            Else
                fine = CDate(utility.LeggiValore("select max(giorno) from trasportato")).Date
                Dim ultimoRapportino As Object = utility.LeggiValore("select max(data) from rapportino")
                If ultimoRapportino IsNot Nothing AndAlso CDate(ultimoRapportino).Date > fine Then fine = CDate(ultimoRapportino).Date
            End If

            Dim giorni As Hashtable = LeggiDati(CDate(inizio), fine)
            Dim precedente As RecordTrasportato = giorni(CDate(inizio).Date)
            Dim produzione As New Produzione
            Dim d As Date = CDate(inizio).Date.AddDays(1)
            Do While d <= fine
                Dim totali As Produzione.totaliProduzione = produzione.TotaleProduzione(d, d, 0, -1)
                Dim esiste As Boolean = giorni.ContainsKey(d)
                If esiste OrElse totali.totNord + totali.totSud + totali.totEstSud + totali.totEstNord <> 0 Then
                    Dim r As RecordTrasportato = If(esiste, CType(giorni(d), RecordTrasportato), New RecordTrasportato With {.id = getMaxId(), .giorno = d})
                    r.prodNord = totali.totNord
                    r.prodSud = totali.totSud
                    r.prodEstSud = totali.totEstSud
                    r.prodEstNord = totali.totEstNord
                    r.stockNord = precedente.stockNord + r.prodNord - r.traspNord
                    r.stockSud = precedente.stockSud + r.prodSud - r.traspSud
                    r.stockEstSud = precedente.stockEstSud + r.prodEstSud - r.traspEstSud
                    r.stockEstNord = precedente.stockEstNord + r.prodEstNord - r.traspEstNord
                    If esiste Then ModificaRecord(r) Else InserisciRecord(r)
                    precedente = r
                End If
                d = d.AddDays(1)
            Loop
        End Sub

        Private Function Parametri(r As RecordTrasportato) As SqlClient.SqlParameter()
            Return {ParametroSql("@id", r.id), ParametroSql("@giorno", r.giorno.Date), ParametroSql("@fisso", r.fisso),
                    ParametroSql("@prodNord", r.prodNord), ParametroSql("@prodSud", r.prodSud), ParametroSql("@prodEstSud", r.prodEstSud), ParametroSql("@prodEstNord", r.prodEstNord),
                    ParametroSql("@traspNord", r.traspNord), ParametroSql("@traspSud", r.traspSud), ParametroSql("@traspEstSud", r.traspEstSud), ParametroSql("@traspEstNord", r.traspEstNord),
                    ParametroSql("@stockNord", r.stockNord), ParametroSql("@stockSud", r.stockSud), ParametroSql("@stockEstSud", r.stockEstSud), ParametroSql("@stockEstNord", r.stockEstNord)}
        End Function

        Private Function Record(riga As DataRow) As RecordTrasportato
            Dim r As New RecordTrasportato
            r.id = CInt(riga("id"))
            r.giorno = CDate(riga("giorno")).Date
            r.fisso = VeroCampo(riga("fisso"))
            r.prodNord = RealeCampo(riga("prod_nord"))
            r.prodSud = RealeCampo(riga("prod_sud"))
            r.prodEstSud = RealeCampo(riga("prod_estsud"))
            r.prodEstNord = RealeCampo(riga("prod_estnord"))
            r.traspNord = RealeCampo(riga("trasp_nord"))
            r.traspSud = RealeCampo(riga("trasp_sud"))
            r.traspEstSud = RealeCampo(riga("trasp_estsud"))
            r.traspEstNord = RealeCampo(riga("trasp_estnord"))
            r.stockNord = RealeCampo(riga("stock_nord"))
            r.stockSud = RealeCampo(riga("stock_sud"))
            r.stockEstSud = RealeCampo(riga("stock_estsud"))
            r.stockEstNord = RealeCampo(riga("stock_estnord"))
            Return r
        End Function

    End Class

End Namespace
