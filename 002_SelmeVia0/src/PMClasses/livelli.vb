Namespace Global.PMClasses

    ''' <summary>
    ''' Mine levels (table livelli). Deleting only clears attivo; frmRipristina sets it again. Every
    ''' save reads the table again, so the lists the forms rebuild their grids from follow it.
    ''' </summary>
    Public Class livelli

        ''' <summary>
        ''' One level. Unlike the cost centre of a kind of work, cdc here is held as text and passed
        ''' to the SQL as a string.
        ''' </summary>
        Public Structure livello
            Dim id As Integer
            Dim descrizione As String
            Dim cdc As String
            Dim attivo As Boolean
            Dim Posizione As Integer
        End Structure

        ''' <summary>
        ''' The cache of levels by id, with each level in exactly one of the two tables after a
        ''' load. Both are empty until CaricaDati runs.
        ''' </summary>
        Private attivi As New Hashtable
        Private inattivi As New Hashtable

        Public Sub CaricaDati()
            ' The tables are built apart and swapped in only after every row is read. If a
            ' conversion or Hashtable.Add throws, for instance on a duplicate id, the previous
            ' cache is kept.
            Dim nuoviAttivi As New Hashtable, nuoviInattivi As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select id, descrizione, cdc, attivo, posizione from livelli").Rows
                Dim l As New livello
                l.id = CInt(riga("id"))
                l.descrizione = TestoCampo(riga("descrizione"))
                l.cdc = TestoCampo(riga("cdc"))
                l.attivo = VeroCampo(riga("attivo"))
                l.Posizione = InteroCampo(riga("posizione"))
                If l.attivo Then nuoviAttivi.Add(l.id, l) Else nuoviInattivi.Add(l.id, l)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>Active levels by id.</summary>
        Public Function getLivelliAttivi() As Hashtable
            Return attivi
        End Function

        ''' <summary>Deleted levels by id.</summary>
        Public Function getLivelliInattivi() As Hashtable
            Return inattivi
        End Function

        ''' <summary>
        ''' InserisciLivello stores r.id as given, so the caller takes it from here first.
        ''' </summary>
        Public Function getMaxId() As Integer
            Return ProssimoId("livelli")
        End Function

        Public Sub InserisciLivello(r As livello)
            ' The insert writes r.attivo as given. A level inserted with attivo False goes
            ' straight to the deleted list after the reload.
            utility.EseguiSql("insert into livelli (id, descrizione, cdc, attivo, posizione) values (@id, @descrizione, @cdc, @attivo, @posizione)",
                              ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@cdc", r.cdc),
                              ParametroSql("@attivo", r.attivo), ParametroSql("@posizione", r.Posizione))
            CaricaDati()
        End Sub

        Public Sub ModificaLivello(r As livello)
            ' Unlike modificaRecord in lavori, this update leaves attivo untouched. Only
            ' DisattivaLivello and RiattivaLivello change it.
            utility.EseguiSql("update livelli set descrizione = @descrizione, cdc = @cdc, posizione = @posizione where id = @id",
                              ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@cdc", r.cdc), ParametroSql("@posizione", r.Posizione))
            CaricaDati()
        End Sub

        Public Sub DisattivaLivello(r As livello)
            ImpostaAttivo(r.id, False)
        End Sub

        Public Sub RiattivaLivello(r As livello)
            ImpostaAttivo(r.id, True)
        End Sub

        Private Sub ImpostaAttivo(id As Integer, attivo As Boolean)
            utility.EseguiSql("update livelli set attivo = @attivo where id = @id", ParametroSql("@id", id), ParametroSql("@attivo", attivo))
            ' The reload moves the level between the two cached tables so that the forms' lists
            ' follow the flag.
            CaricaDati()
        End Sub

    End Class

End Namespace
