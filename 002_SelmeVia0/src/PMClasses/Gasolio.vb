Namespace Global.PMClasses

    ''' <summary>Diesel taken in a period, from one day to another (table consumi_gasolio).</summary>
    Public Class Gasolio

        Public Structure recordGasolio
            Dim id As Integer
            Dim data_da As Date
            Dim data_a As Date
            Dim litri As Double
        End Structure

        ''' <summary>The periods that fall, wholly or partly, in dal to al; key = id.</summary>
        Public Function getDatiGasolio(dal As Date, al As Date) As Hashtable
            Dim elenco As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select id, data_da, data_a, litri from consumi_gasolio where data_a >= @dal and data_da <= @al",
                                                             ParametroSql("@dal", dal.Date), ParametroSql("@al", al.Date)).Rows
                Dim r As New recordGasolio
                r.id = CInt(riga("id"))
                r.data_da = CDate(riga("data_da"))
                r.data_a = CDate(riga("data_a"))
                r.litri = RealeCampo(riga("litri"))
                elenco.Add(r.id, r)
            Next
            Return elenco
        End Function

        ''' <summary>The last day of the last period stored: the next period starts from it. Date.MinValue when there is none.</summary>
        Public Function getUltimaData() As Date
            Dim ultima As Object = utility.LeggiValore("select max(data_a) from consumi_gasolio")
            If ultima Is Nothing Then Return Date.MinValue
            Return CDate(ultima)
        End Function

        Public Function getMaxId() As Integer
            Return ProssimoId("consumi_gasolio")
        End Function

        ''' <summary>The days are stored without the time of day.</summary>
        Public Sub InserisciConsumi(r As recordGasolio)
            utility.EseguiSql("insert into consumi_gasolio (id, data_da, data_a, litri) values (@id, @dal, @al, @litri)", Parametri(r))
        End Sub

        Public Sub ModificaConsumi(r As recordGasolio)
            utility.EseguiSql("update consumi_gasolio set data_da = @dal, data_a = @al, litri = @litri where id = @id", Parametri(r))
        End Sub

        Public Sub EliminaConsumi(r As recordGasolio)
            utility.EseguiSql("delete from consumi_gasolio where id = @id", ParametroSql("@id", r.id))
        End Sub

        Private Function Parametri(r As recordGasolio) As SqlClient.SqlParameter()
            Return {ParametroSql("@id", r.id), ParametroSql("@dal", r.data_da.Date), ParametroSql("@al", r.data_a.Date), ParametroSql("@litri", r.litri)}
        End Function

    End Class

End Namespace
