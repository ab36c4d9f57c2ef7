Imports System.Data.SqlClient

Namespace Global.PMClasses

    ''' <summary>
    ''' Shift reports (table rapportino), each with the names of its shift, shift leader, site and
    ''' job and the totals of its loader lines (estrazione).
    ''' </summary>
    Public Class rapportini

        Public Structure rapportino
            Dim id As Integer
            Dim data As Date
            Dim settimana As Integer
            ''' <summary>Name of the shift, as the shift combo lists it.</summary>
            Dim turno As String
            Dim idTurno As Integer
            Dim dettaglioTurno As String
            Dim matCapoturno As String
            ''' <summary>"cognome nome", as the shift leader combo lists it.</summary>
            Dim nominativoCapoturno As String
            Dim idCantiere As Integer
            Dim descCantiere As String
            ''' <summary>Zone of the site: 0 Nord, 1 Sud, 2 Generale, 3 Est Sud, 4 Est Nord.</summary>
            Dim zona As Integer
            Dim idLavoro As Integer
            Dim descLavoro As String
            ''' <summary>Percentage of the grey buckets counted as talc; the rest is waste.</summary>
            Dim coefficiente As Double
            Dim oreTot As Double
            Dim sottoTalco As Boolean
            Dim sottoCemento As Boolean
            Dim sabato As Boolean
            Dim metriRampa As Double
            Dim effettuatoAvanzamento As Boolean
            ''' <summary>Buckets of the loader lines.</summary>
            Dim bianco As Double
            Dim grigio As Double
            Dim doc As Double
            Dim sterile As Double
            ''' <summary>Tonnes: white and DOC buckets, plus the talc share of the grey ones.</summary>
            Dim totProduzione As Double
            ''' <summary>Tonnes: waste and talc-bearing waste buckets, plus the waste share of the grey ones.</summary>
            Dim totSterile As Double
        End Structure

        ''' <summary>The reports from the day of dal to the day of al, whatever the time of day; key = id.</summary>
        Public Function CaricaDati(dal As Date, al As Date) As Hashtable
            Dim elenco As New Hashtable
            Dim sql As String = "select r.id, r.data, r.settimana, r.turno, t.nome as nomeTurno, r.dettaglio_turno, r.capoturno, " &
                "o.cognome, o.nome, r.cantiere, c.nome as nomeCantiere, c.zona, r.lavoro, l.descrizione as descLavoro, " &
                "r.coefficiente, r.ore_tot, r.sotto_talco, r.sotto_cemento, r.sabato, isnull(r.metri_scavo, 0) as metri, " &
                "r.effettuato_avanzamento, isnull(e.bianco, 0) as bianco, isnull(e.grigio, 0) as grigio, " &
                "isnull(e.doc, 0) as doc, isnull(e.sterile, 0) as sterile, isnull(e.tBiancoDoc, 0) as tBiancoDoc, " &
                "isnull(e.tGrigio, 0) as tGrigio, isnull(e.tSterile, 0) as tSterile " &
                "from rapportino r left join turno t on t.id = r.turno left join operaio o on o.matricola = r.capoturno " &
                "left join cantiere c on c.id = r.cantiere left join lavoro l on l.id = r.lavoro " &
                "left join (select rapportino, sum(isnull(bianco, 0)) as bianco, sum(isnull(grigio, 0)) as grigio, " &
                "sum(isnull(doc, 0)) as doc, sum(isnull(sterile, 0)) as sterile, " &
                "sum((isnull(bianco, 0) + isnull(doc, 0)) * tonnellateBenna) as tBiancoDoc, " &
                "sum(isnull(grigio, 0) * tonnellateBenna) as tGrigio, " &
                "sum((isnull(sterile, 0) + isnull(sterile_talcoso, 0)) * tonnellateBenna) as tSterile " &
                "from estrazione group by rapportino) e on e.rapportino = r.id " &
                "where r.data >= @dal and r.data < @al"
            For Each riga As DataRow In utility.LeggiTabella(sql, New SqlParameter("@dal", dal.Date), New SqlParameter("@al", al.Date.AddDays(1))).Rows
                Dim r As rapportino
                r.id = riga("id")
                r.data = riga("data")
                r.settimana = riga("settimana")
                r.idTurno = riga("turno")
                r.turno = riga("nomeTurno").ToString
                r.dettaglioTurno = riga("dettaglio_turno").ToString
                r.matCapoturno = riga("capoturno").ToString
                r.nominativoCapoturno = riga("cognome").ToString & " " & riga("nome").ToString
                r.idCantiere = riga("cantiere")
                r.descCantiere = riga("nomeCantiere").ToString
                r.zona = If(IsDBNull(riga("zona")), -1, riga("zona"))
                r.idLavoro = riga("lavoro")
                r.descLavoro = riga("descLavoro").ToString
                r.coefficiente = riga("coefficiente")
                r.oreTot = riga("ore_tot")
                r.sottoTalco = Not IsDBNull(riga("sotto_talco")) AndAlso riga("sotto_talco")
                r.sottoCemento = Not IsDBNull(riga("sotto_cemento")) AndAlso riga("sotto_cemento")
                r.sabato = Not IsDBNull(riga("sabato")) AndAlso riga("sabato")
                r.metriRampa = riga("metri")
                r.effettuatoAvanzamento = Not IsDBNull(riga("effettuato_avanzamento")) AndAlso riga("effettuato_avanzamento")
                r.bianco = riga("bianco")
                r.grigio = riga("grigio")
                r.doc = riga("doc")
                r.sterile = riga("sterile")
                r.totProduzione = riga("tBiancoDoc") + riga("tGrigio") * r.coefficiente / 100
                r.totSterile = riga("tSterile") + riga("tGrigio") * (100 - r.coefficiente) / 100
                elenco.Add(r.id, r)
            Next
            Return elenco
        End Function

        ''' <summary>Writes the header fields frmRapportini edits.</summary>
        Public Sub Modifica(r As rapportino)
            utility.EseguiSql("update rapportino set turno = @turno, capoturno = @capoturno, cantiere = @cantiere, " &
                "lavoro = @lavoro, sotto_talco = @sottoTalco, sotto_cemento = @sottoCemento, dettaglio_turno = @dettaglio, " &
                "metri_scavo = @metri, coefficiente = @coefficiente, effettuato_avanzamento = @avanzamento where id = @id",
                New SqlParameter("@turno", r.idTurno), New SqlParameter("@capoturno", r.matCapoturno),
                New SqlParameter("@cantiere", r.idCantiere), New SqlParameter("@lavoro", r.idLavoro),
                New SqlParameter("@sottoTalco", r.sottoTalco), New SqlParameter("@sottoCemento", r.sottoCemento),
                New SqlParameter("@dettaglio", If(CObj(r.dettaglioTurno), DBNull.Value)), New SqlParameter("@metri", r.metriRampa),
                New SqlParameter("@coefficiente", r.coefficiente), New SqlParameter("@avanzamento", r.effettuatoAvanzamento),
                New SqlParameter("@id", r.id))
        End Sub

        ''' <summary>Deletes the report and every line that belongs to it.</summary>
        Public Sub Elimina(r As rapportino)
            ' Materials first: they may point at a backfill line too.
            For Each tabella As String In {"utilizzo_materiale", "utilizzo_esplosivo", "utilizzo_macchine", "ripiena", "estrazione", "cdc_operai"}
                utility.EseguiSql("delete from " & tabella & " where rapportino = @id", New SqlParameter("@id", r.id))
            Next
            utility.EseguiSql("delete from attivita_rapportino where FK_Rapportino = @id", New SqlParameter("@id", r.id))
            utility.EseguiSql("delete from rapportino where id = @id", New SqlParameter("@id", r.id))
        End Sub

    End Class

End Namespace
