''' <summary>
''' Compares material consumption over a date range, read from an Excel export the user picks, with
''' the available stock, and lets the user correct the consumption recorded in utilizzo_materiale
''' rows. The user must browse for a file, then load it, then correct, because each step enables the
''' next button. Loading fills datiLetti and the grid. The correct button and a grid double-click
''' both reuse datiLetti or the loaded grid, together with the same date pickers. RiduciConsumi and
''' AumentaConsumi split a quantity over the material's usage rows in that range in equal whole
''' steps, and stop once the quantity is spent.
''' </summary>
Public Class frmConsumiMateriali


    Private datiMateriali As New PMClasses.Materiali
    ''' <summary>
    ''' Stays Nothing until a load succeeds. It is replaced at each load and after each correction
    ''' pass, and keeps its old value if VerificaConsumi throws.
    ''' </summary>
    Private datiLetti As Hashtable

    Private Sub cmdSfoglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSfoglia.Click
        ' One filter entry covers both .xls and .xlsx.
        caricaFile.Filter = "Elenco materiali esportato in formato exel (*.xls)|*.xls;*.xlsx"

        If caricaFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtPercorso.Text = caricaFile.FileName
            ' If the dialog is cancelled, the path and the button state are left as they were.
            cmdCaricaDati.Enabled = True

        End If

    End Sub

    Private Sub frmConsumiMateriali_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Disabling both buttons here enforces the order browse, then load, then correct.
        cmdCaricaDati.Enabled = False
        cmdCorreggi.Enabled = False
    End Sub

    Private Sub cmdCaricaDati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCaricaDati.Click
        Dim tabella As New DataTable
        Dim riga As DataRow
        Dim press As PMClasses.Materiali.consumiMateriale
        Dim colStyle As DataGridViewCellStyle = New DataGridViewCellStyle

        Dim costoTot As Double = 0
        frmElaborazione.Show()
        Try
            ' Each value in the returned Hashtable is read as a consumiMateriale.
            ' cmdCorreggi_Click repeats this exact call, with the same dates, path and numbers, so
            ' that its re-read matches what was shown.
            datiLetti = datiMateriali.VerificaConsumi(dateStart.Value, dateEnd.Value, txtPercorso.Text, 3, 7, 17)

            'creo le colonne per visualizzare i dati
            tabella.Columns.Add("id")
            tabella.Columns.Add("Descrizione")
            ' Typed Double columns make the grid sort and display these values as numbers rather
            ' than text.
            tabella.Columns.Add("Consumi", Type.GetType("System.Double"))
            tabella.Columns.Add("Stock", Type.GetType("System.Double"))
            tabella.Columns.Add("Costo", Type.GetType("System.Double"))

            For Each press In datiLetti.Values
                riga = tabella.NewRow
                riga("id") = press.id
                riga("Descrizione") = press.descrizione
                riga("Consumi") = press.consumi
                riga("Stock") = press.disponibilita
                ' The cell gets the cost rounded to two decimals, but the total adds the unrounded
                ' value. So two costs of 1.004 show as 1.00 each while the total shows 2.01.
                riga("Costo") = FormatNumber(press.costoConsumato, 2)

                costoTot += press.costoConsumato

                tabella.Rows.Add(riga)
            Next

            grdConsumi.DataSource = tabella
            grdConsumi.AutoResizeColumns()
            ' Column 0 is id. It is hidden but still read by name in grdConsumi_DoubleClick.
            grdConsumi.Columns(0).Visible = False
            txtCostoTotale.Text = FormatNumber(costoTot, 2)
            cmdCorreggi.Enabled = True


        Catch ex As Exception
            ' On error, the grid and cmdCorreggi keep their previous state. The progress form
            ' still closes, because the Close call sits outside the Try.
            MsgBox("Errore caricamento dati consumi. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmConsumiMateriali", "Errore caricamento dati consumi. " & ex.Message)
        End Try

        frmElaborazione.Close()


    End Sub

    ''' <summary>
    ''' Pairs a utilizzo_materiale id with its quantity, so that rows can be buffered and the reader
    ''' closed before any update runs.
    ''' </summary>
    Private Structure riduzione
        Dim id As Integer
        Dim quantita As Double

    End Structure

    ''' <summary>
    ''' Lowers the recorded quantities of one material within the selected dates by quantita in
    ''' total. It takes the same whole-number step from each positive row, never going below 0, and
    ''' stops once the remaining quantity reaches 0 or the rows run out.
    ''' </summary>
    Private Sub RiduciConsumi(ByVal idMateriale As Integer, ByVal quantita As Double)
        Dim sql As String
        Dim oRisp As SqlClient.SqlDataReader
        Dim righet As System.Collections.ArrayList = New ArrayList
        Dim netti As Integer
        Dim datoDaInserire As riduzione
        Dim riduzioneNetta As Double
        Dim quantitaRimanente As Double

        frmElaborazione.Show()

        quantitaRimanente = quantita

        'conto prima di tutto quante righe di consumo devo ridurre.
        'devo calcolare lo stesso numero usato per aumentare

        sql = "select count(*) "
        sql &= "from utilizzo_materiale, rapportino "
        sql &= "where rapportino.data >= '" & utility.RestituisciData(dateStart.Value, True)
        sql &= "' and rapportino.data <= '" & utility.RestituisciData(dateEnd.Value, True)
        sql &= "' and rapportino.id = utilizzo_materiale.rapportino "
        sql &= " and utilizzo_materiale.materiale = " & idMateriale
        ' Only rows with a positive quantity are counted. Rows brought to 0 by an earlier
        ' reduction drop out of later calls.
        sql &= " and quantita > 0"

        Try

            utility.ApriConnessione()

            oRisp = utility.LeggiDati(sql)
            oRisp.Read()
            netti = oRisp.Item(0)

            oRisp.Close()

            ' Int truncates the per-row step. For example, 10 over 4 rows gives 2, and 3 over 4
            ' rows gives 0, which is raised to 1 below. With a step of 2 over 4 rows, 8 is
            ' removed, 2 remains, and the loop ends when the rows are exhausted.
            riduzioneNetta = Int(quantitaRimanente / netti)

            If riduzioneNetta = 0 Then
                riduzioneNetta = 1
            End If


            'poi leggo tutte le righe che mi permettono di ridurre i consumi
            sql = "select utilizzo_materiale.id, quantita "
            sql &= "from utilizzo_materiale, rapportino "
            sql &= "where rapportino.data >= '" & utility.RestituisciData(dateStart.Value, True)
            sql &= "' and rapportino.data <= '" & utility.RestituisciData(dateEnd.Value, True)
            sql &= "' and rapportino.id = utilizzo_materiale.rapportino "
            sql &= " and utilizzo_materiale.materiale = " & idMateriale
            sql &= " and quantita > 0"

            oRisp = utility.LeggiDati(sql)

            Do While oRisp.Read()
                datoDaInserire.id = oRisp("id")
                datoDaInserire.quantita = oRisp("quantita")
                ' The rows are buffered here so that the reader and the connection can be closed
                ' before the updates at the end of this method run.
                righet.Add(datoDaInserire)
            Loop
            oRisp.Close()
            utility.ChiudiConnessione()

            'ora per ogni riga diminuisco la quantità.
            For Each datoDaInserire In righet

                ' A row smaller than the step is set to 0, yet the remaining quantity still drops
                ' by the full step. For example, a row of 1 with a step of 2 removes only 1 but
                ' counts as 2.
                If datoDaInserire.quantita - riduzioneNetta >= 0 Then
                    sql = "update utilizzo_materiale set quantita = " & utility.ConvertiAPunto(datoDaInserire.quantita - riduzioneNetta)
                Else
                    sql = "update utilizzo_materiale set quantita = 0"
                End If

                sql &= " where id = " & datoDaInserire.id
                utility.EseguiSql(sql)

                quantitaRimanente -= riduzioneNetta

                ' The method stops as soon as the requested amount is counted as spent, so later
                ' rows keep their quantities.
                If quantitaRimanente <= 0 Then Exit For

            Next

        Catch ex As Exception
            MsgBox("Errore nel rettificare i valori. " & ex.Message)
            utility.LogErrore("frmConsumiMateriali", "Errore nel rettificare i valori. " & ex.Message)
        End Try

        frmElaborazione.Close()

    End Sub

    ''' <summary>
    ''' Mirrors RiduciConsumi with the same row selection and step calculation, but adds the step to
    ''' each row with no upper limit.
    ''' </summary>
    Private Sub AumentaConsumi(ByVal idMateriale As Integer, ByVal quantita As Double)
        Dim sql As String
        Dim oRisp As SqlClient.SqlDataReader
        Dim righet As System.Collections.ArrayList = New ArrayList
        Dim netti As Integer
        Dim datoDaInserire As riduzione
        Dim riduzioneNetta As Double
        Dim quantitaRimanente As Double

        frmElaborazione.Show()

        ' The caller passes a negative difference when consumption must grow, so it is
        ' negated here. For example, -3 becomes 3.
        quantitaRimanente = quantita * -1

        'conto prima di tutto quante righe di consumo devo aumentare.

        sql = "select count(*) "
        sql &= "from utilizzo_materiale, rapportino "
        sql &= "where rapportino.data >= '" & utility.RestituisciData(dateStart.Value, True)
        sql &= "' and rapportino.data <= '" & utility.RestituisciData(dateEnd.Value, True)
        sql &= "' and rapportino.id = utilizzo_materiale.rapportino "
        sql &= " and utilizzo_materiale.materiale = " & idMateriale
        sql &= " and quantita > 0"

        Try

            utility.ApriConnessione()

            oRisp = utility.LeggiDati(sql)
            oRisp.Read()
            netti = oRisp.Item(0)

            oRisp.Close()

            ' Example: 7 over 3 rows gives a step of 2. All three rows grow by 2, 6 is added in
            ' total, and 1 remains when the loop runs out of rows.
            riduzioneNetta = Int(quantitaRimanente / netti)

            If riduzioneNetta = 0 Then
                riduzioneNetta = 1
            End If


            'poi leggo tutte le righe che mi permettono di aumentare i consumi
            sql = "select utilizzo_materiale.id, quantita "
            sql &= "from utilizzo_materiale, rapportino "
            sql &= "where rapportino.data >= '" & utility.RestituisciData(dateStart.Value, True)
            sql &= "' and rapportino.data <= '" & utility.RestituisciData(dateEnd.Value, True)
            sql &= "' and rapportino.id = utilizzo_materiale.rapportino "
            sql &= " and utilizzo_materiale.materiale = " & idMateriale
            sql &= " and quantita > 0"

            oRisp = utility.LeggiDati(sql)

            Do While oRisp.Read()
                datoDaInserire.id = oRisp("id")
                datoDaInserire.quantita = oRisp("quantita")
                righet.Add(datoDaInserire)
            Loop
            oRisp.Close()
            utility.ChiudiConnessione()

            'ora per ogni riga aumento la quantità.
            For Each datoDaInserire In righet

                ' Only rows with a positive quantity are selected, so a material whose rows in
                ' this range are all 0 gets no increase.
                sql = "update utilizzo_materiale set quantita = " & utility.ConvertiAPunto(datoDaInserire.quantita + riduzioneNetta)

                sql &= " where id = " & datoDaInserire.id
                utility.EseguiSql(sql)

                quantitaRimanente -= riduzioneNetta

                If quantitaRimanente <= 0 Then Exit For

            Next

        Catch ex As Exception
            MsgBox("Errore nel rettificare i valori. " & ex.Message)
            utility.LogErrore("frmConsumiMateriali", "Errore nel rettificare i valori. " & ex.Message)
        End Try

        frmElaborazione.Close()

    End Sub

    ''' <summary>
    ''' Repeats whole passes: each pass reduces every material whose consumption exceeds its stock,
    ''' then re-reads the data. The loop ends only after a pass finds no material to reduce.
    ''' </summary>
    Private Sub cmdCorreggi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorreggi.Click
        Dim press As PMClasses.Materiali.consumiMateriale
        Dim ripeti As Boolean = True
        Do While ripeti
            ripeti = False
            For Each press In datiLetti.Values
                ' Example: consumi 12 and disponibilita 5 means a reduction of 7 is requested for
                ' that material.
                If press.consumi > press.disponibilita Then
                    'ho sia il numero di pressa che la quantità.
                    RiduciConsumi(press.id, press.consumi - press.disponibilita)
                    ripeti = True
                End If
            Next
            ' Read again, so the next pass cuts only what is still above the stock.
            datiLetti = datiMateriali.VerificaConsumi(dateStart.Value, dateEnd.Value, txtPercorso.Text, 3, 7, 17)

        Loop

        MsgBox("Rettifica valori completata.", MsgBoxStyle.Information, "Operazione completata")

        Dim ricarica As MsgBoxResult = MsgBox("Ricaricare i dati in tabella per verificare i consumi ricalcolati?", MsgBoxStyle.YesNo, "Aggiorna tabella")

        If ricarica = MsgBoxResult.Yes Then
            ' Reuses the load handler directly. That handler never reads sender or e, so Nothing
            ' is accepted.
            cmdCaricaDati_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub grdConsumi_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdConsumi.DoubleClick
        Dim descrizione As String
        Dim idMateriale As Integer

        ' Nothing is selected before data is loaded.
        If grdConsumi.SelectedCells.Count = 0 Then Exit Sub
        ' The row of the first selected cell decides which material is edited.
        Dim riga As DataGridViewRow = grdConsumi.Rows(grdConsumi.SelectedCells(0).RowIndex)


        idMateriale = riga.Cells("id").Value
        descrizione = riga.Cells("Descrizione").Value

        Dim quantita As String
        ' This is the consumption as shown at the last load, not a fresh read from the database.
        Dim consumiNetti As Double = riga.Cells("Consumi").Value

        ' The default answer is "0". Cancel returns an empty string, which skips any change.
        quantita = InputBox(descrizione & ": inserire la quantità realmente consumata.", "Riduzione consumi " & descrizione, "0")

        If quantita <> "" Then

            'metto virgola per punto
            quantita = utility.ConvertiAVirgola(quantita)

            If IsNumeric(quantita) Then
                'calcolo la riduzione
                Dim vatiate As Double = consumiNetti - Convert.ToDouble(quantita)

                ' The sign of the difference chooses the action. For example, shown 10 and entered
                ' 7 gives 3, which is reduced. Entered 12 gives -2, which AumentaConsumi negates
                ' to 2 and adds. Equal values change nothing.
                If vatiate > 0 Then
                    'diminuisco i consumi

                    RiduciConsumi(idMateriale, vatiate)
                ElseIf vatiate < 0 Then
                    'aumento i consumi
                    AumentaConsumi(idMateriale, vatiate)

                End If



            Else
                ' After this warning, execution still falls through to the completion message
                ' below.
                MsgBox("La quantità di cui ridurre i consumi dev'essere un valore numerico!", MsgBoxStyle.Exclamation, "Valore non valido")
            End If

        End If

        ' This message and the reload prompt appear on every path, including cancel and invalid
        ' input.
        MsgBox("Rettifica valori completata.", MsgBoxStyle.Information, "Operazione completata")

        Dim ricarica As MsgBoxResult = MsgBox("Ricaricare i dati in tabella per verificare i consumi ricalcolati?", MsgBoxStyle.YesNo, "Aggiorna tabella")

        If ricarica = MsgBoxResult.Yes Then
            cmdCaricaDati_Click(Nothing, Nothing)
        End If

    End Sub
End Class
