Imports System.Data.SqlClient

Namespace Global.PMControls

    ''' <summary>A backfill line of a shift report (table ripiena): vehicle, hours and trips.</summary>
    Public Class ripiena
        Inherits pannelloDettaglio

        ''' <summary>
        ''' Raised once the line has been deleted from the database, or at once for a line never
        ''' saved; scheda tells the form which page the panel sat on.
        ''' </summary>
        Public Event ControlloEliminato(sender As ripiena, scheda As Integer)

        Private ReadOnly cmbMezzo As ComboBox
        Private ReadOnly txtOre As TextBox
        Private ReadOnly txtViaggi As TextBox

        ''' <summary>A new, empty line.</summary>
        Public Sub New(idRapportino As Integer, scheda As Integer, data As Date)
            ' The zeros only fill the boxes; clearing them afterwards makes a new line show empty
            ' boxes instead of "0", and Nothing leaves no vehicle chosen.
            Me.New(0, idRapportino, scheda, data, Nothing, 0, 0)
            txtOre.Clear()
            txtViaggi.Clear()
        End Sub

        Public Sub New(id As Integer, idRapportino As Integer, scheda As Integer, data As Date, descMezzo As String, ore As Double, viaggi As Integer)
            MyBase.New("ripiena", id, idRapportino, scheda)
            Titolo("Mezzo da ripiena")
            ' Lists the active backfill vehicles plus the one the line already uses, so an old
            ' line keeps its vehicle after it is retired.
            cmbMezzo = Tendina("Mezzo", descMezzo, "select id, descrizione from macchine where tipo = @tipo and (attiva = @attiva or descrizione = @descrizione) order by descrizione",
                               New SqlParameter("@tipo", "Ripiena"), New SqlParameter("@attiva", True), New SqlParameter("@descrizione", If(descMezzo, "")))
            txtOre = Casella("Ore", ore)
            txtViaggi = Casella("Viaggi", viaggi)
        End Sub

        Protected Overrides Function Valori() As List(Of SqlParameter)
            ' Trips are whole: a fraction counts as a missing value.
            Dim viaggi As Object = Numero(txtViaggi)
            ' For example, 3.5 typed gives Int 3, so viaggi becomes Nothing, Campi returns Nothing
            ' and SalvaDati returns -2.
            If viaggi IsNot Nothing AndAlso viaggi <> Int(viaggi) Then viaggi = Nothing
            Return Campi("mezzo, ore, viaggi", Scelto(cmbMezzo), Numero(txtOre), If(viaggi Is Nothing, Nothing, CInt(viaggi)))
        End Function

        Protected Overrides Sub Eliminato()
            RaiseEvent ControlloEliminato(Me, scheda)
        End Sub

    End Class

End Namespace
