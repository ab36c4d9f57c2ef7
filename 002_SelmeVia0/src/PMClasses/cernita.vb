Namespace Global.PMClasses

    ''' <summary>The daily figures of the sorting plant (table cernita): tonnes produced, waste and loss.</summary>
    Public Class cernita

        ''' <summary>
        ''' One row of table cernita. The id is not assigned by the table: inserisciRecord writes
        ''' r.id as it is given, so the caller sets it from getMaxId first.
        ''' </summary>
        Public Structure recordCernita
            Dim id As Integer
            Dim data As Date
            Dim produzione As Double
            Dim sterile As Double
            Dim perdita As Double
        End Structure

        ''' <summary>The records of the days dal to al, in order of day.</summary>
        Public Function caricaDati(dal As Date, al As Date) As ArrayList
            Dim elenco As New ArrayList
            ' The day range is half-open, with al.Date plus one day as an exclusive bound. This
            ' keeps every time of day on the last day and ignores the times given in dal and al.
            ' For example, dal 3 March 15:00 and al 5 March gives data >= 3 March 00:00 and data <
            ' 6 March 00:00, which covers days 3, 4 and 5. If al is before dal, no rows are
            ' returned.
            For Each riga As DataRow In utility.LeggiTabella("select id, data, produzione, sterile, perdita from cernita where data >= @dal and data < @al order by data",
                                                             ParametroSql("@dal", dal.Date), ParametroSql("@al", al.Date.AddDays(1))).Rows
                ' recordCernita is a value type, so ArrayList.Add boxes a copy of it. Callers cast
                ' each item back to recordCernita, and changing that copy does not change the
                ' list.
                Dim r As New recordCernita
                r.id = CInt(riga("id"))
                r.data = CDate(riga("data"))
                r.produzione = RealeCampo(riga("produzione"))
                r.sterile = RealeCampo(riga("sterile"))
                r.perdita = RealeCampo(riga("perdita"))
                elenco.Add(r)
            Next
            Return elenco
        End Function

        ''' <summary>
        ''' The id returned here is what inserisciRecord stores, so it must be fetched and set in
        ''' r.id before inserting.
        ''' </summary>
        Public Function getMaxId() As Integer
            Return ProssimoId("cernita")
        End Function

        ''' <summary>The day is stored without the time of day.</summary>
        Public Sub inserisciRecord(r As recordCernita)
            utility.EseguiSql("insert into cernita (id, data, produzione, sterile, perdita) values (@id, @data, @produzione, @sterile, @perdita)", Parametri(r))
        End Sub

        Public Sub modificaRecord(r As recordCernita)
            ' The update matches on id alone. If r.id has no row, nothing changes and no error is
            ' raised here.
            utility.EseguiSql("update cernita set data = @data, produzione = @produzione, sterile = @sterile, perdita = @perdita where id = @id", Parametri(r))
        End Sub

        Public Sub eliminaRecord(r As recordCernita)
            ' The row is removed outright, unlike kinds of work and levels, where deleting only
            ' clears attivo.
            utility.EseguiSql("delete from cernita where id = @id", ParametroSql("@id", r.id))
        End Sub

        Private Function Parametri(r As recordCernita) As SqlClient.SqlParameter()
            Return {ParametroSql("@id", r.id), ParametroSql("@data", r.data.Date), ParametroSql("@produzione", r.produzione),
                    ParametroSql("@sterile", r.sterile), ParametroSql("@perdita", r.perdita)}
        End Function

    End Class

End Namespace
