Imports System.Data.SqlClient

Namespace Global.PMControls

    ''' <summary>A consumable material line of a shift report (table utilizzo_materiale): the
    ''' material, chosen in frmSceltaMateriale, and its quantity.</summary>
    Public Class utilizzoMateriale
        Inherits pannelloDettaglio

        Public Event ControlloEliminato(sender As utilizzoMateriale, scheda As Integer)

        Private ReadOnly idMateriale As Integer
        Private ReadOnly txtQuantita As TextBox

        ''' <summary>A new line of the material, quantity still to be typed.</summary>
        Public Sub New(idRapportino As Integer, scheda As Integer, idMateriale As Integer, descMateriale As String, data As Date, soloLettura As Boolean)
            Me.New(0, idRapportino, scheda, idMateriale, descMateriale, data, 0, soloLettura)
            txtQuantita.Clear()
        End Sub

        ''' <summary>soloLettura True shows the quantity without letting it change.</summary>
        Public Sub New(id As Integer, idRapportino As Integer, scheda As Integer, idMateriale As Integer, descMateriale As String,
                       data As Date, quantita As Double, soloLettura As Boolean)
            MyBase.New("utilizzo_materiale", id, idRapportino, scheda)
            Me.idMateriale = idMateriale
            Titolo(descMateriale)
            Dim unita As Object = utility.LeggiValore("select unita from materiale where id = @id", New SqlParameter("@id", idMateriale))
            txtQuantita = Casella("Quantità" & If(unita Is Nothing OrElse unita = "", "", " (" & unita & ")"), quantita)
            txtQuantita.ReadOnly = soloLettura
        End Sub

        Protected Overrides Function Valori() As List(Of SqlParameter)
            Return Campi("materiale, quantita", idMateriale, Numero(txtQuantita))
        End Function

        Protected Overrides Sub Eliminato()
            RaiseEvent ControlloEliminato(Me, scheda)
        End Sub

    End Class

End Namespace
