' Copies a mine-site database from yearly OleDb sources into a SQL Server target. The copy runs on
' a background worker, one year at a time. A Start button clears the target and runs a converter
' for each table. The 2009 source is read first, then 2008 and 2007. The worker writes status text
' into two string fields, and a one-second timer copies that text into the labels on the UI
' thread. The converters share one Hashtable that maps each report's source id to its new target
' id. Dependent tables read that map, so the report table must be converted first in each year.
Imports System.Data.OleDb
Public Class frmConversione

    Dim incTotale As Integer
    Dim incTabella As Integer
    ''' <summary>
    ''' Maps a report's source id (key, as read from the OleDb row) to the id it received in the
    ''' target. ConvertiRapportino fills it; cdc_operai, estrazione, ripiena and the three utilizzo
    ''' tables look up their "rapportino" column in it. It holds the ids of one year only and is
    ''' cleared before each of the 2008 and 2007 passes.
    ''' </summary>
    Dim rapportiniConvertiti As New System.Collections.Hashtable
    ''' <summary>
    ''' Status text written by the worker thread. The worker never touches the labels;
    ''' tmrAggiornaView copies these strings onto them from the UI thread.
    ''' </summary>
    Dim strLblAnno As String
    Dim strLblTabella As String


    ''' <summary>
    ''' A WinForms timer, so its Tick runs on the UI thread. The interval is set and the timer
    ''' started in frmConversione_Load.
    ''' </summary>
    Private WithEvents tmrAggiornaView As New Timer

    ''' <summary>
    ''' Polls the status strings once a second, so the labels can lag the worker by up to that
    ''' interval. The timer keeps ticking after the conversion ends and simply rewrites the final
    ''' text.
    ''' </summary>
    Private Sub AggiornaVista(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAggiornaView.Tick
        lblAnno.Text = strLblAnno
        lblTabella.Text = strLblTabella
    End Sub

    ''' <summary>
    ''' Hides the overall bar until a run starts and starts the label-refresh timer at 1000 ms.
    ''' </summary>
    Private Sub frmConversione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        progressTotale.Visible = False
        tmrAggiornaView.Interval = 1000
        tmrAggiornaView.Start()

    End Sub

    ''' <summary>
    ''' Turns a field value into text for a single-quoted SQL literal; the callers add the quotes
    ''' around the result.
    ''' </summary>
    Private Function TestoSql(ByVal valore As Object) As String
        ' A database null becomes an empty string, so a null text field is written as '' rather
        ' than NULL.
        If IsDBNull(valore) Then Return ""
        ' Doubles each apostrophe so it stays inside the literal, e.g. l'area becomes l''area.
        Return CStr(valore).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs a change of the table progress bar on the UI thread, also when called from the worker.
    ''' </summary>
    Private Sub SullaBarraTabella(ByVal azione As MethodInvoker)
        ' The converters call this from the BackgroundWorker thread, where a control must not be
        ' changed directly. Invoke is synchronous, so the worker waits until the change is
        ' applied; a lambda can therefore still read a reader that the worker closes right after
        ' the call.
        If progressTabella.InvokeRequired Then progressTabella.Invoke(azione) Else azione()
    End Sub

    ''' <summary>
    ''' Empties every target table, one delete statement after another, before anything is copied.
    ''' An exception from any statement stops the remaining deletes and ends the worker. The tables
    ''' avanzamento_galleria, cdc, cernita, consumi_gasolio, consumi_gasolio_giornalieri,
    ''' consumi_mensili, logErrori and obbiettivi_KPI have no converter in this form, so they stay
    ''' empty after a run. The setup table is not emptied here.
    ''' </summary>
    Private Sub SvuotaDatabase()
        Dim strSql As String
        strSql = "delete from avanzamento_galleria;"
        utility.EseguiSql(strSql)
        strSql = "delete from BloccoInserimento;"
        utility.EseguiSql(strSql)
        strSql = "delete from Budget;"
        utility.EseguiSql(strSql)
        strSql = "delete from Cantiere;"
        utility.EseguiSql(strSql)
        strSql = "delete from cdc"
        utility.EseguiSql(strSql)
        strSql = "delete from cdc_operai;"
        utility.EseguiSql(strSql)
        strSql = "delete from cernita;"
        utility.EseguiSql(strSql)
        strSql = "delete from consumi_gasolio"
        utility.EseguiSql(strSql)
        strSql = "delete from consumi_gasolio_giornalieri"
        utility.EseguiSql(strSql)
        strSql = "delete from consumi_mensili;"
        utility.EseguiSql(strSql)
        strSql = "delete from esplosivo;"
        utility.EseguiSql(strSql)
        strSql = "delete from estrazione;"
        utility.EseguiSql(strSql)
        strSql = "delete from giorni_lavorativi;"
        utility.EseguiSql(strSql)
        strSql = "delete from lavoro;"
        utility.EseguiSql(strSql)
        strSql = "delete from livelli;"
        utility.EseguiSql(strSql)
        strSql = "delete from logErrori;"
        utility.EseguiSql(strSql)
        strSql = "delete from macchine;"
        utility.EseguiSql(strSql)
        strSql = "delete from materiale;"
        utility.EseguiSql(strSql)
        strSql = "delete from obbiettivi_KPI"
        utility.EseguiSql(strSql)
        strSql = "delete from operaio;"
        utility.EseguiSql(strSql)
        strSql = "delete from presenza;"
        utility.EseguiSql(strSql)
        strSql = "delete from rapportino;"
        utility.EseguiSql(strSql)
        strSql = "delete from ripiena;"
        utility.EseguiSql(strSql)
        strSql = "delete from stato_presenza;"
        utility.EseguiSql(strSql)
        strSql = "delete from trasportato;"
        utility.EseguiSql(strSql)
        strSql = "delete from turno;"
        utility.EseguiSql(strSql)
        strSql = "delete from utilizzo_esplosivo;"
        utility.EseguiSql(strSql)
        strSql = "delete from utilizzo_macchine;"
        utility.EseguiSql(strSql)
        strSql = "delete from utilizzo_materiale;"
        utility.EseguiSql(strSql)
    End Sub

    ''' <summary>
    ''' Drives the whole run on the worker thread. The order of the calls matters:
    ''' ConvertiRapportino comes first in each year because later converters translate report ids
    ''' through rapportiniConvertiti. Lookup tables skip ids already present in the target, so the
    ''' 2009 definition of an entity wins over the older years.
    ''' </summary>
    Private Sub ConversioneDatabase()
        Dim anno As Integer = 2009
        SvuotaDatabase()
        ' With the same start and end and Step -1, the body runs exactly once, for 2009. The map
        ' needs no clearing here because it starts empty.
        For anno = 2009 To 2009 Step -1
            strLblAnno = "Conversione dati anno " & anno
            ' BloccoInserimento and Livelli are converted only in this 2009 pass; the older years
            ' skip them.
            ConvertiRapportino(anno)
            ConvertiBloccoInserimento(anno)
            ConvertiBudget(anno)
            ConvertiCantiere(anno)
            ConvertiCdcOperai(anno)
            ConvertiEsplosivo(anno)
            ConvertiEstrazione(anno)
            ConvertiGiorniLavorativi(anno)
            ConvertiLavoro(anno)
            ConvertiMacchine(anno)
            ConvertiMateriali(anno)
            ConvertiOperaio(anno)
            ConvertiPresenza(anno)
            ConvertiRipiena(anno)
            ConvertiStatoPresenza(anno)
            ConvertiTurni(anno)
            ConvertiLivelli(anno)
            ConvertiTrasportato(anno)
            ConvertiUtilizzoEsplosivo(anno)
            ConvertiUtilizzoMacchine(anno)
            ConvertiUtilizzoMateriale(anno)
        Next
        ' Runs for 2008 and then 2007. Rows are appended after those from 2009, since each
        ' converter continues from the target's current max(id).
        For anno = 2008 To 2007 Step -1
            ' Source report ids repeat from one year's file to the next. Clearing the map stops
            ' Hashtable.Add from throwing on a repeated key, and keeps each year's links pointing
            ' at that year's reports.
            rapportiniConvertiti.Clear()
            strLblAnno = "Conversione dati anno " & anno
            ConvertiRapportino(anno)
            ConvertiBudget(anno)
            ConvertiCantiere(anno)
            ConvertiCdcOperai(anno)
            ConvertiEsplosivo(anno)
            ConvertiEstrazione(anno)
            ConvertiGiorniLavorativi(anno)
            ConvertiLavoro(anno)
            ConvertiMacchine(anno)
            ConvertiMateriali(anno)
            ConvertiOperaio(anno)
            ConvertiPresenza(anno)
            ConvertiRipiena(anno)
            ConvertiStatoPresenza(anno)
            ConvertiTurni(anno)
            ConvertiTrasportato(anno)
            ConvertiUtilizzoEsplosivo(anno)
            ConvertiUtilizzoMacchine(anno)
            ConvertiUtilizzoMateriale(anno)
        Next
        ' Writes the single setup row after all years are done. A failure here only shows a
        ' message box; the run still reaches the completion text below.
        Dim strSql As String = "insert into setup (id, coefficiente) values (1, 80)"
        Try
            utility.EseguiSql(strSql)
        Catch ex As Exception
            MsgBox("Errore nell'impostare il coefficiente! " & ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try

        ' This is the last text the timer shows. The table label is blanked at the same time.
        strLblAnno = "Conversione completata!"
        strLblTabella = ""

    End Sub

    ''' <summary>
    ''' Copies the insertion-lock rows, whose date is stored in the source as month and day fields
    ''' only. It is called only for 2009, and no existing-row check is made.
    ''' </summary>
    Private Sub ConvertiBloccoInserimento(ByVal anno As Integer)
        strLblTabella = "Conversione tabella BloccoInserimento..."
        Dim strSql As String
        ' The count is read and the reader closed without the value being used. Only the
        ' converters that drive progressTabella use their count.
        Dim strSqlConverti As String = "select count(*) from BloccoInserimento"
        databaseAccess.ApriConnessione(anno)
        Dim rdr As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdr.Read()
        rdr.Close()
        strSqlConverti = "select * from BloccoInserimento"
        rdr = databaseAccess.LeggiDati(strSqlConverti)
        While rdr.Read()
            ' The year is not stored in the row; it comes from the source being read. An
            ' impossible month/day pair, such as 2/30, makes the Date constructor throw and stops
            ' the run.
            Dim d As Date = New Date(anno, rdr("mese"), rdr("giorno"))
            strSql = "insert into BloccoInserimento (giorno, turno, capoturno) values('" & utility.RestituisciData(d, True)
            ' The shift number is written unquoted and the shift leader as quoted text.
            strSql &= "'," & rdr("turno") & ", '" & TestoSql(rdr("capoturno")) & "')"
            utility.EseguiSql(strSql)
        End While
        utility.ChiudiConnessione()
        rdr.Close()
        databaseAccess.ChiudiConnessione()

    End Sub

    ''' <summary>
    ''' Appends the daily production, transport and stock figures for the four areas. It numbers
    ''' rows itself, continuing after the highest id already in the target.
    ''' </summary>
    Private Sub ConvertiTrasportato(ByVal anno As Integer)
        Dim idTrasportato As Integer = 1
        strLblTabella = "Conversione tabella trasportato..."
        ' Reads the current maximum id so that later years do not collide with earlier ones. For
        ' example, with max(id) = 365 after 2009, the first 2008 row gets 366.
        Dim strSqlId As String = "select max(id) from trasportato"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)

        ' An empty table returns one row holding NULL, so the id stays at 1 in that case.
        If rdr.Read And Not IsDBNull(rdr(0)) Then
            idTrasportato = rdr(0) + 1
        End If
        rdr.Close()
        utility.ChiudiConnessione()

        Dim strSqlConverti As String = "select * from trasportato"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            Dim strSql As String = "insert into trasportato ("
            strSql &= "id, giorno, prod_nord, trasp_nord, stock_nord,prod_estsud, trasp_estsud, stock_estsud, prod_sud, trasp_sud, stock_sud,prod_estnord, trasp_estnord, stock_estnord) values ("
            ' The counter is written unquoted and advanced once per source row. The row count
            ' alone therefore decides the ids.
            strSql &= idTrasportato
            Dim d As Date = New Date(anno, rdrAccess("mese"), rdrAccess("giorno"))
            strSql &= ", '" & utility.RestituisciData(d, True)
            strSql &= "', " & utility.ConvertiAPunto(rdrAccess("prod_nord"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("trasp_nord"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("stock_nord"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("prod_estsud"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("trasp_estsud"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("stock_estsud"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("prod_sud"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("trasp_sud"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("stock_sud"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("prod_estnord"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("trasp_estnord"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("stock_estnord"))
            strSql &= ")"
            utility.EseguiSql(strSql)
            idTrasportato += 1
        End While

        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()

    End Sub

    ''' <summary>
    ''' Copies explosive usage per report. The report reference is translated to its new id, and the
    ''' row id continues after the target's max(id).
    ''' </summary>
    Private Sub ConvertiUtilizzoEsplosivo(ByVal anno As Integer)
        Dim idEsplosivo As Integer = 1
        strLblTabella = "Conversione tabella utilizzo esplosivo"
        Dim strSql As String
        Dim strSqlId As String = "select max(id) from utilizzo_esplosivo"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        If rdr.Read And Not IsDBNull(rdr(0)) Then
            idEsplosivo = rdr(0) + 1
        End If
        rdr.Close()
        utility.ChiudiConnessione()

        Dim strSqlConverti As String = "select * from utilizzo_esplosivo"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            ' The insert has no column list, so the four values must follow the target table's
            ' column order: id, report, explosive, quantity.
            strSql = "insert into utilizzo_esplosivo values (" & idEsplosivo
            ' The source's report id becomes the target id assigned by ConvertiRapportino in this
            ' same year's pass. For example, with the map {7 → 512}, a source row citing report 7
            ' is stored against 512.
            strSql &= ", " & rapportiniConvertiti(rdrAccess("rapportino"))
            strSql &= ", " & rdrAccess("esplosivo")
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("quantita"))
            strSql &= ")"
            utility.EseguiSql(strSql)
            idEsplosivo += 1
        End While
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()

    End Sub

    ''' <summary>
    ''' Same scheme as ConvertiUtilizzoEsplosivo for machine hours per report. The values go by
    ''' position: id, report, machine, hours.
    ''' </summary>
    Private Sub ConvertiUtilizzoMacchine(ByVal anno As Integer)
        Dim idMacchine As Integer = 1
        strLblTabella = "Conversione tabella utilizzo macchine..."
        Dim strSql As String
        Dim strSqlId As String = "select max(id) from utilizzo_macchine"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        If rdr.Read And Not IsDBNull(rdr(0)) Then
            idMacchine = rdr(0) + 1
        End If
        rdr.Close()
        utility.ChiudiConnessione()

        Dim strSqlConverti As String = "select * from utilizzo_macchine"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            strSql = "insert into utilizzo_macchine values (" & idMacchine
            strSql &= ", " & rapportiniConvertiti(rdrAccess("rapportino"))
            strSql &= ", " & rdrAccess("macchina")
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("ore"))
            strSql &= ")"
            utility.EseguiSql(strSql)
            idMacchine += 1
        End While
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()

    End Sub

    ''' <summary>
    ''' Same scheme as ConvertiUtilizzoEsplosivo for material quantities per report. The values go
    ''' by position: id, report, material, quantity.
    ''' </summary>
    Private Sub ConvertiUtilizzoMateriale(ByVal anno As Integer)
        Dim idMateriale As Integer = 1
        strLblTabella = "Conversione tabella utilizzo materiale..."
        Dim strSql As String
        Dim strSqlId As String = "select max(id) from utilizzo_materiale"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        If rdr.Read And Not IsDBNull(rdr(0)) Then
            idMateriale = rdr(0) + 1
        End If
        rdr.Close()
        utility.ChiudiConnessione()

        Dim strSqlConverti As String = "select * from utilizzo_materiale"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            strSql = "insert into utilizzo_materiale values (" & idMateriale
            strSql &= ", " & rapportiniConvertiti(rdrAccess("rapportino"))
            strSql &= ", " & rdrAccess("materiale")
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("quantita"))
            strSql &= ")"
            utility.EseguiSql(strSql)
            idMateriale += 1
        End While
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()

    End Sub

    ''' <summary>
    ''' Copies the levels with their source ids unchanged. This is safe from duplicates only because
    ''' it runs once, into a table just emptied by SvuotaDatabase.
    ''' </summary>
    Private Sub ConvertiLivelli(ByVal anno As Integer)
        strLblTabella = "Conversione tabella livelli..."
        Dim strSql As String
        Dim strSqlConverti As String = "select * from Livelli"
        databaseAccess.ApriConnessione(anno)
        Dim rdr As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        While rdr.Read()
            strSql = "insert into livelli (id, descrizione, cdc, attivo, posizione) values ( " & rdr("id")
            strSql &= ", '" & TestoSql(rdr("descrizione")) & "', '" & TestoSql(rdr("cdc"))
            ' A flag is written as 1 when the field compares equal to "True" and as 0 otherwise.
            ' This is the same test that VerificaSelezione applies elsewhere.
            If rdr("attivo") = "True" Then
                strSql &= "', 1"
            Else
                strSql &= "', 0"
            End If
            strSql &= ", " & rdr("posizione") & ")"
            utility.EseguiSql(strSql)
        End While
        utility.ChiudiConnessione()
        rdr.Close()
        databaseAccess.ChiudiConnessione()
    End Sub

    ''' <summary>
    ''' Copies the monthly budget rows for the year being converted.
    ''' </summary>
    Private Sub ConvertiBudget(ByVal anno As Integer)
        strLblTabella = "Conversione tabella Budget..."
        Dim strSql As String
        Dim strSqlConverti As String = "select count(*) from budget"
        databaseAccess.ApriConnessione(anno)
        Dim rdr As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdr.Read()
        rdr.Close()
        strSqlConverti = "select * from budget"
        rdr = databaseAccess.LeggiDati(strSqlConverti)
        While rdr.Read()
            strSql = "insert into budget (mese, anno, nord, sud, ripiena_nord, ripiena_sud) values ("
            ' The source row's id is stored as the month, with the year taken from the source
            ' being read.
            strSql &= rdr("id")
            strSql &= ", " & anno
            strSql &= ", " & utility.ConvertiAPunto(rdr("nord"))
            strSql &= ", " & utility.ConvertiAPunto(rdr("sud"))
            ' The backfill budgets are not taken from the source and are always written as zero.
            strSql &= ", 0, 0)"
            utility.EseguiSql(strSql)
        End While
        utility.ChiudiConnessione()
        rdr.Close()
        databaseAccess.ChiudiConnessione()

    End Sub


    ''' <summary>
    ''' Copies building sites, skipping any id the target already has. It first loads the target's
    ''' ids into an in-memory list, and that list is read once, before the source is scanned.
    ''' </summary>
    Private Sub ConvertiCantiere(ByVal anno As Integer)
        Dim strSql As String
        Dim strSqlConverti As String
        Dim idCantiere As Integer
        Dim arrCantiere As New ArrayList
        strSqlConverti = "select id from cantiere"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlConverti)
        While rdr.Read()
            idCantiere = rdr(0)
            arrCantiere.Add(idCantiere)
        End While
        rdr.Close()
        utility.ChiudiConnessione()

        strLblTabella = "Conversione tabella Cantiere..."

        strSqlConverti = "select count(*) from cantiere"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdrAccess.Read()
        rdrAccess.Close()
        strSqlConverti = "select * from cantiere"
        rdrAccess = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            ' The match is an object equality test between the boxed values from the two readers.
            ' Because 2009 is converted first, a site from an older year is kept only if 2009
            ' lacked its id.
            If Not arrCantiere.Contains(rdrAccess("id")) Then
                strSql = "insert into cantiere (id, nome, zona, posizione, attivo, livello) values (" & rdrAccess("id")
                strSql &= ", '" & TestoSql(rdrAccess("nome")) & "', " & rdrAccess("zona")
                strSql &= ", " & rdrAccess("posizione")
                If rdrAccess("attivo") = "True" Then
                    strSql &= ", 1"
                Else
                    strSql &= ", 0"
                End If
                ' Before 2009 the level field is not read, and every site gets level 0. From 2009
                ' a null level also becomes 0.
                If anno < 2009 Then
                    strSql &= ", 0)"
                Else
                    If IsDBNull(rdrAccess("livello")) Then
                        strSql &= ", 0)"
                    Else
                        strSql &= ", " & rdrAccess("livello") & ")"
                    End If
                End If
                utility.EseguiSql(strSql)
            End If
        End While
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()

    End Sub

    ''' <summary>
    ''' Appends the cost-center hours per worker and day. Ids continue after the target's max(id),
    ''' and each report reference is translated through rapportiniConvertiti.
    ''' </summary>
    Private Sub ConvertiCdcOperai(ByVal anno As Integer)
        Dim strSql As String
        Dim strSqlId As String
        Dim strSqlConverti As String
        Dim idCdc As Integer = 1
        strLblTabella = "Conversione tabella Cdc Operai..."
        strSqlId = "select max(id) from cdc_operai"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        If rdr.Read And Not IsDBNull(rdr(0)) Then
            idCdc = rdr(0) + 1
        End If
        rdr.Close()
        utility.ChiudiConnessione()

        strSqlConverti = "select count(*) from cdc_operai"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdrAccess.Read()
        rdrAccess.Close()
        strSqlConverti = "select * from cdc_operai"
        rdrAccess = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            Dim d As Date = New Date(anno, rdrAccess("mese"), rdrAccess("giorno"))
            strSql = "insert into cdc_operai (id, data, settimana, matricola, rapportino, ore, db) values (" & idCdc
            strSql &= ", '" & utility.RestituisciData(d, True)
            strSql &= "', " & rdrAccess("settimana")
            strSql &= ", '" & TestoSql(rdrAccess("matricola"))
            ' The translation relies on this year's reports having been added to the map by
            ' ConvertiRapportino earlier in the same pass.
            strSql &= "', " & rapportiniConvertiti(rdrAccess("rapportino"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("ore"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("db")) & ")"
            utility.EseguiSql(strSql)
            idCdc += 1
        End While
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()

    End Sub

    ''' <summary>
    ''' Copies the explosive types, skipping ids the target already holds. This follows the same
    ''' load-then-check pattern as ConvertiCantiere.
    ''' </summary>
    Private Sub ConvertiEsplosivo(ByVal anno As Integer)
        Dim strSql As String
        Dim strSqlId As String
        Dim strSqlConverti As String
        Dim idEsplosivo As Integer
        Dim arrEsplosivo As New ArrayList
        strLblTabella = "Conversione tabella Esplosivo..."

        strSqlId = "select id from esplosivo"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        While rdr.Read()
            idEsplosivo = rdr(0)
            arrEsplosivo.Add(idEsplosivo)
        End While
        rdr.Close()
        utility.ChiudiConnessione()


        strSqlConverti = "select count(*) from esplosivo"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdrAccess.Read()
        rdrAccess.Close()
        strSqlConverti = "select * from esplosivo"
        rdrAccess = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            If Not arrEsplosivo.Contains(rdrAccess("id")) Then
                strSql = "insert into esplosivo (id, descrizione, posizione, attivo) values (" & rdrAccess("id")
                strSql &= ", '" & TestoSql(rdrAccess("descrizione")) & "', " & rdrAccess("posizione")
                If rdrAccess("attivo") = "True" Then
                    strSql &= ", 1)"
                Else
                    strSql &= ", 0)"
                End If
                utility.EseguiSql(strSql)
            End If
        End While
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()

    End Sub

    ''' <summary>
    ''' Appends extraction rows per loader and report, with their hours and material figures. Ids
    ''' continue after the target's max(id), and each report id is translated through the map.
    ''' </summary>
    Private Sub ConvertiEstrazione(ByVal anno As Integer)
        Dim strSql As String
        Dim strSqlId As String
        Dim strSqlConverti As String
        Dim idEstrazione As Integer = 1
        strLblTabella = "Conversione tabella Estrazione..."
        strSqlId = "select max(id) from estrazione"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        If rdr.Read And Not IsDBNull(rdr(0)) Then
            idEstrazione = rdr(0) + 1
        End If
        rdr.Close()
        utility.ChiudiConnessione()

        strSqlConverti = "select count(*) from estrazione"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdrAccess.Read()
        rdrAccess.Close()
        strSqlConverti = "select * from estrazione"
        rdrAccess = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            strSql = "insert into estrazione (id, rapportino, pala, ore, bianco, grigio, doc, sterile) values (" & idEstrazione
            strSql &= ", " & rapportiniConvertiti(rdrAccess("rapportino"))
            strSql &= ", " & rdrAccess("pala")
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("ore"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("bianco"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("grigio"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("doc"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("sterile")) & ")"
            utility.EseguiSql(strSql)
            idEstrazione += 1
        End While
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()
    End Sub

    ''' <summary>
    ''' Copies the working-day calendar. The date is rebuilt from the year being converted and the
    ''' row's month and day, and the day is stored as a 1/0 workday flag.
    ''' </summary>
    Private Sub ConvertiGiorniLavorativi(ByVal anno As Integer)
        strLblTabella = "Conversione tabella Giorni lavorativi..."
        Dim strSql As String
        Dim strSqlConverti As String = "select count(*) from giorni_lavorativi"
        databaseAccess.ApriConnessione(anno)
        Dim rdr As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdr.Read()
        rdr.Close()
        strSqlConverti = "select * from giorni_lavorativi"
        rdr = databaseAccess.LeggiDati(strSqlConverti)
        While rdr.Read()
            Dim d As Date = New Date(anno, rdr("mese"), rdr("giorno"))
            strSql = "insert into giorni_lavorativi (data, lavorativo) values ('" & utility.RestituisciData(d, True)
            If rdr("lavorativo") = "True" Then
                strSql &= "', 1)"
            Else
                strSql &= "', 0)"
            End If
            utility.EseguiSql(strSql)
        End While
        utility.ChiudiConnessione()
        rdr.Close()
        databaseAccess.ChiudiConnessione()

    End Sub

    ''' <summary>
    ''' Copies the job types, skipping ids already in the target. The insert is positional, so it
    ''' must match the target's column order.
    ''' </summary>
    Private Sub ConvertiLavoro(ByVal anno As Integer)
        Dim strSql As String
        Dim strSqlId As String
        Dim strSqlConverti As String
        Dim idLavoro As Integer
        Dim arrLavoro As New ArrayList
        strLblTabella = "Conversione tabella Lavoro..."

        strSqlId = "select id from lavoro"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        While rdr.Read()
            idLavoro = rdr(0)
            arrLavoro.Add(idLavoro)
        End While
        rdr.Close()
        utility.ChiudiConnessione()


        strSqlConverti = "select count(*) from lavoro"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdrAccess.Read()
        rdrAccess.Close()
        strSqlConverti = "select * from lavoro"
        rdrAccess = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            If Not arrLavoro.Contains(rdrAccess("id")) Then
                ' The values go in this order: id, description, 0, zone, three phase flags, five
                ' fixed zeros, active, position, cement, fluidifier, db, English description. That
                ' makes 18 values.
                strSql = "insert into lavoro values(" & rdrAccess("id")
                strSql &= ", '" & TestoSql(rdrAccess("descrizione"))
                strSql &= "', 0"
                strSql &= ", " & rdrAccess("zona")
                If VerificaSelezione(rdrAccess, "preparazione") Then
                    strSql &= ", 1"
                Else
                    strSql &= ", 0"
                End If
                If VerificaSelezione(rdrAccess, "coltivazione") Then
                    strSql &= ", 1"
                Else
                    strSql &= ", 0"
                End If
                If VerificaSelezione(rdrAccess, "ripiena") Then
                    strSql &= ", 1"
                Else
                    strSql &= ", 0"
                End If
                ' These five columns have no counterpart read from the source and are always
                ' written as 0.
                strSql &= ", 0, 0, 0, 0, 0 "
                If VerificaSelezione(rdrAccess, "attivo") Then
                    strSql &= ", 1"
                Else
                    strSql &= ", 0"
                End If
                strSql &= ", " & rdrAccess("posizione")
                strSql &= ", " & utility.ConvertiAPunto(rdrAccess("cemento"))
                strSql &= ", " & utility.ConvertiAPunto(rdrAccess("fluidificante"))
                strSql &= ", " & utility.ConvertiAPunto(rdrAccess("db"))
                strSql &= ", '" & TestoSql(rdrAccess("description")) & "')"
                utility.EseguiSql(strSql)
            End If
        End While
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()
    End Sub

    ''' <summary>
    ''' Copies the machines, skipping ids already in the target. The two yes/no fields become 1/0,
    ''' and the numeric fields pass through utility.ConvertiAPunto.
    ''' </summary>
    Private Sub ConvertiMacchine(ByVal anno As Integer)
        Dim strSql As String
        Dim strSqlId As String
        Dim strSqlConverti As String
        Dim idMacchine As Integer
        Dim arrMacchine As New ArrayList
        strLblTabella = "Conversione tabella Macchine..."

        strSqlId = "select id from macchine"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        While rdr.Read()
            idMacchine = rdr(0)
            arrMacchine.Add(idMacchine)
        End While
        rdr.Close()
        utility.ChiudiConnessione()

        strSqlConverti = "select count(*) from macchine"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdrAccess.Read()
        rdrAccess.Close()
        strSqlConverti = "select * from macchine"
        rdrAccess = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            If Not arrMacchine.Contains(rdrAccess("id")) Then
                strSql = "insert into macchine (id, descrizione, tonnellate, gasolio, attiva, mq, portata, tipo, posizione) values (" & rdrAccess("id")
                strSql &= ", '" & TestoSql(rdrAccess("descrizione"))
                strSql &= "', " & utility.ConvertiAPunto(rdrAccess("tonnellate"))
                If VerificaSelezione(rdrAccess, "gasolio") Then
                    strSql &= ", 1"
                Else
                    strSql &= ", 0"
                End If
                If VerificaSelezione(rdrAccess, "attiva") Then
                    strSql &= ", 1"
                Else
                    strSql &= ", 0"
                End If
                strSql &= ", " & utility.ConvertiAPunto(rdrAccess("mq"))
                strSql &= ", " & utility.ConvertiAPunto(rdrAccess("portata"))
                strSql &= ", '" & TestoSql(rdrAccess("tipo"))
                strSql &= "', " & rdrAccess("posizione")
                strSql &= ")"
                utility.EseguiSql(strSql)
            End If
        End While
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()
    End Sub

    ''' <summary>
    ''' Copies the materials, skipping ids already in the target. The three phase flags and the
    ''' active flag are written as 1/0.
    ''' </summary>
    Private Sub ConvertiMateriali(ByVal anno As Integer)
        Dim strSql As String
        Dim strSqlId As String
        Dim strSqlConverti As String
        Dim idMateriale As Integer
        Dim arrMateriale As New ArrayList
        strLblTabella = "Conversione tabella Materiale..."

        strSqlId = "select id from materiale"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        While rdr.Read()
            idMateriale = rdr(0)
            arrMateriale.Add(idMateriale)
        End While
        rdr.Close()
        utility.ChiudiConnessione()

        strSqlConverti = "select count(*) from materiale"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdrAccess.Read()
        rdrAccess.Close()
        strSqlConverti = "select * from materiale"
        rdrAccess = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            If Not arrMateriale.Contains(rdrAccess("id")) Then
                strSql = "insert into materiale (id, descrizione, posizione, preparazione, coltivazione, ripiena, attivo) values (" & rdrAccess("id")
                strSql &= ", '" & TestoSql(rdrAccess("descrizione")) & "', " & rdrAccess("posizione")
                If VerificaSelezione(rdrAccess, "preparazione") Then
                    strSql &= ", 1"
                Else
                    strSql &= ", 0"
                End If
                If VerificaSelezione(rdrAccess, "coltivazione") Then
                    strSql &= ", 1"
                Else
                    strSql &= ", 0"
                End If
                If VerificaSelezione(rdrAccess, "ripiena") Then
                    strSql &= ", 1"
                Else
                    strSql &= ", 0"
                End If
                If VerificaSelezione(rdrAccess, "attivo") Then
                    strSql &= ", 1)"
                Else
                    strSql &= ", 0)"
                End If
                utility.EseguiSql(strSql)
            End If
        End While
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()
    End Sub

    ''' <summary>
    ''' Copies the workers, keyed by their matricola string rather than a numeric id. A matricola
    ''' already in the target is skipped, so 2009 data takes precedence.
    ''' </summary>
    Private Sub ConvertiOperaio(ByVal anno As Integer)
        Dim strSql As String
        Dim strSqlId As String
        Dim strSqlConverti As String
        Dim matricolaOperaio As String
        Dim arrOperaio As New ArrayList
        strLblTabella = "Conversione tabella Operaio..."

        ' The keys are read as strings. The Contains check below therefore compares string to
        ' string.
        strSqlId = "select matricola from operaio"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        While rdr.Read()
            matricolaOperaio = rdr(0)
            arrOperaio.Add(matricolaOperaio)
        End While
        rdr.Close()
        utility.ChiudiConnessione()

        strSqlConverti = "select count(*) from operaio"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdrAccess.Read()
        rdrAccess.Close()
        strSqlConverti = "select * from operaio"
        rdrAccess = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            If Not arrOperaio.Contains(rdrAccess("matricola")) Then
                strSql = "insert into operaio (matricola, cognome, nome, nota, capoturno, turno, attivo, visibile_capiturno) values ('" & TestoSql(rdrAccess("matricola"))
                strSql &= "', '" & TestoSql(rdrAccess("cognome")) & "', '" & TestoSql(rdrAccess("nome"))
                strSql &= "', '" & TestoSql(rdrAccess("nota"))
                If VerificaSelezione(rdrAccess, "capoturno") Then
                    strSql &= "', 1"
                Else
                    strSql &= "', 0"
                End If
                strSql &= ", " & rdrAccess("turno")
                If VerificaSelezione(rdrAccess, "attivo") Then
                    strSql &= ", 1"
                Else
                    strSql &= ", 0"
                End If
                ' Before 2009 the field is not read, and every worker is written as visible to
                ' shift leaders (1).
                If anno < 2009 Then
                    strSql &= ", 1)"
                Else
                    If VerificaSelezione(rdrAccess, "visibile_capiturno") Then
                        strSql &= ", 1)"
                    Else
                        strSql &= ", 0)"
                    End If

                End If
                utility.EseguiSql(strSql)
            End If
        End While
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()
    End Sub

    ''' <summary>
    ''' Appends the daily attendance rows. The ids continue after the target's max(id), and the date
    ''' is rebuilt from the year plus the row's month and day.
    ''' </summary>
    Private Sub ConvertiPresenza(ByVal anno As Integer)
        Dim strSql As String
        Dim strSqlId As String
        Dim strSqlConverti As String
        Dim idPresenza As Integer = 1

        strLblTabella = "Conversione tabella Presenza..."
        strSqlId = "select max(id) from presenza"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        If rdr.Read And Not IsDBNull(rdr(0)) Then
            idPresenza = rdr(0) + 1
        End If
        rdr.Close()
        utility.ChiudiConnessione()

        strSqlConverti = "select count(*) from presenza"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdrAccess.Read()
        rdrAccess.Close()
        strSqlConverti = "select * from presenza"
        rdrAccess = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()

            Dim d As Date = New Date(anno, rdrAccess("mese"), rdrAccess("giorno"))
            ' The eight values go by position: id, date, week, matricola, status, shift, total
            ' hours, Saturday flag.
            strSql = "insert into presenza values (" & idPresenza
            strSql &= ", '" & utility.RestituisciData(d, True)
            strSql &= "', " & rdrAccess("settimana")
            strSql &= ", '" & TestoSql(rdrAccess("matricola"))
            strSql &= "', " & rdrAccess("stato")
            strSql &= ", " & rdrAccess("turno")
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("ore_tot"))
            If VerificaSelezione(rdrAccess, "sabato") Then
                strSql &= ", 1)"
            Else
                strSql &= ", 0)"
            End If

            utility.EseguiSql(strSql)
            idPresenza += 1
        End While
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()

    End Sub


    ''' <summary>
    ''' Converts the daily reports and records, for each one, its source id and its new target id in
    ''' rapportiniConvertiti. Every report-dependent converter reads that map, which is why this
    ''' method runs first in each year.
    ''' </summary>
    Private Sub ConvertiRapportino(ByVal anno As Integer)
        Dim strSql As String
        Dim strSqlId As String
        Dim strSqlConverti As String
        Dim idRapportino As Integer = 1
        strLblTabella = "Conversione tabella Rapportino..."
        ' New ids continue after the reports already written for later years. For example, if 2009
        ' ended at id 500, the 2008 reports get 501, 502 and so on.
        strSqlId = "select max(id) from rapportino"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        If rdr.Read And Not IsDBNull(rdr(0)) Then
            idRapportino = rdr(0) + 1
        End If
        rdr.Close()
        utility.ChiudiConnessione()

        strSqlConverti = "select count(*) from rapportino"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdrAccess.Read()
        rdrAccess.Close()
        strSqlConverti = "select * from rapportino"
        rdrAccess = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            ' The map entry is added before the insert. A repeated source id within one year makes
            ' Hashtable.Add throw and stops the run.
            rapportiniConvertiti.Add(rdrAccess("id"), idRapportino)
            Dim d As Date = New Date(anno, rdrAccess("mese"), rdrAccess("giorno"))
            strSql = "insert into rapportino values(" & idRapportino
            strSql &= ", '" & utility.RestituisciData(d, True)
            strSql &= "', " & rdrAccess("settimana")
            strSql &= ", " & rdrAccess("turno")
            strSql &= ", '" & TestoSql(rdrAccess("capoturno"))
            strSql &= "', " & rdrAccess("cantiere")
            strSql &= ", " & rdrAccess("lavoro")
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("coefficiente"))
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("ore_tot"))
            If VerificaSelezione(rdrAccess, "sotto_talco") Then
                strSql &= ", 1"
            Else
                strSql &= ", 0"
            End If
            If VerificaSelezione(rdrAccess, "sotto_cemento") Then
                strSql &= ", 1"
            Else
                strSql &= ", 0"
            End If
            strSql &= ", '" & TestoSql(rdrAccess("dettaglio_turno"))
            If VerificaSelezione(rdrAccess, "sabato") Then
                strSql &= "', 1"
            Else
                strSql &= "', 0"
            End If
            ' For 2007 the field is not read, and every report counts sterile material (1). From
            ' 2008 it is taken from the row.
            If anno < 2008 Then
                strSql &= ", 1)"
            Else
                If VerificaSelezione(rdrAccess, "conteggia_sterile") Then
                    strSql &= ", 1)"
                Else
                    strSql &= ", 0)"
                End If
            End If
            utility.EseguiSql(strSql)
            idRapportino += 1
        End While
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()

    End Sub

    Private Sub AggiornaRiferimentiRapportini(ByVal anno As Integer)
        Dim strSql As String
        Dim itemArray As System.Collections.IDictionaryEnumerator = rapportiniConvertiti.GetEnumerator
        Dim item
        While itemArray.MoveNext
            item = itemArray.Current
            strSql = "update estrazione set rapportino = " & item.newId
            strSql = strSql & " where rapportino = " & item.oldId
            strSql = strSql & " and " & item.newId
            strSql = strSql & " in (select id from rapportino"
            strSql = strSql & " where data >= '" & utility.RestituisciData(New Date(anno, 1, 1), True)
            strSql = strSql & "' and data <= '" & utility.RestituisciData(New Date(anno, 12, 31), True) & "')"
            utility.EseguiSql(strSql)
        End While
    End Sub

    ''' <summary>
    ''' Appends the backfill rows per report and vehicle. This method also drives progressTabella
    ''' through SullaBarraTabella, because it runs on the worker thread.
    ''' </summary>
    Private Sub ConvertiRipiena(ByVal anno As Integer)
        Dim strSql As String
        Dim strSqlId As String
        Dim strSqlConverti As String
        Dim idRipiena As Integer = 1
        strLblTabella = "Conversione tabella Ripiena..."
        strSqlId = "select max(id) from ripiena"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        If rdr.Read And Not IsDBNull(rdr(0)) Then
            idRipiena = rdr(0) + 1
        End If
        rdr.Close()
        utility.ChiudiConnessione()

        strSqlConverti = "select count(*) from ripiena"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdrAccess.Read()
        ' The step is 100 divided by the row count, rounded to a whole number when stored in the
        ' Integer Step property. For example, 30 rows give 3.33, which becomes 3. Above 200 rows
        ' the step rounds to 0. An empty table leaves the step unchanged.
        If rdrAccess(0) > 0 Then SullaBarraTabella(Sub() progressTabella.Step = 100 / rdrAccess(0))
        rdrAccess.Close()

        strSqlConverti = "select * from ripiena"
        rdrAccess = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            strSql = "insert into ripiena values (" & idRipiena
            strSql &= ", " & rapportiniConvertiti(rdrAccess("rapportino"))
            strSql &= ", " & rdrAccess("mezzo")
            strSql &= ", " & utility.ConvertiAPunto(rdrAccess("ore"))
            strSql &= ", " & rdrAccess("viaggi") & ")"
            utility.EseguiSql(strSql)
            ' The bar moves once per inserted row.
            SullaBarraTabella(AddressOf progressTabella.PerformStep)
            idRipiena += 1
        End While
        ' Fills the bar to 100 whatever the rounding left short. In the 30-row example, 30 steps
        ' of 3 reach 90, so 10 more are added.
        SullaBarraTabella(Sub() progressTabella.Increment(100 - progressTabella.Value))
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()
    End Sub

    ''' <summary>
    ''' Copies the attendance statuses, skipping ids already in the target. The values go by
    ''' position: id_stato, description, active, position, English description and three 1/0 flags.
    ''' </summary>
    Private Sub ConvertiStatoPresenza(ByVal anno As Integer)
        Dim strSql As String
        Dim strSqlId As String
        Dim strSqlConverti As String
        Dim idStatoPresenza As Integer
        Dim arrStatoPresenza As New ArrayList
        strLblTabella = "Conversione tabella Stato Presenza..."

        strSqlId = "select id_stato from stato_presenza"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        While rdr.Read()
            idStatoPresenza = rdr(0)
            arrStatoPresenza.Add(idStatoPresenza)
        End While
        rdr.Close()
        utility.ChiudiConnessione()

        strSqlConverti = "select count(*) from stato_presenza"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdrAccess.Read()
        ' This uses the same rounded-step scheme as ConvertiRipiena.
        If rdrAccess(0) > 0 Then SullaBarraTabella(Sub() progressTabella.Step = 100 / rdrAccess(0))
        rdrAccess.Close()
        strSqlConverti = "select * from stato_presenza"
        rdrAccess = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            If Not arrStatoPresenza.Contains(rdrAccess("id_stato")) Then
                strSql = "insert into stato_presenza values(" & rdrAccess("id_stato")
                strSql &= ", '" & TestoSql(rdrAccess("descrizione"))
                If VerificaSelezione(rdrAccess, "attivo") Then
                    strSql &= "', 1"
                Else
                    strSql &= "', 0"
                End If
                strSql &= ", " & rdrAccess("posizione")
                strSql &= ", '" & TestoSql(rdrAccess("description"))
                If VerificaSelezione(rdrAccess, "carica_capoturno") Then
                    strSql &= "', 1"
                Else
                    strSql &= "', 0"
                End If
                If VerificaSelezione(rdrAccess, "carica_operaio") Then
                    strSql &= ", 1"
                Else
                    strSql &= ", 0"
                End If
                If VerificaSelezione(rdrAccess, "presente") Then
                    strSql &= ", 1)"
                Else
                    strSql &= ", 0)"
                End If
                utility.EseguiSql(strSql)
            End If
            ' Steps for every source row, skipped or not, so the bar tracks rows read rather than
            ' rows inserted.
            SullaBarraTabella(AddressOf progressTabella.PerformStep)
        End While
        SullaBarraTabella(Sub() progressTabella.Increment(100 - progressTabella.Value))
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()
    End Sub

    ''' <summary>
    ''' Copies the shifts, skipping ids already in the target. The bar advances per source row, as
    ''' in ConvertiStatoPresenza.
    ''' </summary>
    Private Sub ConvertiTurni(ByVal anno As Integer)
        Dim strSql As String
        Dim strSqlId As String
        Dim strSqlConverti As String
        Dim idTurno As Integer
        Dim arrTurno As New ArrayList
        strLblTabella = "Conversione tabella Turni..."

        strSqlId = "select id from turno"
        utility.ApriConnessione()
        Dim rdr As SqlClient.SqlDataReader = utility.LeggiDati(strSqlId)
        While rdr.Read()
            idTurno = rdr(0)
            arrTurno.Add(idTurno)
        End While
        rdr.Close()
        utility.ChiudiConnessione()

        strSqlConverti = "select count(*) from turno"
        databaseAccess.ApriConnessione(anno)
        Dim rdrAccess As OleDbDataReader = databaseAccess.LeggiDati(strSqlConverti)
        rdrAccess.Read()
        If rdrAccess(0) > 0 Then SullaBarraTabella(Sub() progressTabella.Step = 100 / rdrAccess(0))
        rdrAccess.Close()
        strSqlConverti = "select * from turno"
        rdrAccess = databaseAccess.LeggiDati(strSqlConverti)
        While rdrAccess.Read()
            If Not arrTurno.Contains(rdrAccess("id")) Then
                strSql = "insert into turno values(" & rdrAccess("id")
                strSql &= ", '" & TestoSql(rdrAccess("nome"))
                If VerificaSelezione(rdrAccess, "attivo") Then
                    strSql &= "', 1"
                Else
                    strSql &= "', 0"
                End If
                ' Before 2009 the field is not read, and every shift is marked visible to shift
                ' leaders (1).
                If anno < 2009 Then
                    strSql &= ", 1)"
                Else
                    If VerificaSelezione(rdrAccess, "visibile_capiturno") Then
                        strSql &= ", 1)"
                    Else
                        strSql &= ", 0)"
                    End If
                End If
                utility.EseguiSql(strSql)
            End If
            SullaBarraTabella(AddressOf progressTabella.PerformStep)
        End While
        SullaBarraTabella(Sub() progressTabella.Increment(100 - progressTabella.Value))
        utility.ChiudiConnessione()
        rdrAccess.Close()
        databaseAccess.ChiudiConnessione()
    End Sub

    ''' <summary>
    ''' Reports whether a source field compares equal to the text "True". The converters use the
    ''' result to choose between writing 1 and 0.
    ''' </summary>
    Private Function VerificaSelezione(ByVal rdr As OleDbDataReader, ByVal campo As String) As Boolean
        If rdr(campo) = "True" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Starts the conversion on the BackgroundWorker so the form stays responsive. The overall bar
    ''' switches to marquee because no total is computed.
    ''' </summary>
    Private Sub cmdAvvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAvvia.Click
        progressTotale.Visible = True
        progressTotale.Style = ProgressBarStyle.Marquee
        bw.RunWorkerAsync()
        ' Disabling the button prevents a second RunWorkerAsync while the worker is busy, which
        ' would throw. Nothing in this form enables the button again.
        cmdAvvia.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. An exception from any converter ends the whole run at that
    ''' point, leaving the tables already written in the target.
    ''' </summary>
    Private Sub bw_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        ConversioneDatabase()
    End Sub
End Class
