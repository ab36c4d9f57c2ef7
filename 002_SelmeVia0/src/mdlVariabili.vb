''' <summary>
''' Values shared by every form: the SQL Server helper and the role of the user who logged in.
''' </summary>
Public Module mdlVariabili

    Public utility As New MyUtility.utility

    ''' <summary>Set by the log-in from utenti.responsabile_produzione.</summary>
    Public IsResponsabileProduzione As Boolean

    ''' <summary>Points utility and both data layers at the database of My.Settings, or at the port and
    ''' catalog in PM_TDS_PORT / PM_CATALOG when they are set (the start script and the tests set
    ''' them). Runs before the first query: ControlsDALGlobals keeps the first settings it reads.</summary>
    Public Sub ImpostaConnessione()
        Dim server As String = My.Settings.ServerName
        Dim catalogo As String = My.Settings.Catalog
        If Environ("PM_TDS_PORT") <> "" Then server = server.Split(","c)(0) & "," & Environ("PM_TDS_PORT")
        If Environ("PM_CATALOG") <> "" Then catalogo = Environ("PM_CATALOG")
        utility.StringaConnessione = New SqlClient.SqlConnectionStringBuilder With {.DataSource = server,
            .InitialCatalog = catalogo, .UserID = My.Settings.User, .Password = My.Settings.Password}.ConnectionString
        With EVNODOR.Controls.DAL.ControlsDALGlobals.Instance
            .ServerName = server : .Catalog = catalogo : .User = My.Settings.User : .Password = My.Settings.Password
        End With
        With LinqDataAccess.LinqDALGlobals.Instance
            .ServerName = server : .Catalog = catalogo : .User = My.Settings.User : .Password = My.Settings.Password
        End With
    End Sub

    ''' <summary>What the user chose in frmNuovoReport, handed to frmElaborazione and back.</summary>
    Public Structure opzioniReport
        Dim dataInizio As Date
        Dim dataFine As Date
        Dim dettagliProduzione As Boolean
        Dim statistichePersonale As Boolean
        Dim escludiSabati As Boolean
        Dim consumiCdc As Boolean
        Dim oreOperaiLavori As Boolean
        Dim dettaglioProduzione As Boolean
        Dim dettaglioPersonale As Boolean
        Dim dettaglioMacchine As Boolean
        Dim dettaglioMateriale As Boolean
        Dim reportHSE As Boolean
        Dim avanzamentoTopografi As Boolean
    End Structure

End Module
