' A Windows form that keeps a list of periods (a start day, an end day and a number of litres) for
' the current year, shown in a grid and added, changed or removed through a Gasolio object.
' AggiornaGriglia reloads datiCaricati from that object and rebuilds the grid. A double-click
' copies the chosen entry into recordCorrente and the input fields, and the modify and delete
' buttons then act on that copy. The three mode routines decide which buttons are enabled and
' which one answers Enter.
Imports PMClasses

Public Class frmGasolio

    Private datiGasolio As New Gasolio
    ''' <summary>
    ''' Holds the entry last picked by a double-click in the grid; modify and delete both act on it.
    ''' Its fields are assigned without New, so it is a value type.
    ''' </summary>
    Private recordCorrente As Gasolio.recordGasolio
    ''' <summary>
    ''' Filled by AggiornaGriglia and read on double-click, where an entry is fetched by the id
    ''' taken from the grid's hidden column.
    ''' </summary>
    Private datiCaricati As Hashtable

    ''' <summary>
    ''' In this mode only "new" can be used, and Enter presses it.
    ''' </summary>
    Private Sub ModalitaIniziale()
        cmdModifica.Enabled = False
        cmdElimina.Enabled = False
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        Me.AcceptButton = cmdNuovo
    End Sub

    Private Sub ModModifica()
        cmdModifica.Enabled = True
        cmdElimina.Enabled = True
        cmdInserisci.Enabled = False
        cmdNuovo.Enabled = True
        Me.AcceptButton = cmdModifica
    End Sub

    Private Sub ModInserimento()
        cmdModifica.Enabled = False
        cmdElimina.Enabled = False
        cmdInserisci.Enabled = True
        cmdNuovo.Enabled = True
        Me.AcceptButton = cmdInserisci
    End Sub

    Private Sub SvuotaCampi()
        txtLitri.Text = "0"
        ' If getUltimaData throws, the error is ignored and the start picker keeps its previous
        ' lower bound.
        Try
            'Bypassato il controllo di esistenza della data
            dtpDataDal.MinDate = datiGasolio.getUltimaData()
        Catch ex As Exception

        End Try
        ' The end day must come at least one day after the start day: a start on the 10th gives an
        ' end bound of the 11th.
        dtpDataAl.MinDate = DateAdd(DateInterval.Day, 1, dtpDataDal.Value)
    End Sub

    Private Sub DisabilitaCampi()
        txtLitri.Enabled = False
        dtpDataAl.Enabled = False
        dtpDataDal.Enabled = False
    End Sub

    Private Sub AbilitaCampi()
        txtLitri.Enabled = True
        dtpDataAl.Enabled = True
        dtpDataDal.Enabled = True
    End Sub

    ''' <summary>
    ''' The fields start out disabled, so nothing can be typed until "new" is pressed or a row is
    ''' double-clicked.
    ''' </summary>
    Private Sub frmGasolio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ModalitaIniziale()
        SvuotaCampi()
        DisabilitaCampi()
        AggiornaGriglia()
    End Sub

    Private Sub AggiornaGriglia()
        Dim tab As New DataTable
        Dim riga As DataRow

        Try
            ' Only entries between 1 January and 31 December of the current year are loaded.
            datiCaricati = datiGasolio.getDatiGasolio(New Date(Now.Year, 1, 1), New Date(Now.Year, 12, 31))
            tab.Columns.Add("id", Type.GetType("System.Int32"))
            tab.Columns.Add("dal", Type.GetType("System.DateTime"))
            tab.Columns.Add("al", Type.GetType("System.DateTime"))
            tab.Columns.Add("litri", Type.GetType("System.Double"))

            Dim recordDati As Gasolio.recordGasolio
            ' Rows follow the Hashtable's enumeration order, not date order.
            For Each recordDati In datiCaricati.Values
                riga = tab.NewRow
                riga.Item("id") = recordDati.id
                riga.Item("dal") = recordDati.data_da
                riga.Item("al") = recordDati.data_a
                riga.Item("litri") = recordDati.litri

                tab.Rows.Add(riga)
            Next

            grdDatiCaricati.DataSource = tab

            ' The id column is hidden but kept, because the double-click handler reads it to find
            ' the entry in datiCaricati.
            grdDatiCaricati.Columns(0).Visible = False
            grdDatiCaricati.Columns(1).HeaderText = "Dal giorno"
            grdDatiCaricati.Columns(2).HeaderText = "Al giorno"
            grdDatiCaricati.Columns(3).HeaderText = "Litri"

            grdDatiCaricati.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            grdDatiCaricati.AutoResizeColumns()

        Catch ex As Exception
            MsgBox("Errore aggiornamento griglia. " & ex.Message, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmGasolio", "Errore aggiornamento griglia. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The end-day bound follows the start day when the calendar drop-down closes and, since Mono
    ''' raises no CloseUp, whenever the start day changes.
    ''' </summary>
    Private Sub dtpDataDal_CloseUp(sender As Object, e As EventArgs) Handles dtpDataDal.CloseUp, dtpDataDal.ValueChanged
        ' If the start moves to the 20th, the end picker cannot be set before the 21st.
        dtpDataAl.MinDate = DateAdd(DateInterval.Day, 1, dtpDataDal.Value)
    End Sub

    Private Sub cmdNuovo_Click(sender As Object, e As EventArgs) Handles cmdNuovo.Click
        SvuotaCampi()
        AbilitaCampi()
        ModInserimento()
        dtpDataDal.Focus()
    End Sub

    Private Sub grdDatiCaricati_DoubleClick(sender As Object, e As EventArgs) Handles grdDatiCaricati.DoubleClick
        ' Full-row selection is on, so any selected cell gives the row index.
        If grdDatiCaricati.SelectedCells.Count > 0 Then
            Dim rigaSelezionata As DataGridViewRow = grdDatiCaricati.Rows(grdDatiCaricati.SelectedCells(0).RowIndex)
            Dim idRec As Integer = Int(rigaSelezionata.Cells("id").Value)
            recordCorrente = datiCaricati(idRec)
            With recordCorrente
                ' Both lower bounds are first dropped to a fixed early day so the stored dates can
                ' be assigned. Setting the start value then raises ValueChanged, which moves the
                ' end bound to one day after that start before the end value is set.
                dtpDataDal.MinDate = #9/5/1983#
                dtpDataAl.MinDate = #9/5/1983#
                dtpDataDal.Value = .data_da
                dtpDataAl.Value = .data_a
                txtLitri.Text = .litri
                ' Only the litres box is enabled here. The date pickers keep whatever enabled
                ' state they already had.
                txtLitri.Enabled = True

                txtLitri.Focus()
                txtLitri.SelectAll()
                ModModifica()
            End With
        End If
    End Sub

    Private Sub cmdInserisci_Click(sender As Object, e As EventArgs) Handles cmdInserisci.Click
        ' The text must be non-empty and numeric before any record is built.
        If IsNumeric(txtLitri.Text) And txtLitri.Text.Length > 0 Then
            Dim rec As Gasolio.recordGasolio

            ' The id comes from getMaxId on the data object; the form does no id arithmetic of its
            ' own.
            rec.id = datiGasolio.getMaxId
            rec.data_da = dtpDataDal.Value
            rec.data_a = dtpDataAl.Value
            rec.litri = utility.ConvertiAVirgola(txtLitri.Text)

            Try
                datiGasolio.InserisciConsumi(rec)
                ' After a successful save the grid and datiCaricati are reloaded, and the buttons
                ' go back to the initial mode.
                AggiornaGriglia()
                ModalitaIniziale()
            Catch ex As Exception
                MsgBox("Errore inserimento gasolio. " & ex.Message, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, "Errore")
                utility.LogErrore("frmGasolio", "Errore inserimento gasolio. " & ex.Message)
            End Try
        Else
            MsgBox("Litri inseriti non validi!", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Exclamation, "Dati non corretti")
            txtLitri.Focus()
            txtLitri.SelectAll()
        End If
    End Sub

    Private Sub cmdModifica_Click(sender As Object, e As EventArgs) Handles cmdModifica.Click
        ' Answering No leaves the record and the fields unchanged.
        If MsgBox("Procedere con la modifica dei dati selezionati?", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Modifica dati") = MsgBoxResult.No Then Exit Sub

        If IsNumeric(txtLitri.Text) And txtLitri.Text.Length > 0 Then
            ' The dates and litres now on screen overwrite recordCorrente's fields. Its id is
            ' kept, so the data object can tell which entry to update.
            With recordCorrente
                .data_a = dtpDataAl.Value
                .data_da = dtpDataDal.Value
                .litri = utility.ConvertiAVirgola(txtLitri.Text)

                Try
                    datiGasolio.ModificaConsumi(recordCorrente)
                    AggiornaGriglia()
                    ModalitaIniziale()
                Catch ex As Exception
                    MsgBox("Errore modifica gasolio. " & ex.Message, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, "Errore")
                    utility.LogErrore("frmGasolio", "Errore modifica gasolio. " & ex.Message)
                End Try
            End With
        Else
            MsgBox("Litri inseriti non validi!", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Exclamation, "Dati non corretti")
            txtLitri.Focus()
            txtLitri.SelectAll()
        End If
    End Sub

    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click
        If MsgBox("Procedere con l'eliminazione dei dati selezionati?", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Elimina dati") = MsgBoxResult.No Then Exit Sub

        Try
            ' This removes whichever entry was last double-clicked. Nothing checks it again here,
            ' because the delete button is only enabled in modify mode.
            datiGasolio.EliminaConsumi(recordCorrente)
            AggiornaGriglia()
            ModalitaIniziale()
        Catch ex As Exception
            MsgBox("Errore eliminazione gasolio. " & ex.Message, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, "Errore")
            utility.LogErrore("frmGasolio", "Errore modifica gasolio. " & ex.Message)
        End Try

    End Sub
End Class
