Namespace Global.PMClasses

    ''' <summary>
    ''' Allowances (indennità): the kinds of allowance with their amount (table indennita).
    ''' Deleting only clears attivo, so the allowances already assigned keep their kind.
    ''' </summary>
    Public Class indennita

        Public Structure recordIndennita
            Dim id As Integer
            Dim descrizione As String
            Dim importo As Decimal
        End Structure

        ''' <summary>The active kinds for the grid: id, descrizione, importo, attivo.</summary>
        Public Function GetIndennitaDT() As DataTable
            Return utility.LeggiTabella("select id, descrizione, importo, attivo from indennita where attivo = @attivo order by descrizione", ParametroSql("@attivo", True))
        End Function

        ''' <summary>The active kinds, in order of description.</summary>
        Public Function GetIndennita() As List(Of recordIndennita)
            Dim elenco As New List(Of recordIndennita)
            For Each riga As DataRow In GetIndennitaDT().Rows
                elenco.Add(Record(riga))
            Next
            Return elenco
        End Function

        Public Function GetIndennitaById(id As Integer) As recordIndennita
            Return Record(utility.LeggiTabella("select id, descrizione, importo from indennita where id = @id", ParametroSql("@id", id)).Rows(0))
        End Function

        ''' <summary>Adds a kind; the table gives it its id.</summary>
        Public Sub InserisciIndennita(r As recordIndennita)
            utility.EseguiSql("insert into indennita (descrizione, importo, attivo) values (@descrizione, @importo, @attivo)",
                              ParametroSql("@descrizione", r.descrizione), ParametroSql("@importo", r.importo), ParametroSql("@attivo", True))
        End Sub

        Public Sub ModificaIndennita(r As recordIndennita)
            utility.EseguiSql("update indennita set descrizione = @descrizione, importo = @importo where id = @id",
                              ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@importo", r.importo))
        End Sub

        Public Sub EliminaIndennita(r As recordIndennita)
            utility.EseguiSql("update indennita set attivo = @attivo where id = @id", ParametroSql("@id", r.id), ParametroSql("@attivo", False))
        End Sub

        Private Function Record(riga As DataRow) As recordIndennita
            Dim r As New recordIndennita
            r.id = CInt(riga("id"))
            r.descrizione = TestoCampo(riga("descrizione"))
            r.importo = ImportoCampo(riga("importo"))
            Return r
        End Function

    End Class

End Namespace
