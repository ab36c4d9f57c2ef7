''' <summary>
''' Edits one detail section of a rapportino (pale, operai, ripiena, esplosivo, materiali or
''' macchine), with one panel per row spread across tab pages. Inizializza must run first: it fixes
''' the section key, the page capacity and the rapportino, clears old pages, and loads the existing
''' rows through AggiungiControllo. cmdAggiungi_Click and AggiungiMateriali append blank panels
''' using the same page arithmetic on numControlli. Each panel raises a deletion event, handled here
''' by removing the panel and calling RicompattaControlli to pull later panels back.
''' cmdModifica_Click saves every panel, stops at the first failure, refreshes frmRapportini and
''' closes.
''' </summary>
Public Class frmModDettagliProd

    ''' <summary>
    ''' Number of panels currently placed. The add paths derive the target page from it and each
    ''' delete handler decrements it, so it must always match the panels actually shown.
    ''' </summary>
    Dim numControlli As Integer
    ''' <summary>
    ''' Panel capacity of one page. Inizializza resets it to 6, or to 3 for "pale", before any page
    ''' exists, and AggiungiTab reads it to pick the grid shape.
    ''' </summary>
    Dim controlliPerPagina As Integer = 3
    ''' <summary>
    ''' Lower-cased section key set by Inizializza. Every Select Case here compares it with
    ''' lower-case literals, and an unmatched key adds no panels.
    ''' </summary>
    Dim tipoControlli As String
    ''' <summary>
    ''' Supplies the id and data passed to every panel, and the id used in the ore_tot update.
    ''' </summary>
    Dim rapportino As PMClasses.rapportini.rapportino

    Dim datiEstrazione As New PMClasses.Estrazione
    ''' <summary>
    ''' Each recordX Hashtable holds what CaricaDati returned for the current rapportino; only its
    ''' Values are read, to build panels.
    ''' </summary>
    Dim recordEstrazione As Hashtable

    'operai
    Dim datiOperai As New PMClasses.lavoroOperai
    ''' <summary>
    ''' Filled through NuovoOperaio; cmdAggiungi_Click reads it after the worker dialog returns OK
    ''' to build the new worker panel.
    ''' </summary>
    Dim recordOperaio As datiOperaio
    Dim recordOperai As Hashtable

    Dim datiRipiena As New PMClasses.Ripiena
    Dim recordRipiena As Hashtable

    'utilizzo esplosivo
    Dim datiEsplosivo As New PMClasses.UtilizzoEsplosivo
    Dim recordEsplosivo As Hashtable

    'utilizzo macchinari
    Dim datiMacchine As New PMClasses.UtilizzoMacchine
    Dim recordMacchine As Hashtable

    'utilizzo materiali
    Dim datiMateriali As New PMClasses.UtilizzoMateriali
    Dim recordMateriali As Hashtable

    ''' <summary>
    ''' Worker data handed to this form through NuovoOperaio; oreRimanenti goes into the new worker
    ''' panel together with matricola, cognome and nome.
    ''' </summary>
    Public Structure datiOperaio
        Dim matricola As String
        Dim cognome As String
        Dim nome As String
        Dim oreRimanenti As Double
    End Structure

    'seter per ricevere dati newOperaio
    Public WriteOnly Property NuovoOperaio() As datiOperaio
        Set(ByVal value As datiOperaio)
            ' Only stores the value; no panel is created until cmdAggiungi_Click reads it.
            recordOperaio = value   'rendo valido il nuovo record
        End Set
    End Property

    'aggiunge delle pagine di controlli
    Private Sub AggiungiTab(ByVal numeroPagina As Integer)
        ' Captions number pages from 1 while the code indexes them from 0, so page index 1 shows
        ' "Pagina n° 2".
        Dim nuovoTab As New TabPage("Pagina n° " & numeroPagina)
        'aggiungo la tableLayout all'interno del tab
        Dim tabLayout As New TableLayoutPanel
        tabLayout.Dock = DockStyle.Fill
        ' With 3 per page the grid is 3 columns by 1 row; otherwise it is 3 by 2, giving the 6
        ' cells Inizializza allows for the other sections.
        If controlliPerPagina = 3 Then
            tabLayout.ColumnCount = 3
            tabLayout.RowCount = 1
        Else
            tabLayout.ColumnCount = 3
            tabLayout.RowCount = 2
        End If
        ' The layout panel is the page's first child, and every other method fetches it as
        ' Controls(0), so nothing should be added to the page before it.
        nuovoTab.Controls.Add(tabLayout)
        tabControlli.TabPages.Add(nuovoTab)
    End Sub

    'aggiunge un controllo
    Private Sub AggiungiControllo(ByVal tempRecord)
        ' VB's / divides as floating point and Int floors the result: with 6 per page, 7 placed
        ' panels give 7/6 = 1.17, so the next panel goes on page index 1.
        Dim pagina As Integer = Int(numControlli / controlliPerPagina)
        Dim tabLayoutPanel As TableLayoutPanel
        'se la pagina cui inserire il nuovo controllo non esiste la creo
        If tabControlli.TabPages.Count < pagina + 1 Then
            AggiungiTab(pagina + 1)
            tabLayoutPanel = tabControlli.TabPages(pagina).Controls(0)
        Else
            tabLayoutPanel = tabControlli.TabPages(pagina).Controls(0)
        End If

        'creo il controllo corrispondente
        Select Case tipoControlli
            'tabella estrazione
            Case "pale"
                ' tempRecord is untyped, so this assignment converts it at run time; the record
                ' type must match tipoControlli or the conversion fails. This local shadows the
                ' field of the same name.
                Dim recordEstrazione As PMClasses.Estrazione.recordEstrazione = tempRecord
                ' Each panel receives its page index pagina, which it later reports back as scheda
                ' when deleted; the pala panel also gets a fixed 280 by 330 size.
                Dim palaCorrente As New PMControls.utilizzoPala(recordEstrazione.id, recordEstrazione.rapportino, pagina, 80, recordEstrazione.descPala, recordEstrazione.bianco, recordEstrazione.grigio, recordEstrazione.doc, recordEstrazione.sterile, recordEstrazione.sterileTalcoso, recordEstrazione.ore, recordEstrazione.tonnellate)
                tabLayoutPanel.Controls.Add(palaCorrente)
                palaCorrente.Width = 280
                palaCorrente.Height = 330
                ' AddressOf picks the ControlloEliminato overload whose parameter types fit this
                ' panel's event, so each panel type wired this way needs its own overload.
                AddHandler palaCorrente.ControlloEliminato, AddressOf ControlloEliminato
                'tabella caricamento operai
            Case "operai"
                Dim recordOperaio As PMClasses.lavoroOperai.lavoroOperaio = tempRecord
                ' Worker panels are built from only the record id and the rapportino date, and are
                ' wired to EliminaControllo instead of ControlloEliminato.
                Dim operaioCorrente As New PMControls.lavoroOperai(recordOperaio.id, rapportino.data)
                tabLayoutPanel.Controls.Add(operaioCorrente)
                AddHandler operaioCorrente.ControlloEliminato, AddressOf EliminaControllo
                'tabella ripiene
            Case "ripiena"
                Dim recordRipiena As PMClasses.Ripiena.recordRipiena = tempRecord
                ' Int drops the fractional part of viaggi, so 3.7 trips become 3.
                Dim ripienaCorrente As New PMControls.ripiena(recordRipiena.id, rapportino.id, pagina, rapportino.data, recordRipiena.descMezzo, recordRipiena.ore, Int(recordRipiena.viaggi))
                tabLayoutPanel.Controls.Add(ripienaCorrente)
                AddHandler ripienaCorrente.ControlloEliminato, AddressOf ControlloEliminato
                'tabella utilizzo esplosivo
            Case "esplosivo"
                Dim recordUtilizzoEsplosivo As PMClasses.UtilizzoEsplosivo.recordUtilizzoEsplosivo = tempRecord

                Dim utilizzoEsplosivoCorrente As New PMControls.utilizzoEsplosivo(recordUtilizzoEsplosivo.id, rapportino.id, pagina, rapportino.data, recordUtilizzoEsplosivo.descEsplosivo, recordUtilizzoEsplosivo.quantita)
                tabLayoutPanel.Controls.Add(utilizzoEsplosivoCorrente)
                AddHandler utilizzoEsplosivoCorrente.ControlloEliminato, AddressOf ControlloEliminato
                'tabella utilizzo materiali
            Case "materiali"
                Dim recordUtilizzoMateriali As PMClasses.UtilizzoMateriali.recordUtilizzoMateriali = tempRecord
                Dim utilizzoMaterialiCorrente As PMControls.utilizzoMateriale
                ' Existing material rows carry their stored quantita; panels made by
                ' AggiungiMateriali use the constructor without it.
                utilizzoMaterialiCorrente = New PMControls.utilizzoMateriale(recordUtilizzoMateriali.id, rapportino.id, pagina, recordUtilizzoMateriali.idMateriale, recordUtilizzoMateriali.descMateriale, rapportino.data, recordUtilizzoMateriali.quantita, False)
                tabLayoutPanel.Controls.Add(utilizzoMaterialiCorrente)
                AddHandler utilizzoMaterialiCorrente.ControlloEliminato, AddressOf ControlloEliminato
            Case "macchine"
                Dim recordUtilizzoMacchine As PMClasses.UtilizzoMacchine.recordUtilizzoMacchine = tempRecord
                Dim utilizzoMacchineCorrente As New PMControls.utilizzoMacchina(recordUtilizzoMacchine.id, rapportino.id, pagina, recordUtilizzoMacchine.descMacchina, recordUtilizzoMacchine.ore, rapportino.data, recordUtilizzoMacchine.idAttivita)
                tabLayoutPanel.Controls.Add(utilizzoMacchineCorrente)
                AddHandler utilizzoMacchineCorrente.ControlloEliminato, AddressOf ControlloEliminato
        End Select
        ' Counted only after the panel is in place, so the next call computes its page from the
        ' updated total.
        numControlli += 1
        ' Selecting the page just filled keeps the newest panel in view; during Inizializza this
        ' ends on the last page.
        tabControlli.SelectedIndex = pagina
    End Sub

    ''' <summary>
    ''' Must run before the form is used, because the other methods read tipoControlli, rapportino
    ''' and controlliPerPagina, which only this sets.
    ''' </summary>
    Public Sub Inizializza(ByVal tipo As String, ByVal rapportinoCorrente As PMClasses.rapportini.rapportino)

        ' Set before any tab exists because AggiungiTab reads it; "pale" overrides it to 3 below,
        ' still before the first AggiungiControllo.
        controlliPerPagina = 6  'al massimo 6 controlli per pagina
        ' ToLower lets callers pass "Pale" or "PALE".
        tipoControlli = tipo.ToLower
        rapportino = rapportinoCorrente
        ' The editor may still be open on another section: its panels go.
        tabControlli.TabPages.Clear()
        ' Reset together with the page clear so the first loaded panel lands on page 0.
        numControlli = 0
        cmdAggiungi.Enabled = True

        Select Case tipoControlli
            Case "pale"
                controlliPerPagina = 3  'al massimo 3 controlli per pagina
                recordEstrazione = datiEstrazione.CaricaDati(rapportino.id)
                ' Panels follow the Hashtable's enumeration order, which is not tied to the order
                ' of the loaded rows; an empty Hashtable leaves no pages at all.
                For Each recordCorrente As PMClasses.Estrazione.recordEstrazione In recordEstrazione.Values()
                    AggiungiControllo(recordCorrente)
                Next
            Case "operai"
                cmdAggiungi.Enabled = True
                recordOperai = datiOperai.CaricaDati(rapportino.id)
                For Each recordCorrente As PMClasses.lavoroOperai.lavoroOperaio In recordOperai.Values()
                    AggiungiControllo(recordCorrente)
                Next
            Case "ripiena"
                recordRipiena = datiRipiena.CaricaDati(rapportino.id)
                For Each recordCorrente As PMClasses.Ripiena.recordRipiena In recordRipiena.Values()
                    AggiungiControllo(recordCorrente)
                Next
            Case "esplosivo"
                recordEsplosivo = datiEsplosivo.CaricaDati(rapportino.id)
                For Each recordCorrente As PMClasses.UtilizzoEsplosivo.recordUtilizzoEsplosivo In recordEsplosivo.Values()
                    AggiungiControllo(recordCorrente)
                Next
            Case "materiali"
                recordMateriali = datiMateriali.CaricaDati(rapportino.id)
                For Each recordCorrente As PMClasses.UtilizzoMateriali.recordUtilizzoMateriali In recordMateriali.Values()
                    AggiungiControllo(recordCorrente)
                Next
            Case "macchine"
                recordMacchine = datiMacchine.CaricaDati(rapportino.id)
                For Each recordCorrente As PMClasses.UtilizzoMacchine.recordUtilizzoMacchine In recordMacchine.Values()
                    AggiungiControllo(recordCorrente)
                Next
        End Select

    End Sub

    ''' <summary>
    ''' For each page holding fewer than controlliPerPagina panels that has a following page, moves
    ''' that page's first panel to the end of it. When the following page is then empty, it is
    ''' disposed and the walk stops. Example with 6 per page: pages hold 6 and 1, one is deleted
    ''' from page 0 leaving 5, the single panel moves over to make 6, and page 1 is disposed.
    ''' </summary>
    Private Sub RicompattaControlli()
        Dim i As Integer
        For i = 0 To tabControlli.TabPages.Count - 1
            Dim tableLayout As TableLayoutPanel = tabControlli.TabPages(i).Controls(0)
            If tableLayout.Controls.Count < controlliPerPagina And i + 1 < tabControlli.TabPages.Count Then
                Dim successivoLayout As TableLayoutPanel = tabControlli.TabPages(i + 1).Controls(0)
                If successivoLayout.Controls.Count > 0 Then
                    ' Cast to pannelloDettaglio, so every panel type placed on these pages must
                    ' convert to it.
                    Dim firstControl As PMControls.pannelloDettaglio = successivoLayout.Controls(0)
                    successivoLayout.Controls.Remove(firstControl)
                    ' AggiornaScheda(i) updates the panel's page index, so its next deletion event
                    ' names page i rather than the page it came from.
                    firstControl.AggiornaScheda(i)
                    tableLayout.Controls.Add(firstControl)
                End If
                If successivoLayout.Controls.Count = 0 Then
                    ' Disposing the tab page removes it from TabPages, so the loop exits at once
                    ' instead of indexing a collection that just shrank.
                    successivoLayout.Dispose()
                    tabControlli.TabPages(i + 1).Dispose()
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each ControlloEliminato overload does the same steps for one panel type: remove the panel
    ''' from the page that scheda names, dispose it, decrement numControlli, then recompact.
    ''' Decrementing first keeps the count equal to the panels left before later adds compute a page
    ''' from it.
    ''' </summary>
    Private Sub ControlloEliminato(ByRef sender As PMControls.utilizzoPala, ByVal scheda As Integer)
        Dim tableLayout As TableLayoutPanel = tabControlli.TabPages(scheda).Controls(0)
        tableLayout.Controls.Remove(sender)
        sender.Dispose()
        numControlli -= 1
        RicompattaControlli()
    End Sub

    ''' <summary>
    ''' Handles deletion of worker panels by removing the sender from the first page's layout; the
    ''' count update and recompaction follow the same steps as ControlloEliminato.
    ''' </summary>
    Private Sub EliminaControllo(ByVal sender As PMControls.lavoroOperai, ByVal matricola As String)
        Dim tableLayout As TableLayoutPanel = tabControlli.TabPages(0).Controls(0)
        tableLayout.Controls.Remove(sender)
        sender.Dispose()
        numControlli -= 1
        RicompattaControlli()
    End Sub

    Private Sub ControlloEliminato(ByVal sender As PMControls.utilizzoMacchina, ByVal scheda As Integer)
        Dim tableLayout As TableLayoutPanel = tabControlli.TabPages(scheda).Controls(0)
        tableLayout.Controls.Remove(sender)
        sender.Dispose()
        numControlli -= 1
        RicompattaControlli()
    End Sub

    Private Sub ControlloEliminato(ByVal sender As PMControls.ripiena, ByVal scheda As Integer)
        Dim tableLayout As TableLayoutPanel = tabControlli.TabPages(scheda).Controls(0)
        tableLayout.Controls.Remove(sender)
        sender.Dispose()
        numControlli -= 1
        RicompattaControlli()
    End Sub


    Private Sub ControlloEliminato(ByVal sender As PMControls.utilizzoMateriale, ByVal scheda As Integer)
        Dim tableLayout As TableLayoutPanel = tabControlli.TabPages(scheda).Controls(0)
        tableLayout.Controls.Remove(sender)
        sender.Dispose()
        numControlli -= 1
        RicompattaControlli()
    End Sub

    Private Sub ControlloEliminato(ByVal sender As PMControls.utilizzoEsplosivo, ByVal scheda As Integer)
        Dim tableLayout As TableLayoutPanel = tabControlli.TabPages(scheda).Controls(0)
        tableLayout.Controls.Remove(sender)
        sender.Dispose()
        numControlli -= 1
        RicompattaControlli()
    End Sub

    Private Sub ControlloEliminato(ByVal sender As PMControls.lavoroOperai, ByVal scheda As Integer)
        Dim tableLayout As TableLayoutPanel = tabControlli.TabPages(scheda).Controls(0)
        tableLayout.Controls.Remove(sender)
        sender.Dispose()
        numControlli -= 1
        RicompattaControlli()
    End Sub

    ''' <summary>
    ''' Saves every panel of the current section page by page, then refreshes the matching view on
    ''' frmRapportini and closes.
    ''' </summary>
    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        Select Case tipoControlli
            Case "pale"
                For Each pagina As TabPage In tabControlli.TabPages
                    Dim tableLayout As TableLayoutPanel = pagina.Controls(0)
                    For Each control As PMControls.utilizzoPala In tableLayout.Controls
                        ' SalvaDati returns -2 for incomplete fields and -1 for a failed save, and
                        ' any other value passes. The first failure shows a message and leaves the
                        ' form open, with the panels before it already saved.
                        Dim risultato As Integer = control.SalvaDati
                        If risultato <> -2 Then
                            If risultato <> -1 Then
                                'controllo superato correttamente
                            Else
                                MsgBox("Errore nell'inserimento dei dati relativi al lavoro degli operai!", MsgBoxStyle.Critical, "Errore inserimento")
                                Exit Sub
                            End If
                        Else
                            MsgBox("Dati incompleti, compilare tutti i campi e riprovare.", MsgBoxStyle.Information, "Dati mancanti")
                            Exit Sub
                        End If
                    Next
                Next
                ' Reached only when all the pala panels have saved.
                frmRapportini.AggiornaProduzione()
            Case "operai"
                ' Starts at 0, so with no worker panels ore_tot is written as 0.
                Dim totOreLavoro As Double
                Dim update As String
                For Each pagina As TabPage In tabControlli.TabPages
                Dim tableLayout As TableLayoutPanel = pagina.Controls(0)
                For Each control As PMControls.lavoroOperai In tableLayout.Controls
                    Dim risultato As Integer = control.SalvaDati
                    If risultato <> -2 Then
                        If risultato <> -1 Then
                            'controllo superato correttamente
                        Else
                            MsgBox("Errore nell'inserimento dei dati relativi al lavoro degli operai!", MsgBoxStyle.Critical, "Errore inserimento")
                            Exit Sub
                        End If
                    Else
                        MsgBox("Dati incompleti, compilare tutti i campi e riprovare.", MsgBoxStyle.Information, "Dati mancanti")
                        Exit Sub
                    End If
                    ' Running total of worker hours: panels with 8 and 4.5 hours give 12.5.
                    totOreLavoro += control.RestituisciOre()
                Next
                Next
                ' Written once every page is saved, also when no worker is left (0).
                update = "update rapportino set ore_tot = " & utility.ConvertiAPunto(totOreLavoro.ToString)
                update &= " where id = " & rapportino.id
                ' The statement runs through utility.EseguiSql, after which AggiornaOre refreshes
                ' the hours shown on frmRapportini.
                utility.EseguiSql(update)
                frmRapportini.AggiornaOre()
            Case "ripiena"
                For Each pagina As TabPage In tabControlli.TabPages
                    Dim tableLayout As TableLayoutPanel = pagina.Controls(0)
                    For Each control As PMControls.ripiena In tableLayout.Controls
                        Dim risultato As Integer = control.SalvaDati
                        If risultato <> -2 Then
                            If risultato <> -1 Then
                                'controllo superato correttamente
                            Else
                                MsgBox("Errore nell'inserimento dei dati relativi ai mezzi da ripiena!", MsgBoxStyle.Critical, "Errore inserimento")
                                Exit Sub
                            End If
                        Else
                            MsgBox("Dati incompleti, compilare tutti i campi e riprovare.", MsgBoxStyle.Information, "Dati mancanti")
                            Exit Sub
                        End If
                    Next
                Next
                frmRapportini.CaricaDettaglioRipiena()
            Case "esplosivo"
                For Each pagina As TabPage In tabControlli.TabPages
                    Dim tableLayout As TableLayoutPanel = pagina.Controls(0)
                    For Each control As PMControls.utilizzoEsplosivo In tableLayout.Controls
                        Dim risultato As Integer = control.SalvaDati
                        If risultato <> -2 Then
                            If risultato <> -1 Then
                                'controllo superato correttamente
                            Else
                                MsgBox("Errore nell'inserimento dei dati utilizzo esplosivo!", MsgBoxStyle.Critical, "Errore inserimento")
                                Exit Sub
                            End If
                        Else
                            MsgBox("Dati incompleti, compilare tutti i campi e riprovare.", MsgBoxStyle.Information, "Dati mancanti")
                            Exit Sub
                        End If
                    Next
                Next
                frmRapportini.CaricaDettaglioEsplosivo()
            Case "materiali"
                For Each pagina As TabPage In tabControlli.TabPages
                    Dim tableLayout As TableLayoutPanel = pagina.Controls(0)
                    For Each control As PMControls.utilizzoMateriale In tableLayout.Controls
                        Dim risultato As Integer = control.SalvaDati
                        If risultato <> -2 Then
                            If risultato <> -1 Then
                                'controllo superato correttamente
                            Else
                                MsgBox("Errore nell'inserimento dei dati relativi all'utilizzo dei materiali di consumo!", MsgBoxStyle.Critical, "Errore inserimento")
                                Exit Sub
                            End If
                        Else
                            MsgBox("Dati incompleti, compilare tutti i campi e riprovare.", MsgBoxStyle.Information, "Dati mancanti")
                            Exit Sub
                        End If
                    Next
                Next
                frmRapportini.CaricaDettaglioMateriali()
            Case "macchine"
                For Each pagina As TabPage In tabControlli.TabPages
                    Dim tableLayout As TableLayoutPanel = pagina.Controls(0)
                    For Each control As PMControls.utilizzoMacchina In tableLayout.Controls
                        Dim risultato As Integer = control.SalvaDati
                        If risultato <> -2 Then
                            If risultato <> -1 Then
                                'controllo superato correttamente
                            Else
                                MsgBox("Errore nell'inserimento dei dati relativi all'utilizzo delle macchine!", MsgBoxStyle.Critical, "Errore inserimento")
                                Exit Sub
                            End If
                        Else
                            MsgBox("Dati incompleti, compilare tutti i campi e riprovare.", MsgBoxStyle.Information, "Dati mancanti")
                            Exit Sub
                        End If
                    Next
                Next
                frmRapportini.CaricaDettaglioMacchine()
        End Select
        ' Also reached when tipoControlli matches no case, which closes the form without saving
        ' anything.
        Close()
    End Sub

    ''' <summary>
    ''' Adds one blank panel for the current section using the same page arithmetic as
    ''' AggiungiControllo: with 3 per page and 3 panels placed, pagina is 1, so AggiungiTab(2)
    ''' creates "Pagina n° 2".
    ''' </summary>
    Private Sub cmdAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAggiungi.Click
        Dim pagina As Integer = Int(numControlli / controlliPerPagina)
        Dim tabLayoutPanel As TableLayoutPanel
        'se la pagina cui inserire il nuovo controllo non esiste la creo
        If tabControlli.TabPages.Count < pagina + 1 Then
            AggiungiTab(pagina + 1)
            tabLayoutPanel = tabControlli.TabPages(pagina).Controls(0)
        Else
            tabLayoutPanel = tabControlli.TabPages(pagina).Controls(0)
        End If
        'aggiungo il controllo corrispondente
        Select Case tipoControlli
            Case "pale"
                ' The new pala panel is dated with Now, while the other sections pass
                ' rapportino.data.
                Dim nuovoControllo As New PMControls.utilizzoPala(rapportino.id, pagina, 80, Now)
                AddHandler nuovoControllo.ControlloEliminato, AddressOf ControlloEliminato
                tabLayoutPanel.Controls.Add(nuovoControllo)
            Case "ripiena"
                Dim nuovoControllo As New PMControls.ripiena(rapportino.id, pagina, rapportino.data)
                AddHandler nuovoControllo.ControlloEliminato, AddressOf ControlloEliminato
                tabLayoutPanel.Controls.Add(nuovoControllo)
            Case "esplosivo"
                Dim nuovoControllo As New PMControls.utilizzoEsplosivo(rapportino.id, pagina, rapportino.data)
                AddHandler nuovoControllo.ControlloEliminato, AddressOf ControlloEliminato
                tabLayoutPanel.Controls.Add(nuovoControllo)
            Case "materiali"
                ' Show returns at once and adds nothing here. Material panels are placed and
                ' counted by AggiungiMateriali.
                frmSceltaMateriale.Show()
                Exit Sub
            Case "macchine"
                Dim nuovoControllo As New PMControls.utilizzoMacchina(rapportino.id, pagina, rapportino.data)
                AddHandler nuovoControllo.ControlloEliminato, AddressOf ControlloEliminato
                tabLayoutPanel.Controls.Add(nuovoControllo)
            Case "operai"
                ' Giorno is set before ShowDialog so the dialog works on the rapportino's day. On
                ' OK the panel is built from recordOperaio, the value last given to NuovoOperaio.
                frmAggiungiOperaio.Giorno = rapportino.data
                If frmAggiungiOperaio.ShowDialog = DialogResult.OK Then
                    Dim nuovoControllo As New PMControls.lavoroOperai(recordOperaio.matricola, recordOperaio.cognome, recordOperaio.nome, rapportino.data, rapportino.id, recordOperaio.oreRimanenti, False)
                    AddHandler nuovoControllo.ControlloEliminato, AddressOf EliminaControllo
                    tabLayoutPanel.Controls.Add(nuovoControllo)
                Else
                    ' Cancelling leaves numControlli unchanged, and any page just created by
                    ' AggiungiTab stays empty.
                    Exit Sub
                End If
        End Select
        ' Only reached when a panel was actually added, because the materials and cancel paths
        ' exit earlier.
        numControlli += 1
        tabControlli.SelectedIndex = pagina
    End Sub

    ''' <summary>
    ''' Appends one blank material panel for each element of elencoMateriali, converting each
    ''' element to PMClasses.Materiali.materiale; an empty list changes nothing.
    ''' </summary>
    Public Sub AggiungiMateriali(ByVal elencoMateriali As ArrayList)
        Dim tabLayoutPanel As TableLayoutPanel = Nothing
        Dim pagina As Integer
        Dim utilizzoMaterialiCorrente As PMControls.utilizzoMateriale = Nothing
        Dim materialeCorrente As PMClasses.Materiali.materiale
        For Each mat As Object In elencoMateriali
            materialeCorrente = mat

            ' Recomputed on each pass because numControlli grows inside the loop: with 6 per page,
            ' 4 panels already placed and 5 materials, the first two land on page 0 and the last
            ' three on page 1.
            pagina = Int(numControlli / controlliPerPagina)
            'se la pagina cui inserire il nuovo controllo non esiste la creo
            If tabControlli.TabPages.Count < pagina + 1 Then
                AggiungiTab(pagina + 1)
                tabLayoutPanel = tabControlli.TabPages(pagina).Controls(0)
            Else
                tabLayoutPanel = tabControlli.TabPages(pagina).Controls(0)
            End If

            utilizzoMaterialiCorrente = New PMControls.utilizzoMateriale(rapportino.id, pagina, materialeCorrente.id, materialeCorrente.descrizione, rapportino.data, False)
            ' New material panels get a fixed 270 by 140 size, unlike those loaded by
            ' AggiungiControllo.
            utilizzoMaterialiCorrente.Width = 270
            utilizzoMaterialiCorrente.Height = 140
            AddHandler utilizzoMaterialiCorrente.ControlloEliminato, AddressOf ControlloEliminato
            tabLayoutPanel.Controls.Add(utilizzoMaterialiCorrente)
            numControlli += 1
            tabControlli.SelectedIndex = pagina
        Next

    End Sub
End Class
