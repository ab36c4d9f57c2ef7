' Lists, adds, edits and deletes the reading descriptions of the machine whose id is in
' idMacchinaCorrente, all through the one dataContext held by the form. A grid double-click loads
' a record into descrizioneCorrente and the text box, and the Modify and Delete buttons then act
' on that entity. The three mode routines set which buttons are enabled and which one Enter
' presses. Each successful save reloads the grid, clears and locks the field and returns to the
' initial mode.
Imports LinqDataAccess.Officina.Model
Imports LinqDataAccess.Officina.Repository

Public Class frmLettureMacchina

    'variabili
    Private descrizioneCorrente As descrizioni_letture_macchine
    Private datiLettureMacchine As New LettureMacchineRepository
    Private datiMacchine As New MacchineRepository
    ''' <summary>
    ''' This must be set before the form is shown, because Load reads the machine and its readings
    ''' by this id.
    ''' </summary>
    Public idMacchinaCorrente As Integer
    ''' <summary>
    ''' One context lives as long as the form, so entities read through it stay tracked and
    ''' SaveChanges on it writes edits and deletes. A failed insert or delete replaces it with a new
    ''' context, so those changes are not sent again.
    ''' </summary>
    Private dataContext As OfficinaDataModel = LinqDataAccess.LinqDALGlobals.Instance.GetNewOfficinaDataContext()

    'procedure private
    Private Sub ModalitaIniziale()
        ' Initial mode: only New is enabled, so nothing can be saved until a record is chosen or a
        ' new one is started.
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        Me.AcceptButton = Me.cmdNuovo
    End Sub
    Private Sub ModModifica()
        ' Edit mode follows a grid double-click. Modify and Delete act on descrizioneCorrente, and
        ' Enter confirms a modify.
        cmdElimina.Enabled = True
        cmdModifica.Enabled = True
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        Me.AcceptButton = Me.cmdModifica
    End Sub
    Private Sub ModInserimento()
        ' Insert mode: only Insert and New are enabled, so an entity loaded earlier cannot be
        ' changed by mistake.
        cmdElimina.Enabled = False
        cmdModifica.Enabled = False
        cmdInserisci.Enabled = True
        cmdNuovo.Enabled = True
        Me.AcceptButton = Me.cmdInserisci
    End Sub
    Private Sub SvuotaCampi()
        txtDescrizione.Text = String.Empty
    End Sub
    Private Sub AttivaCampi()
        txtDescrizione.Enabled = True
    End Sub
    Private Sub DisattivaCampi()
        txtDescrizione.Enabled = False
    End Sub
    Private Sub RicreaContesto()
        ' The old context is disposed before it is replaced, so its pending added or removed
        ' entities are dropped. Later reads go through the new context.
        dataContext.Dispose()
        dataContext = LinqDataAccess.LinqDALGlobals.Instance.GetNewOfficinaDataContext()
    End Sub
    Public Sub AggiornaGriglia()
        ' Column 0 is hidden, but the grid double-click reads the record id from it, so the id
        ' must stay first in the returned table.
        grdLetture.DataSource = datiLettureMacchine.GetAllDescrizioniLettureByIdMacchinaDT(dataContext, idMacchinaCorrente)
        grdLetture.Columns(0).Visible = False
        grdLetture.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Shows the machine and its readings each time frmMacchine opens the form for one.
    ''' </summary>
    Private Sub frmLettureMacchina_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblMacchina.Text = datiMacchine.GetMacchinaById(dataContext, idMacchinaCorrente).descrizione
        AggiornaGriglia()
        SvuotaCampi()
        DisattivaCampi()
        ModalitaIniziale()
    End Sub

    'procedure private
    Private Sub cmdNuovo_Click(sender As Object, e As EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        AttivaCampi()
        ModInserimento()
        txtDescrizione.Focus()
    End Sub
    Private Function VerificaDati() As Boolean
        'verifica campi "obbligatori"
        If String.IsNullOrWhiteSpace(txtDescrizione.Text) = True Then
            ' Text made only of spaces, such as "   ", counts as empty and is rejected here.
            MessageBox.Show("Inserire la descrizione!", "Dati incompleti", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function
    Private Sub cmdInserisci_Click(sender As Object, e As EventArgs) Handles cmdInserisci.Click
        ' Validation runs outside the Try, so a failed check keeps insert mode and the typed text
        ' for correction.
        If VerificaDati() = False Then Exit Sub
        Try
            descrizioneCorrente = New descrizioni_letture_macchine
            ' The machine is loaded through the same context, so the new row links to an entity
            ' this context already tracks.
            descrizioneCorrente.macchine = datiMacchine.GetMacchinaById(dataContext, idMacchinaCorrente)
            descrizioneCorrente.Descrizione = txtDescrizione.Text
            datiLettureMacchine.AggiungiDescrizioneLetturaMacchina(dataContext, descrizioneCorrente)
            dataContext.SaveChanges()
            AggiornaGriglia()
            SvuotaCampi()
            DisattivaCampi()
            ModalitaIniziale()
        Catch ex As Exception
            ' The context is rebuilt so the unsaved new entity is not sent again by the next
            ' SaveChanges.
            RicreaContesto()
            MsgBox("Errore inserimento descrizione lettura macchina. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmCantieri", "Errore inserimento descrizione lettura macchina. " & ex.Message)
        End Try
    End Sub
    Private Sub cmdModifica_Click(sender As Object, e As EventArgs) Handles cmdModifica.Click
        Try
            ' The confirmation comes before validation. If the user answers Yes with an empty
            ' field, the edit stays open and nothing is saved.
            If MessageBox.Show("Modificare la descrizione della lettura corrente?", "Conferma", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If VerificaDati() = False Then Exit Sub
                descrizioneCorrente.Descrizione = txtDescrizione.Text
                dataContext.SaveChanges()
                AggiornaGriglia()
                SvuotaCampi()
                DisattivaCampi()
                ModalitaIniziale()
            End If
        Catch ex As Exception
            MsgBox("Errore modifica descrizione lettura macchina. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmCantieri", "Errore modifica descrizione lettura macchina. " & ex.Message)
        End Try
    End Sub
    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click
        Try
            If MessageBox.Show("Eliminare la descrizione della lettura corrente?", "Conferma", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The entity must have come from this same context, or the delete cannot be
                ' tracked and saved.
                datiLettureMacchine.EliminaDescrizioneLetturaMacchina(dataContext, descrizioneCorrente)
                dataContext.SaveChanges()
                AggiornaGriglia()
                SvuotaCampi()
                DisattivaCampi()
                ModalitaIniziale()
            End If
        Catch ex As Exception
            ' After the context is rebuilt, descrizioneCorrente belongs to the discarded context,
            ' so the form is reset until a record is chosen again.
            RicreaContesto()
            SvuotaCampi()
            DisattivaCampi()
            ModalitaIniziale()
            MsgBox("Errore eliminazione descrizione lettura macchina. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmCantieri", "Errore eliminazione descrizione lettura macchina. " & ex.Message)
        End Try
    End Sub
    Private Sub grdLetture_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdLetture.CellDoubleClick
        Try
            If grdLetture.SelectedCells.Count = 0 Then Exit Sub
            Dim rig As DataGridViewRow
            rig = grdLetture.Rows(grdLetture.SelectedCells(0).RowIndex)
            ' The id comes from the hidden first column of the row holding the first selected
            ' cell. Int truncates the value before it is assigned to the Integer.
            Dim id As Integer = Int(rig.Cells(0).Value)
            descrizioneCorrente = datiLettureMacchine.GetDescrizioneLetturaById(dataContext, id)
            txtDescrizione.Text = descrizioneCorrente.Descrizione
            ModModifica()
            AttivaCampi()

        Catch ex As Exception
            MsgBox("Errore caricamento dati dalla griglia. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmCantieri", "Errore caricamento dati dalla griglia. " & ex.Message)
        End Try
    End Sub
End Class
