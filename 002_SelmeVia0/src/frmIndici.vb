' Computes consumption indices over a date range. There are three kinds: materials, explosives and
' worker hours, each measured per ton of production, per cubic metre of backfill or per ton of
' ramp waste. On load the form fills the selection combos and, alongside them, lists in the same
' order, so a combo's SelectedIndex picks the matching item. Each button handler checks the
' selection where one is needed and builds the shared filters through getParametriGenerici. It
' then sets the unit label and asks datiIndici for the value, which it shows with NumeroDecimali
' decimals; if the call throws, the handler logs the error and reports it instead.
Imports PMClasses
Imports PMClasses.Materiali

Public Class frmIndici

    '-- GESTIONE DATI MATERIALI
    Private datiMateriali As New Materiali
    ''' <summary>
    ''' Source of the explosives; CaricaDati must run before getEsplosiviAttivi is read.
    ''' </summary>
    Private datiEsplosivi As New Esplosivo
    ''' <summary>
    ''' Computes every index shown on the form; each handler sends it an item id and the filters
    ''' read from the controls.
    ''' </summary>
    Private datiIndici As New RapportoTecnico
    ''' <summary>
    ''' Not created here: it stays Nothing until CaricaMateriali assigns it, so the material
    ''' handlers depend on Load having run.
    ''' </summary>
    Private elencoMateriali As ArrayList
    ''' <summary>
    ''' Rebuilt by CaricaEsplosivi in the same loop that fills the explosive combos, so position i
    ''' matches item i of each of those combos.
    ''' </summary>
    Private elencoEsplosivi As New ArrayList
    ''' <summary>
    ''' Passed to FormatNumber, which rounds with the current culture's separators; with 5 decimals,
    ''' 0.0123456789 is shown as 0.01235.
    ''' </summary>
    Private Const NumeroDecimali = 5

    ''' <summary>
    ''' The default period runs from January 1 of the current year up to the present moment; the
    ''' lists are then loaded so the combos and their parallel lists are ready before any button can
    ''' be clicked.
    ''' </summary>
    Private Sub frmIndici_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        selDataDal.Value = New Date(Now.Year, 1, 1)
        selDataAl.Value = Now

        CaricaMateriali()
        CaricaEsplosivi()

    End Sub

    ''' <summary>
    ''' Adds every material description to all three material combos in one pass, so the same index
    ''' in any of them refers to the same element of elencoMateriali.
    ''' </summary>
    Private Sub CaricaMateriali()
        cmbMateriale.Items.Clear()
        cmbMatRipiena.Items.Clear()
        cmbMatScavo.Items.Clear()
        datiMateriali.Carica()

        ' The handlers index this list directly with a combo's SelectedIndex, so its order must
        ' not change between loading and clicking.
        elencoMateriali = datiMateriali.getElencoMateriali

        For Each k In elencoMateriali
            Dim mat As materiale = CType(k, materiale)
            cmbMateriale.Items.Add(mat.descrizione)
            cmbMatRipiena.Items.Add(mat.descrizione)
            cmbMatScavo.Items.Add(mat.descrizione)
        Next

    End Sub

    ''' <summary>
    ''' Only active explosives are offered; their enumeration order is captured once into
    ''' elencoEsplosivi so that combo indexes line up with it.
    ''' </summary>
    Private Sub CaricaEsplosivi()
        cmbEsplosivoProduzione.Items.Clear()
        cmbEsplosivoRipiena.Items.Clear()
        cmbEsplosivoScavo.Items.Clear()
        ' Clearing first keeps a repeated load from leaving old entries that would shift the index
        ' mapping.
        elencoEsplosivi.Clear()
        datiEsplosivi.CaricaDati()
        For Each k In datiEsplosivi.getEsplosiviAttivi.Values
            Dim esp As Esplosivo.esplosivo = CType(k, Esplosivo.esplosivo)
            elencoEsplosivi.Add(esp)
            cmbEsplosivoProduzione.Items.Add(esp.descrizione)
            cmbEsplosivoRipiena.Items.Add(esp.descrizione)
            cmbEsplosivoScavo.Items.Add(esp.descrizione)
        Next
    End Sub

    ''' <summary>
    ''' Each option button sets both flags. "Tutte" turns both on, and each of the other two enables
    ''' one flag and clears the other. The three Ifs are independent, so if more than one option
    ''' were checked, the last matching If would decide. If none is checked, the flags keep the
    ''' default values of the type.
    ''' </summary>
    Private Function getParametriGenerici() As RapportoTecnico.parametriGenericiIndice
        Dim ris As RapportoTecnico.parametriGenericiIndice
        With ris
            .dataInizio = Me.selDataDal.Value
            .dataFine = Me.selDataAl.Value
            If optTutte.Checked Then
                .sottoTalco = True
                .sottoCemento = True
            End If
            If Me.optSottoCemento.Checked Then
                .sottoTalco = False
                .sottoCemento = True
            End If
            If Me.optSottoTalco.Checked Then
                .sottoTalco = True
                .sottoCemento = False
            End If
        End With
        Return ris
    End Function

    ''' <summary>
    ''' Per-ton production index for one material: a SelectedIndex of -1 means nothing is chosen, so
    ''' the handler stops and returns focus to the combo.
    ''' </summary>
    Private Sub cmdCalcMatProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcMatProd.Click
        If cmbMateriale.SelectedIndex = -1 Then
            MsgBox("Selezionare il materiale!", MsgBoxStyle.Exclamation, "Dati mancanti")
            cmbMateriale.Focus()
            Exit Sub
        End If

        lblValore.Text = "Calcolo..."
        ' The combo position is used as the index into elencoMateriali, which only works because
        ' both were filled in the same loop.
        Dim mat As materiale = CType(elencoMateriali.Item(cmbMateriale.SelectedIndex), materiale)
        Dim selFiltri As RapportoTecnico.parametriGenericiIndice = getParametriGenerici()
        Dim selCriteri As RapportoTecnico.parametriSpecificiProduzione
        ' The four production checkboxes become the specific criteria; the tousVenent flag also
        ' decides which tonnage the result is divided by, as the unit label below reflects.
        With selCriteri
            .esplorazione = chkEsplorazione.Checked
            .manutenzione = chkManutenzione.Checked
            .preparazione = chkPreparazione.Checked
            .tousVenent = chkTousVenent.Checked
        End With
        If chkTousVenent.Checked Then
            lblUnita.Text = "unità / tons. tous venent"
        Else
            lblUnita.Text = "unità / tons. talco"
        End If

        ' If the calculation throws, the assignment never runs and lblValore keeps showing
        ' "Calcolo..." alongside the error box.
        Try
            lblValore.Text = FormatNumber(datiIndici.materialePerTonnProduzione(mat.id, selFiltri, selCriteri), NumeroDecimali)
        Catch ex As Exception
            utility.LogErrore("frmIndici", "Errore calcolo materiali per tons produzione. " & ex.Message)
            MsgBox("Errore calcolo materiali per tons produzione. " & ex.Message, MsgBoxStyle.Critical, "Errore calcolo indice")
        End Try
    End Sub

    ''' <summary>
    ''' Backfill index for one material: instead of a criteria structure, only the chkBattuti state
    ''' goes to the calculation together with the filters.
    ''' </summary>
    Private Sub cmdCalcolaMatRip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcolaMatRip.Click
        If cmbMatRipiena.SelectedIndex = -1 Then
            MsgBox("Selezionare il materiale!", MsgBoxStyle.Exclamation, "Dati incompleti")
            cmbMatRipiena.Focus()
            Exit Sub
        End If

        lblValore.Text = "Calcolo..."

        ' Reads elencoMateriali like the production handler, relying on the same parallel order of
        ' cmbMatRipiena.
        Dim mat As materiale = CType(elencoMateriali.Item(cmbMatRipiena.SelectedIndex), materiale)
        Dim selFiltri As RapportoTecnico.parametriGenericiIndice = getParametriGenerici()

        lblUnita.Text = "unità / metri cubi ripiena"

        Try
            lblValore.Text = FormatNumber(datiIndici.materialePerMqRipiena(mat.id, selFiltri, chkBattuti.Checked), NumeroDecimali)
        Catch ex As Exception
            utility.LogErrore("frmIndici", "Errore calcolo materiali per metri cubi di ripiena. " & ex.Message)
            MsgBox("Errore calcolo materiali per metri cubi di ripiena. " & ex.Message, MsgBoxStyle.Critical, "Errore calcolo indice")
        End Try
    End Sub

    ''' <summary>
    ''' Ramp-waste index for one material: the calculation takes only the material id and the shared
    ''' filters, with no extra criteria.
    ''' </summary>
    Private Sub cmdCalcolaMatScavo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcolaMatScavo.Click
        If cmbMatScavo.SelectedIndex = -1 Then
            MsgBox("Selezionare il materiale", MsgBoxStyle.Exclamation, "Dati incompleti")
            cmbMatScavo.Focus()
            Exit Sub
        End If

        lblValore.Text = "Calcolo..."
        Dim mat As materiale = CType(elencoMateriali.Item(cmbMatScavo.SelectedIndex), materiale)
        Dim selFiltri As RapportoTecnico.parametriGenericiIndice = getParametriGenerici()

        lblUnita.Text = "unità / tons sterile rampa"

        Try
            lblValore.Text = FormatNumber(datiIndici.materialePerTonsScavo(mat.id, selFiltri), NumeroDecimali)
        Catch ex As Exception
            utility.LogErrore("frmIndici", "Errore calcolo materiali per tonnellate di sterile rampa. " & ex.Message)
            MsgBox("Errore calcolo materiali per tonnellate di sterile rampa. " & ex.Message, MsgBoxStyle.Critical, "Errore calcolo indice")
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the material production index, but it uses the explosive controls with the Esp
    ''' suffix and writes to lblValoreEsp, so the material result stays visible.
    ''' </summary>
    Private Sub cmdCalcEspProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcEspProd.Click
        If cmbEsplosivoProduzione.SelectedIndex = -1 Then
            MsgBox("Selezionare il tipo di esplosivo!", MsgBoxStyle.Exclamation, "Dati incompleti")
            cmbEsplosivoProduzione.Focus()
            Exit Sub
        End If

        lblValoreEsp.Text = "Calcolo..."
        ' The explosive is looked up in elencoEsplosivi, whose order matches the explosive combos
        ' filled in CaricaEsplosivi.
        Dim esp As Esplosivo.esplosivo = CType(elencoEsplosivi.Item(cmbEsplosivoProduzione.SelectedIndex), Esplosivo.esplosivo)
        Dim selFiltri As RapportoTecnico.parametriGenericiIndice = getParametriGenerici()
        Dim selCriteri As RapportoTecnico.parametriSpecificiProduzione
        With selCriteri
            .esplorazione = chkEsplorazioneEsp.Checked
            .manutenzione = chkManutenzioneEsp.Checked
            .preparazione = chkPreparazioneEsp.Checked
            .tousVenent = chkTousVenentEsp.Checked
        End With
        If chkTousVenentEsp.Checked Then
            lblUnitaEsp.Text = "unità / tons. tous venent"
        Else
            lblUnitaEsp.Text = "unità / tons. talco"
        End If

        Try
            lblValoreEsp.Text = FormatNumber(datiIndici.esplosivoPerTonnProduzione(esp.id, selFiltri, selCriteri), NumeroDecimali)
        Catch ex As Exception
            utility.LogErrore("frmIndici", "Errore calcolo esplosivi per tons produzione. " & ex.Message)
            MsgBox("Errore calcolo esplosivi per tons produzione. " & ex.Message, MsgBoxStyle.Critical, "Errore calcolo indice")
        End Try
    End Sub

    ''' <summary>
    ''' Backfill index for one explosive; chkBattutiEsp plays the same role as chkBattuti does for
    ''' materials.
    ''' </summary>
    Private Sub cmdCalcEspRip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcEspRip.Click
        If cmbEsplosivoRipiena.SelectedIndex = -1 Then
            MsgBox("Selezionare il tipo di esplosivo!", MsgBoxStyle.Exclamation, "Dati incompleti")
            cmbEsplosivoRipiena.Focus()
            Exit Sub
        End If

        lblValoreEsp.Text = "Calcolo..."
        Dim esp As Esplosivo.esplosivo = CType(elencoEsplosivi.Item(cmbEsplosivoRipiena.SelectedIndex), Esplosivo.esplosivo)
        Dim selFiltri As RapportoTecnico.parametriGenericiIndice = getParametriGenerici()

        lblUnitaEsp.Text = "unità / metri cubi ripiena"

        Try
            lblValoreEsp.Text = FormatNumber(datiIndici.esplosivoPerMqRipiena(esp.id, selFiltri, chkBattutiEsp.Checked), NumeroDecimali)
        Catch ex As Exception
            utility.LogErrore("frmIndici", "Errore calcolo esplosivi per metri cubi di ripiena. " & ex.Message)
            MsgBox("Errore calcolo esplosivi per metri cubi di ripiena. " & ex.Message, MsgBoxStyle.Critical, "Errore calcolo indice")
        End Try
    End Sub

    ''' <summary>
    ''' Ramp-waste index for one explosive, built from the explosive id and the shared filters only.
    ''' </summary>
    Private Sub cmdCalcEspScavo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcEspScavo.Click
        If cmbEsplosivoScavo.SelectedIndex = -1 Then
            MsgBox("Selezionare il tipo di esplosivo!", MsgBoxStyle.Exclamation, "Dati incompleti")
            cmbEsplosivoScavo.Focus()
            Exit Sub
        End If

        lblValoreEsp.Text = "Calcolo..."
        Dim esp As Esplosivo.esplosivo = CType(elencoEsplosivi.Item(cmbEsplosivoScavo.SelectedIndex), Esplosivo.esplosivo)
        Dim selFiltri As RapportoTecnico.parametriGenericiIndice = getParametriGenerici()

        lblUnitaEsp.Text = "unità / tons sterile rampa"

        Try
            lblValoreEsp.Text = FormatNumber(datiIndici.esplosivoPerTonsScavo(esp.id, selFiltri), NumeroDecimali)
        Catch ex As Exception
            utility.LogErrore("frmIndici", "Errore calcolo esplosivo per tonnellate di sterile rampa. " & ex.Message)
            MsgBox("Errore calcolo esplosivo per tonnellate di sterile rampa. " & ex.Message, MsgBoxStyle.Critical, "Errore calcolo indice")
        End Try
    End Sub

    ''' <summary>
    ''' Worker hours per ton of production: no item is chosen, so there is no validation step, and
    ''' the result is expressed in hours rather than units.
    ''' </summary>
    Private Sub cmdCalcProdOperai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcProdOperai.Click
        lblValoreOperai.Text = "Calcolo..."
        Dim selFiltri As RapportoTecnico.parametriGenericiIndice = getParametriGenerici()
        Dim selCriteri As RapportoTecnico.parametriSpecificiProduzione
        With selCriteri
            .esplorazione = chkEsplorazioneOperai.Checked
            .manutenzione = chkManutenzioneOperai.Checked
            .preparazione = chkPreparazioneOperai.Checked
            .tousVenent = chkTousVenentOperai.Checked
        End With
        If chkTousVenentOperai.Checked Then
            lblUnitaOperai.Text = "ore / tons. tous venent"
        Else
            lblUnitaOperai.Text = "ore / tons. talco"
        End If

        Try
            ' On failure lblValoreOperai keeps "Calcolo..." while the error is logged and shown.
            lblValoreOperai.Text = FormatNumber(datiIndici.operaiPerTonnProduzione(selFiltri, selCriteri), NumeroDecimali)
        Catch ex As Exception
            utility.LogErrore("frmIndici", "Errore calcolo ore operai per tonnellate di produzione. " & ex.Message)
            MsgBox("Errore calcolo ore operai per tonnellate di produzione. " & ex.Message, MsgBoxStyle.Critical, "Errore calcolo indice")
        End Try
    End Sub

    ''' <summary>
    ''' Worker hours per cubic metre of backfill, filtered by the shared parameters and by the
    ''' chkBattutiOperai state.
    ''' </summary>
    Private Sub cmdCalcRipOperai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcRipOperai.Click
        lblValoreOperai.Text = "Calcolo..."
        Dim selFiltri As RapportoTecnico.parametriGenericiIndice = getParametriGenerici()

        lblUnitaOperai.Text = "ore / metri cubi ripiena"

        Try
            lblValoreOperai.Text = FormatNumber(datiIndici.operaiPerMqRipiena(selFiltri, chkBattutiOperai.Checked), NumeroDecimali)
        Catch ex As Exception
            utility.LogErrore("frmIndici", "Errore calcolo ore operai per metri cubi di ripiena. " & ex.Message)
            MsgBox("Errore calcolo ore operai per metri cubi di ripiena. " & ex.Message, MsgBoxStyle.Critical, "Errore calcolo indice")
        End Try
    End Sub

    ''' <summary>
    ''' Worker hours per ton of ramp waste, using only the shared filters.
    ''' </summary>
    Private Sub cmdCalcScavoOperai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcScavoOperai.Click
        lblValoreOperai.Text = "Calcolo..."
        Dim selFiltri As RapportoTecnico.parametriGenericiIndice = getParametriGenerici()

        lblUnitaOperai.Text = "ore / tons sterile rampa"

        Try
            lblValoreOperai.Text = FormatNumber(datiIndici.operaiPerTonsScavo(selFiltri), NumeroDecimali)
        Catch ex As Exception
            utility.LogErrore("frmIndici", "Errore calcolo ore operai per tonnellate di sterile rampa. " & ex.Message)
            MsgBox("Errore calcolo ore operai per tonnellate di sterile rampa. " & ex.Message, MsgBoxStyle.Critical, "Errore calcolo indice")
        End Try
    End Sub
End Class
