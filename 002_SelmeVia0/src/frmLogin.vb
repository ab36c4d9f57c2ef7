Imports System.Data.SqlClient
Imports EVNODOR.Controls.DAL

''' <summary>
''' The log-in shown at start, before frmMain: the user name and the SHA-1 of the password
''' (ControlsDALGlobals.GetHashString, as utenti holds it) must match a row of utenti, whose
''' responsabile_produzione gives the role. A wrong pair is refused and may be typed again;
''' Annulla ends the program.
''' </summary>
Public Class frmLogin

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Dim responsabile As Object
        Try
            responsabile = utility.LeggiValore("select responsabile_produzione from utenti where utente = @utente and password = @password",
                New SqlParameter("@utente", txtUtente.Text), New SqlParameter("@password", ControlsDALGlobals.GetHashString(txtPassword.Text)))
        Catch ex As Exception
            MsgBox("Errore di connessione al database. " & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        If responsabile Is Nothing Then
            MsgBox("Utente o password errati!", MsgBoxStyle.Exclamation)
            txtPassword.SelectAll()
            txtPassword.Focus()
            Exit Sub
        End If
        IsResponsabileProduzione = CBool(responsabile)
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
