Namespace Global.PMClasses

    ''' <summary>
    ''' The consumption indices of the technical report (frmIndici): materials, explosives (units of
    ''' their table) and workers' hours of the shift reports of a period, over the tonnes or m³ that
    ''' the same reports produced. An index over nothing produced is 0.
    ''' </summary>
    Public Class RapportoTecnico

        ''' <summary>The days, and which roofs count: under talc, under cement or both.</summary>
        Public Structure parametriGenericiIndice
            ''' <summary>
            ''' The period is in whole days: the time of day is dropped and dataFine is included,
            ''' both for the reports read and for the quantities in Consumo.
            ''' </summary>
            Dim dataInizio As Date
            Dim dataFine As Date
            ''' <summary>
            ''' With both flags False, Indice skips every report and the index is 0.
            ''' </summary>
            Dim sottoTalco As Boolean
            Dim sottoCemento As Boolean
        End Structure

        ''' <summary>The works added to cultivation, and tous venant (every bucket) instead of talc as the tonnes.</summary>
        Public Structure parametriSpecificiProduzione
            ''' <summary>
            ''' Each True flag adds reports of that kind of work to the cultivation ones;
            ''' cultivation reports count regardless.
            ''' </summary>
            Dim esplorazione As Boolean
            Dim manutenzione As Boolean
            Dim preparazione As Boolean
            ''' <summary>
            ''' True means the tonnes of every bucket; False means talc, with the grey buckets taken
            ''' at each report's own coefficient.
            ''' </summary>
            Dim tousVenent As Boolean
        End Structure

        Public Function materialePerTonnProduzione(idMateriale As Integer, filtri As parametriGenericiIndice, criteri As parametriSpecificiProduzione) As Double
            ' Example: two chosen reports used 12 and 8 units and produced 150 and 250 t of talc,
            ' which gives 20 / 400 = 0.05 per tonne.
            Return Indice(filtri, Consumo("utilizzo_materiale", "materiale", idMateriale, filtri), Produttivi(criteri), Tonnellate(criteri))
        End Function

        Public Function materialePerMqRipiena(idMateriale As Integer, filtri As parametriGenericiIndice, includiBattuti As Boolean) As Double
            ' The measure is the m³ carried by backfill vehicles. It covers backfill reports and,
            ' when includiBattuti is True, battuti reports as well.
            Return Indice(filtri, Consumo("utilizzo_materiale", "materiale", idMateriale, filtri), Ripiena(includiBattuti), Function(r) r.metriCubi)
        End Function

        ''' <summary>Over the tonnes of ramp waste.</summary>
        Public Function materialePerTonsScavo(idMateriale As Integer, filtri As parametriGenericiIndice) As Double
            ' Only reports with positive ramp waste count. Exploration reports never enter,
            ' because SterileRampe gives 0 for them.
            Return Indice(filtri, Consumo("utilizzo_materiale", "materiale", idMateriale, filtri), Function(r) r.SterileRampe() > 0, Function(r) r.SterileRampe())
        End Function

        Public Function esplosivoPerTonnProduzione(idEsplosivo As Integer, filtri As parametriGenericiIndice, criteri As parametriSpecificiProduzione) As Double
            ' Works the same way as for materials, with the quantities taken from
            ' utilizzo_esplosivo.
            Return Indice(filtri, Consumo("utilizzo_esplosivo", "esplosivo", idEsplosivo, filtri), Produttivi(criteri), Tonnellate(criteri))
        End Function

        Public Function esplosivoPerMqRipiena(idEsplosivo As Integer, filtri As parametriGenericiIndice, includiBattuti As Boolean) As Double
            Return Indice(filtri, Consumo("utilizzo_esplosivo", "esplosivo", idEsplosivo, filtri), Ripiena(includiBattuti), Function(r) r.metriCubi)
        End Function

        Public Function esplosivoPerTonsScavo(idEsplosivo As Integer, filtri As parametriGenericiIndice) As Double
            Return Indice(filtri, Consumo("utilizzo_esplosivo", "esplosivo", idEsplosivo, filtri), Function(r) r.SterileRampe() > 0, Function(r) r.SterileRampe())
        End Function

        Public Function operaiPerTonnProduzione(filtri As parametriGenericiIndice, criteri As parametriSpecificiProduzione) As Double
            ' The hours are the cdc_operai sum of each chosen report, so this consumption needs no
            ' query of its own.
            Return Indice(filtri, Function(r) r.oreOperai, Produttivi(criteri), Tonnellate(criteri))
        End Function

        Public Function operaiPerMqRipiena(filtri As parametriGenericiIndice, includiBattuti As Boolean) As Double
            Return Indice(filtri, Function(r) r.oreOperai, Ripiena(includiBattuti), Function(r) r.metriCubi)
        End Function

        Public Function operaiPerTonsScavo(filtri As parametriGenericiIndice) As Double
            Return Indice(filtri, Function(r) r.oreOperai, Function(r) r.SterileRampe() > 0, Function(r) r.SterileRampe())
        End Function

        ''' <summary>Cultivation works, and those of the kinds the criteria add.</summary>
        Private Function Produttivi(criteri As parametriSpecificiProduzione) As Func(Of RapportiniPeriodo.rapportinoPeriodo, Boolean)
            ' Because of OrElse, a report flagged both cultivation and exploration counts once,
            ' whatever the criteria.
            Return Function(r) r.coltivazione OrElse (criteri.preparazione AndAlso r.preparazione) OrElse (criteri.esplorazione AndAlso r.esplorazione) OrElse
                               (criteri.manutenzione AndAlso r.manutenzione)
        End Function

        Private Function Tonnellate(criteri As parametriSpecificiProduzione) As Func(Of RapportiniPeriodo.rapportinoPeriodo, Double)
            ' Talco() called without a coefficient uses the report's own.
            Return Function(r) If(criteri.tousVenent, r.TousVenant(), r.Talco())
        End Function

        Private Function Ripiena(includiBattuti As Boolean) As Func(Of RapportiniPeriodo.rapportinoPeriodo, Boolean)
            Return Function(r) r.ripiena OrElse (includiBattuti AndAlso r.battuti)
        End Function

        ''' <summary>What the chosen reports of the period used over what they produced.</summary>
        Private Function Indice(filtri As parametriGenericiIndice, consumo As Func(Of RapportiniPeriodo.rapportinoPeriodo, Double),
                                scelti As Func(Of RapportiniPeriodo.rapportinoPeriodo, Boolean), prodotto As Func(Of RapportiniPeriodo.rapportinoPeriodo, Double)) As Double
            ' usato and misura sum over the same reports, so the result is a weighted ratio, not a
            ' mean of per-report ratios.
            Dim usato As Double = 0, misura As Double = 0
            For Each r In RapportiniPeriodo.Leggi(filtri.dataInizio, filtri.dataFine)
                ' A report under cement counts only if filtri.sottoCemento is set, and any other
                ' only if filtri.sottoTalco is; after that, scelti must also accept it.
                If Not If(r.sottoCemento, filtri.sottoCemento, filtri.sottoTalco) OrElse Not scelti(r) Then Continue For
                usato += consumo(r)
                misura += prodotto(r)
            Next
            ' When nothing was measured the result is 0 instead of a division by zero, even if
            ' something was used.
            Return If(misura = 0, 0, usato / misura)
        End Function

        ''' <summary>The quantity of the material or explosive that each report of the period used.</summary>
        Private Function Consumo(tabella As String, colonna As String, id As Integer, filtri As parametriGenericiIndice) As Func(Of RapportiniPeriodo.rapportinoPeriodo, Double)
            Dim quantita As New Dictionary(Of Integer, Double)
            ' tabella and colonna go straight into the text; the callers here pass only
            ' utilizzo_materiale with materiale and utilizzo_esplosivo with esplosivo. The day
            ' window matches RapportiniPeriodo.Leggi, so the keys line up with the reports Indice
            ' walks.
            For Each riga As DataRow In utility.LeggiTabella("select u.rapportino, sum(u.quantita) as quantita from " & tabella & " u join rapportino r on r.id = u.rapportino " &
                                                             "where u." & colonna & " = @id and r.data >= @dal and r.data < @al group by u.rapportino",
                                                             ParametroSql("@id", id), ParametroSql("@dal", filtri.dataInizio.Date), ParametroSql("@al", filtri.dataFine.Date.AddDays(1))).Rows
                ' group by gives one row per report, holding the sum of all its lines for this id.
                quantita(CInt(riga("rapportino"))) = RealeCampo(riga("quantita"))
            Next
            ' A report with no usage of this id counts as 0.
            Return Function(r) If(quantita.ContainsKey(r.id), quantita(r.id), 0)
        End Function

    End Class

End Namespace
