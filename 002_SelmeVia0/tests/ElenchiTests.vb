Imports SelmeVia._0

''' <summary>
''' The jobs of the list forms (Gestione Elenchi), each through the real form against the database:
''' add, change, delete, restore through frmRipristina, and a mistake the form refuses. The forms are
''' described in AiutiElenchi.Schede; each theory runs on every one of them. Then the export and
''' the import of materials, and the activities tied to a machine.
''' </summary>
<Collection("BancaDati")>
Public Class ElenchiTests
    Implements IDisposable


    Public Sub Dispose() Implements IDisposable.Dispose
        ChiudiForm()
    End Sub

    Private Function Riga(s As SchedaElenco, nome As String) As DataRow
        ' The test fails unless exactly one row carries the name, so the name must be unique in
        ' the table.
        Dim righe = TabellaDb("select * from " & s.Tabella & " where " & s.ColonnaNome & " = @p0", nome).Rows
        Assert.Equal(1, righe.Count)
        Return righe(0)
    End Function

    <Theory, MemberData(NameOf(Elenchi), False, MemberType:=GetType(AiutiElenchi))>
    Public Sub Aggiunge(form As String)
        Dim s = Scheda(form), nome = NomeNuovo("Nuovo")
        s.Prepara()
        Dim frm = Apri(form)
        Using messaggi As New RispostaMessaggi()
            Clic(frm, "cmdNuovo")
            Imposta(frm, s.CampoNome, nome)
            s.Compila(frm)
            Clic(frm, "cmdInserisci")
            Assert.Empty(messaggi.Testi)
        End Using
        ' The new row must be stored as active and pass the checks particular to its form.
        Dim nuova = Riga(s, nome)
        Assert.True(CBool(nuova(s.ColonnaAttivo)))
        s.Controlla(nuova)
        Assert.Contains(nome, Mostrati(frm, s))
    End Sub

    <Theory, MemberData(NameOf(Elenchi), False, MemberType:=GetType(AiutiElenchi))>
    Public Sub Modifica(form As String)
        Dim s = Scheda(form), nome = NomeNuovo("Vecchio"), cambiato = NomeNuovo("Cambiato")
        Dim id = InserisciRiga(s, nome, True)
        Dim frm = Apri(form)
        Using New RispostaMessaggi()
            Scegli(frm, s, nome)
            Imposta(frm, s.CampoNome, cambiato)
            Clic(frm, "cmdModifica")
        End Using
        ' The change is checked by id, so the same row was renamed rather than a new one added.
        Assert.Equal(cambiato, ValoreDb("select " & s.ColonnaNome & " from " & s.Tabella & " where " & s.ColonnaId & " = @p0", Nothing, id))
        Assert.Contains(cambiato, Mostrati(frm, s))
        Assert.DoesNotContain(nome, Mostrati(frm, s))
    End Sub

    <Theory, MemberData(NameOf(Elenchi), False, MemberType:=GetType(AiutiElenchi))>
    Public Sub Elimina(form As String)
        Dim s = Scheda(form), nome = NomeNuovo("Da eliminare")
        InserisciRiga(s, nome, True)
        Dim frm = Apri(form)
        Using messaggi As New RispostaMessaggi()
            Scegli(frm, s, nome)
            Clic(frm, "cmdElimina")
            Assert.Single(messaggi.Testi)
        End Using
        ' Deleting only clears the active flag, which is why Riga still finds the row.
        Assert.False(CBool(Riga(s, nome)(s.ColonnaAttivo)))
        Assert.DoesNotContain(nome, Mostrati(frm, s))
    End Sub

    <Theory, MemberData(NameOf(Elenchi), True, MemberType:=GetType(AiutiElenchi))>
    Public Sub Ripristina(form As String)
        Dim s = Scheda(form), nome = NomeNuovo("Eliminato")
        ' The row starts inactive, as a deleted one would be.
        InserisciRiga(s, nome, False)
        Dim frm = Apri(form)
        ' frmRipristina opens beside most lists, as a dialog beside the activity lists: it is answered once it lists the row.
        Dim fatto = False
        ' A Windows Forms timer ticks from the message loop, so it still fires while a modal
        ' frmRipristina holds up the Clic call. Every 100 ms it checks whether the row is listed
        ' yet.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       If fatto Then Return
                                       Dim ripristina = Predefinita("frmRipristina")
                                       Dim voci = Controllo(Of CheckedListBox)(ripristina, "lstElementi")
                                       If Not voci.Items.Contains(s.Voce(nome)) Then Return
                                       fatto = True
                                       voci.SetItemChecked(voci.Items.IndexOf(s.Voce(nome)), True)
                                       Gestore(ripristina, "cmdRipristina_Click")
                                   End Sub
            timer.Start()
            Clic(frm, "cmdRipristina")
            Attendi(Function() fatto)
        End Using
        Assert.True(CBool(Riga(s, nome)(s.ColonnaAttivo)))
        Assert.Contains(nome, Mostrati(frm, s))
    End Sub

    <Theory, MemberData(NameOf(Elenchi), False, MemberType:=GetType(AiutiElenchi))>
    Public Sub RifiutaDatiErrati(form As String)
        Dim s = Scheda(form), nome = NomeNuovo("Errato")
        ' Forms that check on change get an existing row to edit, and the others are refused on
        ' insert.
        If s.RifiutoInModifica Then InserisciRiga(s, nome, True)
        s.Prepara()
        ' The snapshot is taken after Prepara, so only a write by the refused click could make the
        ' table differ.
        Dim prima = Contenuto(s.Tabella)
        Dim frm = Apri(form)
        Using messaggi As New RispostaMessaggi()
            If s.RifiutoInModifica Then
                Scegli(frm, s, nome)
                s.Sbaglia(frm)
                Clic(frm, "cmdModifica")
            Else
                Clic(frm, "cmdNuovo")
                Imposta(frm, s.CampoNome, nome)
                s.Sbaglia(frm)
                Clic(frm, "cmdInserisci")
            End If
            Assert.Contains(s.Messaggio, messaggi.Testi)
        End Using
        Assert.Equal(prima, Contenuto(s.Tabella))
    End Sub

    <Fact>
    Public Sub CantieriUnEliminaAnnullatoLasciaInModificaIlCantiereAperto()
        Dim s = Scheda("frmCantieri"), aperto = NomeNuovo("Aperto"), altro = NomeNuovo("Altro")
        Dim id = InserisciRiga(s, aperto, True), idAltro = InserisciRiga(s, altro, True)
        Dim frm = Apri("frmCantieri")
        Dim griglia = Controllo(Of DataGridView)(frm, s.Griglia)
        ' No declines the deletion of the other, selected site, and Yes confirms the change to the
        ' one opened.
        Using messaggi As New RispostaMessaggi(DialogResult.No, DialogResult.Yes)
            Scegli(frm, s, aperto)
            Imposta(frm, "txtNome", aperto & " bis")
            griglia.ClearSelection()
            ' Another row is selected while the first one stays open for editing.
            griglia.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(s.ColonnaGriglia).Value) = altro).Selected = True
            Clic(frm, "cmdElimina")
            Clic(frm, "cmdModifica")
            Assert.Equal(2, messaggi.Testi.Count)
        End Using
        Assert.Equal(aperto & " bis", ValoreDb("select nome from cantiere where id = @p0", Nothing, id))
        ' The other site keeps its name, so the change went to the opened site.
        Assert.Equal(altro, ValoreDb("select nome from cantiere where id = @p0", Nothing, idAltro))
    End Sub

    <Fact>
    Public Sub EsportaIMaterialiInUnFile()
        Dim s = Scheda("frmMateriali"), nome = NomeNuovo("Esportato")
        InserisciRiga(s, nome, True)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        Dim frm = Apri("frmMateriali")
        Using salvataggio As New RispostaFile(file), messaggi As New RispostaMessaggi()
            Clic(frm, "cmdEsporta")
            Assert.Equal({"Esportazione completata"}, messaggi.Testi)
        End Using
        ' The exported row is expected as semicolon-separated fields that hold the name and the
        ' unit kg.
        Assert.Contains("-;" & nome & ";kg;", IO.File.ReadAllText(file))
        ' The temporary file is removed only when the assertions pass.
        IO.File.Delete(file)
    End Sub

    ''' <summary>A sheet as frmImportaMateriali reads it, a row for each {code, description, category, kind of row, unit[, cost]}
    ''' in columns 2, 3, 6, 7, 8 and 17.</summary>
    Private Function FoglioMateriali(ParamArray righe()() As String) As String
        Dim libro As New NPOI.HSSF.UserModel.HSSFWorkbook
        ' Row 0 is left empty, so the data starts on the second row, and each row begins with MAG
        ' in column 1. An empty string creates no cell at all. The cost, when given, is written as
        ' a number through CDbl in the current culture.
        Dim foglio = libro.CreateSheet("Materiali"), colonne = {1, 2, 5, 6, 7}
        For i = 0 To righe.Length - 1
            Dim r = foglio.CreateRow(i + 1)
            r.CreateCell(0).SetCellValue("MAG")
            For j = 0 To 4
                If righe(i)(j) <> "" Then r.CreateCell(colonne(j)).SetCellValue(righe(i)(j))
            Next
            If righe(i).Length > 5 Then r.CreateCell(16).SetCellValue(CDbl(righe(i)(5)))
        Next
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
        Using f = IO.File.Create(file)
            libro.Write(f)
        End Using
        Return file
    End Function

    ''' <summary>frmMateriali's button opens frmImportaMateriali, which reads the sheet (the path typed, not browsed).</summary>
    Private Function Importa(bottone As String, file As String) As Form
        Clic(Apri("frmMateriali"), bottone)
        Dim finestra = Predefinita("frmImportaMateriali")
        Imposta(finestra, "txtPercorso", file)
        Gestore(finestra, "cmdCarica_Click")
        Return finestra
    End Function

    Private Function MaterialeConCategoria(nome As String) As DataRow
        ' The join drops materials that have no category, and Single fails unless exactly one
        ' material with that description remains.
        Return TabellaDb("select m.*, c.Descrizione as categoria from materiale m join categorie_materiale c on c.Id = m.FK_Categoria where m.descrizione = @p0", nome).Rows.Cast(Of DataRow).Single()
    End Function

    <Fact>
    Public Sub ImportaINuoviMaterialiDelFoglioConLaLoroCategoria()
        Dim nuovo = NomeNuovo("Importato"), categoria = NomeNuovo("Categoria")
        ' A Qty row with no category is left out; a row with no kind does not end the scan.
        Dim file = FoglioMateriali({"I-1", nuovo, categoria, "Qty", "pz"}, {"I-2", NomeNuovo("Non scelto"), categoria, "Qty", "kg"}, {"I-3", NomeNuovo("Costo"), categoria, "Cost", "kg"},
                                   {"I-4", NomeNuovo("Senza categoria"), "", "Qty", "pz"}, {"I-5", "Nota", categoria, "", ""}, {"I-6", NomeNuovo("Dopo la nota"), categoria, "Qty", "kg"})
        Using messaggi As New RispostaMessaggi()
            Dim finestra = Importa("cmdImporta", file)
            Dim trovati = Controllo(Of CheckedListBox)(finestra, "lstMateriali")
            ' Three rows are expected: I-1, I-2 and I-6. The Cost row, the row without a category
            ' and the row without a kind are not offered.
            Assert.Equal(3, trovati.Items.Count)
            trovati.SetItemChecked(trovati.Items.IndexOf(nuovo), True)
            ' The expected result below shows this tick stored in coltivazione.
            Imposta(finestra, "chkColtivazione", True)
            Gestore(finestra, "cmdImporta_Click")
            Assert.Empty(messaggi.Testi)
        End Using
        Dim riga = MaterialeConCategoria(nuovo)
        Assert.Equal({"pz", "I-1", categoria, "True"}, {riga("unita"), riga("codice_magazzino"), riga("categoria"), riga("coltivazione").ToString()})
        Assert.Contains(nuovo, Mostrati(Predefinita("frmMateriali"), Scheda("frmMateriali")))
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub AggiornaCodiceCostoECategoriaDallaRigaCost()
        Dim nome = NomeNuovo("Aggiornato"), categoria = NomeNuovo("Categoria")
        InserisciRiga(Scheda("frmMateriali"), nome, True)
        ' The Cost row comes first and carries code A-2 and cost 3,75. The expected result keeps
        ' those values, so the Qty row's code A-1 and its figure 9 are not applied.
        Dim file = FoglioMateriali({"A-2", nome, categoria, "Cost", "kg", "3,75"}, {"A-1", nome, categoria, "Qty", "kg", "9"})
        Using messaggi As New RispostaMessaggi()
            Importa("cmdAggiornaCod", file)
            Assert.Empty(messaggi.Testi)
        End Using
        Dim riga = MaterialeConCategoria(nome)
        ' ToString on the Double uses the current culture, which gives 3,75.
        Assert.Equal({"A-2", "3,75", categoria}, {riga("codice_magazzino"), CDbl(riga("costo")).ToString(), riga("categoria")})
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub MezziLeAttivitaDellaMacchinaSonoSalvateEMostrateDiNuovo()
        Dim nome = NomeNuovo("Pala"), attivita = {NomeNuovo("Carico"), NomeNuovo("Trasporto")}
        For Each a In attivita
            ' The activities are inserted before frmMacchine opens, so its list can offer them.
            utility.EseguiSql("insert into AttivitaMacchine (Descrizione, Attiva) values (@p0, 1)", New SqlClient.SqlParameter("@p0", a))
        Next
        ' Being a function, legate reads the links afresh from MacchineAttivita on each call.
        Dim legate = Function() TabellaDb("select a.Descrizione from MacchineAttivita ma join AttivitaMacchine a on a.Id = ma.FK_Attivita join macchine m on m.id = ma.FK_Macchina where m.descrizione = @p0", nome).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)))
        Dim frm = Apri("frmMacchine")
        Dim elenco = Controllo(Of CheckedListBox)(frm, "chklstAttivita")
        Using messaggi As New RispostaMessaggi()
            Clic(frm, "cmdNuovo")
            Imposta(frm, "txtNome", nome)
            Imposta(frm, "cmbTipo", "Pala")
            Imposta(frm, "chkSpecificaAttivita", True)
            elenco.SetItemChecked(elenco.Items.IndexOf(attivita(0)), True)
            Clic(frm, "cmdInserisci")
            Assert.Equal({attivita(0)}, legate())
            ' Opening the saved machine again must tick its stored activity and the flag.
            Scegli(frm, Scheda("frmMacchine"), nome)
            Assert.Equal({attivita(0)}, elenco.CheckedItems.Cast(Of String))
            Assert.True(Controllo(Of CheckBox)(frm, "chkSpecificaAttivita").Checked)
            elenco.SetItemChecked(elenco.Items.IndexOf(attivita(0)), False)
            elenco.SetItemChecked(elenco.Items.IndexOf(attivita(1)), True)
            ' The change replaces the links: after the first activity is unticked and the second
            ' ticked, only the second is expected to be stored.
            Clic(frm, "cmdModifica")
            Assert.Equal({"Modificare i dati della macchina corrente?"}, messaggi.Testi)
        End Using
        Assert.Equal({attivita(1)}, legate())
        ' New after a machine with activities: none of its ticks is left for the new one.
        Scegli(frm, Scheda("frmMacchine"), nome)
        Clic(frm, "cmdNuovo")
        Assert.Empty(elenco.CheckedItems)
    End Sub

End Class
