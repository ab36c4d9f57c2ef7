Imports PMClasses

Public Class frmUtenti

    Private datiUtenti As New Utenti
    Private datiOperai As New Operai
    ''' <summary>
    ''' Kept in the same order as the items of cmbCapiturno, so the combo's SelectedIndex is used
    ''' directly as an index into this list. CaricaCapiturno rebuilds both together to keep them
    ''' aligned.
    ''' </summary>
    Private elencoCapiturno As New List(Of PMClasses.Operai.operaio)
    ''' <summary>
    ''' Set only by a double-click on a grid row and read by cmdCambiaPassword_Click. It stays
    ''' Nothing until a row has been double-clicked, and the password button is enabled only after
    ''' that.
    ''' </summary>
    Private utenteCorrente As PMClasses.Utenti.datiUtente

    Private Sub CaricaCapiturno()
        ' Both collections are cleared before reloading, so repeated calls do not duplicate
        ' entries. Only active workers whose capoturno flag is set are kept. If an error occurs
        ' partway, the lists may be left partly filled.
        Try
            elencoCapiturno.Clear()
            cmbCapiturno.Items.Clear()
            datiOperai.CaricaOperai()
            For Each o As Operai.operaio In datiOperai.getOperaiAttivi.Values
                If o.capoturno Then
                    elencoCapiturno.Add(o)
                    cmbCapiturno.Items.Add(o.cognome & " " & o.nome)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    Private Sub AggiornaUtenti()
        Try
            ' The column indexes below assume a fixed layout of the table from GetUtentiDT.
            ' Columns 0, 2 and 8 are hidden; column 0 holds the id that the delete and
            ' double-click handlers read back.
            grdUtenti.DataSource = datiUtenti.GetUtentiDT
            With grdUtenti
                .Columns(0).Visible = False
                .Columns(1).HeaderText = "Nome utente"
                .Columns(2).Visible = False
                .Columns(3).HeaderText = "Inserimento Dati"
                .Columns(4).HeaderText = "Reportistica"
                .Columns(5).HeaderText = "Gestione Elenchi"
                .Columns(6).HeaderText = "Revisione Dati"
                .Columns(7).HeaderText = "Amministratore"
                .Columns(8).Visible = False
                .AutoResizeColumns()
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    Private Sub frmUtenti_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        CaricaCapiturno()
        AggiornaUtenti()

        ' No user is selected on load, so a password change has no target yet.
        cmdCambiaPassword.Enabled = False

    End Sub

    Private Sub chkCapiturno_CheckedChanged(sender As Object, e As EventArgs) Handles chkCapiturno.CheckedChanged
        cmbCapiturno.Enabled = chkCapiturno.Checked
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, moving focus to the offending control.
    ''' The same checks guard both adding a user and changing a password, so a change also needs a
    ''' matching confirmation and, when the shift-leader box is ticked, a chosen leader.
    ''' </summary>
    Private Function VerificaDati() As Boolean

        If txtUtente.Text.Length = 0 Then
            MsgBox("Inserire il nome utente!", MsgBoxStyle.Exclamation, "Dati incompleti")
            txtUtente.Focus()
            Return False
        End If

        If txtPassword.Text.Length = 0 Then
            MsgBox("Inserire la password!", MsgBoxStyle.Exclamation, "Dati incompleti")
            txtPassword.Focus()
            Return False
        End If

        If txtPassword2.Text <> txtPassword.Text Then
            MsgBox("Le password non coincidono!", MsgBoxStyle.Exclamation, "Dati errati")
            txtPassword2.Focus()
            Return False
        End If

        If chkCapiturno.Checked And cmbCapiturno.SelectedIndex < 0 Then
            MsgBox("Selezionare il capoturno!", MsgBoxStyle.Exclamation, "Dati incompleti")
            cmbCapiturno.Focus()
            Return False
        End If

        Return True

    End Function

    Private Sub cmdAggiungiUtente_Click(sender As Object, e As EventArgs) Handles cmdAggiungiUtente.Click
        Dim d As New Utenti.datiUtente

        If VerificaDati() Then
            d.id = datiUtenti.getMaxId
            d.nominativo = txtUtente.Text
            ' Only the md5Hash of the typed password is stored. The shift leader's matricola is
            ' found through the shared index of combo and list.
            d.MD5password = utility.md5Hash(txtPassword.Text)
            If chkCapiturno.Checked Then d.capoturno = elencoCapiturno(cmbCapiturno.SelectedIndex).matricola
            Try
                datiUtenti.InserisciUtente(d)
                ' The grid is refreshed only after a successful insert; the input fields keep
                ' their values.
                AggiornaUtenti()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
            End Try
        End If

    End Sub

    Private Sub cmdAnnulla_Click(sender As Object, e As EventArgs) Handles cmdAnnulla.Click
        ' Returns the form to add mode by unlocking the fields locked by a double-click.
        ' utenteCorrente keeps its last value but can no longer be used, because the password
        ' button is disabled.
        cmbCapiturno.SelectedIndex = -1
        txtUtente.Text = ""
        txtPassword.Text = ""
        txtPassword2.Text = ""
        txtUtente.Enabled = True
        chkCapiturno.Enabled = True
        cmbCapiturno.Enabled = True
        cmdCambiaPassword.Enabled = False
    End Sub

    Private Sub cmdAggiorna_Click(sender As Object, e As EventArgs) Handles cmdAggiornaElenco.Click
        AggiornaUtenti()
    End Sub

    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click

        If grdUtenti.SelectedCells.Count > 0 Then
            If MsgBox("Eliminare l'utente selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.Yes Then
                ' Only the row of the first selected cell is used. Int truncates the value read
                ' from hidden column 0 to get the id.
                Dim s As DataGridViewRow = grdUtenti.Rows(grdUtenti.SelectedCells.Item(0).RowIndex)
                Dim id As Integer = Int(s.Cells(0).Value)
                Try
                    datiUtenti.RimuoviUtente(id)
                    AggiornaUtenti()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                End Try
            End If
        Else
            MsgBox("Selezionare un'utente!", MsgBoxStyle.Exclamation, "Nessun utente selezionato")
        End If

    End Sub

    Private Sub cmdCambiaPassword_Click(sender As Object, e As EventArgs) Handles cmdCambiaPassword.Click

        If Not VerificaDati() Then Return

        Try
            ' Only the hash on the loaded user changes before it is passed to ResettaPassword.
            ' After that the fields are unlocked again.
            utenteCorrente.MD5password = utility.md5Hash(txtPassword.Text)
            datiUtenti.ResettaPassword(utenteCorrente)
            txtUtente.Enabled = True
            cmbCapiturno.Enabled = True
            chkCapiturno.Enabled = True
            cmdCambiaPassword.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try

    End Sub

    Private Sub cmbCapiturno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCapiturno.SelectedIndexChanged
        ' A selection replaces the user name with the leader's surname, a space and then the first
        ' name, overwriting any name already typed. An index of -1, as set by cmdAnnulla_Click,
        ' leaves the name alone.
        If cmbCapiturno.SelectedIndex > -1 Then
            With elencoCapiturno(cmbCapiturno.SelectedIndex)
                txtUtente.Text = .cognome & " " & .nome
            End With
        End If
    End Sub

    Private Sub grdUtenti_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdUtenti.CellDoubleClick

        If grdUtenti.SelectedCells.Count > 0 Then
            Dim s As DataGridViewRow = grdUtenti.Rows(grdUtenti.SelectedCells.Item(0).RowIndex)
            Dim id As Integer = Int(s.Cells(0).Value)
            ' The user is looked up by the id in hidden column 0.
            utenteCorrente = datiUtenti.GetUtenteById(id)
            ' The box is cleared first so that a user with no matching leader shows unticked.
            chkCapiturno.Checked = False
            With utenteCorrente
                txtUtente.Text = .nominativo
                For i As Integer = 0 To elencoCapiturno.Count - 1
                    If elencoCapiturno(i).matricola = .capoturno Then
                        chkCapiturno.Checked = True
                        ' Setting the index raises cmbCapiturno_SelectedIndexChanged, which
                        ' overwrites txtUtente with the leader's name instead of the stored
                        ' nominativo.
                        cmbCapiturno.SelectedIndex = i
                        Exit For
                    Else
                        txtUtente.Text = .nominativo
                    End If
                Next
                ' The name and shift-leader fields are locked so that only the password can be
                ' edited until cmdAnnulla_Click or a successful change unlocks them.
                txtUtente.Enabled = False
                cmbCapiturno.Enabled = False
                chkCapiturno.Enabled = False
                cmdCambiaPassword.Enabled = True
            End With
        Else
            cmdCambiaPassword.Enabled = False
        End If
    End Sub

End Class
