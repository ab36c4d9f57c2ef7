Namespace Global.PMClasses

    ''' <summary>
    ''' Users of the shift leaders' application (table permessi): a name, the MD5 of the password
    ''' (utility.md5Hash) and, for a shift leader, his matricola.
    ''' </summary>
    Public Class Utenti

        Public Structure datiUtente
            Dim id As Integer
            Dim nominativo As String
            Dim MD5password As String
            ''' <summary>The matricola of the shift leader; Nothing for other users.</summary>
            Dim capoturno As String
        End Structure

        ''' <summary>Every user for the grid: id, name, password, the five permissions, capoturno.</summary>
        Public Function GetUtentiDT() As DataTable
            Return utility.LeggiTabella("select * from permessi order by nominativo")
        End Function

        Public Function GetUtenteById(id As Integer) As datiUtente
            Dim riga As DataRow = utility.LeggiTabella("select id, nominativo, password, capoturno from permessi where id = @id", ParametroSql("@id", id)).Rows(0)
            Dim u As New datiUtente
            u.id = CInt(riga("id"))
            u.nominativo = TestoCampo(riga("nominativo"))
            u.MD5password = TestoCampo(riga("password"))
            u.capoturno = If(IsDBNull(riga("capoturno")), Nothing, CStr(riga("capoturno")))
            Return u
        End Function

        Public Function getMaxId() As Integer
            Return ProssimoId("permessi")
        End Function

        Public Sub InserisciUtente(u As datiUtente)
            utility.EseguiSql("insert into permessi (id, nominativo, password, capoturno) values (@id, @nominativo, @password, @capoturno)",
                              ParametroSql("@id", u.id), ParametroSql("@nominativo", u.nominativo), ParametroSql("@password", u.MD5password), ParametroSql("@capoturno", u.capoturno))
        End Sub

        Public Sub ResettaPassword(u As datiUtente)
            utility.EseguiSql("update permessi set password = @password where id = @id", ParametroSql("@id", u.id), ParametroSql("@password", u.MD5password))
        End Sub

        Public Sub RimuoviUtente(id As Integer)
            utility.EseguiSql("delete from permessi where id = @id", ParametroSql("@id", id))
        End Sub

    End Class

End Namespace
