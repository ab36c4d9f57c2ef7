Imports System.Data.SqlClient

Namespace Global.PMClasses

    ''' <summary>The explosive lines (table utilizzo_esplosivo) of one shift report.</summary>
    Public Class UtilizzoEsplosivo

        ''' <summary>
        ''' Descriptions come from a left join, so a line whose explosive has no row in esplosivo
        ''' gets an empty descEsplosivo (DBNull.ToString). A NULL quantity becomes 0.
        ''' </summary>
        Public Structure recordUtilizzoEsplosivo
            Dim id As Integer
            Dim descEsplosivo As String
            Dim quantita As Double
        End Structure

        ''' <summary>key = id of the line</summary>
        Public Function CaricaDati(idRapportino As Integer) As Hashtable
            ' Stays empty when the report has no explosive lines; callers then get an empty
            ' Hashtable rather than Nothing.
            Dim elenco As New Hashtable
            Dim sql As String = "select u.id, e.descrizione, isnull(u.quantita, 0) as quantita " &
                "from utilizzo_esplosivo u left join esplosivo e on e.id = u.esplosivo where u.rapportino = @rapportino"
            For Each riga As DataRow In utility.LeggiTabella(sql, New SqlParameter("@rapportino", idRapportino)).Rows
                Dim r As recordUtilizzoEsplosivo
                r.id = riga("id")
                r.descEsplosivo = riga("descrizione").ToString
                r.quantita = riga("quantita")
                ' Keyed by the line id, so Add throws if the query returns the same id twice.
                elenco.Add(r.id, r)
            Next
            Return elenco
        End Function

    End Class

End Namespace
