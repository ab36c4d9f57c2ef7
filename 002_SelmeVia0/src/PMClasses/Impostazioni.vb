Imports System.Globalization

Namespace Global.PMClasses

    ''' <summary>
    ''' The settings that share the diesel out among production, backfill and ramps (table
    ''' impostazioni_gasolio, one row with id 1).
    ''' </summary>
    Public Class Impostazioni

        ''' <summary>
        ''' The numbers as text: read, they are written as this machine writes numbers; saved, they
        ''' come with a dot as decimal separator (utility.ConvertiAPunto).
        ''' </summary>
        Public Structure impostazioniGasolio
            ''' <summary>
            ''' Each field pairs with the column of the same words in snake case (maxScavo1 with
            ''' max_scavo1, percProduzione with perc_produzione), because both methods below map
            ''' them by hand; a new setting needs a field, a line in each method and a parameter in
            ''' the update.
            ''' </summary>
            Dim maxScavo1 As String
            Dim maxRipiena1 As String
            Dim minScavo1 As String
            Dim minScavo2 As String
            Dim minRipiena1 As String
            Dim minRipiena2 As String
            Dim percProduzione As String
            Dim percScavo1 As String
            Dim percScavo2 As String
            Dim percRipiena1 As String
            Dim percRipiena2 As String
        End Structure

        ''' <summary>
        ''' Reads the row with id 1 and turns each number into text with CStr, so it comes out in
        ''' the current culture: on a machine with comma decimals, 2.5 reads "2,5". With no such row
        ''' every field comes back as Nothing.
        ''' </summary>
        Public Function getImpostazioniGasolio() As impostazioniGasolio
            Dim s As New impostazioniGasolio
            Dim righe As DataTable = utility.LeggiTabella("select * from impostazioni_gasolio where id = @id", ParametroSql("@id", 1))
            If righe.Rows.Count = 0 Then Return s
            Dim riga As DataRow = righe.Rows(0)
            s.maxScavo1 = CStr(RealeCampo(riga("max_scavo1")))
            s.maxRipiena1 = CStr(RealeCampo(riga("max_ripiena1")))
            s.minScavo1 = CStr(RealeCampo(riga("min_scavo1")))
            s.minScavo2 = CStr(RealeCampo(riga("min_scavo2")))
            s.minRipiena1 = CStr(RealeCampo(riga("min_ripiena1")))
            s.minRipiena2 = CStr(RealeCampo(riga("min_ripiena2")))
            s.percProduzione = CStr(RealeCampo(riga("perc_produzione")))
            s.percScavo1 = CStr(RealeCampo(riga("perc_scavo1")))
            s.percScavo2 = CStr(RealeCampo(riga("perc_scavo2")))
            s.percRipiena1 = CStr(RealeCampo(riga("perc_ripiena1")))
            s.percRipiena2 = CStr(RealeCampo(riga("perc_ripiena2")))
            Return s
        End Function

        ''' <summary>
        ''' Writes all eleven settings into the row with id 1. It only updates, so with no such row
        ''' nothing is stored. Each text goes through Numero before the statement is sent, so one
        ''' field that is Nothing or not a number stops the whole save with an exception, and no
        ''' column changes.
        ''' </summary>
        Public Sub SalvaImpostazioniGasolio(s As impostazioniGasolio)
            utility.EseguiSql("update impostazioni_gasolio set max_scavo1 = @maxScavo1, max_ripiena1 = @maxRipiena1, min_scavo1 = @minScavo1, min_scavo2 = @minScavo2, " &
                              "min_ripiena1 = @minRipiena1, min_ripiena2 = @minRipiena2, perc_produzione = @percProduzione, perc_scavo1 = @percScavo1, perc_scavo2 = @percScavo2, " &
                              "perc_ripiena1 = @percRipiena1, perc_ripiena2 = @percRipiena2 where id = @id",
                              ParametroSql("@id", 1), Numero("@maxScavo1", s.maxScavo1), Numero("@maxRipiena1", s.maxRipiena1), Numero("@minScavo1", s.minScavo1),
                              Numero("@minScavo2", s.minScavo2), Numero("@minRipiena1", s.minRipiena1), Numero("@minRipiena2", s.minRipiena2),
                              Numero("@percProduzione", s.percProduzione), Numero("@percScavo1", s.percScavo1), Numero("@percScavo2", s.percScavo2),
                              Numero("@percRipiena1", s.percRipiena1), Numero("@percRipiena2", s.percRipiena2))
        End Sub

        ''' <summary>A number written with a dot as decimal separator.</summary>
        Private Function Numero(nome As String, testo As String) As SqlClient.SqlParameter
            ' Parsed with the invariant culture, so "2.5" gives 2.5 whatever the machine's
            ' settings; text read by getImpostazioniGasolio has to be turned to dot form first, as
            ' the structure's comment says.
            Return ParametroSql(nome, Double.Parse(testo, CultureInfo.InvariantCulture))
        End Function

    End Class

End Namespace
