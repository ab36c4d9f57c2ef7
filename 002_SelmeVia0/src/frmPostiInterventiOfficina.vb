''' <summary>
''' Maintains the list of workshop intervention posts. It loads them through datiPosti, shows them
''' in grdPostiIntervento, and lets the user add, rename or remove one through txtDescrizione and
''' the command buttons. A double-click on a grid row stores that record in postoCorrente and
''' switches to modify mode, which Modifica and Elimina then act on. Every successful action follows
''' the same order: call the datiPosti method, clear and lock the text box, return the buttons to
''' their initial mode, then rebuild the grid. Removal goes through DisabilitaPosto, and
''' cmdRipristina opens frmRipristina over the same datiPosti.
''' </summary>
Public Class frmPostiInterventiOfficina
#Region "VariabiliModulo"
    ''' <summary>
    ''' Single data source for the form, loaded once at Load and queried again every time the grid
    ''' is rebuilt.
    ''' </summary>
    Private Dim datiPosti As New PMClasses.PostiInterventiOfficina
    ''' <summary>
    ''' Filled only by the grid double-click, which is also the only place that enables Modifica and
    ''' Elimina, so those two handlers always act on the last row double-clicked.
    ''' </summary>
    Private Dim postoCorrente As PMClasses.PostiInterventiOfficina.recordPostoIntervento

#End Region
#Region "Funzioni di utilita'"

    Private Sub AbilitaInserimento()
        txtDescrizione.Enabled = True
    End Sub
    Private Sub DisabilitaInserimento()
        txtDescrizione.Enabled = False
    End Sub
    Private Sub SvuotaCampi()
        txtDescrizione.Text = ""
    End Sub

    ''' <summary>
    ''' The three mode routines are the form's button states. Here only Nuovo and Ripristina are
    ''' live, and AcceptButton moves with each state so that Enter triggers the action that fits it.
    ''' </summary>
    Private Sub ModalitaIniziale()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True

        cmdRipristina.Enabled = True
        Me.AcceptButton = cmdNuovo
    End Sub
    Private Sub ModModifica()
        cmdElimina.Enabled = True
        cmdModifica.Enabled = True
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True

        cmdRipristina.Enabled = True
        Me.AcceptButton = cmdModifica
    End Sub
    Private Sub ModInserimento()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = True
        cmdNuovo.Enabled = True

        cmdRipristina.Enabled = True
        Me.AcceptButton = cmdInserisci
    End Sub

    ''' <summary>
    ''' Builds a fresh DataTable on each call instead of editing the bound one, so the grid mirrors
    ''' what getPostiAttivi returns at that moment; for example, three entries in its Values give
    ''' three rows.
    ''' </summary>
    Sub AggiornaGriglia()
        ' Parametri griglia
        Dim datiGriglia As New DataTable
        Dim nuovaRiga As DataRow

        Dim cicloCorrente As PMClasses.PostiInterventiOfficina.recordPostoIntervento

        Try
            'creo nuovo datatable con le colonne del record
            datiGriglia.Columns.Add("id", Type.GetType("System.Int32"))
            datiGriglia.Columns.Add("descrizione", Type.GetType("System.String"))

            For Each cicloCorrente In datiPosti.getPostiAttivi.Values
                ' aggiungo ogni record all'origine dati della griglia
                nuovaRiga = datiGriglia.NewRow
                nuovaRiga("id") = cicloCorrente.id
                nuovaRiga("descrizione") = cicloCorrente.descrizione

                datiGriglia.Rows.Add(nuovaRiga)
            Next

            grdPostiIntervento.DataSource = datiGriglia

            'cosmesi
            grdPostiIntervento.Columns("id").Visible = False
            grdPostiIntervento.Columns("descrizione").HeaderText = "Descrizione posto"
            grdPostiIntervento.AutoResizeColumns()
            grdPostiIntervento.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Catch ex As Exception
            MsgBox("Errore aggiornamento elenco posti intervento. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmPostiInterventiOfficina", ex.Message)
        End Try
    End Sub

    Private Function VerificaDati() As Boolean
        ' Only an empty text is refused; a description made only of spaces has length above zero
        ' and passes.
        If txtDescrizione.Text.Length = 0 Then
            MsgBox("Inserire la descrizione!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False ' non e' possibile proseguire
        End If
        'va tutto bene
        Return True
    End Function
#End Region
#Region "Gestione Evento Form"
    Private Sub frmPostiInterventiOfficina_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' carico i posti intervento
        datiPosti.CaricaPostiInterventi()

        ' detto stato iniziale
        SvuotaCampi()
        DisabilitaInserimento()
        ModalitaIniziale()
        ' aggiorno la griglia
        AggiornaGriglia()

    End Sub
#End Region
#Region "Gestione Evento Controlli"
    Private Sub cmdNuovo_Click(sender As Object, e As EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        AbilitaInserimento()
        ModInserimento()
        txtDescrizione.Focus()
    End Sub

    Private Sub cmdModifica_Click(sender As Object, e As EventArgs) Handles cmdModifica.Click
        ' Confirmation is asked before validation, so an empty description is reported only after
        ' the user answers Yes.
        If MsgBox("Modificare i dati del posto intervento selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Conferma").Equals(MsgBoxResult.Yes) Then
            If VerificaDati() Then
                With postoCorrente
                    'modifico i dati del Posto Intervento
                    .descrizione = txtDescrizione.Text
                    Try
                        datiPosti.ModificaPosto(postoCorrente)
                        ' detto stato iniziale
                        SvuotaCampi()
                        DisabilitaInserimento()
                        ModalitaIniziale()
                        ' aggiorno la griglia
                        AggiornaGriglia()
                    Catch ex As Exception
                        MsgBox("Errore modifica posto intervento. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                        utility.LogErrore("frmPostiInterventiOfficina", "Errore modifica posto intervento. " & ex.Message)
                    End Try
                End With
            End If
        End If
    End Sub
    Private Sub cmdInserisci_Click(sender As Object, e As EventArgs) Handles cmdInserisci.Click
        Dim nuovoPosto As PMClasses.PostiInterventiOfficina.recordPostoIntervento
        ' verifico che i campi necessari siano presenti
        If VerificaDati() Then
            'inserisco il nuovo Posto
            ' valorizzo la chiave del record
            nuovoPosto.id = datiPosti.getMaxId
            nuovoPosto.descrizione = txtDescrizione.Text
            nuovoPosto.attivo = True

            Try
                datiPosti.InserisciPosto(nuovoPosto)

                'svuoto i campi
                SvuotaCampi()
                DisabilitaInserimento()

                ModalitaIniziale()
                'aggiorno la griglia
                AggiornaGriglia()
            Catch ex As Exception
                MsgBox("Errore inserimento nuovo posto intervento. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmPostiInterventiOfficina", "Errore inserimento posto intervento. " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub grdPostiIntervento_DoubleClick(sender As Object, e As EventArgs) Handles grdPostiIntervento.DoubleClick
        If (grdPostiIntervento.SelectedCells.Count > 0) Then
            ' Only the row of the first selected cell is used, even if more cells are selected.
            Dim dataRow As DataGridViewRow = grdPostiIntervento.Rows(grdPostiIntervento.SelectedCells.Item(0).RowIndex)
            ' Int truncates the cell value to a whole number before it is used as the key into
            ' getPostiAttivi.
            Dim idPosto As Integer = Int(dataRow.Cells("id").Value)
            postoCorrente = datiPosti.getPostiAttivi(idPosto)

            With postoCorrente
                'copio i dati nelle caselle
                txtDescrizione.Text = .descrizione

                'abilito il tasto modifica
                ModModifica()
                AbilitaInserimento()
            End With
        End If
    End Sub

    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click

        If MsgBox("Eliminare il posto intervento selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Conferma").Equals(MsgBoxResult.Yes) Then

            Try
                ' The post is passed to DisabilitaPosto; no other call is made here to remove it.
                datiPosti.DisabilitaPosto(postoCorrente)
                ' detto stato iniziale
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
                ' aggiorno la griglia
                AggiornaGriglia()
            Catch ex As Exception
                MsgBox("Errore eliminazione posto intervento. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmPostiInterventiOfficina", "Errore eliminazione posto intervento. " & ex.Message)
            End Try

        End If

    End Sub

    Private Sub cmdRipristina_Click(sender As Object, e As EventArgs) Handles cmdRipristina.Click
        ' Carico il form e mostro solo i posti intervento
        frmRipristina.MdiParent = frmMain
        ' The first argument names the kind of list frmRipristina shows, and datiPosti is passed
        ' so that it works on this form's data object.
        frmRipristina.CaricaElenco("postoInterventoOfficina", datiPosti)
        frmRipristina.Show()
    End Sub
#End Region
End Class
