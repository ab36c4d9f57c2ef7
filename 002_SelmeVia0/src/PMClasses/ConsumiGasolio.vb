Namespace Global.PMClasses

    ''' <summary>
    ''' The diesel of the periods entered (consumi_gasolio) shared out among the shift reports of
    ''' each period by the diesel settings (impostazioni_gasolio), then summed by the cost centre of
    ''' the report's work and the subledger of its site.
    ''' </summary>
    Public Class ConsumiGasolio

        Public Structure dettaglioGasolioCdc
            Dim subledger As String
            ''' <summary>Litres.</summary>
            Dim gasolio As Double
        End Structure

        Public Structure gasolioCdc
            ''' <summary>Code of the cost centre ("n.a." for works without one).</summary>
            Dim cdc As String
            ''' <summary>Description of the cost centre.</summary>
            Dim lavoro As String
            ''' <summary>key = id of the subledger (-1 none), value = dettaglioGasolioCdc.</summary>
            Dim dettagliGasolioCdc As Hashtable
        End Structure

        ''' <summary>
        ''' The litres of the shift reports of the days dal to al; key = id of the cost centre (-1
        ''' none), value = gasolioCdc. Of each period's litres: perc_produzione percent goes to the
        ''' reports by their tonnes of talc; the backfill share (perc_ripiena1 percent when the m³ of
        ''' backfill and battuti of the period are from min_ripiena1 to max_ripiena1, perc_ripiena2
        ''' when they are min_ripiena2 or more) by their m³; the ramps' share (the same with the tonnes
        ''' of ramp waste and the scavo settings) by their tonnes of ramp waste.
        ''' </summary>
        Public Function GasolioPerCdc(dal As Date, al As Date) As Hashtable
            Dim imp As Impostazioni.impostazioniGasolio = New Impostazioni().getImpostazioniGasolio()
            Dim elenco As New Hashtable
            For Each periodo As Gasolio.recordGasolio In New Gasolio().getDatiGasolio(dal, al).Values
                Dim rapportini = RapportiniPeriodo.Leggi(periodo.data_da, periodo.data_a)
                Dim talco As Double = rapportini.Sum(Function(r) r.Talco())
                Dim metriCubi As Double = rapportini.Where(Function(r) r.ripiena OrElse r.battuti).Sum(Function(r) r.metriCubi)
                Dim rampe As Double = rapportini.Sum(Function(r) r.SterileRampe())
                Dim quotaRipiena As Double = Quota(metriCubi, imp.minRipiena1, imp.maxRipiena1, imp.percRipiena1, imp.minRipiena2, imp.percRipiena2)
                Dim quotaRampe As Double = Quota(rampe, imp.minScavo1, imp.maxScavo1, imp.percScavo1, imp.minScavo2, imp.percScavo2)
                For Each r In rapportini.Where(Function(x) x.data.Date >= dal.Date AndAlso x.data.Date <= al.Date)
                    Dim parte As Double = 0
                    If talco > 0 Then parte += CDbl(imp.percProduzione) / 100 * r.Talco() / talco
                    If metriCubi > 0 AndAlso (r.ripiena OrElse r.battuti) Then parte += quotaRipiena / 100 * r.metriCubi / metriCubi
                    If rampe > 0 Then parte += quotaRampe / 100 * r.SterileRampe() / rampe
                    If parte = 0 Then Continue For
                    If Not elenco.ContainsKey(r.idCdc) Then elenco(r.idCdc) = New gasolioCdc With {.cdc = r.cdc, .lavoro = r.descCdc, .dettagliGasolioCdc = New Hashtable}
                    Dim dettagli As Hashtable = CType(elenco(r.idCdc), gasolioCdc).dettagliGasolioCdc
                    Dim d As dettaglioGasolioCdc = If(dettagli.ContainsKey(r.idSubledger), dettagli(r.idSubledger), New dettaglioGasolioCdc With {.subledger = r.subledger})
                    d.gasolio += periodo.litri * parte
                    dettagli(r.idSubledger) = d
                Next
            Next
            Return elenco
        End Function

        ''' <summary>The percent of a share: perc1 from min1 to max1, perc2 from min2 on, else 0 (the settings are text).</summary>
        Private Shared Function Quota(valore As Double, min1 As String, max1 As String, perc1 As String, min2 As String, perc2 As String) As Double
            If valore >= CDbl(min1) AndAlso valore <= CDbl(max1) Then Return CDbl(perc1)
            If valore >= CDbl(min2) Then Return CDbl(perc2)
            Return 0
        End Function

    End Class

End Namespace
