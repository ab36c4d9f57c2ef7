Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The start, before frmMain loads: the connection settings go where the program reads
        ''' them, then the user logs in; closing the log-in ends the program.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            ImpostaConnessione()
            Using login As New frmLogin
                e.Cancel = login.ShowDialog() <> DialogResult.OK
            End Using
        End Sub
    End Class
End Namespace
