Imports System.Data.SqlClient

Namespace Global.PMClasses

    ''' <summary>The backfill lines (table ripiena) of one shift report: vehicle, hours and trips.</summary>
    Public Class Ripiena

        Public Structure recordRipiena
            Dim id As Integer
            Dim descMezzo As String
            Dim ore As Double
            Dim viaggi As Double
            ''' <summary>Trips times the vehicle's cubic metres per trip.</summary>
            Dim mqRipiena As Double
        End Structure

        ''' <summary>key = id of the line</summary>
        Public Function CaricaDati(idRapportino As Integer) As Hashtable
            Dim elenco As New Hashtable
            Dim sql As String = "select r.id, m.descrizione, r.ore, r.viaggi, isnull(m.mq, 0) as mq " &
                "from ripiena r left join macchine m on m.id = r.mezzo where r.rapportino = @rapportino"
            For Each riga As DataRow In utility.LeggiTabella(sql, New SqlParameter("@rapportino", idRapportino)).Rows
                Dim r As recordRipiena
                r.id = riga("id")
                r.descMezzo = riga("descrizione").ToString
                r.ore = riga("ore")
                r.viaggi = riga("viaggi")
                r.mqRipiena = r.viaggi * riga("mq")
                elenco.Add(r.id, r)
            Next
            Return elenco
        End Function

    End Class

End Namespace
