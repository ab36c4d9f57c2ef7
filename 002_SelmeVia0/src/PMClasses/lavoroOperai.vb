Imports System.Data.SqlClient

Namespace Global.PMClasses

    ''' <summary>The worker hours (table cdc_operai) of one shift report.</summary>
    Public Class lavoroOperai

        Public Structure lavoroOperaio
            Dim id As Integer
            Dim matricola As String
            Dim ore As Double
            ''' <summary>Noise the worker was exposed to, in dB.</summary>
            Dim db As Double
        End Structure

        ''' <summary>key = id of the line</summary>
        Public Function CaricaDati(idRapportino As Integer) As Hashtable
            Dim elenco As New Hashtable
            Dim sql As String = "select id, matricola, ore, isnull(db, 0) as db from cdc_operai where rapportino = @rapportino"
            For Each riga As DataRow In utility.LeggiTabella(sql, New SqlParameter("@rapportino", idRapportino)).Rows
                Dim r As lavoroOperaio
                r.id = riga("id")
                r.matricola = riga("matricola").ToString
                r.ore = riga("ore")
                r.db = riga("db")
                elenco.Add(r.id, r)
            Next
            Return elenco
        End Function

    End Class

End Namespace
