Namespace Global.PMClasses

    ''' <summary>
    ''' Subledger codes (table subledger). Deleting only clears attivo; frmRipristina sets it
    ''' again. Every save reads the table again, so the lists the forms rebuild their grids from
    ''' follow it.
    ''' </summary>
    Public Class Subledger

        ''' <summary>
        ''' One row of table subledger: subledger is the code text and descrizione its description;
        ''' attivo picks the table it is filed in.
        ''' </summary>
        Public Structure elementoSubledger
            Dim id As Integer
            Dim subledger As String
            Dim descrizione As String
            Dim attivo As Boolean
        End Structure

        ''' <summary>
        ''' Keyed by id and empty until the first CaricaSubledger; a reload assigns new instances
        ''' instead of clearing these, so a table fetched before a save keeps the old rows.
        ''' </summary>
        Private attivi As New Hashtable
        Private inattivi As New Hashtable

        Public Sub CaricaSubledger()
            ' Filling new tables and swapping them in at the end keeps the old lists if the read
            ' fails or a repeated id makes Add throw.
            Dim nuoviAttivi As New Hashtable, nuoviInattivi As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select id, subledger, descrizione, attivo from subledger").Rows
                Dim e As New elementoSubledger
                e.id = CInt(riga("id"))
                e.subledger = TestoCampo(riga("subledger"))
                e.descrizione = TestoCampo(riga("descrizione"))
                e.attivo = VeroCampo(riga("attivo"))
                If e.attivo Then nuoviAttivi.Add(e.id, e) Else nuoviInattivi.Add(e.id, e)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>Active subledgers by id.</summary>
        Public Function getElencoSubledgerAttivi() As Hashtable
            ' Returns the cached table, not a copy.
            Return attivi
        End Function

        ''' <summary>Deleted subledgers by id.</summary>
        Public Function getElencoSubledgerInattivi() As Hashtable
            Return inattivi
        End Function

        Public Function getMaxId() As Integer
            Return ProssimoId("subledger")
        End Function

        Public Sub InserisciSubledger(r As elementoSubledger)
            ' The record's id is written as given, so it has to be set beforehand, for example
            ' from getMaxId.
            utility.EseguiSql("insert into subledger (id, subledger, descrizione, attivo) values (@id, @subledger, @descrizione, @attivo)",
                              ParametroSql("@id", r.id), ParametroSql("@subledger", r.subledger), ParametroSql("@descrizione", r.descrizione), ParametroSql("@attivo", r.attivo))
            CaricaSubledger()
        End Sub

        Public Sub ModificaSubledger(r As elementoSubledger)
            ' Changes the code and the description; attivo stays as stored whatever the record
            ' holds.
            utility.EseguiSql("update subledger set subledger = @subledger, descrizione = @descrizione where id = @id",
                              ParametroSql("@id", r.id), ParametroSql("@subledger", r.subledger), ParametroSql("@descrizione", r.descrizione))
            CaricaSubledger()
        End Sub

        Public Sub EliminaSubledger(r As elementoSubledger)
            ' Only r.id is used; the other fields of the record are not read.
            ImpostaAttivo(r.id, False)
        End Sub

        Public Sub RiattivaSubledger(r As elementoSubledger)
            ImpostaAttivo(r.id, True)
        End Sub

        Private Sub ImpostaAttivo(id As Integer, attivo As Boolean)
            ' An id with no row updates nothing, and the reload returns the same lists.
            utility.EseguiSql("update subledger set attivo = @attivo where id = @id", ParametroSql("@id", id), ParametroSql("@attivo", attivo))
            CaricaSubledger()
        End Sub

    End Class

End Namespace
