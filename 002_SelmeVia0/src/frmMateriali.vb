' Windows Forms screen for maintaining the materials list: it loads everything through one
' Materiali object, shows the descriptions in a list box, and lets the user pick a material to
' edit or delete, or start a new one. The selected material lives in materialeCorrente, and
' VerificaDati must pass before cmdModifica or cmdInserisci build a record and hand it back to
' Materiali. ModalitaIniziale, ModModifica and ModInserimento switch which buttons work and which
' one Enter triggers, while AbilitaInserimento and DisabilitaInserimento lock or unlock the edit
' fields. Restore, import, code update and CSV export open other forms or helpers.
Imports PMClasses

Public Class frmMateriali

    ''' <summary>
    ''' Single data holder shared by every handler here; getMateriali returns it, and cmdRipristina
    ''' passes it to frmRipristina.
    ''' </summary>
    Dim datiMateriali As New Materiali
    ''' <summary>
    ''' Set only by selecting a list entry; cmdModifica, cmdElimina and VerificaDati in modify mode
    ''' all act on it.
    ''' </summary>
    Dim materialeCorrente As Materiali.materiale

    Private Sub frmMateriali_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mat As PMClasses.Materiali.materiale
        ' If loading fails, the error is logged and shown, but the form still goes on to set up an
        ' empty list and the initial button state.
        Try
            'carico tutti i materiali
            datiMateriali.Carica()
            For Each mat In datiMateriali.getElencoMateriali
                lstMateriali.Items.Add(mat.descrizione)
            Next
        Catch ex As Exception
            utility.LogErrore("frmMateriali", "Errore caricamento elenco materiali. " & ex.Message)
            MsgBox("Errore nel caricamento dei dati dal database:" & ex.Message, MsgBoxStyle.Critical, "Gestione Materiali")
        End Try
        ' These states are partly overwritten by ModalitaIniziale below, so cmdImporta ends up
        ' enabled and cmdModifica disabled.
        cmdElimina.Enabled = False
        cmdImporta.Enabled = False
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True
        materialeCorrente = Nothing

        ModalitaIniziale()
        DisabilitaInserimento()
        SvuotaCampi()
    End Sub


    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, which shows a message, moves focus
    ''' to the offending field and returns False; if none fail, the True set at the start is
    ''' returned.
    ''' </summary>
    Private Function VerificaDati(Optional ByVal modModifica As Boolean = False) As Boolean

        Dim mat As PMClasses.Materiali.materiale
        VerificaDati = True

        If txtDescrizione.Text.Length = 0 Then
            MsgBox("Descrizione del materiale non inserita!", MsgBoxStyle.Exclamation, "Dati incompleti")
            txtDescrizione.Focus()
            Return False
        End If
        ' Active materials are checked on insert and on modify, where the material itself is left
        ' out; deleted materials only on insert.
        'controllo che non esista già
        For Each mat In datiMateriali.getElencoMateriali
            ' In modify mode the current material is skipped by id, so keeping its own description
            ' is allowed, and materialeCorrente must already be set. Both descriptions pass
            ' through utility.EliminaSpazi before they are compared.
            If (Not modModifica OrElse mat.id <> materialeCorrente.id) AndAlso utility.EliminaSpazi(mat.descrizione) = utility.EliminaSpazi(txtDescrizione.Text) Then
                MsgBox("Esiste già un materiale con la stessa descrizione!", MsgBoxStyle.Exclamation, "Dati non corretti")
                txtDescrizione.Focus()
                txtDescrizione.SelectAll()
                Return False
            End If
        Next
        If modModifica = False Then 'in caso di inserimento
            'controllo che non sia tra quelli eliminati
            For Each mat In datiMateriali.getElencoMaterialiInattivi
                If utility.EliminaSpazi(mat.descrizione) = utility.EliminaSpazi(txtDescrizione.Text) Then
                    MsgBox("Esiste già un materiale con la stessa descrizione tra i materiali eliminati! Per riabilitarlo all'inserimento selezionare Ripristina Materiali Eliminati", MsgBoxStyle.Exclamation, "Dati non corretti")
                    txtDescrizione.Focus()
                    txtDescrizione.SelectAll()
                    Return False
                End If
            Next
        End If

        ' Having no usage checked is only a warning: answering Yes continues with the other
        ' checks. chkInsMensile is not one of the usage boxes tested.
        If Not (chkColtivazione.Checked Or chkManutenzione.Checked Or chkOfficina.Checked Or chkPreparazione.Checked Or chkRipiena.Checked) Then
            If MsgBox("Non è stato selezionato nessun utilizzo per il materiale. Procedere comunque con l'inserimento?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Dati incompleti") = MsgBoxResult.No Then
                chkPreparazione.Focus()
                Return False
            End If
        End If

        ' The unit must be 1 to 15 characters long, so a 16-character unit is rejected with its
        ' text selected for correction.
        If txtUnita.Text.Length = 0 Then
            MsgBox("Unità di misura non inserita!", MsgBoxStyle.Exclamation, "Dati incompleti")
            txtUnita.Focus()
            Return False
        ElseIf txtUnita.Text.Length > 15 Then
            MsgBox("Unità di misura troppo lunga (massimo 15 caratteri)!", MsgBoxStyle.Exclamation, "Dati errati")
            txtUnita.Focus()
            txtUnita.SelectAll()
            Return False
        End If

        If chkConversione.Checked Then
            ' ConvertiAVirgola rewrites the box's own text, so the CDbl calls in the insert and
            ' modify handlers later parse this converted text.
            txtPeso.Text = utility.ConvertiAVirgola(txtPeso.Text)
            ' Rejects an empty value, the exact text "0" and anything IsNumeric refuses. When
            ' conversion is off, the weight is not checked, because the box then holds "0".
            If txtPeso.Text = "0" Or txtPeso.Text.Length = 0 Or Not IsNumeric(txtPeso.Text) Then
                MsgBox("Peso per la conversione non valido!", MsgBoxStyle.Exclamation, "Dati errati")
                txtPeso.Focus()
                txtPeso.SelectAll()
                Return False
            End If
        End If

    End Function

    ''' <summary>
    ''' Neither this method nor AbilitaInserimento touches txtPeso, chkCemento or chkFluidificante;
    ''' txtPeso is enabled only by chkConversione_CheckedChanged.
    ''' </summary>
    Private Sub DisabilitaInserimento()
        txtDescrizione.Enabled = False
        txtUnita.Enabled = False
        txtCodice.Enabled = False
        nudCosto.Enabled = False
        grpUtilizzo.Enabled = False
        chkColtivazione.Enabled = False
        chkInsMensile.Enabled = False
        chkManutenzione.Enabled = False
        chkOfficina.Enabled = False
        chkPreparazione.Enabled = False
        chkRipiena.Enabled = False
        chkConversione.Enabled = False
        chkInsAutoRipiena.Enabled = False
        nudValMQRipiena.Enabled = False
    End Sub
    ''' <summary>
    ''' nudValMQRipiena is not enabled here; chkInsAutoRipiena_CheckedChanged enables it when that
    ''' box is checked.
    ''' </summary>
    Private Sub AbilitaInserimento()
        txtDescrizione.Enabled = True
        txtUnita.Enabled = True
        txtCodice.Enabled = True
        nudCosto.Enabled = True
        grpUtilizzo.Enabled = True
        chkColtivazione.Enabled = True
        chkInsMensile.Enabled = True
        chkManutenzione.Enabled = True
        chkOfficina.Enabled = True
        chkPreparazione.Enabled = True
        chkRipiena.Enabled = True
        chkConversione.Enabled = True
        chkInsAutoRipiena.Enabled = True
    End Sub

    Private Sub lstMateriali_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMateriali.SelectedIndexChanged

        Dim mat As PMClasses.Materiali.materiale

        ' The material is found by matching its description to the selected text. If several
        ' match, the last one wins. If none match, materialeCorrente keeps its previous value.
        For Each mat In datiMateriali.getElencoMateriali
            If mat.descrizione = lstMateriali.SelectedItem Then materialeCorrente = mat
        Next

        txtDescrizione.Text = materialeCorrente.descrizione
        chkPreparazione.Checked = materialeCorrente.preparazione
        chkColtivazione.Checked = materialeCorrente.coltivazione
        chkRipiena.Checked = materialeCorrente.ripiena
        chkManutenzione.Checked = materialeCorrente.manutenzione
        chkOfficina.Checked = materialeCorrente.officina
        chkInsMensile.Checked = materialeCorrente.insMensile
        txtUnita.Text = materialeCorrente.unita
        txtCodice.Text = materialeCorrente.codiceMagazzino
        nudCosto.Value = materialeCorrente.costo
        ' A nonzero weight means conversion is on. Changing chkConversione fires its handler,
        ' which enables txtPeso, or resets it to "0" and disables it.
        If materialeCorrente.peso <> 0 Then
            chkConversione.Checked = True
            txtPeso.Text = materialeCorrente.peso
        Else
            chkConversione.Checked = False
        End If
        AbilitaInserimento()
        ModModifica()
        ' The checkbox is set before the value because its handler zeroes and disables
        ' nudValMQRipiena when unchecked; the stored value on the next line then takes effect.
        chkInsAutoRipiena.Checked = materialeCorrente.insAutoRipiena
        nudValMQRipiena.Value = materialeCorrente.valorePerMQRipiena

        chkCemento.Checked = materialeCorrente.Cemento
        chkFluidificante.Checked = materialeCorrente.Fluidificante
    End Sub

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click

        ' Answering No leaves the data and the screen untouched.
        If MsgBox("Eliminare il materiale selezionato dall'anagrafica?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Conferma eliminazione") = MsgBoxResult.No Then Exit Sub


        ' Whether deletion succeeds or fails, the fields are cleared and the form returns to the
        ' initial mode afterwards.
        Try
            datiMateriali.eliminaMateriale(materialeCorrente)
            AggiornaLista()
        Catch ex As Exception
            MsgBox("Errore nel caricamento dei dati dal database:" & ex.Message, MsgBoxStyle.Critical, "Gestione Materiali")
            utility.LogErrore("frmMateriali", "EliminaMateriale - " & ex.Message)
        End Try
        SvuotaCampi()
        DisabilitaInserimento()
        ModalitaIniziale()
    End Sub
    Private Sub SvuotaCampi()

        txtDescrizione.Text = ""
        txtUnita.Text = ""
        ' The weight resets to "0" rather than empty so that the CDbl in the insert and modify
        ' handlers can parse it when conversion is off.
        txtPeso.Text = "0"
        txtCodice.Text = ""
        nudCosto.Value = 0
        chkColtivazione.Checked = False
        chkInsMensile.Checked = False
        chkManutenzione.Checked = False
        chkOfficina.Checked = False
        chkPreparazione.Checked = False
        chkRipiena.Checked = False
        chkConversione.Checked = False
        ' nudValMQRipiena is not reset directly; it is zeroed through
        ' chkInsAutoRipiena_CheckedChanged only when this box actually changes from checked.
        chkInsAutoRipiena.Checked = False

        chkCemento.Checked = False
        chkFluidificante.Checked = False
    End Sub
    ''' <summary>
    ''' Each of the three mode methods sets the same six buttons and picks the AcceptButton fired by
    ''' Enter: cmdNuovo here, cmdModifica for editing, cmdInserisci for a new entry.
    ''' </summary>
    Private Sub ModalitaIniziale()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdImporta.Enabled = True
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True

        Me.AcceptButton = cmdNuovo
    End Sub
    Private Sub ModModifica()
        cmdElimina.Enabled = True
        cmdModifica.Enabled = True
        cmdImporta.Enabled = True
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True

        Me.AcceptButton = cmdModifica
    End Sub
    Private Sub ModInserimento()
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdImporta.Enabled = True
        cmdInserisci.Enabled = True
        cmdNuovo.Enabled = True
        cmdRipristina.Enabled = True

        Me.AcceptButton = cmdInserisci
    End Sub
    ''' <summary>
    ''' Rebuilds the list from the current contents of datiMateriali without calling Carica again.
    ''' </summary>
    Public Sub AggiornaLista()
        lstMateriali.Items.Clear()
        For Each mat In datiMateriali.getElencoMateriali
            lstMateriali.Items.Add(mat.descrizione)
        Next
    End Sub

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        ModInserimento()
        AbilitaInserimento()
        txtDescrizione.Focus()
    End Sub

    ''' <summary>
    ''' Opens the default frmRipristina instance inside frmMain, giving it the "materiale" kind and
    ''' this form's data object.
    ''' </summary>
    Private Sub cmdRipristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRipristina.Click
        frmRipristina.MdiParent = frmMain
        frmRipristina.CaricaElenco("materiale", datiMateriali)
        frmRipristina.Show()

    End Sub

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click

        ' Field values are copied into materialeCorrente only after validation passes with modify
        ' rules, which exclude the material itself from the duplicate check.
        If VerificaDati(True) Then
            materialeCorrente.descrizione = txtDescrizione.Text
            materialeCorrente.coltivazione = chkColtivazione.Checked
            materialeCorrente.insMensile = chkInsMensile.Checked
            materialeCorrente.manutenzione = chkManutenzione.Checked
            materialeCorrente.officina = chkOfficina.Checked
            materialeCorrente.preparazione = chkPreparazione.Checked
            materialeCorrente.ripiena = chkRipiena.Checked
            materialeCorrente.unita = txtUnita.Text
            materialeCorrente.peso = CDbl(txtPeso.Text)
            materialeCorrente.codiceMagazzino = txtCodice.Text
            materialeCorrente.costo = nudCosto.Value
            materialeCorrente.insAutoRipiena = chkInsAutoRipiena.Checked
            materialeCorrente.valorePerMQRipiena = nudValMQRipiena.Value
            materialeCorrente.Cemento = chkCemento.Checked
            materialeCorrente.Fluidificante = chkFluidificante.Checked
            materialeCorrente.valorePerMQRipiena = nudValMQRipiena.Value
            Try
                datiMateriali.modificaMateriale(materialeCorrente, False)
                ' Only after a successful save are the fields cleared and the list refreshed; on
                ' failure they keep the edits so the user can retry.
                SvuotaCampi()
                DisabilitaInserimento()
                AggiornaLista()

                ModalitaIniziale()
            Catch ex As Exception
                utility.LogErrore("frmMateriali", "Errore modifica materiale. " & ex.Message)
                MsgBox("Errore nella modifica del materiale:" & ex.Message, MsgBoxStyle.Critical, "Gestione Materiali")
            End Try
        End If
    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click

        Dim materiale As Materiali.materiale
        If VerificaDati(False) Then
            ' The new id is whatever datiMateriali.getMaxId returns; the record is created active
            ' with position 0.
            materiale.id = datiMateriali.getMaxId
            materiale.descrizione = txtDescrizione.Text
            materiale.attivo = True
            materiale.coltivazione = chkColtivazione.Checked
            materiale.insMensile = chkInsMensile.Checked
            materiale.manutenzione = chkManutenzione.Checked
            materiale.officina = chkOfficina.Checked
            materiale.posizione = 0

            materiale.preparazione = chkPreparazione.Checked
            materiale.ripiena = chkRipiena.Checked
            materiale.unita = txtUnita.Text
            ' txtPeso is either validated and converted by VerificaDati or still "0" with
            ' conversion off, so CDbl receives one of those two values.
            materiale.peso = CDbl(txtPeso.Text)
            materiale.codiceMagazzino = txtCodice.Text
            materiale.costo = nudCosto.Value
            materiale.insAutoRipiena = chkInsAutoRipiena.Checked
            materiale.valorePerMQRipiena = nudValMQRipiena.Value

            materiale.Cemento = chkCemento.Checked
            materiale.Fluidificante = chkFluidificante.Checked
            Try
                datiMateriali.InserisciMateriale(materiale)
                ' The list is refreshed before the fields are cleared, and after any failure the
                ' entered data stays on screen.
                AggiornaLista()
                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()
            Catch ex As Exception

                utility.LogErrore("frmMateriali", "Errore inserimento materiale. " & ex.Message)
                MsgBox("Errore nell'inserimento del materiale:" & ex.Message, MsgBoxStyle.Critical, "Gestione Materiali")
            End Try
        End If
    End Sub

    Private Sub cmdImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImporta.Click
        ' Opens the shared import form in "carica" mode; cmdAggiornaCod opens the same form in
        ' "codici" mode.
        frmImportaMateriali.MdiParent = frmMain
        frmImportaMateriali.operazione = "carica"
        frmImportaMateriali.Show()

    End Sub

    ''' <summary>
    ''' Returns the live data object itself, not a reloaded one.
    ''' </summary>
    Public Function getMateriali() As Materiali
        Return datiMateriali
    End Function

    Private Sub chkConversione_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConversione.CheckedChanged

        ' Checking enables and focuses the weight box for input; unchecking resets it to "0" and
        ' disables it, which keeps the value valid for CDbl.
        If chkConversione.Checked Then
            txtPeso.Enabled = True
            txtPeso.SelectAll()
            txtPeso.Focus()
        Else
            txtPeso.Text = "0"
            txtPeso.Enabled = False
        End If

    End Sub

    Private Sub cmdAggiornaCod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAggiornaCod.Click
        frmImportaMateriali.MdiParent = frmMain
        frmImportaMateriali.operazione = "codici"
        frmImportaMateriali.Show()

    End Sub

    Private Sub chkInsAutoRipiena_CheckedChanged(sender As Object, e As EventArgs) Handles chkInsAutoRipiena.CheckedChanged
        ' Unchecking zeroes the per-square-metre value, so a material without automatic insertion
        ' is stored with 0.
        If Not chkInsAutoRipiena.Checked Then
            nudValMQRipiena.Value = 0
            nudValMQRipiena.Enabled = False
        Else
            nudValMQRipiena.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Export runs through ExportMaterialiHelper; on failure only a generic message is shown,
    ''' without the exception text and without a log entry.
    ''' </summary>
    Private Sub cmdEsporta_Click(sender As Object, e As EventArgs) Handles cmdEsporta.Click
        Try
            EVNODOR.Controls.Helpers.ExportMaterialiHelper.EsportaMaterialiCSV()
            MessageBox.Show("Esportazione completata", "Conferma", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Errore esportazione materiali", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
