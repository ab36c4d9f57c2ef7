' Maintains the list of jobs: cost centres go into a combo box, active jobs go into a grid, and
' the user can create, edit or deactivate a job or open the restore form. Load fills the combo and
' the grid, then clears and locks the fields. Double-clicking a grid row copies that job into
' lavoroCorrente and the fields and switches to edit mode, while New clears the fields for an
' insert. Every successful save or delete calls the data object, then clears the fields and
' rebuilds the grid through AggiornaGriglia. The zone is stored as a code from 0 to 4, and three
' places map between that code and the option buttons or labels, so they must stay in step.
Imports PMClasses
Imports PMControls

Public Class frmLavori
    ''' <summary>
    ''' Data object used to load, insert, update and deactivate jobs; it is also handed to the
    ''' restore form.
    ''' </summary>
    Dim datiLavori As New lavori
    Dim datiCdc As New cdc
    ''' <summary>
    ''' Job being edited; only the grid double-click sets it, and both Modifica and Elimina act on
    ''' it.
    ''' </summary>
    Dim lavoroCorrente As lavori.lavoro
    ''' <summary>
    ''' Active jobs, replaced on each AggiornaGriglia; the double-click looks up entries here using
    ''' the id read from the grid.
    ''' </summary>
    Dim lavoriCaricati As Hashtable
    ''' <summary>
    ''' Cost centres keyed by their description, which is also the text shown in cmbCdc, so the
    ''' selected combo item maps back to the cost centre object.
    ''' </summary>
    Dim cdcCaricati As New Hashtable

    ''' <summary>
    ''' Reloads the cost centres and, for each active one, registers it under its description and
    ''' adds that description to the combo.
    ''' </summary>
    Private Sub CaricaCdc()
        datiCdc.CaricaCdc()
        cdcCaricati.Clear()

        For Each elecdc As cdc.elementoCdc In datiCdc.getElencoCdcAttivi.Values
            ' Hashtable.Add raises an exception if two active cost centres share a description.
            cdcCaricati.Add(elecdc.descrizione, elecdc)
            cmbCdc.Items.Add(elecdc.descrizione)
        Next
    End Sub

    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first problem: it shows a message, moves
    ''' focus to that field and returns False. Insert and modify only build and save a record when
    ''' it returns True.
    ''' </summary>
    Private Function verificaDati() As Boolean

        'VERIFICHE

        'descrizione
        If txtDescrizione.Text.Length = 0 Then
            MsgBox("Inserisci la descrizione!", vbExclamation, "Dati incompleti")
            txtDescrizione.Focus()
            Return False
        End If

        'centro di costo
        If cmbCdc.SelectedIndex < 0 Then
            MsgBox("Selezionare il centro di costo!", vbExclamation, "Dati incompleti")
            cmbCdc.Focus()
            Return False
        End If

        'rumore in db
        If txtDb.Text.Length = 0 Or txtDb.Text = "0" Then
            MsgBox("Inserire il rumore in db!", vbExclamation, "Dati incompleti")
            txtDb.Focus()
            Return False
        End If

        'cemento
        If chkCemento.Checked And (txtCemento.Text.Length = 0 Or txtCemento.Text = "0") Then
            MsgBox("Inserire il cemento!", vbExclamation, "Dati incompleti")
            txtCemento.Focus()
            Return False
        End If

        'fluidificante
        If chkCemento.Checked And (txtFluidificante.Text.Length = 0) Then
            MsgBox("Inserire il fluidificante!", vbExclamation, "Dati incompleti")
            txtFluidificante.Focus()
            Return False
        End If

        'zona
        If optGenerale.Checked = False And optNord.Checked = False And optSud.Checked = False And optEstensioneSud.Checked = False And optEstensioneNord.Checked = False Then
            MsgBox("Selezionare la zona!", vbExclamation, "Dati incompleti")
            optNord.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Shows or hides the cement and fluidificante inputs and their labels to match the checkbox.
    ''' This also runs when SvuotaCampi or the double-click set Checked from code.
    ''' </summary>
    Private Sub chkCemento_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCemento.CheckedChanged
        If chkCemento.Checked Then
            txtCemento.Visible = True
            txtFluidificante.Visible = True
            lblCemento.Visible = True
            lblFluidificante.Visible = True
            lblFluidificante1.Visible = True
        Else
            txtCemento.Visible = False
            txtFluidificante.Visible = False
            lblCemento.Visible = False
            lblFluidificante.Visible = False
            lblFluidificante1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Initial mode: only New and Restore are enabled, and the Enter key triggers New.
    ''' </summary>
    Private Sub ModalitaIniziale()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True

        AcceptButton = cmdNuovo
    End Sub

    ''' <summary>
    ''' Edit mode after a row is chosen: Delete and Modify are enabled, and Enter triggers Modify.
    ''' </summary>
    Private Sub ModModifica()
        cmdElimina.Enabled = True
        cmdModifica.Enabled = True
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True

        AcceptButton = cmdModifica
    End Sub

    ''' <summary>
    ''' Insert mode: Inserisci is enabled while Delete and Modify are not, and Enter triggers
    ''' Inserisci.
    ''' </summary>
    Private Sub ModInserimento()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = True
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True

        AcceptButton = cmdInserisci
    End Sub

    ''' <summary>
    ''' Enables the same set of controls that DisabilitaCampi locks.
    ''' </summary>
    Private Sub AbilitaCampi()
        cmbCdc.Enabled = True
        txtCemento.Enabled = True
        txtDb.Enabled = True
        txtDescription.Enabled = True
        txtDescrizione.Enabled = True
        txtFluidificante.Enabled = True

        optGenerale.Enabled = True
        optNord.Enabled = True
        optEstensioneSud.Enabled = True
        optEstensioneNord.Enabled = True
        optSud.Enabled = True

        chkBattuti.Enabled = True
        chkCemento.Enabled = True
        chkColtivazione.Enabled = True
        chkEsplorazione.Enabled = True
        chkManutenzione.Enabled = True
        chkOfficina.Enabled = True
        chkRampe.Enabled = True
        chkRipiena.Enabled = True
    End Sub

    Private Sub DisabilitaCampi()
        cmbCdc.Enabled = False
        txtCemento.Enabled = False
        txtDb.Enabled = False
        txtDescription.Enabled = False
        txtDescrizione.Enabled = False
        txtFluidificante.Enabled = False

        optGenerale.Enabled = False
        optNord.Enabled = False
        optEstensioneSud.Enabled = False
        optEstensioneNord.Enabled = False
        optSud.Enabled = False

        chkBattuti.Enabled = False
        chkCemento.Enabled = False
        chkColtivazione.Enabled = False
        chkEsplorazione.Enabled = False
        chkManutenzione.Enabled = False
        chkOfficina.Enabled = False
        chkRampe.Enabled = False
        chkRipiena.Enabled = False
    End Sub

    ''' <summary>
    ''' Resets every input. Unchecking chkCemento also hides the cement fields through its handler,
    ''' and clearing all zone options means verificaDati will ask for a zone again.
    ''' </summary>
    Private Sub SvuotaCampi()
        cmbCdc.SelectedIndex = -1
        txtCemento.Text = ""
        txtDb.Text = ""
        txtDescription.Text = ""
        txtDescrizione.Text = ""
        txtFluidificante.Text = ""

        chkBattuti.Checked = False
        chkCemento.Checked = False
        chkColtivazione.Checked = False
        chkEsplorazione.Checked = False
        chkManutenzione.Checked = False
        chkOfficina.Checked = False
        chkRampe.Checked = False
        chkRipiena.Checked = False

        optGenerale.Checked = False
        optNord.Checked = False
        optEstensioneSud.Checked = False
        optEstensioneNord.Checked = False
        optSud.Checked = False
    End Sub

    ''' <summary>
    ''' Fills the combo and the grid first, then locks and clears the fields and sets the initial
    ''' button mode.
    ''' </summary>
    Private Sub frmLavori_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        CaricaCdc()
        AggiornaGriglia()
        DisabilitaCampi()
        SvuotaCampi()
        ModalitaIniziale()

    End Sub

    ''' <summary>
    ''' Validates the fields, builds a new job from them, passes it to InserisciRecord and, on
    ''' success, refreshes the form.
    ''' </summary>
    Private Sub cmdInserisci_Click(sender As System.Object, e As System.EventArgs) Handles cmdInserisci.Click
        Dim nuovoLavoro As New lavori.lavoro

        If verificaDati() Then
            'CREAZIONE NUOVO RECORD

            nuovoLavoro.id = datiLavori.getMaxId
            nuovoLavoro.descrizione = txtDescrizione.Text
            nuovoLavoro.description = txtDescription.Text
            nuovoLavoro.attivo = True
            nuovoLavoro.battuti = chkBattuti.Checked
            ' SelectedItem is the description string; looking it up in cdcCaricati gives the cost
            ' centre whose id is stored. verificaDati has already ensured a selection exists.
            Dim cdcSelezionato As cdc.elementoCdc = cdcCaricati(cmbCdc.SelectedItem)
            nuovoLavoro.cdc = cdcSelezionato.id
            ' With the cement box unticked both amounts are stored as 0, which the double-click
            ' reads back as "no cement".
            If chkCemento.Checked Then
                ' Numeric text goes through utility.ConvertiAVirgola before it is assigned; modify
                ' uses the same conversion.
                nuovoLavoro.cemento = utility.ConvertiAVirgola(txtCemento.Text)
                nuovoLavoro.fluidificante = utility.ConvertiAVirgola(txtFluidificante.Text)
            Else
                nuovoLavoro.cemento = 0
                nuovoLavoro.fluidificante = 0
            End If
            nuovoLavoro.coltivazione = chkColtivazione.Checked
            nuovoLavoro.db = utility.ConvertiAVirgola(txtDb.Text)
            nuovoLavoro.esplorazione = chkEsplorazione.Checked
            nuovoLavoro.manutenzione = chkManutenzione.Checked
            nuovoLavoro.officina = chkOfficina.Checked
            ' posizione and preparazione are always written as 0 and False, on insert and on
            ' modify alike.
            nuovoLavoro.posizione = 0
            nuovoLavoro.preparazione = False
            nuovoLavoro.rampe = chkRampe.Checked
            nuovoLavoro.ripiena = chkRipiena.Checked
            ' Zone codes: Nord 0, Sud 1, Generale 2, Estensione Sud 3, Estensione Nord 4. If more
            ' than one option were checked, the last test would win.
            If optNord.Checked Then
                nuovoLavoro.zona = 0
            End If
            If optSud.Checked Then
                nuovoLavoro.zona = 1
            End If
            If optGenerale.Checked Then
                nuovoLavoro.zona = 2
            End If
            If optEstensioneSud.Checked Then
                nuovoLavoro.zona = 3
            End If
            If optEstensioneNord.Checked Then
                nuovoLavoro.zona = 4
            End If

            'INSERIMENTO DEL RECORD
            Try
                ' On success the form is cleared and locked. On failure the entered data stays in
                ' the fields so the user can retry, and the error is shown and logged.
                datiLavori.InserisciRecord(nuovoLavoro)
                SvuotaCampi()
                DisabilitaCampi()
                AggiornaGriglia()
                ModInserimento()
            Catch ex As Exception
                MsgBox("Errore inserimento nuovo lavoro. " & ex.Message, vbCritical, "Errore inserimento lavoro")
                utility.LogErrore("frmLavori", "Errore inserimento nuovo lavoro. " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Starts a new entry: clears and unlocks the fields, switches to insert mode and puts the
    ''' cursor on the description.
    ''' </summary>
    Private Sub cmdNuovo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        AbilitaCampi()
        ModInserimento()
        txtDescrizione.Focus()
    End Sub

    ''' <summary>
    ''' After confirmation and validation, writes the field values into lavoroCorrente and passes it
    ''' to modificaRecord. This needs a prior double-click, because the button is enabled only by
    ''' ModModifica.
    ''' </summary>
    Private Sub cmdModifica_Click(sender As System.Object, e As System.EventArgs) Handles cmdModifica.Click
        If MsgBox("Modificare i dati del lavoro selezionato?", vbQuestion + vbYesNo, "Conferma") = MsgBoxResult.Yes Then
            If verificaDati() Then
                'MODIFICA DELLE INFORMAZIONI
                With lavoroCorrente
                    .descrizione = txtDescrizione.Text
                    .description = txtDescription.Text
                    ' Saving through this form always marks the job as active.
                    .attivo = True
                    .battuti = chkBattuti.Checked
                    Dim cdcSelezionato As cdc.elementoCdc = cdcCaricati(cmbCdc.SelectedItem)
                    .cdc = cdcSelezionato.id
                    ' CDbl makes both branches of If a Double. For example, with the box unticked
                    ' the result is 0.
                    .cemento = If(chkCemento.Checked, CDbl(utility.ConvertiAVirgola(txtCemento.Text)), 0)
                    .coltivazione = chkColtivazione.Checked
                    .db = utility.ConvertiAVirgola(txtDb.Text)
                    .esplorazione = chkEsplorazione.Checked
                    .fluidificante = If(chkCemento.Checked, CDbl(utility.ConvertiAVirgola(txtFluidificante.Text)), 0)
                    .manutenzione = chkManutenzione.Checked
                    .officina = chkOfficina.Checked
                    .posizione = 0
                    .preparazione = False
                    .rampe = chkRampe.Checked
                    .ripiena = chkRipiena.Checked
                    If optNord.Checked Then
                        .zona = 0
                    End If
                    If optSud.Checked Then
                        .zona = 1
                    End If
                    If optGenerale.Checked Then
                        .zona = 2
                    End If
                    If optEstensioneSud.Checked Then
                        .zona = 3
                    End If
                    If optEstensioneNord.Checked Then
                        .zona = 4
                    End If
                End With

                ' After a successful update the form returns to its initial mode, so another row
                ' must be double-clicked before the next edit.
                Try
                    datiLavori.modificaRecord(lavoroCorrente)
                    DisabilitaCampi()
                    SvuotaCampi()
                    AggiornaGriglia()
                    ModalitaIniziale()
                Catch ex As Exception
                    MsgBox("Errore modifica nuovo lavoro. " & ex.Message, vbCritical, "Errore modifica lavoro")
                    utility.LogErrore("frmLavori", "Errore modifica lavoro. " & ex.Message)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, passes lavoroCorrente to disattivaLavoro, then clears the fields,
    ''' rebuilds the grid and returns to the initial mode.
    ''' </summary>
    Private Sub cmdElimina_Click(sender As System.Object, e As System.EventArgs) Handles cmdElimina.Click
        If MsgBox("Eliminare il lavoro selezionato?", vbQuestion + vbYesNo, "Conferma") = MsgBoxResult.Yes Then

            Try
                datiLavori.disattivaLavoro(lavoroCorrente)
                SvuotaCampi()
                DisabilitaCampi()
                AggiornaGriglia()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox("Errore eliminazione lavoro selezionato. " & ex.Message, vbCritical, "Errore eliminazione lavoro")
                utility.LogErrore("frmLavori", "Errore eliminazione lavoro selezionato. " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reloads the jobs and rebuilds the grid from a new DataTable. Header texts and alignment are
    ''' set by column index, so they depend on the order of the dt.Columns.Add calls: moving a
    ''' column shifts the headers and the 11 to 13 alignment range.
    ''' </summary>
    Public Sub AggiornaGriglia()
        Dim dt As New DataTable
        Dim rigaDt As DataRow
        Dim styleCemento As New DataGridViewCellStyle

        Try

            'CARICO I LAVORI
            datiLavori.CaricaLavori()
            lavoriCaricati = datiLavori.getLavoriAttivi


            'COSTRUISCO LA TABELLA
            dt.Columns.Add("id")
            dt.Columns.Add("zona", Type.GetType("System.String"))
            dt.Columns.Add("descrizione", Type.GetType("System.String"))
            dt.Columns.Add("cdc", Type.GetType("System.String"))
            dt.Columns.Add("coltivazione", Type.GetType("System.Boolean"))
            dt.Columns.Add("ripiena", Type.GetType("System.Boolean"))
            dt.Columns.Add("battuti", Type.GetType("System.Boolean"))
            dt.Columns.Add("rampe", Type.GetType("System.Boolean"))
            dt.Columns.Add("esplorazione", Type.GetType("System.Boolean"))
            dt.Columns.Add("manutenzione", Type.GetType("System.Boolean"))
            dt.Columns.Add("officina", Type.GetType("System.Boolean"))
            dt.Columns.Add("cemento", Type.GetType("System.Double"))
            dt.Columns.Add("fluidificante", Type.GetType("System.Double"))
            dt.Columns.Add("db", Type.GetType("System.Double"))
            dt.Columns.Add("description", Type.GetType("System.String"))

            'RIEMPIO LA TABELLA
            For Each lav As lavori.lavoro In lavoriCaricati.Values
                rigaDt = dt.NewRow

                rigaDt.Item("id") = lav.id
                rigaDt.Item("descrizione") = lav.descrizione
                ' Turns the zone code into its label; any code outside 0 to 4 leaves the cell
                ' empty.
                If lav.zona = 0 Then rigaDt.Item("zona") = "Rod. Nord"
                If lav.zona = 1 Then rigaDt.Item("zona") = "Rod. Sud"
                If lav.zona = 2 Then rigaDt.Item("zona") = "Generale"
                If lav.zona = 3 Then rigaDt.Item("zona") = "Esten. Sud"
                If lav.zona = 4 Then rigaDt.Item("zona") = "Esten. Nord"
                rigaDt.Item("cdc") = lav.descrizioneCdc
                rigaDt.Item("coltivazione") = lav.coltivazione
                rigaDt.Item("ripiena") = lav.ripiena
                rigaDt.Item("battuti") = lav.battuti
                rigaDt.Item("rampe") = lav.rampe
                rigaDt.Item("esplorazione") = lav.esplorazione
                rigaDt.Item("manutenzione") = lav.manutenzione
                rigaDt.Item("officina") = lav.officina
                rigaDt.Item("cemento") = lav.cemento
                rigaDt.Item("fluidificante") = lav.fluidificante
                rigaDt.Item("db") = lav.db
                rigaDt.Item("description") = lav.description

                dt.Rows.Add(rigaDt)
            Next

            'CARICO IN GRIGLIA

            grdLavori.DataSource = dt

            ' The id column is hidden but is still read by name in the double-click handler.
            grdLavori.Columns(0).Visible = False
            grdLavori.Columns(1).HeaderText = "Zona"
            grdLavori.Columns(2).HeaderText = "Descrizione"
            grdLavori.Columns(3).HeaderText = "Centro di Costo"
            grdLavori.Columns(4).HeaderText = "Coltivazione"
            grdLavori.Columns(5).HeaderText = "Ripiena"
            grdLavori.Columns(6).HeaderText = "Battuti"
            grdLavori.Columns(7).HeaderText = "Rampe"
            grdLavori.Columns(8).HeaderText = "Esplorazione"
            grdLavori.Columns(9).HeaderText = "Manutenzione"
            grdLavori.Columns(10).HeaderText = "Officina"
            grdLavori.Columns(11).HeaderText = "Cemento"
            grdLavori.Columns(12).HeaderText = "Fluidificante"
            grdLavori.Columns(13).HeaderText = "Rumore (dB)"
            grdLavori.Columns(14).HeaderText = "Description"

            grdLavori.AutoResizeColumns()
            grdLavori.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' The sort uses the zone labels as text, so rows come in alphabetical order of label;
            ' for example "Esten. Nord" comes before "Generale".
            grdLavori.Sort(grdLavori.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

            ' Right-aligns the cemento, fluidificante and dB columns, indexes 11 to 13.
            styleCemento.Alignment = DataGridViewContentAlignment.MiddleRight
            For i As Integer = 11 To 13
                grdLavori.Columns(i).DefaultCellStyle = styleCemento
            Next

        Catch ex As Exception
            ' Load or binding errors are reported and logged rather than raised to the caller.
            MsgBox("Errore aggiornamento griglia. " & ex.Message, vbCritical, "Errore")
            utility.LogErrore("frmLavori", "Errore aggiornamento griglia. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the row of the first selected cell, reads its hidden id, fetches that job from
    ''' lavoriCaricati and copies it into the fields for editing.
    ''' </summary>
    Private Sub grdLavori_DoubleClick(sender As System.Object, e As System.EventArgs) Handles grdLavori.DoubleClick
        If grdLavori.SelectedCells.Count > 0 Then
            Dim rowNumber As Int32 = grdLavori.SelectedCells(0).RowIndex
            Dim dgRow = grdLavori.Rows(rowNumber)

            Dim idLavoro As Integer = Int(dgRow.Cells("id").Value)

            lavoroCorrente = lavoriCaricati(idLavoro)
            SvuotaCampi()

            With lavoroCorrente
                ' The cost centre is found among the active ones by id, and the combo is then
                ' selected by its description text.
                Dim cdcCorrente As cdc.elementoCdc = datiCdc.getElencoCdcAttivi.Item(.cdc)
                cmbCdc.SelectedItem = cdcCorrente.descrizione
                ' The cement box is ticked when either amount is non-zero, and both values are
                ' shown.
                If .cemento <> 0 Or .fluidificante <> 0 Then
                    chkCemento.Checked = True
                    txtCemento.Text = .cemento
                    txtFluidificante.Text = .fluidificante
                Else
                    chkCemento.Checked = False
                End If
                txtDb.Text = .db
                txtDescription.Text = .description
                txtDescrizione.Text = .descrizione

                ' Reverse of the zone mapping used on save: code 0 selects Nord, and so on up to 4
                ' for Estensione Nord.
                If .zona = 0 Then
                    optNord.Checked = True
                End If
                If .zona = 1 Then
                    optSud.Checked = True
                End If
                If .zona = 2 Then
                    optGenerale.Checked = True
                End If
                If .zona = 3 Then
                    optEstensioneSud.Checked = True
                End If
                If .zona = 4 Then
                    optEstensioneNord.Checked = True
                End If

                chkBattuti.Checked = .battuti
                chkCemento.Checked = Not .cemento = 0
                chkColtivazione.Checked = .coltivazione
                chkEsplorazione.Checked = .esplorazione
                chkManutenzione.Checked = .manutenzione
                chkOfficina.Checked = .officina
                chkRampe.Checked = .rampe
                chkRipiena.Checked = .ripiena
            End With

            ' Enables Modify and Delete and unlocks the fields so the loaded job can be changed.
            ModModifica()
            AbilitaCampi()
        End If
    End Sub

    ''' <summary>
    ''' Opens the restore form as an MDI child of frmMain, passing the "lavoro" kind and this form's
    ''' data object.
    ''' </summary>
    Private Sub cmdRipristina_Click(sender As System.Object, e As System.EventArgs) Handles cmdRipristina.Click
        frmRipristina.MdiParent = frmMain
        frmRipristina.CaricaElenco("lavoro", datiLavori)
        frmRipristina.Show()
    End Sub

    Private Sub optGenerale_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optGenerale.CheckedChanged

    End Sub
End Class
