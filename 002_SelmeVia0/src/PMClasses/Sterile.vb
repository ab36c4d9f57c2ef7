Namespace Global.PMClasses

    ''' <summary>Tonnes of waste rock mucked out by the shift reports (loader lines), by zone and kind.</summary>
    Public Class Sterile

        ''' <summary>Tonnes; zones Nord (0), Sud (1), EstSud (3), EstNord (4); roof under talc or under cement.</summary>
        Public Structure totaliSterile
            ''' <summary>Talcose waste (sterile_talcoso) of every work.</summary>
            Dim talcosoNordSottoTalco As Double
            Dim talcosoNordSottoCemento As Double
            Dim totTalcosoNord As Double
            Dim talcosoSudSottoTalco As Double
            Dim talcosoSudSottoCemento As Double
            Dim totTalcosoSud As Double
            Dim talcosoEstSudSottoTalco As Double
            Dim talcosoEstSudSottoCemento As Double
            Dim totTalcosoEstSud As Double
            Dim talcosoEstNordSottoTalco As Double
            Dim talcosoEstNordSottoCemento As Double
            Dim totTalcosoEstNord As Double
            ''' <summary>Waste rock of the cultivation works.</summary>
            Dim coltivazioneNordSottoTalco As Double
            Dim coltivazioneNordSottoCemento As Double
            Dim totColtivazioneNord As Double
            Dim coltivazioneSudSottoTalco As Double
            Dim coltivazioneSudSottoCemento As Double
            Dim totColtivazioneSud As Double
            Dim coltivazioneEstSudSottoTalco As Double
            Dim coltivazioneEstSudSottoCemento As Double
            Dim coltivazioneEstNordSottoTalco As Double
            Dim coltivazioneEstNordSottoCemento As Double
            ''' <summary>Waste rock of the ramps.</summary>
            Dim scavoRampeNord As Double
            Dim scavoRampeSud As Double
            Dim scavoRampeEstSud As Double
            Dim scavoRampeEstNord As Double
            ''' <summary>Every waste of the zone: talcose, waste rock of every work and the waste share of the grey.</summary>
            Dim totaleNord As Double
            Dim totaleSud As Double
            ''' <summary>Waste rock of the exploration works and of the maintenance works.</summary>
            Dim esplorazioneNord As Double
            Dim esplorazioneSud As Double
            Dim manutenzioneNord As Double
            Dim manutenzioneSud As Double
            ''' <summary>Every waste, every zone, by roof.</summary>
            Dim sottoTalco As Double
            Dim sottoCemento As Double
        End Structure

        ''' <summary>
        ''' The waste of the shift reports of the days dal to al. filtro: -1 every zone, else the
        ''' sites of that zone alone. coefficiente: the percent of talc in the grey buckets for the
        ''' waste share of the grey in totaleNord/totaleSud (0: the coefficient of each report).
        ''' </summary>
        Public Function TotaleSterile(dal As Date, al As Date, filtro As Integer, coefficiente As Integer) As totaliSterile
            Dim talcoso, coltivazione, rampe, esplorazione, manutenzione, totale As Produzione.dettaglioZone
            For Each r In RapportiniPeriodo.Leggi(dal, al, filtro)
                talcoso.Aggiungi(r.zona, r.sottoCemento, r.sterileTalcoso)
                coltivazione.Aggiungi(r.zona, r.sottoCemento, r.SterileColtivazione())
                rampe.Aggiungi(r.zona, r.sottoCemento, r.SterileRampe())
                esplorazione.Aggiungi(r.zona, r.sottoCemento, r.SterileEsplorazione())
                If r.manutenzione Then manutenzione.Aggiungi(r.zona, r.sottoCemento, r.sterile)
                totale.Aggiungi(r.zona, r.sottoCemento, r.sterileTalcoso + r.sterile + r.SterileGrigio(coefficiente))
            Next
            Dim s As New totaliSterile
            s.talcosoNordSottoTalco = talcoso.nordSottoTalco
            s.talcosoNordSottoCemento = talcoso.nordSottoCemento
            s.totTalcosoNord = talcoso.totNord
            s.talcosoSudSottoTalco = talcoso.sudSottoTalco
            s.talcosoSudSottoCemento = talcoso.sudSottoCemento
            s.totTalcosoSud = talcoso.totSud
            s.talcosoEstSudSottoTalco = talcoso.estsudSottoTalco
            s.talcosoEstSudSottoCemento = talcoso.estsudSottoCemento
            s.totTalcosoEstSud = talcoso.totEstSud
            s.talcosoEstNordSottoTalco = talcoso.estnordSottoTalco
            s.talcosoEstNordSottoCemento = talcoso.estnordSottoCemento
            s.totTalcosoEstNord = talcoso.totEstNord
            s.coltivazioneNordSottoTalco = coltivazione.nordSottoTalco
            s.coltivazioneNordSottoCemento = coltivazione.nordSottoCemento
            s.totColtivazioneNord = coltivazione.totNord
            s.coltivazioneSudSottoTalco = coltivazione.sudSottoTalco
            s.coltivazioneSudSottoCemento = coltivazione.sudSottoCemento
            s.totColtivazioneSud = coltivazione.totSud
            s.coltivazioneEstSudSottoTalco = coltivazione.estsudSottoTalco
            s.coltivazioneEstSudSottoCemento = coltivazione.estsudSottoCemento
            s.coltivazioneEstNordSottoTalco = coltivazione.estnordSottoTalco
            s.coltivazioneEstNordSottoCemento = coltivazione.estnordSottoCemento
            s.scavoRampeNord = rampe.totNord
            s.scavoRampeSud = rampe.totSud
            s.scavoRampeEstSud = rampe.totEstSud
            s.scavoRampeEstNord = rampe.totEstNord
            s.totaleNord = totale.totNord
            s.totaleSud = totale.totSud
            s.esplorazioneNord = esplorazione.totNord
            s.esplorazioneSud = esplorazione.totSud
            s.manutenzioneNord = manutenzione.totNord
            s.manutenzioneSud = manutenzione.totSud
            s.sottoTalco = totale.totSottoTalco
            s.sottoCemento = totale.totSottoCemento
            Return s
        End Function

    End Class

End Namespace
