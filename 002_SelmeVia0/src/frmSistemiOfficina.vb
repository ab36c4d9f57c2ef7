' Maintains the list of workshop systems through one SistemiOfficina instance: it loads the data,
' shows the records from getSistemiAttivi in a grid, and lets the user add a system, edit one, or
' disable one using a single description field. Three mode helpers decide which buttons are
' enabled and which one the Enter key triggers. A double-click on a grid row stores the chosen
' record in sistemaCorrente, and Modifica and Elimina then act on that record. After each
' successful change the field is cleared, input is locked, the buttons return to the initial mode
' and the grid is rebuilt.
Imports PMClasses

Public Class frmSistemiOfficina

    Private datiSistemi As New SistemiOfficina
    ''' <summary>
    ''' Set only by a double-click on the grid. The initial and insert modes disable Modifica and
    ''' Elimina, so this record can only be acted on after a fresh selection.
    ''' </summary>
    Private sistemaCorrente As SistemiOfficina.recordSistemaOfficina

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
    ''' Entry state: nothing is selected or being typed, so only Nuovo and Ripristina are enabled,
    ''' and Enter starts a new entry.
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
    ''' Builds a new DataTable on every call from getSistemiAttivi and binds it. On an error the
    ''' message is shown and logged, and the previous binding stays in place.
    ''' </summary>
    Public Sub AggiornaGriglia()
        Dim tabella As DataTable
        Dim riga As DataRow

        Dim s As SistemiOfficina.recordSistemaOfficina

        tabella = New DataTable

        Try

            tabella.Columns.Add("id", Type.GetType("System.Int32"))
            tabella.Columns.Add("descrizione", Type.GetType("System.String"))

            For Each s In datiSistemi.getSistemiAttivi.Values

                riga = tabella.NewRow
                riga("id") = s.id
                riga("descrizione") = s.descrizione

                tabella.Rows.Add(riga)

            Next

            grdSistemi.DataSource = tabella

            ' The id column stays in the table but is hidden, because the double-click handler
            ' reads the key from it.
            grdSistemi.Columns("id").Visible = False
            grdSistemi.Columns("descrizione").HeaderText = "Descrizione sistema"

            grdSistemi.AutoResizeColumns()
            grdSistemi.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        Catch ex As Exception

            MsgBox("Errore aggiornamento elenco sistemi officina. " & ex.Message, MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmSistemiOfficina", ex.Message)

        End Try

    End Sub

    Private Function VerificaDati() As Boolean

        ' Only an empty string is rejected; a description made of spaces passes.
        If txtDescrizione.Text.Length = 0 Then
            MsgBox("Inserire la descrizione!", MsgBoxStyle.Exclamation, "Dati incompleti")
            Return False
        End If

        Return True

    End Function

    Private Sub frmSistemiOfficina_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The data must be loaded before AggiornaGriglia reads getSistemiAttivi.
        datiSistemi.CaricaSistemi()

        SvuotaCampi()
        DisabilitaInserimento()
        ModalitaIniziale()
        AggiornaGriglia()

    End Sub

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click

        SvuotaCampi()
        AbilitaInserimento()
        ModInserimento()

        txtDescrizione.Focus()

    End Sub

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click

        ' Confirmation comes before validation; answering No leaves the field, the mode and the
        ' selection unchanged.
        If MsgBox("Modificare i dati del sistema selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.Yes Then

            If VerificaDati() = True Then

                ' Only the description is replaced; id and attivo keep the values read from the
                ' selected record.
                With sistemaCorrente

                    .descrizione = txtDescrizione.Text

                End With

                Try

                    datiSistemi.ModificaSistema(sistemaCorrente)

                    SvuotaCampi()
                    DisabilitaInserimento()
                    ModalitaIniziale()

                    AggiornaGriglia()

                Catch ex As Exception

                    MsgBox("Errore modifica dati sistema. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                    utility.LogErrore("frmSistemiOfficina", ex.Message)

                End Try

            End If

        End If

    End Sub

    Private Sub cmdInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserisci.Click

        Dim s As SistemiOfficina.recordSistemaOfficina

        If VerificaDati() = True Then

            With s

                ' The new id comes from getMaxId, and attivo is set True before the record is
                ' saved.
                .id = datiSistemi.getMaxId()
                .descrizione = txtDescrizione.Text
                .attivo = True

            End With

            ' If the save throws, the reset steps below are skipped, so the typed text and insert
            ' mode stay for a retry.
            Try

                datiSistemi.InserisciSistema(s)

                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()

                AggiornaGriglia()

            Catch ex As Exception

                MsgBox("Errore inserimento dati sistema. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmSistemiOfficina", ex.Message)

            End Try

        End If

    End Sub

    Private Sub grdSistemi_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSistemi.DoubleClick

        Dim riga As DataGridViewRow
        Dim idTipoLavoro As Integer

        ' With no selected cell the double-click does nothing. With FullRowSelect, the first
        ' selected cell gives the row index.
        If grdSistemi.SelectedCells.Count > 0 Then

            riga = grdSistemi.Rows(grdSistemi.SelectedCells(0).RowIndex)
            ' Converts the hidden id cell value to an Integer so it can be used as the lookup key.
            idTipoLavoro = CInt(Int(riga.Cells("id").Value))

            ' Looks up the record by its id in the keyed collection that also fills the grid.
            sistemaCorrente = datiSistemi.getSistemiAttivi(idTipoLavoro)

            With sistemaCorrente

                txtDescrizione.Text = .descrizione

            End With

            ' Switches to edit mode so Enter triggers Modifica, and unlocks the field for editing.
            ModModifica()
            AbilitaInserimento()

        End If

    End Sub

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click

        If MsgBox("Eliminare il sistema selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma") = MsgBoxResult.Yes Then

            Try

                ' Passes the selected record to DisabilitaSistema; the grid is then rebuilt from
                ' getSistemiAttivi.
                datiSistemi.DisabilitaSistema(sistemaCorrente)

                SvuotaCampi()
                DisabilitaInserimento()
                ModalitaIniziale()

                AggiornaGriglia()

            Catch ex As Exception

                MsgBox("Errore eliminazione dati sistema. " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmSistemiOfficina", ex.Message)

            End Try

        End If

    End Sub

    Private Sub cmdRipristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRipristina.Click

        ' Opens the restore form as an MDI child of frmMain and gives it the category name and
        ' this same datiSistemi object.
        frmRipristina.MdiParent = frmMain
        frmRipristina.CaricaElenco("sistemaOfficina", datiSistemi)
        frmRipristina.Show()

    End Sub

End Class
