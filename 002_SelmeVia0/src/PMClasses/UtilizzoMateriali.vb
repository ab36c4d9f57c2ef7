Imports System.Data.SqlClient

Namespace Global.PMClasses

    ''' <summary>The consumable material lines (table utilizzo_materiale) of one shift report.</summary>
    Public Class UtilizzoMateriali

        ''' <summary>
        ''' One material line. descMateriale and unita are empty when the material has no row in
        ''' materiale, because both come through the left join and DBNull.ToString gives an empty
        ''' string.
        ''' </summary>
        Public Structure recordUtilizzoMateriali
            Dim id As Integer
            Dim idMateriale As Integer
            Dim descMateriale As String
            Dim quantita As Double
            Dim unita As String
        End Structure

        ''' <summary>key = id of the line</summary>
        Public Function CaricaDati(idRapportino As Integer) As Hashtable
            Dim elenco As New Hashtable
            ' Only quantita is wrapped in isnull, so a NULL quantity becomes 0, while u.materiale
            ' is passed through as stored.
            Dim sql As String = "select u.id, u.materiale, m.descrizione, isnull(u.quantita, 0) as quantita, m.unita " &
                "from utilizzo_materiale u left join materiale m on m.id = u.materiale where u.rapportino = @rapportino"
            For Each riga As DataRow In utility.LeggiTabella(sql, New SqlParameter("@rapportino", idRapportino)).Rows
                Dim r As recordUtilizzoMateriali
                r.id = riga("id")
                r.idMateriale = riga("materiale")
                r.descMateriale = riga("descrizione").ToString
                r.quantita = riga("quantita")
                r.unita = riga("unita").ToString
                ' Keyed by the line id; Add throws on a repeated id. The result is empty when the
                ' report has no material lines.
                elenco.Add(r.id, r)
            Next
            Return elenco
        End Function

    End Class

End Namespace
