' Lets the user view and edit KPI targets for a chosen year. Each year has one annual record,
' stored under month -1, and one record per month, all held in a KPI object that is loaded once
' when the form opens. Choosing a year in cmbAnno shows its annual targets and resets cmbMese to
' the first month, whose handler copies that month's record into the monthly text boxes and into
' datiCorrenti. The last combo entry, "Nuovo...", instead asks to create another year and rebuilds
' the year list. Saving validates all fields, then adds or updates the annual record before
' updating the current monthly record.
Imports PMClasses
Public Class frmObbiettivi
    ''' <summary>
    ''' Single in-memory store for the KPI records: lookups go through getDatiKPICaricati,
    ''' getAnniCaricati and CheckExist, and writes go through AggiungiKPI, ModificaKPI and
    ''' NuovoAnno.
    ''' </summary>
    Dim datiObbiettiviKPI As New KPI  ' dati obbiettivi KPi
    ''' <summary>
    ''' Monthly record last picked by the year or month handlers. The save button overwrites its
    ''' fields from the text boxes and passes it to ModificaKPI without looking it up again, so this
    ''' is the record that gets saved.
    ''' </summary>
    Dim datiCorrenti As KPI.elementoKPI ' dati correnti con un mese selezionato. In base al mese e all'anno verra modificato al di un record
    ''' <summary>
    ''' Filled in only by the save button, from the annual text boxes and the selected year, just
    ''' before it is written.
    ''' </summary>
    Dim datiAnnuali As KPI.elementoKPI ' dati annuali selezionati. In base all'anno selezionato

    ''' <summary>
    ''' Carica gli obbiettivi KPI da database
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmObbiettivi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A load failure is reported and logged, but the form still opens and the year list is
        ' built from whatever getAnniCaricati then returns.
        Try

            datiObbiettiviKPI.CaricaKPI()
        Catch ex As Exception
            MsgBox("Errore caricamento dati KPI. " & ex.Message)
            utility.LogErrore("frmObbiettivi", "Errore caricamento dati KPI. " & ex.Message)
        End Try
        'Carica tutti gli anni dai dati caricati
        For Each anno As Integer In datiObbiettiviKPI.getAnniCaricati
            cmbAnno.Items.Add(anno)

        Next

        ' "Nuovo..." is added after the years; cmbAnno_SelectedIndexChanged treats any non-numeric
        ' selection as a request to create a year.
        cmbAnno.Items.Add("Nuovo...")
        ' Years were added as Integer, so comparing with Now.Year can find the current year.
        ' Selecting it raises cmbAnno_SelectedIndexChanged, which fills both the annual and the
        ' monthly fields. If the current year is absent, nothing is selected and the fields stay
        ' empty.
        If cmbAnno.Items.Contains(Now.Year) Then
            cmbAnno.SelectedItem = Now.Year
        End If
    End Sub

    ''' <summary>
    ''' Inserisce in ingresso l'anno da visualizzare e copia i dati annuali (dove idmese e negativo)
    ''' in textbox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub VisualizzaDatiAnno()

        ' CInt expects a numeric item, which the only caller checks with IsNumeric before calling.
        Dim mese As New KPI.meseKPI
        mese.anno = CInt(cmbAnno.SelectedItem)
        'i dati annuali sono caraterizzati dal fatto che il mese e negativo
        mese.mese = -1

        ' Saving a year that has no annual record here later takes the AggiungiKPI branch, since
        ' CheckExist finds no month -1 entry.
        If datiObbiettiviKPI.getDatiKPICaricati.ContainsKey(mese) Then
            Dim recDatiAnnuali As KPI.elementoKPI = datiObbiettiviKPI.getDatiKPICaricati.Item(mese)

            'Carico i dati obbiettivo annuali
            txtProdTalcoSTAnnuale.Text = recDatiAnnuali.produttivita_ut_talco_sottoTalco
            txtProdTalcoSCAnnuale.Text = recDatiAnnuali.produttivita_ut_talco_sottoCemento
            txtProdSTTotAnnuale.Text = recDatiAnnuali.sotto_talco_totale
            txtProdRipienaAnnuale.Text = recDatiAnnuali.produttivita_ut_ripiena
            txtProdRampeAnnuale.Text = recDatiAnnuali.produttivita_ut_rampe
        Else
            'Se non sono caricati imposto valori a zero
            txtProdTalcoSTAnnuale.Text = 0
            txtProdTalcoSCAnnuale.Text = 0
            txtProdSTTotAnnuale.Text = 0
            txtProdRipienaAnnuale.Text = 0
            txtProdRampeAnnuale.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' entra in ingresso al cambiamento dell'anno
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbAnno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAnno.SelectedIndexChanged
        ' verifico se è l'opzione nuovo....
        If IsNumeric(cmbAnno.SelectedItem) Then
            ' Key for the month currently shown, where SelectedIndex 0 maps to month 1. If the key
            ' is absent, datiCorrenti keeps its previous record, but the month handler reached
            ' below replaces it anyway.
            Dim meseSelezionato As New KPI.meseKPI
            meseSelezionato.anno = CInt(cmbAnno.SelectedItem)
            meseSelezionato.mese = cmbMese.SelectedIndex + 1
            If datiObbiettiviKPI.getDatiKPICaricati.ContainsKey(meseSelezionato) Then
                datiCorrenti = datiObbiettiviKPI.getDatiKPICaricati.Item(meseSelezionato)
            End If
            'visualizzo i dati annuali
            VisualizzaDatiAnno()
            'Seleziono il mese corrente selezionato
            If cmbMese.SelectedIndex = 0 Then
                ' Setting SelectedIndex to the value it already has raises no event, so the
                ' handler is called directly here; in the Else branch the assignment raises it.
                ' Either way the monthly boxes end up showing the first month of the chosen year.
                cmbMese_SelectedIndexChanged(cmbMese, EventArgs.Empty)
            Else
                cmbMese.SelectedIndex = 0
            End If
            Exit Sub
        End If

            ' aggiungo un nuovo anno all'array.....
            Select Case MsgBox("Inserire un nuovo anno?", vbYesNo, "Conferma")
                ' Yes creates a year: the current calendar year when none are loaded, otherwise
                ' one more than the last entry of getAnniCaricati.
                Case MsgBoxResult.Yes

                    'se non ci sono anni caricati
                    If datiObbiettiviKPI.getAnniCaricati.Count = 0 Then
                        ' With no years loaded, the combo holds only "Nuovo...", so the current
                        ' year is appended after it, and the list is not rebuilt as in the other
                        ' branch.
                        cmbAnno.Items.Add(Now.Year)

                        Try
                            datiObbiettiviKPI.NuovoAnno(Now.Year)
                        Catch ex As Exception
                            MsgBox("Errore aggiunta nuovo anno. " & ex.Message)
                            utility.LogErrore("frmObbiettivi", "Errore caricamento dati KPI. " & ex.Message)
                            Exit Sub
                        End Try
                    Else
                        ' The same expression is evaluated again as the argument of NuovoAnno
                        ' before the list changes, so the combo item and the created year use the
                        ' same value.
                        cmbAnno.Items.Add(datiObbiettiviKPI.getAnniCaricati.Item(datiObbiettiviKPI.getAnniCaricati.Count - 1) + 1)
                        Try
                            datiObbiettiviKPI.NuovoAnno(datiObbiettiviKPI.getAnniCaricati.Item(datiObbiettiviKPI.getAnniCaricati.Count - 1) + 1)
                            ' The handler is detached while the items are replaced, because
                            ' clearing the list changes the selection and would otherwise re-enter
                            ' this handler. After it is reattached, no item is selected, so the
                            ' fields keep what they showed before.
                            RemoveHandler cmbAnno.SelectedIndexChanged, AddressOf cmbAnno_SelectedIndexChanged
                            cmbAnno.Items.Clear()
                            'reimposto gli anni sulla combo
                            For Each anno As Integer In datiObbiettiviKPI.getAnniCaricati
                                cmbAnno.Items.Add(anno)

                            Next
                            cmbAnno.Items.Add("Nuovo...")
                            AddHandler cmbAnno.SelectedIndexChanged, AddressOf cmbAnno_SelectedIndexChanged
                        Catch ex As Exception
                            MsgBox("Errore aggiunta nuovo anno. " & ex.Message)
                            utility.LogErrore("frmObbiettivi", "Errore caricamento dati KPI. " & ex.Message)
                            Exit Sub
                        End Try

                    End If

                ' On No the combo stays on "Nuovo..." and nothing is created.
                Case MsgBoxResult.No
                    Exit Sub
            End Select

    End Sub


    ''' <summary>
    ''' Selezione mese dell'anno
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbMese_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMese.SelectedIndexChanged
        ' Expects a numeric year in cmbAnno, since CInt cannot convert the "Nuovo..." text. The
        ' month index is zero-based, so index 0 becomes month 1.
        Dim mese As New KPI.meseKPI
        mese.anno = CInt(cmbAnno.SelectedItem)
        mese.mese = cmbMese.SelectedIndex + 1

        ' Item is used without a ContainsKey check, so a record must already exist for every month
        ' of the selected year. This is also where datiCorrenti is set to the record that saving
        ' will update.
        datiCorrenti = datiObbiettiviKPI.getDatiKPICaricati.Item(mese)

        With datiCorrenti
            txtEstrazioneTalco.Text = .estrazione_talco
            txtTousVenent.Text = .tous_venent
            txtSterile_TousVenent.Text = .sterile_tous_venent
            txtSottoTalco_Totale.Text = .sotto_talco_totale
            txtNord_Totale.Text = .nord_totale
            txtRipiena.Text = .ripiena
            ' txtRampe shows the scavo field, and saving writes it back to scavo, so this box and
            ' field stay paired despite their different names.
            txtRampe.Text = .scavo
            txtBianco_Totale.Text = .bianco_totale
            txtProduttivitaProdST.Text = .produttivita_ut_talco_sottoTalco
            txtProduttivitaProdSC.Text = .produttivita_ut_talco_sottoCemento
            txtProduttivitaRampe.Text = .produttivita_ut_rampe
            txtProduttivitaRip.Text = .produttivita_ut_ripiena


        End With
    End Sub

    ''' <summary>
    ''' Checks the monthly text boxes in a fixed order and stops at the first bad one, selecting its
    ''' text and focusing it. Empty boxes pass and are later saved as 0 by valoreNumerico. The
    ''' annual boxes are checked in the save handler instead.
    ''' </summary>
    Private Function verificaDati() As Boolean
        If txtBianco_Totale.Text.Length > 0 And Not IsNumeric(txtBianco_Totale.Text) Then
            MsgBox("I dati inseriti devono essere numerici!", MsgBoxStyle.Exclamation)
            txtBianco_Totale.SelectAll()
            txtBianco_Totale.Focus()
            Return False
        End If
        ' AndAlso skips Int on empty text, and the numeric check above has already rejected
        ' non-numbers. Int floors before comparing, so 100.5 becomes 100 and passes, while 101
        ' fails.
        If txtBianco_Totale.Text.Length > 0 AndAlso Int(txtBianco_Totale.Text) > 100 Then
            MsgBox("Il valore massimo è 100!", MsgBoxStyle.Exclamation, "Dati non validi!")
            txtBianco_Totale.SelectAll()
            txtBianco_Totale.Focus()
            Return False
        End If
        'Estrazione talco
        If txtEstrazioneTalco.Text.Length > 0 And Not IsNumeric(txtEstrazioneTalco.Text) Then
            MsgBox("I dati inseriti devono essere numerici!", MsgBoxStyle.Exclamation)
            txtEstrazioneTalco.SelectAll()
            txtEstrazioneTalco.Focus()
            Return False
        End If

        If txtNord_Totale.Text.Length > 0 And Not IsNumeric(txtNord_Totale.Text) Then
            MsgBox("I dati inseriti devono essere numerici!", MsgBoxStyle.Exclamation)
            txtNord_Totale.SelectAll()
            txtNord_Totale.Focus()
            Return False
        End If
        If txtNord_Totale.Text.Length > 0 AndAlso Int(txtNord_Totale.Text) > 100 Then
            MsgBox("Il valore massimo è 100!", MsgBoxStyle.Exclamation, "Dati non validi!")
            txtNord_Totale.SelectAll()
            txtNord_Totale.Focus()
            Return False
        End If
        'Produttività
        If txtProduttivitaRip.Text.Length > 0 And Not IsNumeric(txtProduttivitaRip.Text) Then
            MsgBox("I dati inseriti devono essere numerici!", MsgBoxStyle.Exclamation)
            txtProduttivitaRip.SelectAll()
            txtProduttivitaRip.Focus()
            Return False
        End If

        If txtProduttivitaRampe.Text.Length > 0 And Not IsNumeric(txtProduttivitaRampe.Text) Then
            MsgBox("I dati inseriti devono essere numerici!", MsgBoxStyle.Exclamation)
            txtProduttivitaRampe.SelectAll()
            txtProduttivitaRampe.Focus()
            Return False
        End If

        If txtProduttivitaProdST.Text.Length > 0 And Not IsNumeric(txtProduttivitaProdST.Text) Then
            MsgBox("I dati inseriti devono essere numerici!", MsgBoxStyle.Exclamation)
            txtProduttivitaProdST.SelectAll()
            txtProduttivitaProdST.Focus()
            Return False
        End If

        If txtProduttivitaProdSC.Text.Length > 0 And Not IsNumeric(txtProduttivitaProdSC.Text) Then
            MsgBox("I dati inseriti devono essere numerici!", MsgBoxStyle.Exclamation)
            txtProduttivitaProdSC.SelectAll()
            txtProduttivitaProdSC.Focus()
            Return False
        End If

        If txtRampe.Text.Length > 0 And Not IsNumeric(txtRampe.Text) Then
            MsgBox("I dati inseriti devono essere numerici!", MsgBoxStyle.Exclamation)
            txtRampe.SelectAll()
            txtRampe.Focus()
            Return False
        End If
        If txtRipiena.Text.Length > 0 And Not IsNumeric(txtRipiena.Text) Then
            MsgBox("I dati inseriti devono essere numerici!", MsgBoxStyle.Exclamation)
            txtRipiena.SelectAll()
            txtRipiena.Focus()
            Return False
        End If
        If txtSottoTalco_Totale.Text.Length > 0 And Not IsNumeric(txtSottoTalco_Totale.Text) Then
            MsgBox("I dati inseriti devono essere numerici!", MsgBoxStyle.Exclamation)
            txtSottoTalco_Totale.SelectAll()
            txtSottoTalco_Totale.Focus()
            Return False
        End If
        ' This is the same 100 cap used for bianco and nord totale. Only these four boxes are
        ' capped; the others need only be numeric.
        If txtSottoTalco_Totale.Text.Length > 0 AndAlso Int(txtSottoTalco_Totale.Text) > 100 Then
            MsgBox("Il valore massimo è 100!", MsgBoxStyle.Exclamation, "Dati non validi!")
            txtSottoTalco_Totale.SelectAll()
            txtSottoTalco_Totale.Focus()
            Return False
        End If
        If txtSterile_TousVenent.Text.Length > 0 And Not IsNumeric(txtSterile_TousVenent.Text) Then
            MsgBox("I dati inseriti devono essere numerici!", MsgBoxStyle.Exclamation)
            txtSterile_TousVenent.SelectAll()
            txtSterile_TousVenent.Focus()
            Return False
        End If
        If txtSterile_TousVenent.Text.Length > 0 AndAlso Int(txtSterile_TousVenent.Text) > 100 Then
            MsgBox("Il valore massimo è 100!", MsgBoxStyle.Exclamation, "Dati non validi!")
            txtSterile_TousVenent.SelectAll()
            txtSterile_TousVenent.Focus()
            Return False
        End If
        If txtTousVenent.Text.Length > 0 And Not IsNumeric(txtTousVenent.Text) Then
            MsgBox("I dati inseriti devono essere numerici!", MsgBoxStyle.Exclamation)
            txtTousVenent.SelectAll()
            txtTousVenent.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Turns an empty box into 0 and anything else into a Double via CDbl. Callers validate first,
    ''' because CDbl throws on non-numeric text.
    ''' </summary>
    Private Function valoreNumerico(ByVal testo As String) As Double
        If testo.Length = 0 Then Return 0
        Return CDbl(testo)
    End Function
    Private Sub cmbSalvaModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSalvaModifica.Click

        ' Nothing is written unless every monthly and annual field passes validation.
        If verificaDati() = False Then Exit Sub
        ' Unlike the monthly boxes, the annual boxes may not be empty: IsNumeric is False for an
        ' empty string, so a blank annual target blocks the save.
        For Each txt As TextBox In {txtProdSTTotAnnuale, txtProdTalcoSCAnnuale, txtProdTalcoSTAnnuale, txtProdRipienaAnnuale, txtProdRampeAnnuale}
            If Not IsNumeric(txt.Text) Then
                MsgBox("I dati inseriti devono essere numerici!", MsgBoxStyle.Exclamation)
                txt.SelectAll()
                txt.Focus()
                Exit Sub
            End If
        Next

        'in ingresso ho l'anno sul quale si sta lavorando
        With datiAnnuali
            .anno = cmbAnno.SelectedItem
            .mese = -1 ' i dati annuali sono caretterizzati dal fatto che il mese e negativo
            .sotto_talco_totale = CDbl(txtProdSTTotAnnuale.Text)
            .produttivita_ut_talco_sottoCemento = CDbl(txtProdTalcoSCAnnuale.Text)
            .produttivita_ut_talco_sottoTalco = CDbl(txtProdTalcoSTAnnuale.Text)
            .produttivita_ut_ripiena = CDbl(txtProdRipienaAnnuale.Text)
            .produttivita_ut_rampe = CDbl(txtProdRampeAnnuale.Text)
            ' CheckExist on the year with month -1 decides between adding and updating, so the
            ' first save of a year creates the annual record and later saves overwrite it. This
            ' write comes before the monthly one and outside its Try, so if the monthly update
            ' fails, the annual targets have already been saved.
            If Not datiObbiettiviKPI.CheckExist(CInt(cmbAnno.SelectedItem), -1) Then
                datiObbiettiviKPI.AggiungiKPI(datiAnnuali)
            Else
                datiObbiettiviKPI.ModificaKPI(datiAnnuali)
            End If
        End With

        ' Updates the monthly record taken from the dictionary by the month handler, keeping its
        ' year and month. Empty boxes are stored as 0.
        With datiCorrenti
            .bianco_totale = valoreNumerico(txtBianco_Totale.Text)
            .estrazione_talco = valoreNumerico(txtEstrazioneTalco.Text)
            .nord_totale = valoreNumerico(txtNord_Totale.Text)
            .produttivita_ut_talco_sottoTalco = valoreNumerico(txtProduttivitaProdST.Text)
            .produttivita_ut_talco_sottoCemento = valoreNumerico(txtProduttivitaProdSC.Text)
            .produttivita_ut_ripiena = valoreNumerico(txtProduttivitaRip.Text)
            .produttivita_ut_rampe = valoreNumerico(txtProduttivitaRampe.Text)
            .ripiena = valoreNumerico(txtRipiena.Text)
            .scavo = valoreNumerico(txtRampe.Text)
            .sotto_talco_totale = valoreNumerico(txtSottoTalco_Totale.Text)
            .sterile_tous_venent = valoreNumerico(txtSterile_TousVenent.Text)
            .tous_venent = valoreNumerico(txtTousVenent.Text)
            ' Only ModificaKPI is called for months, so the record is expected to exist already.
            ' The success message appears only if that call returns without an exception.
            Try

                datiObbiettiviKPI.ModificaKPI(datiCorrenti)
                MsgBox("Dati salvati correttamente!", MsgBoxStyle.Information, "Salvataggio eseguito")
            Catch ex As Exception
                MsgBox("Errore modifica dati KPI. " & ex.Message)
                utility.LogErrore("frmObbiettivi", "Errore modifica dati KPI. " & ex.Message)
                Exit Sub
            End Try
        End With


    End Sub
End Class
