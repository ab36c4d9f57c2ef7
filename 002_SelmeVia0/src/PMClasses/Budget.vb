Namespace Global.PMClasses

    ''' <summary>The budget of a month: talc and tous-venant to produce, backfill north and south (table budget).</summary>
    Public Class Budget

        ''' <summary>
        ''' One month of table budget; anno and mese together pick the row in ModificaRecord and
        ''' EliminaRecord, so changing either in a record points it at another month.
        ''' </summary>
        Public Structure recordBudget
            Dim anno As Integer
            ''' <summary>1 January ... 12 December.</summary>
            Dim mese As Integer
            Dim prodTalco As Double
            Dim prodTousVenent As Double
            Dim ripNord As Double
            Dim ripSud As Double
        End Structure

        ''' <summary>
        ''' Empty until the first CaricaDati, which replaces it whole rather than adding to it.
        ''' </summary>
        Private datiBudget As New ArrayList

        ''' <summary>Reads the months of the year, in order, for getDatiBudget.</summary>
        Public Sub CaricaDati(anno As String)
            ' Rows go into a new list assigned only at the end, so a failing query leaves the
            ' previous months in place and a list already handed out never changes.
            Dim elenco As New ArrayList
            ' CInt throws on a year that isn't a number; order by mese gives calendar order, but a
            ' missing month leaves no gap: with months 1 and 3 stored, item 1 is March.
            For Each riga As DataRow In utility.LeggiTabella("select anno, mese, prod_talco, prod_tous_venent, ripiena_nord, ripiena_sud from budget where anno = @anno order by mese",
                                                             ParametroSql("@anno", CInt(anno))).Rows
                Dim r As New recordBudget
                r.anno = CInt(riga("anno"))
                r.mese = CInt(riga("mese"))
                r.prodTalco = RealeCampo(riga("prod_talco"))
                r.prodTousVenent = RealeCampo(riga("prod_tous_venent"))
                r.ripNord = RealeCampo(riga("ripiena_nord"))
                r.ripSud = RealeCampo(riga("ripiena_sud"))
                elenco.Add(r)
            Next
            datiBudget = elenco
        End Sub

        ''' <summary>The months read by the last CaricaDati.</summary>
        Public Function getDatiBudget() As ArrayList
            Return datiBudget
        End Function

        ''' <summary>
        ''' count(*) always returns one row, so the value is never Nothing; True when the year and
        ''' month already have a row.
        ''' </summary>
        Public Function datiEsistenti(mese As Integer, anno As String) As Boolean
            Return CInt(utility.LeggiValore("select count(*) from budget where anno = @anno and mese = @mese", ParametroSql("@anno", CInt(anno)), ParametroSql("@mese", mese))) > 0
        End Function

        Public Sub InserisciRecord(r As recordBudget)
            utility.EseguiSql("insert into budget (mese, anno, prod_talco, prod_tous_venent, ripiena_nord, ripiena_sud) values (@mese, @anno, @prodTalco, @prodTousVenent, @ripNord, @ripSud)", Parametri(r))
        End Sub

        ''' <summary>Saves the figures of the month r.mese of the year r.anno.</summary>
        Public Sub ModificaRecord(r As recordBudget)
            utility.EseguiSql("update budget set prod_talco = @prodTalco, prod_tous_venent = @prodTousVenent, ripiena_nord = @ripNord, ripiena_sud = @ripSud where anno = @anno and mese = @mese", Parametri(r))
        End Sub

        ''' <summary>
        ''' Only r.anno and r.mese are used; the figures in r are ignored.
        ''' </summary>
        Public Sub EliminaRecord(r As recordBudget)
            utility.EseguiSql("delete from budget where anno = @anno and mese = @mese", ParametroSql("@anno", r.anno), ParametroSql("@mese", r.mese))
        End Sub

        ''' <summary>
        ''' A new array on each call, since an SqlParameter can belong to only one command; the
        ''' names must match the placeholders of both the insert and the update.
        ''' </summary>
        Private Function Parametri(r As recordBudget) As SqlClient.SqlParameter()
            Return {ParametroSql("@anno", r.anno), ParametroSql("@mese", r.mese), ParametroSql("@prodTalco", r.prodTalco),
                    ParametroSql("@prodTousVenent", r.prodTousVenent), ParametroSql("@ripNord", r.ripNord), ParametroSql("@ripSud", r.ripSud)}
        End Function

    End Class

End Namespace
