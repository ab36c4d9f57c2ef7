Imports System.Data.SqlClient

Namespace Global.PMControls

    ''' <summary>An explosive line of a shift report (table utilizzo_esplosivo): explosive and quantity.</summary>
    Public Class utilizzoEsplosivo
        Inherits pannelloDettaglio

        ''' <summary>
        ''' Raised after the line is deleted, or at once for a line never saved; scheda names the
        ''' page of the panel.
        ''' </summary>
        Public Event ControlloEliminato(sender As utilizzoEsplosivo, scheda As Integer)

        Private ReadOnly cmbEsplosivo As ComboBox
        Private ReadOnly txtQuantita As TextBox

        ''' <summary>A new, empty line.</summary>
        Public Sub New(idRapportino As Integer, scheda As Integer, data As Date)
            ' Clearing the zero passed for the quantity leaves the box empty, so the user must
            ' type a quantity before the line can be saved.
            Me.New(0, idRapportino, scheda, data, Nothing, 0)
            txtQuantita.Clear()
        End Sub

        Public Sub New(id As Integer, idRapportino As Integer, scheda As Integer, data As Date, descEsplosivo As String, quantita As Double)
            MyBase.New("utilizzo_esplosivo", id, idRapportino, scheda)
            Titolo("Esplosivo")
            ' Active explosives plus the one already on the line, so an old line still shows its
            ' explosive when it is no longer active.
            cmbEsplosivo = Tendina("Esplosivo", descEsplosivo, "select id, descrizione from esplosivo where attivo = @attivo or descrizione = @descrizione order by descrizione",
                                   New SqlParameter("@attivo", True), New SqlParameter("@descrizione", If(descEsplosivo, "")))
            txtQuantita = Casella("Quantità", quantita)
        End Sub

        Protected Overrides Function Valori() As List(Of SqlParameter)
            ' No explosive chosen or a quantity that is not a number gives Nothing, and SalvaDati
            ' then returns -2.
            Return Campi("esplosivo, quantita", Scelto(cmbEsplosivo), Numero(txtQuantita))
        End Function

        Protected Overrides Sub Eliminato()
            RaiseEvent ControlloEliminato(Me, scheda)
        End Sub

    End Class

End Namespace
