''' <summary>
''' The "?" > "Informazioni su..." window: the program's name and version, from My.Application.Info.
''' </summary>
Public Class AboutPM

    Private Sub AboutPM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Informazioni su " & My.Application.Info.ProductName
        lblProdotto.Text = My.Application.Info.ProductName
        lblVersione.Text = "Versione " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
