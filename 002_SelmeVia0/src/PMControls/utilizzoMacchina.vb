Imports System.Data.SqlClient

Namespace Global.PMControls

    ''' <summary>A machine line of a shift report (table utilizzo_macchine): machine, hours and,
    ''' where the machine has any, one of its activities.</summary>
    Public Class utilizzoMacchina
        Inherits pannelloDettaglio

        ''' <summary>
        ''' Raised after the line is deleted, or at once for a line never saved; scheda names the
        ''' page of the panel.
        ''' </summary>
        Public Event ControlloEliminato(sender As utilizzoMacchina, scheda As Integer)

        Private ReadOnly cmbMacchina As ComboBox
        Private ReadOnly cmbAttivita As ComboBox
        Private ReadOnly txtOre As TextBox

        ''' <summary>A new, empty line.</summary>
        Public Sub New(idRapportino As Integer, scheda As Integer, data As Date)
            ' Unlike the other panels, descMacchina comes before data in the full constructor's
            ' arguments.
            Me.New(0, idRapportino, scheda, Nothing, 0, data, 0)
            txtOre.Clear()
        End Sub

        Public Sub New(id As Integer, idRapportino As Integer, scheda As Integer, descMacchina As String, ore As Double, data As Date, idAttivita As Integer)
            MyBase.New("utilizzo_macchine", id, idRapportino, scheda)
            Titolo("Macchina")
            cmbMacchina = Tendina("Macchina", descMacchina, "select id, descrizione from macchine where tipo = @tipo and (attiva = @attiva or descrizione = @descrizione) order by descrizione",
                                  New SqlParameter("@tipo", "Altro"), New SqlParameter("@attiva", True), New SqlParameter("@descrizione", If(descMacchina, "")))
            ' Added empty; CaricaAttivita fills it from the machine chosen above, so it must come
            ' after cmbMacchina.
            cmbAttivita = Campo("Attività", New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList})
            txtOre = Casella("Ore", ore)
            ' The first fill chooses the stored activity. The handler is attached only afterwards,
            ' so the selection Tendina has already made does not trigger a second fill.
            CaricaAttivita(idAttivita)
            AddHandler cmbMacchina.SelectedIndexChanged, Sub() CaricaAttivita()
        End Sub

        ''' <summary>The activities allowed for the chosen machine, with idAttivita chosen.</summary>
        Private Sub CaricaAttivita(Optional idAttivita As Integer = 0)
            ' Scelto gives Nothing when no machine is chosen, so 0 is passed in its place.
            Dim righe As DataTable = utility.LeggiTabella("select a.Id as id, a.Descrizione as descrizione from AttivitaMacchine a join MacchineAttivita m on m.FK_Attivita = a.Id " &
                                                          "where m.FK_Macchina = @macchina order by a.Descrizione", New SqlParameter("@macchina", If(Scelto(cmbMacchina), 0)))
            ' Riempi clears the items, which leaves no activity chosen unless the loop below finds
            ' idAttivita.
            Riempi(cmbAttivita, righe)
            For i As Integer = 0 To righe.Rows.Count - 1
                If righe.Rows(i)("id") = idAttivita Then cmbAttivita.SelectedIndex = i
            Next
        End Sub

        Protected Overrides Function Valori() As List(Of SqlParameter)
            ' The activity is optional: DBNull.Value instead of Nothing keeps Campi from counting
            ' it as missing, so the line is saved with a NULL FK_Attivita.
            Return Campi("macchina, ore, FK_Attivita", Scelto(cmbMacchina), Numero(txtOre), If(Scelto(cmbAttivita), DBNull.Value))
        End Function

        Protected Overrides Sub Eliminato()
            RaiseEvent ControlloEliminato(Me, scheda)
        End Sub

    End Class

End Namespace
