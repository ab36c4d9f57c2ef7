Imports System.Data.SqlClient

Namespace Global.PMClasses

    ''' <summary>The machine lines (table utilizzo_macchine) of one shift report: machine, hours, activity.</summary>
    Public Class UtilizzoMacchine

        ''' <summary>
        ''' One machine line. descMacchina is empty when the machine is missing from macchine (left
        ''' join). A NULL ore becomes 0, and a NULL FK_Attivita becomes 0.
        ''' </summary>
        Public Structure recordUtilizzoMacchine
            Dim id As Integer
            Dim descMacchina As String
            Dim ore As Double
            ''' <summary>Id of the machine activity (AttivitaMacchine), 0 when none.</summary>
            Dim idAttivita As Integer
        End Structure

        ''' <summary>key = id of the line</summary>
        Public Function CaricaDati(idRapportino As Integer) As Hashtable
            Dim elenco As New Hashtable
            ' The isnull calls turn NULL hours and activity into 0 before they reach the
            ' structure, so the later conversions from the row never meet DBNull in those two
            ' columns.
            Dim sql As String = "select u.id, m.descrizione, isnull(u.ore, 0) as ore, isnull(u.FK_Attivita, 0) as attivita " &
                "from utilizzo_macchine u left join macchine m on m.id = u.macchina where u.rapportino = @rapportino"
            For Each riga As DataRow In utility.LeggiTabella(sql, New SqlParameter("@rapportino", idRapportino)).Rows
                Dim r As recordUtilizzoMacchine
                r.id = riga("id")
                r.descMacchina = riga("descrizione").ToString
                r.ore = riga("ore")
                r.idAttivita = riga("attivita")
                ' Keyed by the line id; Add throws on a repeated id. An empty table comes back
                ' when the report has no lines.
                elenco.Add(r.id, r)
            Next
            Return elenco
        End Function

    End Class

End Namespace
