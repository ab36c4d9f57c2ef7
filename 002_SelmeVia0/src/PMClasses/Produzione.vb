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
            ''' <summary>DOC and white talc, every zone.</summary>
            Dim bianco As Double
            Dim totSottoTalco As Double
            Dim totSottoCemento As Double
            Dim prodNordSottoTalco As Double
        End Structure

        ''' <summary>
        ''' Tonnes of one kind split by zone (0 Nord, 1 Sud, 3 Estensione Sud, 4 Estensione Nord) and by
        ''' the roof of the site (under talc or under cement); the totals count every zone.
        ''' </summary>
        Public Structure dettaglioZone
            Dim nordSottoTalco As Double
            Dim nordSottoCemento As Double
            Dim totNord As Double
            Dim sudSottoTalco As Double
            Dim sudSottoCemento As Double
            Dim totSud As Double
            Dim estsudSottoTalco As Double
            Dim estsudSottoCemento As Double
            Dim totEstSud As Double
            Dim estnordSottoTalco As Double
            Dim estnordSottoCemento As Double
            Dim totEstNord As Double
            Dim totSottoTalco As Double
            Dim totSottoCemento As Double
            Dim totale As Double
            ''' <summary>The Estensione Sud again (the KPI report's "sud estensione"), under talc.</summary>
            Dim estensioneSudST As Double
            Dim estensioneSudSC As Double

            Sub Aggiungi(zona As Integer, sottoCemento As Boolean, valore As Double)
                Select Case zona
                    Case 0
                        If sottoCemento Then nordSottoCemento += valore Else nordSottoTalco += valore
                        totNord += valore
                    Case 1
                        If sottoCemento Then sudSottoCemento += valore Else sudSottoTalco += valore
                        totSud += valore
                    Case 3
                        If sottoCemento Then estsudSottoCemento += valore Else estsudSottoTalco += valore
                        If sottoCemento Then estensioneSudSC += valore Else estensioneSudST += valore
                        totEstSud += valore
                    Case 4
                        If sottoCemento Then estnordSottoCemento += valore Else estnordSottoTalco += valore
                        totEstNord += valore
                End Select
                If sottoCemento Then totSottoCemento += valore Else totSottoTalco += valore
                totale += valore
            End Sub
        End Structure

        ''' <summary>Tonnes by grade, at the coefficient of each shift report.</summary>
        Public Structure totaliProduzioneDettagliata
            Dim talcoDoc As dettaglioZone
            Dim talcoBianco As dettaglioZone
            ''' <summary>The talc share of the grey buckets.</summary>
            Dim talcoGrigio As dettaglioZone
            ''' <summary>The waste share of the grey buckets.</summary>
            Dim sterileGrigio As dettaglioZone
            ''' <summary>DOC, white and the talc of the grey.</summary>
            Dim totaleTalco As dettaglioZone
        End Structure

        ''' <summary>Tonnes of one month a cell (0 January ... 11 December): talc white and DOC, talc under talc and under cement, waste.</summary>
        Public Class recordCantiere
            Public descCantiere As String
            Public prodBianco(11), prodSottoTalco(11), prodSottoCemento(11), sterile(11) As Double
        End Class

        Public Class recordLivello
            Inherits recordCantiere
            Public descLivello As String
            ''' <summary>key = id of the site, value = recordCantiere.</summary>
            Public cantieri As New Hashtable
        End Class

        ''' <summary>key = id of the level (-1 sites without one), value = recordLivello.</summary>
        Public Class datiProduzione
            Public nord As New Hashtable
            Public sud As New Hashtable
        End Class

        ''' <summary>The tonnes of the shift reports of the days dal to al month by month, by level and site of Nord and of Sud.</summary>
        Public Function leggiDati(dal As Date, al As Date) As datiProduzione
            Dim dati As New datiProduzione
            Dim cantieri As DataTable = utility.LeggiTabella("select c.id, c.nome, isnull(c.livello, -1) as livello, l.descrizione from cantiere c left join livelli l on l.id = c.livello")
            For Each r In RapportiniPeriodo.Leggi(dal, al).Where(Function(x) x.zona = 0 OrElse x.zona = 1)
                Dim cantiere As DataRow = cantieri.Select("id = " & r.idCantiere)(0)
                Dim livelli As Hashtable = If(r.zona = 0, dati.nord, dati.sud)
                If Not livelli.ContainsKey(cantiere("livello")) Then livelli(cantiere("livello")) = New recordLivello With {.descLivello = TestoCampo(cantiere("descrizione"))}
                Dim livello As recordLivello = livelli(cantiere("livello"))
                If Not livello.cantieri.ContainsKey(r.idCantiere) Then livello.cantieri(r.idCantiere) = New recordCantiere With {.descCantiere = TestoCampo(cantiere("nome"))}
                For Each totale As recordCantiere In {livello, livello.cantieri(r.idCantiere)}
                    Dim m As Integer = r.data.Month - 1
                    totale.prodBianco(m) += r.doc + r.bianco
                    If r.sottoCemento Then totale.prodSottoCemento(m) += r.Talco() Else totale.prodSottoTalco(m) += r.Talco()
                    totale.sterile(m) += r.sterile + r.sterileTalcoso + r.SterileGrigio()
                Next
            Next
            Return dati
        End Function

        ''' <summary>
        ''' The talc of the shift reports of the days dal to al: white and DOC buckets whole, grey
        ''' buckets for the share of talc in them, in percent: coefficiente, or, when it is 0, the
        ''' coefficient of each report. filtro: -1 every zone, else the sites of that zone alone.
        ''' </summary>
        Public Function TotaleProduzione(dal As Date, al As Date, coefficiente As Integer, filtro As Integer) As totaliProduzione
            Dim totali As New totaliProduzione
            For Each r In RapportiniPeriodo.Leggi(dal, al, filtro)
                Dim talco As Double = r.Talco(coefficiente)
                Select Case r.zona
                    Case 0 : totali.totNord += talco
                    Case 1 : totali.totSud += talco
                    Case 3 : totali.totEstSud += talco
                    Case 4 : totali.totEstNord += talco
                End Select
                If r.sottoCemento Then totali.totSottoCemento += talco Else totali.totSottoTalco += talco
                If r.zona = 0 AndAlso Not r.sottoCemento Then totali.prodNordSottoTalco += talco
                totali.bianco += r.doc + r.bianco
                totali.prodTotale += talco
            Next
            Return totali
        End Function

        ''' <summary>The tonnes of the shift reports of the days dal to al by grade, zone and roof.</summary>
        Public Function TotaleProduzioneDettagliata(dal As Date, al As Date) As totaliProduzioneDettagliata
            Dim totali As New totaliProduzioneDettagliata
            For Each r In RapportiniPeriodo.Leggi(dal, al)
                totali.talcoDoc.Aggiungi(r.zona, r.sottoCemento, r.doc)
                totali.talcoBianco.Aggiungi(r.zona, r.sottoCemento, r.bianco)
                totali.talcoGrigio.Aggiungi(r.zona, r.sottoCemento, r.GrigioTalco())
                totali.sterileGrigio.Aggiungi(r.zona, r.sottoCemento, r.SterileGrigio())
                totali.totaleTalco.Aggiungi(r.zona, r.sottoCemento, r.Talco())
            Next
            Return totali
        End Function

    End Class

End Namespace
