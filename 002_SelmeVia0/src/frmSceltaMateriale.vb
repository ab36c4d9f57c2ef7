' Lets the user pick materials filtered by work phase and hands the choice to other code.
' PopolaElenco sets the five phase check boxes, loads the materials and fills the list. Clicking
' any phase box rebuilds the list from the loaded materials. On confirm, the checked descriptions
' are matched back to material objects. The result goes to frmModDettagliProd, then to
' MaterialiScelti subscribers, and then the form closes.
Imports PMClasses

Public Class frmSceltaMateriale
    Public Event MaterialiScelti(elencoMateriali As ArrayList)

    Private datiMateriali As New Materiali
    Private elencoMateriali As ArrayList

    ''' <summary>
    ''' Only this method fills the list, so callers must invoke it. The Load handler reloads the
    ''' data but does not redisplay it.
    ''' </summary>
    Public Sub PopolaElenco(scavo As Boolean, coltivazione As Boolean, ripiena As Boolean,
                            manutenzione As Boolean, officina As Boolean)

        chkColtivazione.Checked = coltivazione
        chkManutenzione.Checked = manutenzione
        chkOfficina.Checked = officina
        chkPreparazione.Checked = scavo
        chkRipiena.Checked = ripiena

        datiMateriali.Carica()
        elencoMateriali = datiMateriali.getElencoMateriali

        VisualizzaDati()
    End Sub

    Private Sub VisualizzaDati()
        ' Clearing the items also drops the user's check marks, so toggling a phase box loses the
        ' current selection.
        lstMateriali.Items.Clear()

        ' Discrimino sulla fase lavorativa
        For Each materiale As Materiali.materiale In elencoMateriali
            ' The Else chain adds each material at most once. For example, a material flagged for
            ' both preparation and cultivation, with both boxes checked, is added once through the
            ' first branch.
            If materiale.preparazione And chkPreparazione.Checked Then
                lstMateriali.Items.Add(materiale.descrizione)
            Else
                If materiale.coltivazione And chkColtivazione.Checked Then
                    lstMateriali.Items.Add(materiale.descrizione)
                Else
                    If materiale.manutenzione And chkManutenzione.Checked Then
                        lstMateriali.Items.Add(materiale.descrizione)
                    Else
                        If materiale.ripiena And chkRipiena.Checked Then
                            lstMateriali.Items.Add(materiale.descrizione)
                        Else
                            If materiale.officina And chkOfficina.Checked Then
                                lstMateriali.Items.Add(materiale.descrizione)
                            End If
                        End If
                    End If
                End If
            End If
        Next

    End Sub

    Private Sub cmdConferma_Click(sender As Object, e As EventArgs) Handles cmdConferma.Click
        Dim selezionati As New ArrayList

        Dim mat As Materiali.materiale
        Dim selectedItem As String

        ' Salva gli elementi selezionati
        For Each selectedItem In lstMateriali.CheckedItems
            ' Matching is by description, so every material sharing a checked description is
            ' added.
            For Each mat In datiMateriali.getElencoMateriali
                If mat.descrizione = selectedItem Then
                    selezionati.Add(mat)
                End If
            Next
        Next

        ' The other form receives the materials before the event is raised and before this form
        ' closes.
        frmModDettagliProd.AggiungiMateriali(selezionati)
        'Raise Event
        RaiseEvent MaterialiScelti(selezionati)
        Close()
    End Sub

    Private Sub chkColtivazione_Click(sender As Object, e As EventArgs) Handles chkColtivazione.Click
        VisualizzaDati()
    End Sub

    Private Sub chkManutenzione_Click(sender As Object, e As EventArgs) Handles chkManutenzione.Click
        VisualizzaDati()
    End Sub

    Private Sub chkOfficina_Click(sender As Object, e As EventArgs) Handles chkOfficina.Click
        VisualizzaDati()
    End Sub

    Private Sub chkPreparazione_Click(sender As Object, e As EventArgs) Handles chkPreparazione.Click
        VisualizzaDati()
    End Sub

    Private Sub chkRipiena_Click(sender As Object, e As EventArgs) Handles chkRipiena.Click
        VisualizzaDati()
    End Sub

    Private Sub frmSceltaMateriale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        datiMateriali.Carica()
        elencoMateriali = datiMateriali.getElencoMateriali

    End Sub
End Class
