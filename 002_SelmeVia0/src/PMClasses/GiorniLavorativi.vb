Namespace Global.PMClasses

    ''' <summary>The calendar of working days (table giorni_lavorativi: one row a day, lavorativo).</summary>
    Public Class GiorniLavorativi

        ''' <summary>Whether the day is a working day; a day never set is one from Monday to Friday.</summary>
        Public Function Lavorativo(giorno As Date) As Boolean
            Dim valore As Object = utility.LeggiValore("select lavorativo from giorni_lavorativi where data = @data", ParametroSql("@data", giorno.Date))
            If valore Is Nothing Then Return giorno.DayOfWeek <> DayOfWeek.Saturday AndAlso giorno.DayOfWeek <> DayOfWeek.Sunday
            Return CBool(valore)
        End Function

        ''' <summary>The working days from dal to al, both included (times of day ignored).</summary>
        Public Function giorniLavorativiPeriodo(dal As Date, al As Date) As Integer
            Dim segnati As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select data, lavorativo from giorni_lavorativi where data >= @dal and data <= @al",
                                                             ParametroSql("@dal", dal.Date), ParametroSql("@al", al.Date)).Rows
                segnati(CDate(riga("data")).Date) = CBool(riga("lavorativo"))
            Next
            Dim giorni As Integer = 0
            Dim d As Date = dal.Date
            Do While d <= al.Date
                If If(segnati.ContainsKey(d), CBool(segnati(d)), d.DayOfWeek <> DayOfWeek.Saturday AndAlso d.DayOfWeek <> DayOfWeek.Sunday) Then giorni += 1
                d = d.AddDays(1)
            Loop
            Return giorni
        End Function

        ''' <summary>The last day that has shift reports: the data entered so far reach it. Date.MinValue when there is none.</summary>
        Public ReadOnly Property DataUltimoInserimento As Date
            Get
                Dim ultimo As Object = utility.LeggiValore("select max(data) from rapportino")
                Return If(ultimo Is Nothing, Date.MinValue, CDate(ultimo).Date)
            End Get
        End Property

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
