Imports PMClasses
Imports SelmeVia._0

''' <summary>The rules the list forms rest on, through the PMClasses list classes.</summary>
<Collection("BancaDati")>
Public Class RegoleElenchiTests

    ''' <summary>
    ''' Empties sistemi_officina so getMaxId starts from a known state: with no rows it gives 1, and
    ''' after inserting id 7 it gives 8, one past the largest id.
    ''' </summary>
    <Fact>
    Public Sub IlNuovoIdSegueIlMassimoEPartedaUno()
        utility.EseguiSql("delete from sistemi_officina")
        Dim sistemi As New SistemiOfficina
        sistemi.CaricaSistemi()
        Assert.Equal(1, sistemi.getMaxId)
        sistemi.InserisciSistema(New SistemiOfficina.recordSistemaOfficina With {.id = 7, .descrizione = "Freni", .attivo = True})
        Assert.Equal(8, sistemi.getMaxId)
    End Sub

    <Fact>
    Public Sub EliminareSpegneSoloAttivoERipristinareLoRiaccendeNegliElenchi()
        Dim turni As New Turni
        turni.CaricaTurni()
        ' The id is read after CaricaTurni, so it is one past the largest shift id loaded.
        Dim t As New Turni.turno With {.id = turni.getMaxId, .nome = NomeNuovo("Turno"), .attivo = True}
        turni.InserisciTurno(t)
        ' Disabling keeps the row in the table with attivo false and moves the shift from the
        ' active list to the inactive one.
        turni.DisabilitaTurno(t)
        Assert.False(turni.getTurniAttivi.ContainsKey(t.id))
        Assert.Equal(t.nome, CType(turni.getTurniInattivi(t.id), Turni.turno).nome)
        Assert.False(CBool(ValoreDb("select attivo from turno where id = @p0", Nothing, t.id)))
        ' Reactivating moves the shift back and leaves no copy in the inactive list.
        turni.RiattivaTurno(t)
        Assert.True(turni.getTurniAttivi.ContainsKey(t.id))
        Assert.False(turni.getTurniInattivi.ContainsKey(t.id))
    End Sub

    <Fact>
    Public Sub UnCantiereSenzaLivelloNeSubledgerLiMostraNonAssegnati()
        Dim livelli As New livelli, cantieri As New cantieri
        livelli.CaricaDati()
        Dim livello As New livelli.livello With {.id = livelli.getMaxId, .descrizione = NomeNuovo("Livello"), .attivo = True}
        livelli.InserisciLivello(livello)
        cantieri.CaricaCantieri()
        Dim senza As New cantieri.cantiere With {.id = cantieri.getMaxId, .descrizione = NomeNuovo("Cantiere"), .attivo = True}
        cantieri.InserisciCantiere(senza)
        ' getMaxId is read again after the first insert, so the two sites get different ids.
        Dim con As New cantieri.cantiere With {.id = cantieri.getMaxId, .descrizione = NomeNuovo("Cantiere"), .idLivello = livello.id, .attivo = True}
        cantieri.InserisciCantiere(con)
        Dim letto As cantieri.cantiere = cantieri.getCantieriAttivi(senza.id)
        ' With neither level nor subledger, both descriptions read "n.a." while the table keeps
        ' the level column as NULL.
        Assert.Equal({"n.a.", "n.a."}, {letto.descLivello, letto.descSubledger})
        Assert.True(IsDBNull(TabellaDb("select livello from cantiere where id = @p0", senza.id).Rows(0)(0)))
        Assert.Equal(livello.descrizione, CType(cantieri.getCantieriAttivi(con.id), cantieri.cantiere).descLivello)
    End Sub

    ''' <summary>frmImportaMateriali saves materials while it walks the lists.</summary>
    <Fact>
    Public Sub SalvareUnMaterialeNonDisturbaChiScorreLElenco()
        Dim materiali As New Materiali
        materiali.Carica()
        ' Two new materials make sure the loop below walks more than one item.
        For i = 1 To 2
            materiali.InserisciMateriale(New Materiali.materiale With {.id = materiali.getMaxId, .descrizione = NomeNuovo("Materiale"), .unita = "kg", .attivo = True})
        Next
        Dim visti = 0
        ' Each material is changed and saved inside the For Each over getElencoMateriali; if
        ' saving replaced the collection being walked, the loop would throw or skip items.
        For Each m As Materiali.materiale In materiali.getElencoMateriali
            m.codiceMagazzino = "M-" & m.id
            materiali.modificaMateriale(m, True)
            visti += 1
        Next
        ' visti matches the list size only if the loop reached every item.
        Assert.Equal(visti, materiali.getElencoMateriali.Count)
        Assert.All(materiali.getElencoMateriali.Cast(Of Materiali.materiale), Sub(m) Assert.Equal("M-" & m.id, m.codiceMagazzino))
    End Sub

    <Fact>
    Public Sub GliOperaiSonoPerMatricolaEInOrdineDiCognomeENome()
        Dim operai As New Operai
        Dim cognome = NomeNuovo("Rossi")
        ' Zeno is inserted before Anna, so the expected order cannot come from insertion order.
        For Each nome In {"Zeno", "Anna"}
            ' A random four-character matricola keeps repeated runs from clashing on the key.
            operai.InserisciOperaio(New Operai.operaio With {.matricola = Guid.NewGuid().ToString("N").Substring(0, 4), .cognome = cognome, .nome = nome, .turno = 1, .attivo = True})
        Next
        Dim elenco = operai.GetOperaiAttiviOrdinati()
        ' The fresh surname picks out only the two workers added here from the shared list.
        Dim mieiNomi = elenco.Where(Function(o) o.cognome = cognome).Select(Function(o) o.nome)
        Assert.Equal({"Anna", "Zeno"}, mieiNomi)
        Dim anna = elenco.First(Function(o) o.cognome = cognome AndAlso o.nome = "Anna")
        ' getOperaiAttivi is keyed by matricola, so the entry taken from the ordered list leads
        ' back to the same worker.
        Assert.Equal("Anna", CType(operai.getOperaiAttivi(anna.matricola), Operai.operaio).nome)
    End Sub

End Class
