Imports System.Data.SqlClient

Namespace Global.PMControls

    ''' <summary>The hours of one worker on a shift report (table cdc_operai), with the noise he was exposed to.</summary>
    Public Class lavoroOperai
        Inherits pannelloDettaglio

        Public Event ControlloEliminato(sender As lavoroOperai, matricola As String)

        Private matricola As String
        Private data As Date
        Private txtOre As TextBox
        Private txtDb As TextBox

        ''' <summary>The line id of cdc_operai, as stored.</summary>
        Public Sub New(id As Integer, data As Date)
            MyBase.New("cdc_operai", id, 0, 0)
            Dim riga As DataRow = utility.LeggiTabella("select c.matricola, c.rapportino, c.ore, c.db, o.cognome, o.nome from cdc_operai c " &
                                                       "left join operaio o on o.matricola = c.matricola where c.id = @id", New SqlParameter("@id", id)).Rows(0)
            idRapportino = riga("rapportino")
            Costruisci(riga("matricola").ToString, riga("cognome").ToString, riga("nome").ToString, data, riga("ore"), If(IsDBNull(riga("db")), Nothing, riga("db")))
        End Sub

        ''' <summary>A new line for the worker, with the hours he has left that day; soloLettura True
        ''' shows the hours without letting them change.</summary>
        Public Sub New(matricola As String, cognome As String, nome As String, data As Date, idRapportino As Integer, oreRimanenti As Double, soloLettura As Boolean)
            MyBase.New("cdc_operai", 0, idRapportino, 0)
            Costruisci(matricola, cognome, nome, data, oreRimanenti, Nothing)
            txtOre.ReadOnly = soloLettura
            txtDb.ReadOnly = soloLettura
        End Sub

        Private Sub Costruisci(matricola As String, cognome As String, nome As String, data As Date, ore As Object, db As Object)
            Me.matricola = matricola
            Me.data = data
            Titolo(matricola & " - " & cognome & " " & nome)
            txtOre = Casella("Ore", ore)
            txtDb = Casella("Rumore (dB)", db)
        End Sub

        ''' <summary>The hours typed, 0 when they are not a number.</summary>
        Public Function RestituisciOre() As Double
            Return If(Numero(txtOre), 0)
        End Function

        Protected Overrides Function Valori() As List(Of SqlParameter)
            Dim settimana As Object = utility.LeggiValore("select settimana from rapportino where id = @id", New SqlParameter("@id", idRapportino))
            Return Campi("data, settimana, matricola, ore, db", data, settimana, matricola, Numero(txtOre), Numero(txtDb))
        End Function

        Protected Overrides Sub Eliminato()
            RaiseEvent ControlloEliminato(Me, matricola)
        End Sub

    End Class

End Namespace
