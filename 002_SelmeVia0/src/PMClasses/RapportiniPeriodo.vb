Namespace Global.PMClasses

    ''' <summary>
    ''' The shift reports of the days dal to al with what the report figures need, one query for
    ''' all: the flags of their site and work, and the sums of their loader lines (buckets times the
    ''' tonnes per bucket of each line), of their backfill (trips times the m³ of the vehicle) and
    ''' of their workers' hours. The figures split as in the report helpers of EVNODOR.Controls: the
    ''' grey buckets into talc and waste by the report's coefficient (percent of talc); the waste by
    ''' the work into exploration, ramps (the work's or the site's flag), cultivation or other.
    ''' </summary>
    Friend Class RapportiniPeriodo

        Friend Structure rapportinoPeriodo
            Dim id As Integer
            Dim data As Date
            ''' <summary>cantiere.zona: 0 Nord, 1 Sud, 2 Generale (also a report on no known site), 3 Estensione Sud, 4 Estensione Nord.</summary>
            Dim zona As Integer
            ''' <summary>Under cement: sotto_cemento without sotto_talco; every other report counts as under talc.</summary>
            Dim sottoCemento As Boolean
            Dim coefficiente As Double
            Dim idCantiere As Integer
            Dim idLavoro As Integer
            ''' <summary>The cost centre of the work and the subledger of the site: id (-1 none) and code ("n.a." none).</summary>
            Dim idCdc As Integer
            Dim cdc As String
            Dim descCdc As String
            Dim idSubledger As Integer
            Dim subledger As String
            Dim coltivazione As Boolean
            Dim ripiena As Boolean
            Dim battuti As Boolean
            Dim rampe As Boolean
            Dim esplorazione As Boolean
            Dim preparazione As Boolean
            Dim manutenzione As Boolean
            ''' <summary>Tonnes by grade, all the buckets.</summary>
            Dim doc As Double
            Dim bianco As Double
            Dim grigio As Double
            Dim sterile As Double
            Dim sterileTalcoso As Double
            ''' <summary>m³ carried by the backfill vehicles.</summary>
            Dim metriCubi As Double
            ''' <summary>Hours of the workers (cdc_operai).</summary>
            Dim oreOperai As Double

            ''' <summary>Talc: DOC, white and the talc share of the grey, at the coefficient given (0: the report's own).</summary>
            Function Talco(Optional coeff As Double = 0) As Double
                Return doc + bianco + GrigioTalco(coeff)
            End Function

            Function GrigioTalco(Optional coeff As Double = 0) As Double
                Return grigio * If(coeff = 0, coefficiente, coeff) / 100
            End Function

            Function SterileGrigio(Optional coeff As Double = 0) As Double
                Return grigio - GrigioTalco(coeff)
            End Function

            ''' <summary>Everything mucked out: every bucket.</summary>
            Function TousVenant() As Double
                Return doc + bianco + grigio + sterile + sterileTalcoso
            End Function

            ''' <summary>Waste rock of an exploration work.</summary>
            Function SterileEsplorazione() As Double
                Return If(esplorazione, sterile, 0)
            End Function

            ''' <summary>Waste rock of a ramp (the work's or the site's flag), not exploration.</summary>
            Function SterileRampe() As Double
                Return If(Not esplorazione AndAlso rampe, sterile, 0)
            End Function

            ''' <summary>Waste rock of a cultivation work, not ramp nor exploration.</summary>
            Function SterileColtivazione() As Double
                Return If(Not esplorazione AndAlso Not rampe AndAlso coltivazione, sterile, 0)
            End Function
        End Structure

        ''' <summary>The reports of the days dal to al (times of day ignored), of the zone filtro alone unless it is -1.</summary>
        Shared Function Leggi(dal As Date, al As Date, Optional filtro As Integer = -1) As List(Of rapportinoPeriodo)
            Dim sql As String = "select r.id, r.data, r.coefficiente, r.sotto_talco, r.sotto_cemento, isnull(c.zona, 2) as zona, c.rampa, r.cantiere, r.lavoro, " &
                "isnull(k.id, -1) as idCdc, k.cdc, k.descrizione as descCdc, isnull(s.id, -1) as idSubledger, s.subledger, " &
                "l.coltivazione, l.ripiena, l.battuti, l.rampe, l.esplorazione, l.preparazione, l.manutenzione, " &
                "(select sum(isnull(e.doc, 0) * e.tonnellateBenna) from estrazione e where e.rapportino = r.id) as doc, " &
                "(select sum(isnull(e.bianco, 0) * e.tonnellateBenna) from estrazione e where e.rapportino = r.id) as bianco, " &
                "(select sum(isnull(e.grigio, 0) * e.tonnellateBenna) from estrazione e where e.rapportino = r.id) as grigio, " &
                "(select sum(isnull(e.sterile, 0) * e.tonnellateBenna) from estrazione e where e.rapportino = r.id) as sterile, " &
                "(select sum(isnull(e.sterile_talcoso, 0) * e.tonnellateBenna) from estrazione e where e.rapportino = r.id) as sterileTalcoso, " &
                "(select sum(p.viaggi * m.mq) from ripiena p join macchine m on m.id = p.mezzo where p.rapportino = r.id) as metriCubi, " &
                "(select sum(o.ore) from cdc_operai o where o.rapportino = r.id) as oreOperai " &
                "from rapportino r left join cantiere c on c.id = r.cantiere left join lavoro l on l.id = r.lavoro " &
                "left join cdc k on k.id = l.cdc left join subledger s on s.id = c.subledger " &
                "where r.data >= @dal and r.data < @al order by r.data, r.id"
            Dim elenco As New List(Of rapportinoPeriodo)
            For Each riga As DataRow In utility.LeggiTabella(sql, ParametroSql("@dal", dal.Date), ParametroSql("@al", al.Date.AddDays(1))).Rows
                Dim r As New rapportinoPeriodo
                r.zona = CInt(riga("zona"))
                If filtro <> -1 AndAlso r.zona <> filtro Then Continue For
                r.id = CInt(riga("id"))
                r.data = CDate(riga("data"))
                r.coefficiente = RealeCampo(riga("coefficiente"))
                r.sottoCemento = VeroCampo(riga("sotto_cemento")) AndAlso Not VeroCampo(riga("sotto_talco"))
                r.idCantiere = CInt(riga("cantiere"))
                r.idLavoro = CInt(riga("lavoro"))
                r.idCdc = CInt(riga("idCdc"))
                r.cdc = If(r.idCdc = -1, "n.a.", TestoCampo(riga("cdc")))
                r.descCdc = TestoCampo(riga("descCdc"))
                r.idSubledger = CInt(riga("idSubledger"))
                r.subledger = If(r.idSubledger = -1, "n.a.", TestoCampo(riga("subledger")))
                r.coltivazione = VeroCampo(riga("coltivazione"))
                r.ripiena = VeroCampo(riga("ripiena"))
                r.battuti = VeroCampo(riga("battuti"))
                r.rampe = VeroCampo(riga("rampe")) OrElse VeroCampo(riga("rampa"))
                r.esplorazione = VeroCampo(riga("esplorazione"))
                r.preparazione = VeroCampo(riga("preparazione"))
                r.manutenzione = VeroCampo(riga("manutenzione"))
                r.doc = RealeCampo(riga("doc"))
                r.bianco = RealeCampo(riga("bianco"))
                r.grigio = RealeCampo(riga("grigio"))
                r.sterile = RealeCampo(riga("sterile"))
                r.sterileTalcoso = RealeCampo(riga("sterileTalcoso"))
                r.metriCubi = RealeCampo(riga("metriCubi"))
                r.oreOperai = RealeCampo(riga("oreOperai"))
                elenco.Add(r)
            Next
            Return elenco
        End Function

    End Class

End Namespace
