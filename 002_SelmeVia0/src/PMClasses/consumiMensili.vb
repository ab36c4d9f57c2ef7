Imports System.Globalization

Namespace Global.PMClasses

    ''' <summary>
    ''' Materials entered as one total for a period, as cement, plasticiser and gravel are (table
    ''' consumi_mensili).
    ''' </summary>
    Public Class consumiMensili

        Public Structure recordConsumi
            Dim id As Integer
            Dim idMateriale As Integer
            Dim descMateriale As String
            Dim dataInizio As Date
            Dim dataFine As Date
            ''' <summary>The quantity as text, with a dot or a comma as decimal separator.</summary>
            Dim quantita As String
        End Structure

        ''' <summary>
        ''' The periods that fall, wholly or partly, in dal to al, in order of start: columns id,
        ''' idMateriale, dal, al, materiale, quantita.
        ''' </summary>
        Public Function caricaDati(dal As Date, al As Date) As DataTable
            Return utility.LeggiTabella("select c.id, c.materiale as idMateriale, c.data_inizio as dal, c.data_fine as al, m.descrizione as materiale, c.quantita " &
                                        "from consumi_mensili c join materiale m on m.id = c.materiale where c.data_fine >= @dal and c.data_inizio <= @al order by c.data_inizio",
                                        ParametroSql("@dal", dal.Date), ParametroSql("@al", al.Date))
        End Function

        Public Function getMaxId() As Integer
            Return ProssimoId("consumi_mensili")
        End Function

        ''' <summary>The days are stored without the time of day.</summary>
        Public Sub InserisciRecord(r As recordConsumi)
            utility.EseguiSql("insert into consumi_mensili (id, materiale, data_inizio, data_fine, quantita) values (@id, @materiale, @dal, @al, @quantita)", Parametri(r))
        End Sub

        Public Sub ModificaRecord(r As recordConsumi)
            utility.EseguiSql("update consumi_mensili set materiale = @materiale, data_inizio = @dal, data_fine = @al, quantita = @quantita where id = @id", Parametri(r))
        End Sub

        Private Function Parametri(r As recordConsumi) As SqlClient.SqlParameter()
            Return {ParametroSql("@id", r.id), ParametroSql("@materiale", r.idMateriale), ParametroSql("@dal", r.dataInizio.Date), ParametroSql("@al", r.dataFine.Date),
                    ParametroSql("@quantita", Double.Parse(utility.ConvertiAPunto(r.quantita), CultureInfo.InvariantCulture))}
        End Function

    End Class

End Namespace
