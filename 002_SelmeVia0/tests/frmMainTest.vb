Imports SelmeVia._0

''' <summary>
''' Shares the BancaDati collection with the other database tests.
''' </summary>
<Collection("BancaDati")>
Public Class frmMainTest

    Private Shared Function ApriMain(responsabile As Boolean) As frmMain
        ' The flag is set before the window is built and shown, so the menus the window offers
        ' follow it.
        mdlVariabili.IsResponsabileProduzione = responsabile
        Dim frm As New frmMain
        frm.Show()
        Return frm
    End Function

    ''' <summary>The menus, and the reports' items, that the main window offers.</summary>
    Private Shared Function Offerti(frm As frmMain) As String()
        ' Top-level menus come first, then the Report submenu's items; only items with Available
        ' true and a non-empty text are kept, in menu order.
        Return frm.MenuStrip1.Items.Cast(Of ToolStripItem).Concat(frm.mnuReport.DropDownItems.Cast(Of ToolStripItem)) _
            .Where(Function(m) m.Available AndAlso m.Text <> "").Select(Function(m) m.Text).ToArray()
    End Function

    <Fact>
    Public Sub MenuDelResponsabileProduzione()
        Using frm = ApriMain(True)
            ' A production manager sees seven top-level menus and eight report items.
            Assert.Equal({"Inserimento Dati", "Rettifiche dati", "Gestione Elenchi", "Report", "Impostazioni", "Autorizzazioni", "?",
                          "Nuovo report...", "Indici rapporto tecnico...", "Dati KPI specifici...", "Dati gasolio parziali...",
                          "Utilizzo esplosivo...", "Indennità...", "Assenze e anomalie presenze...", "Presenze sabati..."}, Offerti(frm))
        End Using
    End Sub

    <Fact>
    Public Sub MenuDiChiNonEResponsabile()
        Using frm = ApriMain(False)
            ' Anyone else sees only Report and ?, with just the two attendance reports.
            Assert.Equal({"Report", "?", "Assenze e anomalie presenze...", "Presenze sabati..."}, Offerti(frm))
        End Using
    End Sub

    <Fact>
    Public Sub InformazioniSuApreAboutPM()
        Using frm = ApriMain(False)
            ' Clicking the information item must open AboutPM as a child window of the main one.
            frm.InformazioniSuToolStripMenuItem.PerformClick()
            Assert.Contains(frm.MdiChildren, Function(f) TypeOf f Is AboutPM)
        End Using
    End Sub

    <Fact>
    Public Sub LaPartenzaAggiungeLaChiaveDeiPermessiSeManca()
        Const conta = "SELECT count(*) FROM INFORMATION_SCHEMA.REFERENTIAL_CONSTRAINTS WHERE CONSTRAINT_NAME ='FK_permessi_operaio'"
        ' Drops the foreign key if present, so the test always starts without it.
        If CInt(utility.LeggiValore(conta)) > 0 Then utility.EseguiSql("ALTER TABLE [dbo].[permessi] DROP CONSTRAINT [FK_permessi_operaio]")
        Assert.Equal(0, CInt(utility.LeggiValore(conta)))
        Using frm = ApriMain(True)
            ' Only opening the main window has run since the key was dropped, and afterwards the
            ' key exists again.
            Assert.Equal(1, CInt(utility.LeggiValore(conta)))
        End Using
    End Sub
End Class
