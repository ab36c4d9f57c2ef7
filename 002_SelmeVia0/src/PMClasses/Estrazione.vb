Imports System.Data.SqlClient

Namespace Global.PMClasses

    ''' <summary>The loader lines (table estrazione) of one shift report: buckets by grade and hours.</summary>
    Public Class Estrazione

        Public Structure recordEstrazione
            Dim id As Integer
            Dim rapportino As Integer
            Dim descPala As String
            Dim ore As Double
            Dim bianco As Double
            Dim grigio As Double
            Dim doc As Double
            Dim sterile As Double
            Dim sterileTalcoso As Double
            ''' <summary>Tonnes per bucket of the loader when the line was written.</summary>
            Dim tonnellate As Double
            ''' <summary>Tonnes of talc: white and DOC buckets, plus the report's share of the grey ones.</summary>
            Dim totProduzione As Double
        End Structure

        ''' <summary>key = id of the line</summary>
        Public Function CaricaDati(idRapportino As Integer) As Hashtable
            Dim elenco As New Hashtable
            Dim sql As String = "select e.id, e.rapportino, m.descrizione, e.ore, isnull(e.bianco, 0) as bianco, " &
                "isnull(e.grigio, 0) as grigio, isnull(e.doc, 0) as doc, isnull(e.sterile, 0) as sterile, " &
                "isnull(e.sterile_talcoso, 0) as sterileTalcoso, e.tonnellateBenna, r.coefficiente " &
                "from estrazione e join rapportino r on r.id = e.rapportino left join macchine m on m.id = e.pala " &
                "where e.rapportino = @rapportino"
            For Each riga As DataRow In utility.LeggiTabella(sql, New SqlParameter("@rapportino", idRapportino)).Rows
                Dim r As recordEstrazione
                r.id = riga("id")
                r.rapportino = riga("rapportino")
                r.descPala = riga("descrizione").ToString
                r.ore = riga("ore")
                r.bianco = riga("bianco")
                r.grigio = riga("grigio")
                r.doc = riga("doc")
                r.sterile = riga("sterile")
                r.sterileTalcoso = riga("sterileTalcoso")
                r.tonnellate = riga("tonnellateBenna")
                r.totProduzione = (r.bianco + r.doc) * r.tonnellate + r.grigio * r.tonnellate * riga("coefficiente") / 100
                elenco.Add(r.id, r)
            Next
            Return elenco
        End Function

    End Class

End Namespace
