Namespace Global.PMClasses

    ''' <summary>
    ''' Shifts (table turno). Deleting only clears attivo; frmRipristina sets it again. Every save
    ''' reads the table again, so the lists the forms rebuild their grids from follow it.
    ''' </summary>
    Public Class Turni

        ''' <summary>
        ''' One row of table turno; attivo alone decides whether CaricaTurni files it under the
        ''' active or the deleted shifts.
        ''' </summary>
        Public Structure turno
            Dim id As Integer
            Dim nome As String
            Dim attivo As Boolean
            Dim visibileCapiturno As Boolean
            Dim rettificaDati As Boolean
            Dim visibileCapiturnoAssenzeIndennita As Boolean
        End Structure

        ''' <summary>
        ''' Both tables stay empty until CaricaTurni first runs, and each maps the shift id to a
        ''' turno. CaricaTurni swaps in new Hashtables rather than clearing these ones, so a caller
        ''' still holding a table from an earlier getTurniAttivi call keeps seeing the old contents
        ''' after a save.
        ''' </summary>
        Private attivi As New Hashtable
        Private inattivi As New Hashtable

        Public Sub CaricaTurni()
            ' The new lists are built aside and assigned only after every row has been read, so a
            ' failure midway leaves the previous lists in place.
            Dim nuoviAttivi As New Hashtable, nuoviInattivi As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select id, nome, attivo, visibile_capiturno, rettifica_dati, visibile_capiturno_assenze_indennita from turno").Rows
                Dim t As New turno
                t.id = CInt(riga("id"))
                t.nome = TestoCampo(riga("nome"))
                t.attivo = VeroCampo(riga("attivo"))
                t.visibileCapiturno = VeroCampo(riga("visibile_capiturno"))
                t.rettificaDati = VeroCampo(riga("rettifica_dati"))
                t.visibileCapiturnoAssenzeIndennita = VeroCampo(riga("visibile_capiturno_assenze_indennita"))
                ' Each row lands in exactly one of the two tables. Hashtable.Add throws if two
                ' rows share an id, and the old lists then stay as they were.
                If t.attivo Then nuoviAttivi.Add(t.id, t) Else nuoviInattivi.Add(t.id, t)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>Active shifts by id.</summary>
        Public Function getTurniAttivi() As Hashtable
            Return attivi
        End Function

        ''' <summary>Deleted shifts by id.</summary>
        Public Function getTurniInattivi() As Hashtable
            Return inattivi
        End Function

        Public Function getMaxId() As Integer
            Return ProssimoId("turno")
        End Function

        ''' <summary>
        ''' r.id is written exactly as given, so the caller must set it first, for example from
        ''' getMaxId. The reload afterwards makes the new shift appear in the list that matches its
        ''' attivo.
        ''' </summary>
        Public Sub InserisciTurno(r As turno)
            utility.EseguiSql("insert into turno (id, nome, attivo, visibile_capiturno, rettifica_dati, visibile_capiturno_assenze_indennita) values (@id, @nome, @attivo, @visibile, @rettifica, @visibileAssenze)",
                              ParametroSql("@id", r.id), ParametroSql("@nome", r.nome), ParametroSql("@attivo", r.attivo), ParametroSql("@visibile", r.visibileCapiturno),
                              ParametroSql("@rettifica", r.rettificaDati), ParametroSql("@visibileAssenze", r.visibileCapiturnoAssenzeIndennita))
            CaricaTurni()
        End Sub

        ''' <summary>
        ''' Attivo is not part of this update, so changing r.attivo here has no effect. Moving a
        ''' shift between the two lists goes through DisabilitaTurno or RiattivaTurno.
        ''' </summary>
        Public Sub ModificaTurno(r As turno)
            utility.EseguiSql("update turno set nome = @nome, visibile_capiturno = @visibile, rettifica_dati = @rettifica, visibile_capiturno_assenze_indennita = @visibileAssenze where id = @id",
                              ParametroSql("@id", r.id), ParametroSql("@nome", r.nome), ParametroSql("@visibile", r.visibileCapiturno),
                              ParametroSql("@rettifica", r.rettificaDati), ParametroSql("@visibileAssenze", r.visibileCapiturnoAssenzeIndennita))
            CaricaTurni()
        End Sub

        ''' <summary>
        ''' Only r.id is used; the other fields of r are ignored.
        ''' </summary>
        Public Sub DisabilitaTurno(r As turno)
            ImpostaAttivo(r.id, False)
        End Sub

        Public Sub RiattivaTurno(r As turno)
            ImpostaAttivo(r.id, True)
        End Sub

        ''' <summary>
        ''' Shared by delete and restore. The reload after the update moves the shift from one list
        ''' to the other.
        ''' </summary>
        Private Sub ImpostaAttivo(id As Integer, attivo As Boolean)
            utility.EseguiSql("update turno set attivo = @attivo where id = @id", ParametroSql("@id", id), ParametroSql("@attivo", attivo))
            CaricaTurni()
        End Sub

    End Class

End Namespace
