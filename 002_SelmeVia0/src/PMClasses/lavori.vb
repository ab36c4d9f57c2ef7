Namespace Global.PMClasses

    ''' <summary>
    ''' Kinds of work (table lavoro, with the description of their cost centre). Deleting only
    ''' clears attivo; frmRipristina sets it again. Every save reads the table again, so the lists
    ''' the forms rebuild their grids from follow it.
    ''' </summary>
    Public Class lavori

        ''' <summary>
        ''' One kind of work, with the fields of table lavoro and descrizioneCdc taken from the
        ''' joined cdc row.
        ''' </summary>
        Public Structure lavoro
            Dim id As Integer
            Dim descrizione As String
            ''' <summary>The English description.</summary>
            Dim description As String
            ''' <summary>The id of the cost centre.</summary>
            Dim cdc As Integer
            ''' <summary>
            ''' Only CaricaLavori fills descrizioneCdc, from the left join. Parametri never writes
            ''' it, so setting it before a save has no effect.
            ''' </summary>
            Dim descrizioneCdc As String
            ''' <summary>0 Rodoretto Nord, 1 Rodoretto Sud, 2 Generale, 3 Estensione Sud, 4 Estensione Nord.</summary>
            Dim zona As Integer
            ''' <summary>
            ''' The flags are read through VeroCampo and written back as Booleans by Parametri, in
            ''' both insert and update.
            ''' </summary>
            Dim preparazione As Boolean
            Dim coltivazione As Boolean
            Dim ripiena As Boolean
            Dim battuti As Boolean
            Dim rampe As Boolean
            Dim esplorazione As Boolean
            Dim manutenzione As Boolean
            Dim officina As Boolean
            ''' <summary>
            ''' attivo decides which of the two cached tables CaricaLavori puts this kind into.
            ''' </summary>
            Dim attivo As Boolean
            Dim posizione As Integer
            Dim cemento As Double
            Dim fluidificante As Double
            ''' <summary>Noise in dB.</summary>
            Dim db As Double
        End Structure

        ''' <summary>
        ''' The cache of kinds by id. After each load, every kind read sits in exactly one of the
        ''' two tables. Both are empty until CaricaLavori is first called, so the getters return
        ''' empty tables before then.
        ''' </summary>
        Private attivi As New Hashtable
        Private inattivi As New Hashtable

        Public Sub CaricaLavori()
            ' The new tables are filled first and swapped in at the end. A caller still holding
            ' the Hashtable returned earlier keeps the old snapshot. If the query or a conversion
            ' throws, or a duplicate id makes Hashtable.Add throw, the previous cache stays as it
            ' was.
            Dim nuoviAttivi As New Hashtable, nuoviInattivi As New Hashtable
            ' The left join keeps kinds that have no cost centre. For those, descrizioneCdc is
            ' null in the row and is read through TestoCampo.
            For Each riga As DataRow In utility.LeggiTabella("select l.*, c.descrizione as descrizioneCdc from lavoro l left join cdc c on c.id = l.cdc").Rows
                Dim l As New lavoro
                l.id = CInt(riga("id"))
                l.descrizione = TestoCampo(riga("descrizione"))
                l.description = TestoCampo(riga("description"))
                l.cdc = InteroCampo(riga("cdc"))
                l.descrizioneCdc = TestoCampo(riga("descrizioneCdc"))
                l.zona = InteroCampo(riga("zona"))
                l.preparazione = VeroCampo(riga("preparazione"))
                l.coltivazione = VeroCampo(riga("coltivazione"))
                l.ripiena = VeroCampo(riga("ripiena"))
                l.battuti = VeroCampo(riga("battuti"))
                l.rampe = VeroCampo(riga("rampe"))
                l.esplorazione = VeroCampo(riga("esplorazione"))
                l.manutenzione = VeroCampo(riga("manutenzione"))
                l.officina = VeroCampo(riga("officina"))
                l.attivo = VeroCampo(riga("attivo"))
                l.posizione = InteroCampo(riga("posizione"))
                l.cemento = RealeCampo(riga("cemento"))
                l.fluidificante = RealeCampo(riga("fluidificante"))
                l.db = RealeCampo(riga("db"))
                ' The record is boxed by value into the table. A caller that changes a copy taken
                ' from getLavoriAttivi must save it through modificaRecord for the change to reach
                ' the table and the cache.
                If l.attivo Then nuoviAttivi.Add(l.id, l) Else nuoviInattivi.Add(l.id, l)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>Active kinds of work by id.</summary>
        Public Function getLavoriAttivi() As Hashtable
            ' This returns the field itself. Every save replaces the field with a new Hashtable
            ' and does not update the old one, so a caller must call the getter again after a save
            ' to see the change.
            Return attivi
        End Function

        ''' <summary>Deleted kinds of work by id.</summary>
        Public Function getLavoriInattivi() As Hashtable
            Return inattivi
        End Function

        ''' <summary>
        ''' InserisciRecord writes r.id as given, so this value must be put into the record before
        ''' inserting.
        ''' </summary>
        Public Function getMaxId() As Integer
            Return ProssimoId("lavoro")
        End Function

        Public Sub InserisciRecord(r As lavoro)
            utility.EseguiSql("insert into lavoro (id, descrizione, cdc, zona, preparazione, coltivazione, ripiena, battuti, rampe, esplorazione, manutenzione, officina, attivo, posizione, cemento, fluidificante, db, description) " &
                              "values (@id, @descrizione, @cdc, @zona, @preparazione, @coltivazione, @ripiena, @battuti, @rampe, @esplorazione, @manutenzione, @officina, @attivo, @posizione, @cemento, @fluidificante, @db, @description)",
                              Parametri(r))
            ' Reloading right after the write makes the active and deleted lists match the table,
            ' including the new row.
            CaricaLavori()
        End Sub

        Public Sub modificaRecord(r As lavoro)
            ' The update also writes attivo from r. Saving a record whose attivo is False
            ' therefore moves it to the deleted list, just as disattivaLavoro does.
            utility.EseguiSql("update lavoro set descrizione = @descrizione, cdc = @cdc, zona = @zona, preparazione = @preparazione, coltivazione = @coltivazione, ripiena = @ripiena, " &
                              "battuti = @battuti, rampe = @rampe, esplorazione = @esplorazione, manutenzione = @manutenzione, officina = @officina, attivo = @attivo, posizione = @posizione, " &
                              "cemento = @cemento, fluidificante = @fluidificante, db = @db, description = @description where id = @id",
                              Parametri(r))
            CaricaLavori()
        End Sub

        ''' <summary>
        ''' Only the flag changes. The row and its id remain, so riattivaLavoro brings the kind back
        ''' with all its other fields as they were.
        ''' </summary>
        Public Sub disattivaLavoro(r As lavoro)
            ImpostaAttivo(r.id, False)
        End Sub

        Public Sub riattivaLavoro(r As lavoro)
            ImpostaAttivo(r.id, True)
        End Sub

        Private Sub ImpostaAttivo(id As Integer, attivo As Boolean)
            ' Every change of the flag is followed by a full reload, so the kind moves between the
            ' two tables.
            utility.EseguiSql("update lavoro set attivo = @attivo where id = @id", ParametroSql("@id", id), ParametroSql("@attivo", attivo))
            CaricaLavori()
        End Sub

        Private Function Parametri(r As lavoro) As SqlClient.SqlParameter()
            ' A cdc of 0 is stored as NULL. For example, cdc = 0 sends DBNull.Value, while cdc = 7
            ' sends 7. CObj gives both branches of If the common type Object.
            Return {ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@cdc", If(r.cdc = 0, DBNull.Value, CObj(r.cdc))),
                    ParametroSql("@zona", r.zona), ParametroSql("@preparazione", r.preparazione), ParametroSql("@coltivazione", r.coltivazione),
                    ParametroSql("@ripiena", r.ripiena), ParametroSql("@battuti", r.battuti), ParametroSql("@rampe", r.rampe),
                    ParametroSql("@esplorazione", r.esplorazione), ParametroSql("@manutenzione", r.manutenzione), ParametroSql("@officina", r.officina),
                    ParametroSql("@attivo", r.attivo), ParametroSql("@posizione", r.posizione), ParametroSql("@cemento", r.cemento),
                    ParametroSql("@fluidificante", r.fluidificante), ParametroSql("@db", r.db), ParametroSql("@description", r.description)}
        End Function

    End Class

End Namespace
