Namespace Global.PMClasses

    ''' <summary>m³ of backfill carried by the shift reports (ripiena: trips times the m³ of the vehicle).</summary>
    Public Class datiRipiena

        ''' <summary>m³ by zone: backfill works (lavoro.ripiena) and battuti works (lavoro.battuti).</summary>
        Public Structure totaliRipiena
            Dim ripienaNord As Double
            Dim ripienaSud As Double
            Dim ripienaEstSud As Double
            Dim ripienaEstNord As Double
            Dim battutiNord As Double
            Dim battutiSud As Double
            Dim battutiEstSud As Double
            Dim battutiEstNord As Double
        End Structure

        ''' <summary>The backfill of the days dal to al. filtro: -1 every zone, else the sites of that zone alone.</summary>
        Public Function TotaleRipiena(dal As Date, al As Date, filtro As Integer) As totaliRipiena
            Dim ripiena, battuti As Produzione.dettaglioZone
            For Each r In RapportiniPeriodo.Leggi(dal, al, filtro)
                If r.ripiena Then ripiena.Aggiungi(r.zona, r.sottoCemento, r.metriCubi)
                If r.battuti Then battuti.Aggiungi(r.zona, r.sottoCemento, r.metriCubi)
            Next
            Return New totaliRipiena With {.ripienaNord = ripiena.totNord, .ripienaSud = ripiena.totSud, .ripienaEstSud = ripiena.totEstSud,
                                           .ripienaEstNord = ripiena.totEstNord, .battutiNord = battuti.totNord, .battutiSud = battuti.totSud,
                                           .battutiEstSud = battuti.totEstSud, .battutiEstNord = battuti.totEstNord}
        End Function

    End Class

End Namespace
