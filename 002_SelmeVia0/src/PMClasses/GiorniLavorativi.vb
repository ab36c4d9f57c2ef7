Namespace Global.PMClasses

    ''' <summary>The calendar of working days (table giorni_lavorativi: one row a day, lavorativo).</summary>
    Public Class GiorniLavorativi

        ''' <summary>Whether the day is a working day; a day never set is one from Monday to Friday.</summary>
        Public Function Lavorativo(giorno As Date) As Boolean
            Dim valore As Object = utility.LeggiValore("select lavorativo from giorni_lavorativi where data = @data", ParametroSql("@data", giorno.Date))
            If valore Is Nothing Then Return giorno.DayOfWeek <> DayOfWeek.Saturday AndAlso giorno.DayOfWeek <> DayOfWeek.Sunday
            Return CBool(valore)
        End Function

        ''' <summary>Stores whether the day is a working day, adding its row the first time.</summary>
        Public Sub Modifica(giorno As Date, lavorativo As Boolean)
            Dim parametri = {ParametroSql("@data", giorno.Date), ParametroSql("@lavorativo", lavorativo)}
            If CInt(utility.LeggiValore("select count(*) from giorni_lavorativi where data = @data", ParametroSql("@data", giorno.Date))) > 0 Then
                utility.EseguiSql("update giorni_lavorativi set lavorativo = @lavorativo where data = @data", parametri)
            Else
                utility.EseguiSql("insert into giorni_lavorativi (data, lavorativo) values (@data, @lavorativo)", parametri)
            End If
        End Sub

    End Class

End Namespace
