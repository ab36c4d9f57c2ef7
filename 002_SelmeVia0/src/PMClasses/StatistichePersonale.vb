Namespace Global.PMClasses

    ''' <summary>
    ''' Figures of the workers: attendance (presenza, by the state's "considera presente per
    ''' statistiche" flag) and the worker shifts of the shift reports, 8 hours of cdc_operai a shift.
    ''' </summary>
    Public Class StatistichePersonale

        Private Const OreTurno As Double = 8

        ''' <summary>Days of attendance recorded in one state.</summary>
        Public Structure dettaglioStato
            Dim dettaglio As String
            Dim numero As Integer
        End Structure

        ''' <summary>Days present and absent, with the states of each.</summary>
        Public Structure Assenteismo
            Dim presenti As Integer
            Dim assenti As Integer
            Dim dettaglioPresenti As List(Of dettaglioStato)
            Dim dettaglioAssenti As List(Of dettaglioStato)
        End Structure

        Public Structure PresentiProduzione
            ''' <summary>Workers present a day, not in maintenance, on average over the days with attendance.</summary>
            Dim media As Double
        End Structure

        ''' <summary>Worker shifts by zone and roof; EstSud and est are both the Estensione Sud.</summary>
        Public Structure dettaglioGiornate
            Dim nordSottoTalco As Double
            Dim nordSottoCemento As Double
            Dim sudSottoTalco As Double
            Dim sudSottoCemento As Double
            Dim EstSudSottoTalco As Double
            Dim EstSudSottoCemento As Double
            Dim EstNordSottoTalco As Double
            Dim EstNordSottoCemento As Double
            Dim estSottoTalco As Double
            Dim estSottoCemento As Double
            Dim totSottoTalco As Double
            Dim totSottoCemento As Double
            Dim totale As Double
        End Structure

        ''' <summary>The active workers who are not shift leaders.</summary>
        Public ReadOnly Property getNumSoloOperai As Integer
            Get
                Return CInt(utility.LeggiValore("select count(*) from operaio where attivo = @vero and (capoturno is null or capoturno = @falso)",
                                                ParametroSql("@vero", True), ParametroSql("@falso", False)))
            End Get
        End Property

        ''' <summary>The attendance of the days dal to al, by state; escludiSabati leaves the Saturdays out.</summary>
        Public Function getDatiAssenteismo(dal As Date, al As Date, escludiSabati As Boolean) As Assenteismo
            Dim a As New Assenteismo With {.dettaglioPresenti = New List(Of dettaglioStato), .dettaglioAssenti = New List(Of dettaglioStato)}
            For Each stato In (From riga In Presenze(dal, al).Rows.Cast(Of DataRow)()
                               Where Not (escludiSabati AndAlso CDate(riga("data")).DayOfWeek = DayOfWeek.Saturday)
                               Group By descrizione = TestoCampo(riga("descrizione")), presente = VeroCampo(riga("presente")) Into numero = Count()
                               Order By descrizione)
                Dim d As New dettaglioStato With {.dettaglio = stato.descrizione, .numero = stato.numero}
                If stato.presente Then
                    a.presenti += d.numero
                    a.dettaglioPresenti.Add(d)
                Else
                    a.assenti += d.numero
                    a.dettaglioAssenti.Add(d)
                End If
            Next
            Return a
        End Function

        Public Function getPresentiProduzione(dal As Date, al As Date) As PresentiProduzione
            Dim righe = Presenze(dal, al).Rows.Cast(Of DataRow)()
            Dim giorni As Integer = righe.Select(Function(r) CDate(r("data")).Date).Distinct().Count()
            If giorni = 0 Then Return New PresentiProduzione
            Return New PresentiProduzione With {.media = righe.Count(Function(r) VeroCampo(r("presente")) AndAlso Not VeroCampo(r("manutenzione"))) / giorni}
        End Function

        ''' <summary>Worker shifts of the cultivation works. filtro: -1 every zone, else that zone alone.</summary>
        Public Function getGiornateOperaiEstrazione(dal As Date, al As Date, filtro As Integer) As dettaglioGiornate
            Return Giornate(dal, al, filtro, Function(r) r.coltivazione AndAlso Not r.rampe AndAlso Not r.esplorazione)
        End Function

        Public Function getGiornateOperaiRipiena(dal As Date, al As Date, filtro As Integer) As dettaglioGiornate
            Return Giornate(dal, al, filtro, Function(r) r.ripiena)
        End Function

        Public Function getGiornateOperaiBattuti(dal As Date, al As Date, filtro As Integer) As dettaglioGiornate
            Return Giornate(dal, al, filtro, Function(r) r.battuti)
        End Function

        ''' <summary>Worker shifts of the ramps (the work's or the site's flag). filtro: -1 every zone, else that zone alone.</summary>
        Public Function getGiornateOperaiScavo(dal As Date, al As Date, Optional filtro As Integer = -1) As dettaglioGiornate
            Return Giornate(dal, al, filtro, Function(r) r.rampe AndAlso Not r.esplorazione)
        End Function

        Public Function getGiornateOperaiEsplorazione(dal As Date, al As Date) As dettaglioGiornate
            Return Giornate(dal, al, -1, Function(r) r.esplorazione)
        End Function

        Private Function Giornate(dal As Date, al As Date, filtro As Integer, lavoro As Func(Of RapportiniPeriodo.rapportinoPeriodo, Boolean)) As dettaglioGiornate
            Dim zone As New Produzione.dettaglioZone
            For Each r In RapportiniPeriodo.Leggi(dal, al, filtro).Where(lavoro)
                zone.Aggiungi(r.zona, r.sottoCemento, r.oreOperai / OreTurno)
            Next
            Return New dettaglioGiornate With {.nordSottoTalco = zone.nordSottoTalco, .nordSottoCemento = zone.nordSottoCemento, .sudSottoTalco = zone.sudSottoTalco,
                .sudSottoCemento = zone.sudSottoCemento, .EstSudSottoTalco = zone.estsudSottoTalco, .EstSudSottoCemento = zone.estsudSottoCemento,
                .EstNordSottoTalco = zone.estnordSottoTalco, .EstNordSottoCemento = zone.estnordSottoCemento, .estSottoTalco = zone.estsudSottoTalco,
                .estSottoCemento = zone.estsudSottoCemento, .totSottoTalco = zone.totSottoTalco, .totSottoCemento = zone.totSottoCemento, .totale = zone.totale}
        End Function

        ''' <summary>The attendance of the days dal to al with the flags of its state.</summary>
        Private Function Presenze(dal As Date, al As Date) As DataTable
            Return utility.LeggiTabella("select p.data, s.descrizione, s.presente, s.manutenzione from presenza p left join stato_presenza s on s.id_stato = p.stato " &
                                        "where p.data >= @dal and p.data < @al", ParametroSql("@dal", dal.Date), ParametroSql("@al", al.Date.AddDays(1)))
        End Function

    End Class

End Namespace
