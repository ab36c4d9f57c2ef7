Namespace Global.PMClasses

    ''' <summary>Materials used by the shift reports (utilizzo_materiale) by cost centre of the work and subledger of the site.</summary>
    Public Class Consumi

        ''' <summary>
        ''' One material's summed quantity for one cost centre and subledger in the period; the
        ''' codes read n.a. where the work has no cost centre or the site no subledger.
        ''' </summary>
        Public Structure rigaConsumoCdc
            Dim codice As String
            Dim materiale As String
            Dim quantita As Double
            Dim unitaMisura As String
            Dim descSubleger As String
            Dim codSubleger As String
            Dim descCdc As String
            Dim codCdc As String
        End Structure

        Public Structure dettaglioMaterialeCdc
            Dim subledger As String
            Dim dettaglioMateriali As List(Of rigaConsumoCdc)
        End Structure

        Public Structure recordMaterialiCdc
            Dim cdc As String
            ''' <summary>key = id of the subledger (-1 none), value = dettaglioMaterialeCdc.</summary>
            Dim dettaglioMaterialeCdc As Hashtable
        End Structure

        ''' <summary>The quantities of the days dal to al; key = id of the cost centre (-1 none), value = recordMaterialiCdc.</summary>
        Public Function getConsumiCdc(dal As Date, al As Date) As Hashtable
            Dim elenco As New Hashtable
            ' Left joins keep reports without work, cost centre, site or subledger, and isnull
            ' groups them under id -1; grouping also by m.id keeps apart two materials with the
            ' same description.
            Dim sql As String = "select isnull(k.id, -1) as idCdc, k.cdc, k.descrizione as descCdc, isnull(s.id, -1) as idSubledger, s.subledger, s.descrizione as descSubledger, " &
                "m.codice_magazzino, m.descrizione, m.unita, sum(u.quantita) as quantita from utilizzo_materiale u join rapportino r on r.id = u.rapportino " &
                "join materiale m on m.id = u.materiale left join lavoro l on l.id = r.lavoro left join cdc k on k.id = l.cdc " &
                "left join cantiere c on c.id = r.cantiere left join subledger s on s.id = c.subledger where r.data >= @dal and r.data < @al " &
                "group by k.id, k.cdc, k.descrizione, s.id, s.subledger, s.descrizione, m.id, m.codice_magazzino, m.descrizione, m.unita order by m.descrizione"
            ' @al is the day after al, compared with <, so the last day counts whatever the time:
            ' dal 1 March and al 31 March read up to just before 1 April 00:00.
            For Each riga As DataRow In utility.LeggiTabella(sql, ParametroSql("@dal", dal.Date), ParametroSql("@al", al.Date.AddDays(1))).Rows
                Dim idCdc As Integer = CInt(riga("idCdc"))
                Dim idSubledger As Integer = CInt(riga("idSubledger"))
                Dim r As New rigaConsumoCdc With {.codice = TestoCampo(riga("codice_magazzino")), .materiale = TestoCampo(riga("descrizione")),
                    .quantita = RealeCampo(riga("quantita")), .unitaMisura = TestoCampo(riga("unita")), .descSubleger = TestoCampo(riga("descSubledger")),
                    .codSubleger = If(idSubledger = -1, "n.a.", TestoCampo(riga("subledger"))), .descCdc = TestoCampo(riga("descCdc")),
                    .codCdc = If(idCdc = -1, "n.a.", TestoCampo(riga("cdc")))}
                ' The first row of a cost centre creates its entry, taking the code of that row.
                If Not elenco.ContainsKey(idCdc) Then elenco(idCdc) = New recordMaterialiCdc With {.cdc = r.codCdc, .dettaglioMaterialeCdc = New Hashtable}
                ' Unboxing gives a copy of the structure, but its Hashtable is a reference, so
                ' adding to it changes the one stored in elenco and nothing needs writing back;
                ' the same holds for the List below.
                Dim subledger As Hashtable = CType(elenco(idCdc), recordMaterialiCdc).dettaglioMaterialeCdc
                If Not subledger.ContainsKey(idSubledger) Then subledger(idSubledger) = New dettaglioMaterialeCdc With {.subledger = r.codSubleger, .dettaglioMateriali = New List(Of rigaConsumoCdc)}
                ' Materials are appended in the query's order, so each list runs by material
                ' description.
                CType(subledger(idSubledger), dettaglioMaterialeCdc).dettaglioMateriali.Add(r)
            Next
            Return elenco
        End Function

    End Class

End Namespace
