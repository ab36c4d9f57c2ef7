Imports System.Data.SqlClient

Namespace Global.PMControls

    ''' <summary>A loader line of a shift report (table estrazione): loader, hours and buckets by grade.</summary>
    Public Class utilizzoPala
        Inherits pannelloDettaglio

        Public Event ControlloEliminato(ByRef sender As utilizzoPala, scheda As Integer)

        Private ReadOnly cmbPala As ComboBox
        Private ReadOnly caselle As TextBox()
        ''' <summary>Tonnes per bucket the line was written with; read again from the loader when it changes.</summary>
        Private tonnellate As Double

        ''' <summary>A new, empty line. The grey share is applied with the report's own coefficient
        ''' when totals are made, so coefficiente and data are not needed by the panel.</summary>
        Public Sub New(idRapportino As Integer, scheda As Integer, coefficiente As Integer, data As Date)
            Me.New(0, idRapportino, scheda, coefficiente, Nothing, 0, 0, 0, 0, 0, 0, 0)
            For Each casella As TextBox In caselle
                casella.Clear()
            Next
        End Sub

        Public Sub New(id As Integer, idRapportino As Integer, scheda As Integer, coefficiente As Integer, descPala As String,
                       bianco As Double, grigio As Double, doc As Double, sterile As Double, sterileTalcoso As Double,
                       ore As Double, tonnellate As Double)
            MyBase.New("estrazione", id, idRapportino, scheda)
            Size = New Size(280, 330)
            Me.tonnellate = tonnellate
            Titolo("Pala")
            cmbPala = Tendina("Pala", descPala, "select id, descrizione from macchine where tipo = @tipo and (attiva = @attiva or descrizione = @descrizione) order by descrizione",
                              New SqlParameter("@tipo", "Pala"), New SqlParameter("@attiva", True), New SqlParameter("@descrizione", If(descPala, "")))
            AddHandler cmbPala.SelectedIndexChanged, Sub() Me.tonnellate = 0
            caselle = {Casella("Ore", ore), Casella("Benne Bianco", bianco), Casella("Benne Bianco D", grigio),
                       Casella("Benne DOC", doc), Casella("Benne Sterile", sterile), Casella("Benne Sterile talcoso", sterileTalcoso)}
        End Sub

        Protected Overrides Function Valori() As List(Of SqlParameter)
            Dim pala As Object = Scelto(cmbPala)
            If pala IsNot Nothing AndAlso tonnellate = 0 Then
                tonnellate = If(utility.LeggiValore("select tonnellate from macchine where id = @id", New SqlParameter("@id", pala)), 0)
            End If
            Return Campi("pala, ore, bianco, grigio, doc, sterile, sterile_talcoso, tonnellateBenna", pala, Numero(caselle(0)),
                         Numero(caselle(1)), Numero(caselle(2)), Numero(caselle(3)), Numero(caselle(4)), Numero(caselle(5)), tonnellate)
        End Function

        Protected Overrides Sub Eliminato()
            RaiseEvent ControlloEliminato(Me, scheda)
        End Sub

    End Class

End Namespace
