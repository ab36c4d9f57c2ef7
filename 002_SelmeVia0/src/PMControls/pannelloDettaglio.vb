Imports System.Data.SqlClient

Namespace Global.PMControls

    ''' <summary>
    ''' What the panels of frmModDettagliProd share: one line of a shift report, its fields in a
    ''' table of two columns, the "Elimina" button that deletes the line at once, and SalvaDati,
    ''' which inserts a new line (id MAX+1) or updates the line the panel was opened on.
    ''' </summary>
    Public MustInherit Class pannelloDettaglio
        Inherits UserControl

        Private ReadOnly tabella As String
        ''' <summary>Id of the line; 0 until a new line is saved.</summary>
        Protected id As Integer
        Protected idRapportino As Integer
        ''' <summary>Index of the page of frmModDettagliProd the panel sits on.</summary>
        Protected scheda As Integer
        Private ReadOnly griglia As New TableLayoutPanel
        Private WithEvents cmdElimina As New Button

        Protected Sub New(tabella As String, id As Integer, idRapportino As Integer, scheda As Integer)
            Me.tabella = tabella
            Me.id = id
            Me.idRapportino = idRapportino
            Me.scheda = scheda
            BorderStyle = BorderStyle.FixedSingle
            Size = New Size(270, 170)
            griglia.Dock = DockStyle.Top
            griglia.AutoSize = True
            griglia.ColumnCount = 2
            griglia.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 45))
            griglia.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 55))
            cmdElimina.Text = "Elimina"
            cmdElimina.Dock = DockStyle.Bottom
            Controls.Add(griglia)
            Controls.Add(cmdElimina)
        End Sub

        Protected Sub Titolo(testo As String)
            Dim lblTitolo As New Label With {.Text = testo, .AutoSize = True, .Font = New Font(Font, FontStyle.Bold)}
            griglia.Controls.Add(lblTitolo)
            griglia.SetColumnSpan(lblTitolo, 2)
        End Sub

        Protected Function Campo(Of T As Control)(etichetta As String, controllo As T) As T
            griglia.Controls.Add(New Label With {.Text = etichetta, .AutoSize = True, .Anchor = AnchorStyles.Left})
            controllo.Dock = DockStyle.Fill
            griglia.Controls.Add(controllo)
            Return controllo
        End Function

        ''' <summary>A box holding the number, empty for a new line (valore Nothing).</summary>
        Protected Function Casella(etichetta As String, valore As Object) As TextBox
            Return Campo(etichetta, New TextBox With {.Text = If(valore Is Nothing, "", valore.ToString), .TextAlign = HorizontalAlignment.Right})
        End Function

        ''' <summary>A list of the rows of sql (columns id, descrizione), with descrizione chosen.</summary>
        Protected Function Tendina(etichetta As String, descrizione As String, sql As String, ParamArray parametri() As SqlParameter) As ComboBox
            Dim cmb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
            Riempi(cmb, utility.LeggiTabella(sql, parametri))
            cmb.SelectedIndex = If(descrizione Is Nothing, -1, cmb.Items.IndexOf(descrizione))
            Return Campo(etichetta, cmb)
        End Function

        Protected Shared Sub Riempi(cmb As ComboBox, righe As DataTable)
            cmb.Items.Clear()
            cmb.Tag = righe
            For Each riga As DataRow In righe.Rows
                cmb.Items.Add(riga("descrizione").ToString)
            Next
        End Sub

        ''' <summary>The id of the row chosen in the list, Nothing when none is.</summary>
        Protected Shared Function Scelto(cmb As ComboBox) As Object
            If cmb.SelectedIndex < 0 Then Return Nothing
            Return CType(cmb.Tag, DataTable).Rows(cmb.SelectedIndex)("id")
        End Function

        ''' <summary>The number typed (comma or dot), Nothing when the box is empty or holds no number.</summary>
        Protected Shared Function Numero(casella As TextBox) As Object
            Dim testo As String = utility.ConvertiAVirgola(casella.Text.Trim)
            If casella.Text.Trim = "" OrElse Not IsNumeric(testo) Then Return Nothing
            Return CDbl(testo)
        End Function

        ''' <summary>Parameters named like the columns in nomi, or Nothing when a value is missing.</summary>
        Protected Shared Function Campi(nomi As String, ParamArray valori() As Object) As List(Of SqlParameter)
            If valori.Contains(Nothing) Then Return Nothing
            Dim colonne() As String = nomi.Split(","c)
            Dim elenco As New List(Of SqlParameter)
            For i As Integer = 0 To colonne.Length - 1
                elenco.Add(New SqlParameter("@" & colonne(i).Trim, valori(i)))
            Next
            Return elenco
        End Function

        ''' <summary>The values of the line (all but id and rapportino), Nothing when one is missing.</summary>
        Protected MustOverride Function Valori() As List(Of SqlParameter)

        ''' <summary>Raises the panel's own ControlloEliminato.</summary>
        Protected MustOverride Sub Eliminato()

        ''' <summary>-2 when a field is missing, -1 on a database error, else the id of the line.</summary>
        Public Function SalvaDati() As Integer
            Try
                Dim elenco As List(Of SqlParameter) = Valori()
                If elenco Is Nothing Then Return -2
                Dim colonne = elenco.Select(Function(p) p.ParameterName.Substring(1)).ToList
                If id = 0 Then
                    Dim nuovoId As Integer = PMClasses.ProssimoId(tabella)
                    elenco.Add(New SqlParameter("@id", nuovoId))
                    elenco.Add(New SqlParameter("@rapportino", idRapportino))
                    utility.EseguiSql("insert into " & tabella & " (id, rapportino, " & String.Join(", ", colonne) &
                                      ") values (@id, @rapportino, @" & String.Join(", @", colonne) & ")", elenco.ToArray)
                    id = nuovoId
                Else
                    elenco.Add(New SqlParameter("@id", id))
                    utility.EseguiSql("update " & tabella & " set " & String.Join(", ", colonne.Select(Function(c) c & " = @" & c)) &
                                      " where id = @id", elenco.ToArray)
                End If
                Return id
            Catch ex As Exception
                utility.LogErrore(Me.GetType().Name, "Errore salvataggio dati " & tabella & ". " & ex.Message)
                Return -1
            End Try
        End Function

        ''' <summary>Tells the panel its page after frmModDettagliProd moved it.</summary>
        Public Sub AggiornaScheda(scheda As Integer)
            Me.scheda = scheda
        End Sub

        Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click
            If MsgBox("Eliminare i dati selezionati?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Conferma eliminazione") <> MsgBoxResult.Yes Then Exit Sub
            Try
                If id <> 0 Then utility.EseguiSql("delete from " & tabella & " where id = @id", New SqlParameter("@id", id))
            Catch ex As Exception
                MsgBox("Errore eliminazione dati! " & ex.Message, MsgBoxStyle.Critical, "Errore")
                utility.LogErrore(Me.GetType().Name, "Errore eliminazione dati " & tabella & ". " & ex.Message)
                Exit Sub
            End Try
            Eliminato()
        End Sub

    End Class

End Namespace
