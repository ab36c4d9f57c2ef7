Namespace Global.PMClasses

    ''' <summary>
    ''' Workers (table operaio), keyed by their matricola. Deleting only clears attivo;
    ''' frmRipristina sets it again. Every save reads the table again, so the lists the forms
    ''' rebuild their grids from follow it.
    ''' </summary>
    Public Class Operai

        ''' <summary>
        ''' One row of operaio as CaricaOperai reads it; matricola is the key in both hashtables, so
        ''' two rows with the same matricola would make Hashtable.Add throw during the load.
        ''' </summary>
        Public Structure operaio
            Dim matricola As String
            Dim cognome As String
            Dim nome As String
            ''' <summary>Column nota.</summary>
            Dim note As String
            Dim capoturno As Boolean
            ''' <summary>The id of the worker's shift.</summary>
            Dim turno As Integer
            Dim attivo As Boolean
            Dim visibileCapiturno As Boolean
        End Structure

        ''' <summary>
        ''' Empty until CaricaOperai first runs. Each load builds new tables and swaps them in, so a
        ''' table fetched earlier from getOperaiAttivi or getOperaiInattivi keeps the old contents.
        ''' </summary>
        Private attivi As New Hashtable
        Private inattivi As New Hashtable

        Public Sub CaricaOperai()
            ' The new tables are assigned only after the loop, so the previous lists stay in place
            ' if the query or a conversion throws part way.
            Dim nuoviAttivi As New Hashtable, nuoviInattivi As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select matricola, cognome, nome, nota, capoturno, turno, attivo, visibile_capiturno from operaio").Rows
                Dim o As New operaio
                o.matricola = CStr(riga("matricola"))
                o.cognome = TestoCampo(riga("cognome"))
                o.nome = TestoCampo(riga("nome"))
                o.note = TestoCampo(riga("nota"))
                o.capoturno = VeroCampo(riga("capoturno"))
                o.turno = InteroCampo(riga("turno"))
                o.attivo = VeroCampo(riga("attivo"))
                o.visibileCapiturno = VeroCampo(riga("visibile_capiturno"))
                ' Each worker lands in exactly one of the two tables, chosen by attivo.
                If o.attivo Then nuoviAttivi.Add(o.matricola, o) Else nuoviInattivi.Add(o.matricola, o)
            Next
            attivi = nuoviAttivi
            inattivi = nuoviInattivi
        End Sub

        ''' <summary>Active workers by matricola.</summary>
        Public Function getOperaiAttivi() As Hashtable
            ' The live table is returned, not a copy, so editing it changes this object's own list
            ' until the next load replaces it.
            Return attivi
        End Function

        ''' <summary>Deleted workers by matricola.</summary>
        Public Function getOperaiInattivi() As Hashtable
            Return inattivi
        End Function

        ''' <summary>The active workers read again from the table, by surname and name.</summary>
        Public Function GetOperaiAttiviOrdinati() As List(Of operaio)
            ' Reloading here also replaces the tables that getOperaiAttivi and getOperaiInattivi
            ' return.
            CaricaOperai()
            ' Ordered by surname, then by name where surnames are equal, for example Rossi Anna,
            ' Rossi Marco, Verdi Luca.
            Return attivi.Values.Cast(Of operaio).OrderBy(Function(o) o.cognome).ThenBy(Function(o) o.nome).ToList()
        End Function

        Public Sub InserisciOperaio(r As operaio)
            utility.EseguiSql("insert into operaio (matricola, cognome, nome, nota, capoturno, turno, attivo, visibile_capiturno) values (@matricola, @cognome, @nome, @nota, @capoturno, @turno, @attivo, @visibile)",
                              ParametroSql("@matricola", r.matricola), ParametroSql("@cognome", r.cognome), ParametroSql("@nome", r.nome), ParametroSql("@nota", r.note),
                              ParametroSql("@capoturno", r.capoturno), ParametroSql("@turno", r.turno), ParametroSql("@attivo", r.attivo), ParametroSql("@visibile", r.visibileCapiturno))
            CaricaOperai()
        End Sub

        Public Sub ModificaOperaio(r As operaio)
            ' matricola serves only as the key of the update and attivo is left out, so an edit
            ' never renames a worker, nor deletes or restores one.
            utility.EseguiSql("update operaio set cognome = @cognome, nome = @nome, nota = @nota, capoturno = @capoturno, turno = @turno, visibile_capiturno = @visibile where matricola = @matricola",
                              ParametroSql("@matricola", r.matricola), ParametroSql("@cognome", r.cognome), ParametroSql("@nome", r.nome), ParametroSql("@nota", r.note),
                              ParametroSql("@capoturno", r.capoturno), ParametroSql("@turno", r.turno), ParametroSql("@visibile", r.visibileCapiturno))
            CaricaOperai()
        End Sub

        ''' <summary>
        ''' Only r.matricola is used; the other fields of r are ignored.
        ''' </summary>
        Public Sub DisabilitaOperaio(r As operaio)
            ImpostaAttivo(r.matricola, False)
        End Sub

        Public Sub RiabilitaOperaio(r As operaio)
            ImpostaAttivo(r.matricola, True)
        End Sub

        Private Sub ImpostaAttivo(matricola As String, attivo As Boolean)
            utility.EseguiSql("update operaio set attivo = @attivo where matricola = @matricola", ParametroSql("@matricola", matricola), ParametroSql("@attivo", attivo))
            ' Reloading moves the worker between the active and deleted tables.
            CaricaOperai()
        End Sub

    End Class

End Namespace
