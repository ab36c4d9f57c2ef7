Namespace Global.PMClasses

    ''' <summary>
    ''' The KPI targets (table obbiettivi_KPI): one row for each month of a year, and one for the
    ''' whole year with mese -1.
    ''' </summary>
    Public Class KPI

        ''' <summary>The key of a row: year and month (-1 for the whole year).</summary>
        Public Structure meseKPI
            Dim anno As Integer
            Dim mese As Integer
        End Structure

        Public Structure elementoKPI
            Dim anno As Integer
            Dim mese As Integer
            Dim estrazione_talco As Double
            Dim tous_venent As Double
            Dim sterile_tous_venent As Double
            Dim sotto_talco_totale As Double
            Dim nord_totale As Double
            Dim ripiena As Double
            Dim scavo As Double
            Dim bianco_totale As Double
            Dim produttivita_ut_talco_sottoTalco As Double
            Dim produttivita_ut_talco_sottoCemento As Double
            Dim produttivita_ut_rampe As Double
            Dim produttivita_ut_ripiena As Double
        End Structure

        Private Const Valori As String = "estrazione_talco, tous_venent, sterile_tous_venent, sotto_talco_totale, nord_totale, ripiena, scavo, bianco_totale, " &
                                         "produttivita_ut_talco_sottoTalco, produttivita_ut_talco_sottoCemento, produttivita_ut_rampe, produttivita_ut_ripiena"

        Private datiCaricati As New Hashtable
        Private anni As New List(Of Integer)

        ''' <summary>Reads every row, for getDatiKPICaricati and getAnniCaricati.</summary>
        Public Sub CaricaKPI()
            datiCaricati = New Hashtable
            anni = New List(Of Integer)
            For Each riga As DataRow In utility.LeggiTabella("select anno, mese, " & Valori & " from obbiettivi_KPI").Rows
                Dim e As New elementoKPI
                e.anno = CInt(riga("anno"))
                e.mese = CInt(riga("mese"))
                e.estrazione_talco = RealeCampo(riga("estrazione_talco"))
                e.tous_venent = RealeCampo(riga("tous_venent"))
                e.sterile_tous_venent = RealeCampo(riga("sterile_tous_venent"))
                e.sotto_talco_totale = RealeCampo(riga("sotto_talco_totale"))
                e.nord_totale = RealeCampo(riga("nord_totale"))
                e.ripiena = RealeCampo(riga("ripiena"))
                e.scavo = RealeCampo(riga("scavo"))
                e.bianco_totale = RealeCampo(riga("bianco_totale"))
                e.produttivita_ut_talco_sottoTalco = RealeCampo(riga("produttivita_ut_talco_sottoTalco"))
                e.produttivita_ut_talco_sottoCemento = RealeCampo(riga("produttivita_ut_talco_sottoCemento"))
                e.produttivita_ut_rampe = RealeCampo(riga("produttivita_ut_rampe"))
                e.produttivita_ut_ripiena = RealeCampo(riga("produttivita_ut_ripiena"))
                Tieni(e)
            Next
        End Sub

        ''' <summary>The rows read, key = meseKPI.</summary>
        Public Function getDatiKPICaricati() As Hashtable
            Return datiCaricati
        End Function

        ''' <summary>The years that have rows, in order.</summary>
        Public Function getAnniCaricati() As List(Of Integer)
            Return anni
        End Function

        Public Function CheckExist(anno As Integer, mese As Integer) As Boolean
            Return CInt(utility.LeggiValore("select count(*) from obbiettivi_KPI where anno = @anno and mese = @mese", ParametroSql("@anno", anno), ParametroSql("@mese", mese))) > 0
        End Function

        Public Sub AggiungiKPI(e As elementoKPI)
            utility.EseguiSql("insert into obbiettivi_KPI (anno, mese, " & Valori & ") values (@anno, @mese, @estrazione_talco, @tous_venent, @sterile_tous_venent, " &
                              "@sotto_talco_totale, @nord_totale, @ripiena, @scavo, @bianco_totale, @sottoTalco, @sottoCemento, @rampe, @ripienaUt)", Parametri(e))
            Tieni(e)
        End Sub

        ''' <summary>Saves the targets of the row e.anno, e.mese.</summary>
        Public Sub ModificaKPI(e As elementoKPI)
            utility.EseguiSql("update obbiettivi_KPI set estrazione_talco = @estrazione_talco, tous_venent = @tous_venent, sterile_tous_venent = @sterile_tous_venent, " &
                              "sotto_talco_totale = @sotto_talco_totale, nord_totale = @nord_totale, ripiena = @ripiena, scavo = @scavo, bianco_totale = @bianco_totale, " &
                              "produttivita_ut_talco_sottoTalco = @sottoTalco, produttivita_ut_talco_sottoCemento = @sottoCemento, produttivita_ut_rampe = @rampe, " &
                              "produttivita_ut_ripiena = @ripienaUt where anno = @anno and mese = @mese", Parametri(e))
            Tieni(e)
        End Sub

        ''' <summary>Adds the twelve months of a year, with every target 0.</summary>
        Public Sub NuovoAnno(anno As Integer)
            For mese As Integer = 1 To 12
                AggiungiKPI(New elementoKPI With {.anno = anno, .mese = mese})
            Next
        End Sub

        ''' <summary>Keeps the row among those read.</summary>
        Private Sub Tieni(e As elementoKPI)
            datiCaricati(New meseKPI With {.anno = e.anno, .mese = e.mese}) = e
            If Not anni.Contains(e.anno) Then
                anni.Add(e.anno)
                anni.Sort()
            End If
        End Sub

        Private Function Parametri(e As elementoKPI) As SqlClient.SqlParameter()
            Return {ParametroSql("@anno", e.anno), ParametroSql("@mese", e.mese), ParametroSql("@estrazione_talco", e.estrazione_talco),
                    ParametroSql("@tous_venent", e.tous_venent), ParametroSql("@sterile_tous_venent", e.sterile_tous_venent),
                    ParametroSql("@sotto_talco_totale", e.sotto_talco_totale), ParametroSql("@nord_totale", e.nord_totale), ParametroSql("@ripiena", e.ripiena),
                    ParametroSql("@scavo", e.scavo), ParametroSql("@bianco_totale", e.bianco_totale), ParametroSql("@sottoTalco", e.produttivita_ut_talco_sottoTalco),
                    ParametroSql("@sottoCemento", e.produttivita_ut_talco_sottoCemento), ParametroSql("@rampe", e.produttivita_ut_rampe),
                    ParametroSql("@ripienaUt", e.produttivita_ut_ripiena)}
        End Function

    End Class

End Namespace
