' Lets the user record how much of a material was consumed over a date range, using materials
' flagged for monthly entry and a grid of the current year's consumption records. On load the
' fields are disabled, the material combo is filled, the buttons go to their initial mode and the
' grid is refreshed. Nuovo clears and enables the fields for input, and Inserisci validates them,
' saves a new record and returns the form to its initial state. Choosing a material sets
' materialeCorrente, which both the insert and the modify handlers read for the material id.
Imports PMClasses

Public Class frmConsumiMensili
    Private datiMateriali As New Materiali
    Private datiConsumi As New consumiMensili
    Private datiVisualizzati As System.Collections.ArrayList
    Private selezioneAbilitata As Boolean = False
    Private aggiornamentoAbilitato As Boolean = False
#Region "Variabili private della schermata"
    ''' <summary>
    ''' Set only by the combo selection handler; it keeps its last value when the selection is
    ''' cleared or nothing matches.
    ''' </summary>
    Private materialeCorrente As Materiali.materiale
    Private recordCorrente As consumiMensili.recordConsumi
#End Region
#Region "Gestione pulsanti"
    ''' <summary>
    ''' Nuovo stays enabled in every mode; the initial mode disables both save buttons, insert mode
    ''' enables only Inserisci and modify mode enables only Modifica.
    ''' </summary>
    Private Sub modIniziale()
        cmdNuovo.Enabled = True
        cmdInserisci.Enabled = False
        cmdModifica.Enabled = False
    End Sub
    Private Sub modModifica()
        cmdNuovo.Enabled = True
        cmdInserisci.Enabled = False
        cmdModifica.Enabled = True
    End Sub
    Private Sub modInserisci()
        cmdNuovo.Enabled = True
        cmdInserisci.Enabled = True
        cmdModifica.Enabled = False
    End Sub
#End Region

#Region "Gestione varie sui campi"
    Private Sub SvuotaCampi()
        ' An index of -1 clears the selection, and the quantity is reset to "0" so it passes the
        ' numeric check unchanged.
        cmbMateriale.SelectedIndex = -1
        txtQuantita.Text = "0"
    End Sub
    Private Sub AttivaCampi()
        Me.cmbMateriale.Enabled = True
        Me.dtpDataAl.Enabled = True
        Me.dtpDataDal.Enabled = True
        Me.txtQuantita.Enabled = True
    End Sub
    Private Sub DisattivaCampi()
        Me.cmbMateriale.Enabled = False
        Me.dtpDataAl.Enabled = False
        Me.dtpDataDal.Enabled = False
        Me.txtQuantita.Enabled = False
    End Sub
    ''' <summary>
    ''' The combo holds descriptions only, so the selection handler maps a choice back to its
    ''' material by matching the description against the full list.
    ''' </summary>
    Private Sub CaricaMateriali()
        datiMateriali.Carica()
        For Each currMat As Materiali.materiale In datiMateriali.getElencoMateriali
            If currMat.insMensile = True Then
                cmbMateriale.Items.Add(currMat.descrizione)
            End If
        Next
    End Sub
