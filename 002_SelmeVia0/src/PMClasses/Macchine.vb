Namespace Global.PMClasses

    ''' <summary>
    ''' Machines: loaders, backfill vehicles and the others (table macchine; its flag is attiva).
    ''' Deleting only clears attiva; frmRipristina sets it again. Every save reads the table again,
    ''' so the lists the forms rebuild their grids from follow it.
    ''' </summary>
    Public Class Macchine

        ''' <summary>
        ''' One row of macchine; which of tonnellate, mq and portata counts depends on tipo, as the
        ''' field comments say.
        ''' </summary>
        Public Structure macchina
            Dim id As Integer
            Dim descrizione As String
            ''' <summary>"Pala", "Ripiena", "Solo Officina" or "Altro".</summary>
            Dim tipo As String
            ''' <summary>Tonnes a bucket (Pala).</summary>
            Dim tonnellate As Double
            ''' <summary>Cubic metres a trip (Ripiena).</summary>
            Dim mq As Double
            ''' <summary>Load in tonnes (Altro).</summary>
            Dim portata As Double
            Dim gasolio As Boolean
            Dim attiva As Boolean
            Dim posizione As Integer
            ''' <summary>The workshop code.</summary>
            Dim codice As String
            Dim cdcOfficina As String
            Dim visibileCapiturno As Boolean
            Dim visibileOfficina As Boolean
            Dim specificaAttivita As Boolean
        End Structure

        ''' <summary>
        ''' Machines by id, split by attiva: those with it set go here, the rest go in inattive, so
        ''' after each load a machine is in exactly one of the two.
        ''' </summary>
        Private attive As New Hashtable
        Private inattive As New Hashtable

        Public Sub CaricaMacchine()
            ' The new tables are filled apart and put in place only at the end, so a caller still
            ' holding the old Hashtable keeps a whole one, and a failure while reading leaves the
            ' previous tables.
            Dim nuoveAttive As New Hashtable, nuoveInattive As New Hashtable
            For Each riga As DataRow In utility.LeggiTabella("select * from macchine").Rows
                Dim m As New macchina
                m.id = CInt(riga("id"))
                m.descrizione = TestoCampo(riga("descrizione"))
                m.tipo = TestoCampo(riga("tipo"))
                m.tonnellate = RealeCampo(riga("tonnellate"))
                m.mq = RealeCampo(riga("mq"))
                m.portata = RealeCampo(riga("portata"))
                m.gasolio = VeroCampo(riga("gasolio"))
                m.attiva = VeroCampo(riga("attiva"))
                m.posizione = InteroCampo(riga("posizione"))
                m.codice = TestoCampo(riga("codice"))
                m.cdcOfficina = TestoCampo(riga("cdc_officina"))
                m.visibileCapiturno = VeroCampo(riga("visibile_capiturno"))
                m.visibileOfficina = VeroCampo(riga("visibile_officina"))
                m.specificaAttivita = VeroCampo(riga("specifica_attivita"))
                ' Add throws on an id already present, so a repeated id stops the load before the
                ' swap below.
                If m.attiva Then nuoveAttive.Add(m.id, m) Else nuoveInattive.Add(m.id, m)
            Next
            attive = nuoveAttive
            inattive = nuoveInattive
        End Sub

        ''' <summary>Active machines by id.</summary>
        Public Function getMacchineAttive() As Hashtable
            Return attive
        End Function

        ''' <summary>Deleted machines by id.</summary>
        Public Function getMacchineInattive() As Hashtable
            Return inattive
        End Function

        Public Function getMaxId() As Integer
            Return ProssimoId("macchine")
        End Function

        ''' <summary>
        ''' r.id is written as given, so the caller sets it beforehand, for example from getMaxId.
        ''' attiva is taken from r too, so a machine can be inserted already in inattive.
        ''' </summary>
        Public Sub InserisciMacchina(r As macchina)
            utility.EseguiSql("insert into macchine (id, descrizione, tonnellate, gasolio, attiva, mq, portata, tipo, posizione, codice, cdc_officina, visibile_capiturno, visibile_officina, specifica_attivita) " &
                              "values (@id, @descrizione, @tonnellate, @gasolio, @attiva, @mq, @portata, @tipo, @posizione, @codice, @cdcOfficina, @visibileCapiturno, @visibileOfficina, @specificaAttivita)",
                              Parametri(r))
            ' Every write ends with a full reload, so getMacchineAttive and getMacchineInattive
            ' return new tables afterwards.
            CaricaMacchine()
        End Sub

        Public Sub ModificaMacchina(r As macchina)
            ' All columns but id are overwritten, attiva included, so a stale r can move a machine
            ' between the two lists.
            utility.EseguiSql("update macchine set descrizione = @descrizione, tonnellate = @tonnellate, gasolio = @gasolio, attiva = @attiva, mq = @mq, portata = @portata, tipo = @tipo, " &
                              "posizione = @posizione, codice = @codice, cdc_officina = @cdcOfficina, visibile_capiturno = @visibileCapiturno, visibile_officina = @visibileOfficina, " &
                              "specifica_attivita = @specificaAttivita where id = @id",
                              Parametri(r))
            CaricaMacchine()
        End Sub

        Public Sub DisattivaMacchina(r As macchina)
            ' Only r.id is used; any other change in r is not saved.
            ImpostaAttiva(r.id, False)
        End Sub

        Public Sub RiattivaMacchina(r As macchina)
            ImpostaAttiva(r.id, True)
        End Sub

        ''' <summary>
        ''' Writes only attiva and reloads, which moves the machine into the other table.
        ''' </summary>
        Private Sub ImpostaAttiva(id As Integer, attiva As Boolean)
            utility.EseguiSql("update macchine set attiva = @attiva where id = @id", ParametroSql("@id", id), ParametroSql("@attiva", attiva))
            CaricaMacchine()
        End Sub

        Private Function Parametri(r As macchina) As SqlClient.SqlParameter()
            ' Shared by the insert and the update, which use the same names; in the update, @id
            ' only picks the row.
            Return {ParametroSql("@id", r.id), ParametroSql("@descrizione", r.descrizione), ParametroSql("@tonnellate", r.tonnellate), ParametroSql("@gasolio", r.gasolio),
                    ParametroSql("@attiva", r.attiva), ParametroSql("@mq", r.mq), ParametroSql("@portata", r.portata), ParametroSql("@tipo", r.tipo),
                    ParametroSql("@posizione", r.posizione), ParametroSql("@codice", r.codice), ParametroSql("@cdcOfficina", r.cdcOfficina),
                    ParametroSql("@visibileCapiturno", r.visibileCapiturno), ParametroSql("@visibileOfficina", r.visibileOfficina),
                    ParametroSql("@specificaAttivita", r.specificaAttivita)}
        End Function

    End Class

End Namespace
