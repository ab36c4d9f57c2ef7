Imports SelmeVia._0

''' <summary>
''' The jobs of the list forms (Gestione Elenchi), each through the real form against the database:
''' add, change, delete, restore through frmRipristina, and a mistake the form refuses. The forms are
''' described in AiutiElenchi.Schede; each theory runs on those in the build. Restoring and the
''' export wait for frmRipristina and frmMateriali, which build once frmMain does: then drop Skip.
''' </summary>
<Collection("BancaDati")>
Public Class ElenchiTests
    Implements IDisposable


    Public Sub Dispose() Implements IDisposable.Dispose
        ChiudiForm()
    End Sub

    Private Function Riga(s As SchedaElenco, nome As String) As DataRow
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
        Assert.False(CBool(Riga(s, nome)(s.ColonnaAttivo)))
        Assert.DoesNotContain(nome, Mostrati(frm, s))
    End Sub

    <Theory, MemberData(NameOf(Elenchi), True, MemberType:=GetType(AiutiElenchi))>
    Public Sub Ripristina(form As String)
        Dim s = Scheda(form), nome = NomeNuovo("Eliminato")
        InserisciRiga(s, nome, False)
        Dim frm = Apri(form)
        Clic(frm, "cmdRipristina")
        Dim ripristina = Predefinita("frmRipristina")
        Dim voci = Controllo(Of CheckedListBox)(ripristina, "lstElementi")
        voci.SetItemChecked(voci.Items.IndexOf(s.Voce(nome)), True)
        Gestore(ripristina, "cmdRipristina_Click")
        Assert.True(CBool(Riga(s, nome)(s.ColonnaAttivo)))
        Assert.Contains(nome, Mostrati(frm, s))
    End Sub

    <Theory, MemberData(NameOf(Elenchi), False, MemberType:=GetType(AiutiElenchi))>
    Public Sub RifiutaDatiErrati(form As String)
        Dim s = Scheda(form), nome = NomeNuovo("Errato")
        If s.RifiutoInModifica Then InserisciRiga(s, nome, True)
        s.Prepara()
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
    Public Sub EsportaIMaterialiInUnFile()
        Dim s = Scheda("frmMateriali"), nome = NomeNuovo("Esportato")
        InserisciRiga(s, nome, True)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        Dim frm = Apri("frmMateriali")
        Using salvataggio As New RispostaFile(file), messaggi As New RispostaMessaggi()
            Clic(frm, "cmdEsporta")
            Assert.Equal({"Esportazione completata"}, messaggi.Testi)
        End Using
        Assert.Contains("-;" & nome & ";kg;", IO.File.ReadAllText(file))
        IO.File.Delete(file)
    End Sub

End Class