#End Region

    Private Sub frmConsumiMensili_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag is cleared for the setup steps and set again just before the first grid
        ' refresh.
        aggiornamentoAbilitato = False
        DisattivaCampi()
        CaricaMateriali()
        modIniziale()
        txtQuantita.Text = "0"
        aggiornamentoAbilitato = True
        AggiornaVista()
    End Sub

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        AttivaCampi()
        cmbMateriale.Focus()
        modInserisci()
    End Sub
    Private Sub AggiornaVista()
        Try
            ' The bounds run from 1 January to 31 December of the year taken from the current
            ' clock, so a new year starts with a new range.
            grdConsumi.DataSource = datiConsumi.caricaDati(New Date(Now.Year, 1, 1), New Date(Now.Year, 12, 31))
            With grdConsumi
                ' The indices assume the returned source has at least six columns in this order;
                ' otherwise the exception is shown in the message box below.
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).HeaderText = "Dal"
                .Columns(3).HeaderText = "Al"
                .Columns(4).HeaderText = "Materiale"
                .Columns(5).HeaderText = "Quantita"
                .AutoResizeColumns()
            End With
        Catch ex As Exception
            MsgBox("Errore visualizzazione dati consumi caricati. " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure, focusing that control; equal
    ''' start and end dates pass.
    ''' </summary>
    Private Function VerificaDati() As Boolean
        If cmbMateriale.SelectedIndex < 0 Then
            MsgBox("Selezionare il materiale!", _
             MsgBoxStyle.Exclamation, "Dati incompleti")
            cmbMateriale.Focus()
            Return False
        End If
        If dtpDataDal.Value > dtpDataAl.Value Then
            MsgBox("La data finale deve essere maggiore o uguale alla data iniziale!", _
            MsgBoxStyle.Exclamation, "Dati incompleti")
            dtpDataAl.Focus()
            Return False
        End If
        ' Or evaluates both sides, which is harmless here because IsNumeric also rejects an empty
        ' string.
        If txtQuantita.Text.Length = 0 Or Not IsNumeric(txtQuantita.Text) Then
            MsgBox("Verificare la quantità!", _
                  MsgBoxStyle.Exclamation, "Dati incompleti")
            txtQuantita.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click
        Dim recCorr As New consumiMensili.recordConsumi
        If VerificaDati() = False Then Exit Sub
        ' The id is whatever getMaxId returns, used without change.
        recCorr.id = datiConsumi.getMaxId
        recCorr.idMateriale = materialeCorrente.id
        recCorr.descMateriale = materialeCorrente.descrizione
        recCorr.dataInizio = dtpDataDal.Value
        recCorr.dataFine = dtpDataAl.Value
        ' The text goes through utility.ConvertiAPunto before it is stored in quantita.
        recCorr.quantita = utility.ConvertiAPunto(txtQuantita.Text)
        ' On success the grid is reloaded and the form reset; on failure the fields keep their
        ' values so the user can retry, and the error is logged.
        Try
            datiConsumi.InserisciRecord(recCorr)
            AggiornaVista()
            SvuotaCampi()
            DisattivaCampi()
            modIniziale()
        Catch ex As Exception
            MsgBox("Errore nell'effettuare l'inserimento!", _
                      MsgBoxStyle.Critical, _
                      "Inserimento non effettuato")
            utility.LogErrore("frmConsumiMensili", "Errore nell'inserimento di un nuovo record." & ex.Message)
        End Try
    End Sub

    Private Sub cmbMateriale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMateriale.SelectedIndexChanged
        Dim currMat As Materiali.materiale
        For Each currMat In datiMateriali.getElencoMateriali
            ' The first material whose description equals the selected text wins, so duplicate
            ' descriptions map to the earlier one.
            If currMat.descrizione = cmbMateriale.SelectedItem Then
                materialeCorrente = currMat
                lblUnita.Text = materialeCorrente.unita
                Exit For
            End If
        Next
    End Sub

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        ' Only a No answer aborts; the record is left untouched in that case.
        If MsgBox("Procedere con la modifica dei dati?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Conferma") = MsgBoxResult.No Then Exit Sub

        ' The fields of recordCorrente are overwritten from the controls, with the quantity
        ' assigned straight from the text box.
        recordCorrente.dataInizio = dtpDataDal.Value
        recordCorrente.dataFine = dtpDataAl.Value
        recordCorrente.idMateriale = materialeCorrente.id
        recordCorrente.quantita = txtQuantita.Text
        Try
            datiConsumi.ModificaRecord(recordCorrente)
            AggiornaVista()
            SvuotaCampi()
            DisattivaCampi()
            modIniziale()
        Catch ex As Exception
            utility.LogErrore("frmConsumiMensili", "Errore nella modifica del record. " & ex.Message)
            MsgBox("Errore nell'aggiornamento del record!", _
                            MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub
End Class
