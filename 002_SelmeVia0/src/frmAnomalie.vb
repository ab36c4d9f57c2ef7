' Lists attendance anomalies between the two picked dates, fetched from one Anomalie instance held
' by the form, in a date-and-description grid.
Imports PMClasses

Public Class frmAnomalie
    Private datiAnomalie As Anomalie = New Anomalie()

    Private Sub cmdVerifica_Click(sender As Object, e As EventArgs) Handles cmdVerifica.Click
        Dim dt As DataTable = New DataTable()
        ' Columns added without a type default to String, so each date is stored as text.
        dt.Columns.Add("Data")
        dt.Columns.Add("Descrizione")
        For Each item As Anomalie.RecordAnomalia In datiAnomalie.CercaAnomaliePresenze(dtpDataDal.Value, dtpDataAl.Value)
            Dim dr As DataRow = dt.NewRow
            dr("Data") = item.data
            dr("Descrizione") = item.descrizione
            dt.Rows.Add(dr)
        Next
        ' Each click binds a fresh table, replacing earlier results.
        grdAnomalie.DataSource = dt
        grdAnomalie.AutoResizeColumns()
    End Sub
End Class
