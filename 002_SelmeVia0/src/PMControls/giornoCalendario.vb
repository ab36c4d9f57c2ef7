Namespace Global.PMControls

    ''' <summary>
    ''' One day of the working-day calendar of frmGiorniLavorativi: its number, green when it is a
    ''' working day, red when it is not. A click turns it over and raises StatoCambiato.
    ''' </summary>
    Public Class giornoCalendario
        Inherits UserControl

        Public Event StatoCambiato(sender As giornoCalendario)

        Private ReadOnly data As Date
        Private statoLavorativo As Boolean
        Private WithEvents lblGiorno As New Label

        Public Sub New(giorno As Date, lavorativo As Boolean)
            data = giorno.Date
            BorderStyle = BorderStyle.FixedSingle
            lblGiorno.Dock = DockStyle.Fill
            lblGiorno.TextAlign = ContentAlignment.MiddleCenter
            lblGiorno.Font = New Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold)
            lblGiorno.Cursor = Cursors.Hand
            Controls.Add(lblGiorno)
            Me.Lavorativo = lavorativo
        End Sub

        Public ReadOnly Property giorno As Date
            Get
                Return data
            End Get
        End Property

        Public Property Lavorativo As Boolean
            Get
                Return statoLavorativo
            End Get
            Set(value As Boolean)
                statoLavorativo = value
                lblGiorno.Text = data.Day & vbNewLine & If(value, "lavorativo", "non lavorativo")
                lblGiorno.BackColor = If(value, Color.PaleGreen, Color.LightCoral)
            End Set
        End Property

        Private Sub lblGiorno_Click(sender As Object, e As EventArgs) Handles lblGiorno.Click
            Lavorativo = Not Lavorativo
            RaiseEvent StatoCambiato(Me)
        End Sub

    End Class

End Namespace
