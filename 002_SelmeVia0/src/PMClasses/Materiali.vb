Namespace Global.PMClasses

    ''' <summary>
    ''' Consumable materials (table materiale), listed in order of description. Deleting only
    ''' clears attivo; frmRipristina sets it again. Every save reads the table again into new
    ''' lists, so a caller still walking an old list (frmImportaMateriali saves inside its loops)
    ''' is not disturbed.
    ''' </summary>
    Public Class Materiali

        Public Structure materiale
            Dim id As Integer
            Dim descrizione As String
            Dim posizione As Integer
            Dim preparazione As Boolean
            Dim coltivazione As Boolean
            Dim ripiena As Boolean
            Dim manutenzione As Boolean
            Dim officina As Boolean
            Dim attivo As Boolean
            ''' <summary>Unit of measure, up to 15 characters.</summary>
            Dim unita As String
            Dim costo As Decimal
            ''' <summary>Weight for the conversion of the unit; 0 when there is none.</summary>
            Dim peso As Double
            Dim codiceMagazzino As String
            ''' <summary>The id of the category (categorie_materiale); 0 when there is none.</summary>
            Dim FK_Categoria As Integer
            ''' <summary>Offered in the monthly consumption.</summary>
            Dim insMensile As Boolean
            Dim insAutoRipiena As Boolean
            Dim valorePerMQRipiena As Decimal
            Dim Cemento As Boolean
            Dim Fluidificante As Boolean
        End Structure

        Private attivi As New ArrayList
        Private inattivi As New ArrayList

        Public Sub Carica()
            Dim nuoviAttivi As New ArrayList, nuoviInattivi As New ArrayList
            For Each riga As DataRow In utility.LeggiTabella("select * from materiale order by descrizione").Rows
                Dim m As New materiale
                m.id = CInt(riga("id"))
                m.descrizione = TestoCampo(riga("descrizione"))
                m.posizione = InteroCampo(riga("posizione"))
                m.preparazione = VeroCampo(riga("preparazione"))
                m.coltivazione = VeroCampo(riga("coltivazione"))
                m.ripiena = VeroCampo(riga("ripiena"))
                m.manutenzione = VeroCampo(riga("manutenzione"))
                m.officina = VeroCampo(riga("officina"))
                m.attivo = VeroCampo(riga("attivo"))
                m.unita = TestoCampo(riga("unita"))
                m.costo = ImportoCampo(riga("costo"))
                m.peso = RealeCampo(riga("peso"))
                m.codiceMagazzino = TestoCampo(riga("codice_magazzino"))
                m.FK_Categoria = InteroCampo(riga("FK_Categoria"))
                m.insMensile = VeroCampo(riga("ins_mensile"))
                m.insAutoRipiena = VeroCampo(riga("ins_auto_ripiena"))
                m.valorePerMQRipiena = ImportoCampo(riga("valore_per_mq_ripiena"))
                m.Cemento = VeroCampo(riga("cemento"))
                m.Fluidificante = VeroCampo(riga("fluidificante"))
                If m.attivo Then nuoviAttivi.Add(m) Else nuoviInattivi.Add(m)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>The active materials.</summary>
        Public Function getElencoMateriali() As ArrayList
            Return attivi
        End Function

        ''' <summary>The deleted materials.</summary>
        Public Function getElencoMaterialiInattivi() As ArrayList
            Return inattivi
        End Function

        Public Function getMaxId() As Integer
            Return ProssimoId("materiale")
        End Function

        Public Sub InserisciMateriale(m As materiale)
            Dim parametri As List(Of SqlClient.SqlParameter) = ParametriComuni(m)
            parametri.Add(ParametroSql("@posizione", m.posizione))
            parametri.Add(ParametroSql("@attivo", m.attivo))
            parametri.Add(ParametroSql("@categoria", Categoria(m)))
            utility.EseguiSql("insert into materiale (id, descrizione, posizione, preparazione, coltivazione, ripiena, attivo, officina, manutenzione, unita, costo, peso, codice_magazzino, FK_Categoria, " &
                              "ins_mensile, ins_auto_ripiena, valore_per_mq_ripiena, cemento, fluidificante) values (@id, @descrizione, @posizione, @preparazione, @coltivazione, @ripiena, @attivo, " &
                              "@officina, @manutenzione, @unita, @costo, @peso, @codice, @categoria, @insMensile, @insAutoRipiena, @valorePerMQRipiena, @cemento, @fluidificante)",
                              parametri.ToArray())
            Carica()
        End Sub

        ''' <summary>
        ''' Saves what the user can change. aggiornaCodice: the warehouse data of the material are
        ''' being updated (frmImportaMateriali), so its category is written too.
        ''' </summary>
        Public Sub modificaMateriale(m As materiale, aggiornaCodice As Boolean)
            Dim parametri As List(Of SqlClient.SqlParameter) = ParametriComuni(m)
            Dim sql As String = "update materiale set descrizione = @descrizione, preparazione = @preparazione, coltivazione = @coltivazione, ripiena = @ripiena, officina = @officina, " &
                                "manutenzione = @manutenzione, unita = @unita, costo = @costo, peso = @peso, codice_magazzino = @codice, ins_mensile = @insMensile, ins_auto_ripiena = @insAutoRipiena, " &
                                "valore_per_mq_ripiena = @valorePerMQRipiena, cemento = @cemento, fluidificante = @fluidificante"
            If aggiornaCodice Then
                sql &= ", FK_Categoria = @categoria"
                parametri.Add(ParametroSql("@categoria", Categoria(m)))
            End If
            utility.EseguiSql(sql & " where id = @id", parametri.ToArray())
            Carica()
        End Sub

        Public Sub eliminaMateriale(m As materiale)
            ImpostaAttivo(m.id, False)
        End Sub

        Public Sub riattivaMateriale(m As materiale)
            ImpostaAttivo(m.id, True)
        End Sub

        Private Sub ImpostaAttivo(id As Integer, attivo As Boolean)
            utility.EseguiSql("update materiale set attivo = @attivo where id = @id", ParametroSql("@id", id), ParametroSql("@attivo", attivo))
            Carica()
        End Sub

        ''' <summary>A material used in a period, against the stock sheet of the warehouse.</summary>
        Public Structure consumiMateriale
            Dim id As Integer
            Dim descrizione As String
            ''' <summary>The quantity used in the shift reports of the period.</summary>
            Dim consumi As Double
            ''' <summary>The quantity the stock sheet gives; 0 when the material is not in it.</summary>
            Dim disponibilita As Double
            ''' <summary>consumi times the cost of the material.</summary>
            Dim costoConsumato As Double
        End Structure

        ''' <summary>
        ''' The materials used in the shift reports of the days dal to al (key = id), each with the
        ''' quantity of the stock sheet percorsoExcel: its first sheet, read as frmImportaMateriali
        ''' reads the warehouse's export, from row 2 down to the first row with column 1 empty; in
        ''' a row whose column colSelezione reads "Qty", column colQuantita is the quantity of the
        ''' material named in column colDescrizione.
        ''' </summary>
        Public Function VerificaConsumi(dal As Date, al As Date, percorsoExcel As String, colDescrizione As Integer, colSelezione As Integer, colQuantita As Integer) As Hashtable
            Dim consumi As New Hashtable
            Dim idPerDescrizione As New Dictionary(Of String, Integer)
            For Each riga As DataRow In utility.LeggiTabella("select m.id, m.descrizione, m.costo, sum(u.quantita) as consumi from utilizzo_materiale u " &
                                                             "join rapportino r on r.id = u.rapportino join materiale m on m.id = u.materiale " &
                                                             "where r.data >= @dal and r.data < @al group by m.id, m.descrizione, m.costo",
                                                             ParametroSql("@dal", dal.Date), ParametroSql("@al", al.Date.AddDays(1))).Rows
                Dim c As New consumiMateriale
                c.id = CInt(riga("id"))
                c.descrizione = TestoCampo(riga("descrizione"))
                c.consumi = RealeCampo(riga("consumi"))
                c.costoConsumato = c.consumi * RealeCampo(riga("costo"))
                consumi.Add(c.id, c)
                idPerDescrizione(c.descrizione) = c.id
            Next
            Dim appExcel As New Excel.Application
            Try
                Dim foglio As Excel.Worksheet = CType(appExcel.Workbooks.Open(percorsoExcel).Worksheets(1), Excel.Worksheet)
                Dim rigaExcel As Integer = 2
                Do While foglio.Cells(rigaExcel, 1).Text <> ""
                    Dim descrizione As String = utility.EliminaSpazi(foglio.Cells(rigaExcel, colDescrizione).Text)
                    If utility.EliminaSpazi(foglio.Cells(rigaExcel, colSelezione).Text) = "Qty" AndAlso idPerDescrizione.ContainsKey(descrizione) Then
                        Dim c As consumiMateriale = consumi(idPerDescrizione(descrizione))
                        c.disponibilita += CDbl(If(foglio.Cells(rigaExcel, colQuantita).Value, 0))
                        consumi(c.id) = c
                    End If
                    rigaExcel += 1
                Loop
            Finally
                appExcel.Quit()
            End Try
            Return consumi
        End Function

        ''' <summary>The values of the columns every save writes.</summary>
        Private Function ParametriComuni(m As materiale) As List(Of SqlClient.SqlParameter)
            Return New List(Of SqlClient.SqlParameter) From {
                ParametroSql("@id", m.id), ParametroSql("@descrizione", m.descrizione), ParametroSql("@preparazione", m.preparazione),
                ParametroSql("@coltivazione", m.coltivazione), ParametroSql("@ripiena", m.ripiena), ParametroSql("@officina", m.officina),
                ParametroSql("@manutenzione", m.manutenzione), ParametroSql("@unita", m.unita), ParametroSql("@costo", m.costo), ParametroSql("@peso", m.peso),
                ParametroSql("@codice", m.codiceMagazzino), ParametroSql("@insMensile", m.insMensile), ParametroSql("@insAutoRipiena", m.insAutoRipiena),
                ParametroSql("@valorePerMQRipiena", m.valorePerMQRipiena), ParametroSql("@cemento", m.Cemento), ParametroSql("@fluidificante", m.Fluidificante)}
        End Function

        ''' <summary>The category id, or NULL when there is none.</summary>
        Private Function Categoria(m As materiale) As Object
            If m.FK_Categoria = 0 Then Return DBNull.Value
            Return m.FK_Categoria
        End Function

    End Class

End Namespace
