Namespace Global.PMClasses

    ''' <summary>Tonnes of talc extracted, read from the loader lines (estrazione) of the shift reports.</summary>
    Public Class Produzione

        ''' <summary>Tonnes of talc by zone of the site (cantiere.zona).</summary>
        Public Structure totaliProduzione
            ''' <summary>Zone 0, Rodoretto Nord.</summary>
            Dim totNord As Double
            ''' <summary>Zone 1, Rodoretto Sud.</summary>
            Dim totSud As Double
            ''' <summary>Zone 3, Estensione Sud.</summary>
            Dim totEstSud As Double
            ''' <summary>Zone 4, Estensione Nord.</summary>
            Dim totEstNord As Double
            ''' <summary>Every zone.</summary>
            Dim prodTotale As Double
        End Structure

        ''' <summary>
        ''' The talc of the shift reports of the days dal to al: white and DOC buckets whole, grey
        ''' buckets for the share of talc in them, in percent: coefficiente, or, when it is 0, the
        ''' coefficient of each report. filtro: -1 every zone, else the sites of that zone alone.
        ''' </summary>
        Public Function TotaleProduzione(dal As Date, al As Date, coefficiente As Integer, filtro As Integer) As totaliProduzione
            Dim totali As New totaliProduzione
            Dim sql As String = "select c.zona, sum((isnull(e.bianco, 0) + isnull(e.doc, 0)) * e.tonnellateBenna) as biancoDoc, sum(isnull(e.grigio, 0) * e.tonnellateBenna) as grigio, " &
                                "sum(isnull(e.grigio, 0) * e.tonnellateBenna * r.coefficiente) as grigioCoefficiente " &
                                "from estrazione e join rapportino r on r.id = e.rapportino join cantiere c on c.id = r.cantiere " &
                                "where r.data >= @dal and r.data < @al group by c.zona"
            For Each riga As DataRow In utility.LeggiTabella(sql, ParametroSql("@dal", dal.Date), ParametroSql("@al", al.Date.AddDays(1))).Rows
                Dim zona As Integer = CInt(riga("zona"))
                If filtro <> -1 AndAlso zona <> filtro Then Continue For
                Dim talco As Double = RealeCampo(riga("biancoDoc"))
                If coefficiente = 0 Then
                    talco += RealeCampo(riga("grigioCoefficiente")) / 100
                Else
                    talco += RealeCampo(riga("grigio")) * coefficiente / 100
                End If
                Select Case zona
                    Case 0 : totali.totNord += talco
                    Case 1 : totali.totSud += talco
                    Case 3 : totali.totEstSud += talco
                    Case 4 : totali.totEstNord += talco
                End Select
                totali.prodTotale += talco
            Next
            Return totali
        End Function

    End Class

End Namespace
