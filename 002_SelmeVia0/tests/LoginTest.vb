Imports System.Data.SqlClient
Imports EVNODOR.Controls.DAL
Imports SelmeVia._0

<Collection("BancaDati")>
Public Class LoginTest

    ''' <summary>
    ''' The form is returned still open so that a test can read its DialogResult or type a new
    ''' password and press OK again; the caller disposes it through Using.
    ''' </summary>
    Private Shared Function Accedi(utente As String, password As String) As frmLogin
        Dim frm As New frmLogin
        frm.Show()
        frm.txtUtente.Text = utente
        frm.txtPassword.Text = password
        frm.cmdOK.PerformClick()
        Return frm
    End Function

    <Fact>
    Public Sub PasswordSbagliataRifiutata_GiustaEntraColRuolo()
        ' The flag is set to the opposite of the expected result, so the final assert proves that
        ' the login wrote it.
        mdlVariabili.IsResponsabileProduzione = False
        Using messaggi As New RispostaMessaggi, frm = Accedi("admin", "sbagliata")
            Assert.Equal({"Utente o password errati!"}, messaggi.Testi)
            Assert.Equal(DialogResult.None, frm.DialogResult)
            frm.txtPassword.Text = "admin"
            frm.cmdOK.PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        Assert.True(mdlVariabili.IsResponsabileProduzione)
    End Sub

    <Fact>
    Public Sub UtenteSenzaRuolo()
        ' Any leftover 'capoturno' row is deleted before the insert. Only the GetHashString hash
        ' of "turno" is stored, so accepting the plain "turno" typed later means the login
        ' compares hashes.
        mdlVariabili.utility.EseguiSql("delete from utenti where utente = 'capoturno'")
        mdlVariabili.utility.EseguiSql("insert into utenti (utente, password, responsabile_produzione, responsabile_personale) values ('capoturno', @password, 0, 0)",
                                       New SqlParameter("@password", ControlsDALGlobals.GetHashString("turno")))
        ' The flag starts as True, so the final False must come from this login.
        mdlVariabili.IsResponsabileProduzione = True
        Using messaggi As New RispostaMessaggi, frm = Accedi("capoturno", "turno")
            Assert.Empty(messaggi.Testi)
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        Assert.False(mdlVariabili.IsResponsabileProduzione)
    End Sub
End Class
