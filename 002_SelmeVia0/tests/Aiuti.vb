' Helpers shared by the VB tests (tests run one at a time: forms and mdlVariabili are shared).
'
' The test database: put <Collection("BancaDati")> on a test class. Before its first test the
' fixture BancaDati points the program at the database as the start does
' (mdlVariabili.ImpostaConnessione: PM_TDS_PORT / PM_CATALOG from the environment when set, else
' My.Settings), so every form runs against the real database through the SQL Server stand-in.
'
' Message boxes: wrap what may call MsgBox/MessageBox, even by mistake (a box left unanswered
' blocks the whole run), in a RispostaMessaggi made on the test's thread. Every message box that
' opens meanwhile is recorded in Testi and answered: with the next of the answers given
' (DialogResult.Yes, .No, .Cancel, ...), else with its first button (OK/Yes).
'     Using messaggi As New RispostaMessaggi(DialogResult.No)
'         frm.btnSalva.PerformClick()
'         Assert.Equal({"Inserire il nome del cantiere!"}, messaggi.Testi)
'     End Using
' A save dialog (SaveFileDialog) that opens meanwhile is answered with the path in FileDaSalvare,
' typed as its file name and saved; with none given it is cancelled.
'
' Forms: the tests see their Friend controls; PerformClick does nothing until the form is shown
' (frm.Show()); a menu item in a closed drop-down says Visible = False: read Available.
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

<CollectionDefinition("BancaDati")>
Public Class BancaDatiCollection
    Implements ICollectionFixture(Of BancaDati)
End Class

Public Class BancaDati
    Public Sub New()
        SelmeVia._0.mdlVariabili.ImpostaConnessione()
    End Sub
End Class

Public Class RispostaMessaggi
    Implements IDisposable

    Public ReadOnly Testi As New List(Of String)
    Public FileDaSalvare As String
    Private ReadOnly risposte As Queue(Of DialogResult)
    Private WithEvents timer As New Timer With {.Interval = 100}

    Public Sub New(ParamArray risposte() As DialogResult)
        Me.risposte = New Queue(Of DialogResult)(risposte)
        timer.Start()
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If frm.GetType().Name = "DialogForm" AndAlso TypeOf Campo(frm, "owner") Is FileDialog AndAlso frm.Visible Then
                ' Mono's file dialog: its file name box and its Save/Cancel buttons.
                Dim dialogo = CType(Campo(frm, "owner"), FileDialog)
                CType(Campo(dialogo, "fileNameComboBox", GetType(FileDialog)), ComboBox).Text = FileDaSalvare
                CType(Campo(dialogo, If(FileDaSalvare Is Nothing, "cancelButton", "openSaveButton"), GetType(FileDialog)), Button).PerformClick()
                Continue For
            End If
            If frm.GetType().Name <> "MessageBoxForm" OrElse frm.DialogResult <> DialogResult.None Then Continue For
            Testi.Add(Campo(frm, "msgbox_text"))
            ' Mono's buttons read as the names of their DialogResult ("OK", "Yes", "No", ...).
            Dim bottoni = CType(Campo(frm, "buttons"), Button()).Where(Function(b) b IsNot Nothing)
            Dim risposta = If(risposte.Count > 0, risposte.Dequeue().ToString(), bottoni.First().Text)
            bottoni.First(Function(b) b.Text = risposta).PerformClick()
        Next
    End Sub

    Private Shared Function Campo(oggetto As Object, nome As String, Optional tipo As Type = Nothing) As Object
        Return If(tipo, oggetto.GetType()).GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oggetto)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
