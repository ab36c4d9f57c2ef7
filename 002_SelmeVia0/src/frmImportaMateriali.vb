Imports LinqDataAccess.Produzione.Repository
Imports LinqDataAccess.Produzione.Model
Imports Excel = Microsoft.Office.Interop.Excel

Public Class frmImportaMateriali

    Private datiMateriali As PMClasses.Materiali
    Dim materialiTrovati As New ArrayList
    Public operazione As String
    Dim db = LinqDataAccess.LinqDALGlobals.Instance.GetNewProduzioneDataContext()
    Private Sub cmdSfoglia_Click(sender As Object, e As EventArgs) Handles cmdSfoglia.Click
        caricaFile.Filter = "Elenco materiali esportato in formato exel (*.xls)|*.xls;*.xlsx"
        If caricaFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtPercorso.Text = caricaFile.FileName
            ' Loading stays disabled until a file has been chosen.
            cmdCarica.Enabled = True
        End If
    End Sub

    Private Sub frmImportaMateriali_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmdImporta.Enabled = False
        cmdCarica.Enabled = False
        ' 695 shows the list of found materials below the settings. The list group starts at y
        ' 362, so 390 leaves only the settings visible.
        Select Case operazione
            Case "carica"
                Me.Height = 695
            Case "codici"
                cmdCarica.Text = "Avvia aggiornamento codici"
                Me.Height = 390
            Case Else
                Exit Sub
        End Select

    End Sub

    Private Function verificaColonne() As Boolean
        ' True only when all four boxes are numeric.
        If IsNumeric(Me.txtColDescrizione.Text) = True And IsNumeric(Me.txtColSelezione.Text) = True And IsNumeric(Me.txtColUnita.Text) = True And IsNumeric(Me.txtColCodice.Text) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub AggiornaCodici()
        'Metodo che aggiorna i codici in magazzino dei materiali
        Dim appExcel As New Excel.Application
        Dim tabExcel As Excel.Workbook
        Dim foglioExcel As Excel.Worksheet
        Dim rigaExcel, colDescrizione, colSelezione, colUnita, colCodice, riga_iniziale As Integer
        Dim materialeTrovato As PMClasses.Materiali.materiale
        Dim cellaExcel As Excel.Range
        Dim riga_inizio As Integer = 0

        ' These are parsed before the Try, so a non-numeric box is not caught by this method. Int
        ' truncates, so "3.7" gives column 3.
        colDescrizione = Int(txtColDescrizione.Text)
        colSelezione = Int(txtColSelezione.Text)
        colUnita = Int(txtColUnita.Text)
        colCodice = Int(txtColCodice.Text)
        riga_iniziale = 5
        datiMateriali = frmMateriali.getMateriali

        Try
            lblWait.Text = "Aggiornamento codici in corso..."
            tabExcel = appExcel.Workbooks.Open(txtPercorso.Text)
            ' Excel is opened only to read cells and stays hidden from the user.
            appExcel.Visible = False
            foglioExcel = CType(tabExcel.Worksheets(1), Excel.Worksheet)
            rigaExcel = 2
            cellaExcel = foglioExcel.Cells(rigaExcel, 1)
            ' Scanning stops at the first row whose column 1 is empty. Rows after a gap are never
            ' read, even if they hold data.
            While cellaExcel.Text <> "" 'ciclo fino a che non sono arrivato all'ultima riga della planimetria (quando la cella attuale è vuota)
                'devo cercare nella cella della colonna definita per il tipo di dato in questione (materiale,fornitore,ecc)
                'la parola chiave che permetterà di individuare il tipo di dato che mi interessa (materiale, fornitore, ecc)
                'se la parola chiave compare in quella cella (es materiale) allora SONO NELLA RIGA GIUSTA e posso salvare i dati dalle colonne definite 
                cellaExcel = foglioExcel.Cells(rigaExcel, colSelezione)
                ' This mode reacts only to rows marked "Cost". "Qty" rows are for the import mode.
                If utility.EliminaSpazi(cellaExcel.Text) = "Cost" Then
                    ' Every active material whose description matches the row is updated. Two
                    ' registered materials with the same description both receive the same code
                    ' and category.
                    For Each materialeTrovato In datiMateriali.getElencoMateriali
                        If materialeTrovato.descrizione = "GAMBE E CAPPELLI - CORTI" And rigaExcel = 168 Then
                            Console.WriteLine("LUI!!")
                        End If
                        'ho individuato un materiale (può essere già presente, da aggiornare oppure nuovo da inserire)
                        'salvo i dati del materiale 
                        cellaExcel = foglioExcel.Cells(rigaExcel, colDescrizione)
                        If utility.EliminaSpazi(cellaExcel.Text) = materialeTrovato.descrizione Then
                            'materiale individuato: aggiorno codice, costo e categoria
                            Dim categoria As categorie_materiale = MaterialiRepository.GetCatByNome(db, Convert.ToString(foglioExcel.Cells(rigaExcel, 6).Value))
                            cellaExcel = foglioExcel.Cells(rigaExcel, colCodice)
                            materialeTrovato.codiceMagazzino = utility.EliminaSpazi(cellaExcel.Text)
                            cellaExcel = foglioExcel.Cells(rigaExcel, 17)
                            ' Active materials read their cost from column 17.
                            materialeTrovato.costo = utility.EliminaSpazi(cellaExcel.Text)
                            If categoria IsNot Nothing Then materialeTrovato.FK_Categoria = categoria.Id
                            datiMateriali.modificaMateriale(materialeTrovato, True)


                        End If
                    Next
                    For Each materialeTrovato In datiMateriali.getElencoMaterialiInattivi
                        'ho individuato un materiale (può essere già presente, da aggiornare oppure nuovo da inserire)
                        'salvo i dati del materiale 
                        cellaExcel = foglioExcel.Cells(rigaExcel, colDescrizione)
                        If utility.EliminaSpazi(cellaExcel.Text) = materialeTrovato.descrizione Then
                            'materiale individuato: aggiorno codice, costo e categoria
                            Dim categoria As categorie_materiale = MaterialiRepository.GetCatByNome(db, Convert.ToString(foglioExcel.Cells(rigaExcel, 6).Value))
                            cellaExcel = foglioExcel.Cells(rigaExcel, colCodice)
                            materialeTrovato.codiceMagazzino = utility.EliminaSpazi(cellaExcel.Text)
                            ' Inactive materials read their cost from column 11, not column 17.
                            cellaExcel = foglioExcel.Cells(rigaExcel, 11)
                            materialeTrovato.costo = utility.EliminaSpazi(cellaExcel.Text)
                            If categoria IsNot Nothing Then materialeTrovato.FK_Categoria = categoria.Id
                            datiMateriali.modificaMateriale(materialeTrovato, True)
                        End If
                    Next
                End If
                rigaExcel = rigaExcel + 1
                cellaExcel = foglioExcel.Cells(rigaExcel, 1)
            End While
            tabExcel.Close()
            appExcel.Quit()
            lblWait.Text = "Aggiornamento codici e costi completato!"
            lblWait.ForeColor = Color.Blue
            frmMateriali.AggiornaLista()
        Catch ex As Exception
            utility.LogErrore("frmImportaMateriali", "Errore aggiornamento codice e costo materiali. " & ex.Message)
            MsgBox("Errore aggiornamento codici materiali. " & ex.Message)
            ' The open workbook is closed before Excel is quit.
            If tabExcel IsNot Nothing Then
                tabExcel.Close(False)
            End If
            appExcel.Quit()
        End Try

    End Sub

    Private Sub EseguiImportazione()
        'prende i dati dal file excel e li importa
        Dim appExcel As New Excel.Application
        Dim tabExcel As Excel.Workbook
        Dim foglioExcel As Excel.Worksheet
        Dim rigaExcel, colDescrizione, colSelezione, colUnita, colCodice As Integer
        Dim nuovoMateriale, materialeTrovato As PMClasses.Materiali.materiale
        Dim giaPresente As Boolean
        Dim cellaExcel As Excel.Range
        Dim riga_inseriti As Integer = 0

        colDescrizione = Int(txtColDescrizione.Text)
        colSelezione = Int(txtColSelezione.Text)
        colUnita = Int(txtColUnita.Text)
        colCodice = Int(txtColCodice.Text)

        datiMateriali = frmMateriali.getMateriali
        nuovoMateriale.attivo = True
        nuovoMateriale.coltivazione = False
        nuovoMateriale.descrizione = ""
        ' Each new material starts as a copy of these defaults. The row's values overwrite
        ' description, unit, code, cost and category.
        nuovoMateriale.id = datiMateriali.getMaxId
        nuovoMateriale.insMensile = False
        nuovoMateriale.manutenzione = False
        nuovoMateriale.officina = False
        nuovoMateriale.posizione = Nothing
        nuovoMateriale.preparazione = False
        nuovoMateriale.ripiena = False
        nuovoMateriale.unita = 0
        nuovoMateriale.codiceMagazzino = ""
        Try
            tabExcel = appExcel.Workbooks.Open(txtPercorso.Text)
            appExcel.Visible = False
            foglioExcel = CType(tabExcel.Worksheets(1), Excel.Worksheet)
            rigaExcel = 2
            cellaExcel = foglioExcel.Cells(rigaExcel, 1)
            While cellaExcel.Text <> "" 'ciclo fino a che non sono arrivato all'ultima riga della planimetria (quando la cella attuale è vuota)
                'devo cercare nella cella della colonna definita per il tipo di dato in questione (materiale,fornitore,ecc)
                'la parola chiave che permetterà di individuare il tipo di dato che mi interessa (materiale, fornitore, ecc)
                'se la parola chiave compare in quella cella (es materiale) allora SONO NELLA RIGA GIUSTA e posso salvare i dati dalle colonne definite 
                cellaExcel = foglioExcel.Cells(rigaExcel, colSelezione)
                ' Only rows whose selection column reads exactly "Qty" once spaces are removed are
                ' treated as materials. Every other row is skipped.
                If utility.EliminaSpazi(cellaExcel.Text) = "Qty" Then
                    ' Column 6 always holds the category name, whatever the column boxes say. A
                    ' row with an empty cell there is skipped.
                    Dim categoria As categorie_materiale = MaterialiRepository.GetCatByNome(db, Convert.ToString(foglioExcel.Cells(rigaExcel, 6).Value))
                    If categoria IsNot Nothing Then
                    'ho individuato un materiale (può essere già presente, da aggiornare oppure nuovo da inserire)
                    'salvo i dati del materiale 
                    cellaExcel = foglioExcel.Cells(rigaExcel, colDescrizione)
                    nuovoMateriale.descrizione = utility.EliminaSpazi(cellaExcel.Text)
                    cellaExcel = foglioExcel.Cells(rigaExcel, colUnita)
                    nuovoMateriale.unita = utility.EliminaSpazi(cellaExcel.Text)
                    cellaExcel = foglioExcel.Cells(rigaExcel, colCodice)
                    nuovoMateriale.codiceMagazzino = utility.EliminaSpazi(cellaExcel.Text)
                    ' New materials always start with cost 1. Costs are read from the file only in
                    ' the "codici" mode.
                    nuovoMateriale.costo = 1

                    'controllo dati a db che possano dipendere da file excel
                    nuovoMateriale.FK_Categoria = categoria.Id
                    'imposto variabile per verificare se il materiale è già presente o meno nel database
                    giaPresente = False
                    For Each materialeTrovato In datiMateriali.getElencoMateriali
                        If nuovoMateriale.descrizione = materialeTrovato.descrizione Then
                            giaPresente = True
                        End If
                    Next
                    For Each materialeTrovato In datiMateriali.getElencoMaterialiInattivi
                        If nuovoMateriale.descrizione = materialeTrovato.descrizione Then
                            giaPresente = True
                        End If
                    Next
                    ' Also checking the rows already collected in this run makes a description
                    ' repeated in the file appear only once. That keeps the description-only match
                    ' in cmdImporta_Click unambiguous.
                    For Each materialeTrovato In materialiTrovati
                        If nuovoMateriale.descrizione = materialeTrovato.descrizione Then
                            giaPresente = True
                        End If
                    Next
                    If giaPresente = False Then
                        riga_inseriti += 1
                        materialiTrovati.Add(nuovoMateriale)
                        'inserisco il nome del materiale nella lista:
                        lstMateriali.Items.Add(nuovoMateriale.descrizione)

                    End If

                    End If

                End If
                rigaExcel = rigaExcel + 1
                cellaExcel = foglioExcel.Cells(rigaExcel, 1)
            End While
            'adesso che ho finito di elaborare il file informo l'utente sull'avvenuta elaborazione e gli consento l'importazione:
            If riga_inseriti > 0 Then
                lblWait.ForeColor = Color.Blue
                lblWait.Text = "Nuovi materiali individuati: " & riga_inseriti
                lstMateriali.Enabled = True
            Else
                lblWait.Text = "Nessun materiale nuovo individuato"
                lstMateriali.Enabled = False
            End If
            tabExcel.Close()
            appExcel.Quit()

            Select Case operazione
                Case "carica"
                    Me.Height = 695
                Case "codici"
                    cmdCarica.Text = "Avvia aggiornamento codici"
                    Me.Height = 560
                Case Else
            End Select
            cmdImporta.Enabled = True

        Catch ex As Exception
            utility.LogErrore("frmImportaMateriali", "Errore individuazione nuovi materiali. " & ex.Message)
            MsgBox("Errore caricamento materiali da excel. " & ex.Message)
            If tabExcel IsNot Nothing Then
                tabExcel.Close(False)
            End If
            appExcel.Quit()
        End Try
    End Sub

    Private Sub cmdCarica_Click(sender As Object, e As EventArgs) Handles cmdCarica.Click
        ' Hiding the button lets the scan run only once per form. materialiTrovati is never
        ' cleared.
        cmdCarica.Visible = False
        lblWait.Visible = True
        If verificaColonne() = False Then
            MsgBox("Inserire numeri di colonna validi.")
            lblWait.Visible = False
            cmdCarica.Visible = True
            Exit Sub
        End If
        If operazione = "carica" Then
            EseguiImportazione()
        Else
            AggiornaCodici()
        End If

    End Sub

    Private Sub cmdImporta_Click(sender As Object, e As EventArgs) Handles cmdImporta.Click
        Dim value As String
        Dim nuovoMateriale As PMClasses.Materiali.materiale

        'creo l'elenco dei materiali da importare:
        For Each value In lstMateriali.CheckedItems
            For Each nuovoMateriale In materialiTrovati
                If value = nuovoMateriale.descrizione Then
                    Try
                        ' The id is read again just before each insert. The id set during the scan
                        ' is not used.
                        nuovoMateriale.id = datiMateriali.getMaxId
                        ' The same usage flags go to every checked material in one confirmation.
                        nuovoMateriale.preparazione = chkPreparazione.Checked
                        nuovoMateriale.coltivazione = chkColtivazione.Checked
                        nuovoMateriale.manutenzione = chkManutenzione.Checked
                        nuovoMateriale.officina = chkOfficina.Checked
                        nuovoMateriale.ripiena = chkRipiena.Checked
                        datiMateriali.InserisciMateriale(nuovoMateriale)
                    Catch ex As Exception
                        utility.LogErrore("frmImportaMateriali", "Errore aggiunta materiale. " & ex.Message)
                        MsgBox("Errore aggiunta materiale " & nuovoMateriale.descrizione & ". " & ex.Message)
                    End Try
                End If
            Next
        Next
        frmMateriali.AggiornaLista()
        'ora devo aggiornare la lista dei materiali mostrati nel frmMateriali:
        Me.Close()
    End Sub
End Class
