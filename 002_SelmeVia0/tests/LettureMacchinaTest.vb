' frmMacchine > Letture: the reading descriptions of a machine (frmLettureMacchina) are listed and
' a new one is saved after one the database refused, on a machine typed below with id 9101.
Imports SelmeVia._0

<Collection("BancaDati")>
Public Class LettureMacchinaTest
    Implements IDisposable

    ''' <summary>
    ''' Pulisci runs first so that rows left with ids 9101–9102 by an interrupted run are gone
    ''' before they are inserted again. Machine 9102 and its 'Contachilometri' reading exist only to
    ''' be left out of machine 9101's list.
    ''' </summary>
    Public Sub New()
        Pulisci()
        utility.EseguiSql("insert into macchine (id, descrizione, tipo) values (9101, 'Pala letture', 'Pala'), (9102, 'Altra macchina', 'Altro')")
        utility.EseguiSql("insert into descrizioni_letture_macchine (FK_Macchina, Descrizione) values (9101, 'Contaore'), (9102, 'Contachilometri')")
    End Sub

    ''' <summary>
    ''' xUnit disposes the class after each test, so the same cleanup that opens each test also
    ''' closes it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Pulisci()
    End Sub

    ''' <summary>
    ''' Readings are removed before the machines they name through FK_Macchina.
    ''' </summary>
    Private Shared Sub Pulisci()
        utility.EseguiSql("delete from descrizioni_letture_macchine where FK_Macchina between 9101 and 9102")
        utility.EseguiSql("delete from macchine where id between 9101 and 9102")
    End Sub

    <Fact>
    Public Sub Letture_ElencaEAggiungeLeLettureDellaMacchina()
        Using frm As New frmLettureMacchina
            frm.idMacchinaCorrente = 9101
            frm.Show()
            Assert.Equal("Pala letture", frm.lblMacchina.Text)
            ' Only 'Contaore' may appear, because the reading of machine 9102 must be filtered out
            ' by the form.
            Assert.Equal({"Contaore"}, frm.grdLetture.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Descrizione").Value)))

            ' A description longer than the column's 100 characters is refused by the database.
            frm.cmdNuovo.PerformClick()
            frm.txtDescrizione.Text = New String("x"c, 120)
            Using messaggi As New RispostaMessaggi()
                frm.cmdInserisci.PerformClick()
                Assert.StartsWith("Errore inserimento descrizione lettura macchina.", messaggi.Testi.Single())
            End Using
            ' cmdNuovo is pressed again so that the valid text is entered as a fresh entry after
            ' the refused one.
            frm.cmdNuovo.PerformClick()
            frm.txtDescrizione.Text = "Ore motore"
            Using messaggi As New RispostaMessaggi()
                frm.cmdInserisci.PerformClick()
                Assert.Empty(messaggi.Testi)
            End Using
            ' The table is checked first and the grid second. The grid holding exactly two rows
            ' also shows that the refused 120-character text added nothing.
            Assert.Equal(1, CInt(utility.LeggiValore("select count(*) from descrizioni_letture_macchine where FK_Macchina = 9101 and Descrizione = 'Ore motore'")))
            Assert.Equal({"Contaore", "Ore motore"}, frm.grdLetture.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Descrizione").Value)))
        End Using
    End Sub
End Class
