' Builds an explosive-usage report in Excel from a template, with optional site and explosive
' filters. On load the form fills two combo boxes and, in the same order, two lists of entities,
' so a combo's SelectedIndex picks the matching entity's id. The create button copies the template
' to a temp file, opens it in Excel and hands the first sheet and the filter values to the report
' helper, which fills it. The user then saves the workbook or discards it, and Excel is quit.
Imports LinqDataAccess
Imports LinqDataAccess.Produzione
Imports LinqDataAccess.Produzione.Model
Imports LinqDataAccess.Produzione.Repository
Imports EVNODOR.Controls.Helpers

Public Class frmReportUtilizzoEsplosivo

  ''' <summary>
  ''' One data context is made per form and passed to every repository call.
  ''' </summary>
  Private produzioneDataContext As ProduzioneDataModel = LinqDALGlobals.Instance.GetNewProduzioneDataContext()
  Private repository As New ReportUtilizzoEsplosivoRepository()
  Private elencoEsplosivi As New List(Of esplosivo)
  Private elencoCantieri As New List(Of cantiere)

  ''' <summary>
  ''' Items are added to each list and its combo together, so combo index i always maps to list item
  ''' i.
  ''' </summary>
  Private Sub RicaricaCombo()
    elencoEsplosivi.Clear()
    elencoCantieri.Clear()
    For Each cantiere As cantiere In repository.GetCantieri(produzioneDataContext)
      elencoCantieri.Add(cantiere)
      cmbCantiere.Items.Add(cantiere.nome)
    Next
    For Each esplosivo As esplosivo In repository.GetAllEsplosivi(produzioneDataContext)
      elencoEsplosivi.Add(esplosivo)
      cmbEsplosivo.Items.Add(esplosivo.descrizione)
    Next

  End Sub

  ''' <summary>
  ''' Setting dtpInizio fires dtpInizio_ValueChanged, which sets the end date one month later, so
  ''' the default range ends at about the current date.
  ''' </summary>
  Private Sub frmReportUtilizzoEsplosivo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    RicaricaCombo()
    chkFiltraCantiere.Checked = False
    chkFiltraEsplosivo.Checked = False
    nudMinOreMacchina.Value = 1
    dtpInizio.Value = Now.AddMonths(-1)
  End Sub

  ''' <summary>
  ''' Unchecking clears the selection, so a hidden old choice stays out of the report.
  ''' </summary>
  Private Sub chkFiltraCantiere_CheckedChanged(sender As Object, e As EventArgs) Handles chkFiltraCantiere.CheckedChanged
    cmbCantiere.Enabled = chkFiltraCantiere.Checked
    If Not cmbCantiere.Enabled Then
      cmbCantiere.SelectedIndex = -1
      cmbCantiere.Focus()
    End If
  End Sub

  Private Sub chkFiltraEsplosivo_CheckedChanged(sender As Object, e As EventArgs) Handles chkFiltraEsplosivo.CheckedChanged
    cmbEsplosivo.Enabled = chkFiltraEsplosivo.Checked
    If Not cmbEsplosivo.Enabled Then
      cmbEsplosivo.SelectedIndex = -1
      cmbEsplosivo.Focus()
    End If
  End Sub

  Private Sub cmdCreaReport_Click(sender As Object, e As EventArgs) Handles cmdCreaReport.Click
    Dim ApplicationExcel As New Excel.Application
    Dim foglio As Excel.Worksheet
    '--------------------------------------------------------------
    Dim tmpNumeroPeriodo As Integer = 1 ' mi serve per calcolare il numero di periodo
    Dim oldcantiere As cantiere = Nothing  ' per raggruppare i periodi di ogni cantiere
    Dim dal As Date? = Nothing
    Dim al As Date? = Nothing
    Dim oldEsplosivo As esplosivo = Nothing ' per raggruppare i periodi ogni cantiere
    Dim totContatore As Double = 0
    Dim totOreTrattore As Double = 0.0
    Dim pRowFirst As Boolean = True
    '----------------------------------------------------------
    Dim bInPeriodo As Boolean
    Dim InizioInteraVariazione As Boolean
    '--------------------------------------------------------------------
    Dim periodo As New List(Of utilizzo_esplosivo)
    Dim _oreMacchima, _contatore, residuoEsplosivo As Double
    Dim CommessaChiusa As Integer = 0
    Dim MotivoFine As MotivoFinePeriodo
    Dim nomeEsplosivo As String = String.Empty
    Try

      ' The template is copied to a uniquely named temp file, so it is never changed by the report
      ' itself.
      Dim template As String = My.Application.Info.DirectoryPath & "\Modelli\UtilizzoEsplosivo.xls"
      Dim tempFileName As String = System.IO.Path.GetTempPath & System.Guid.NewGuid().ToString & ".xls"
      'creo una copia ( sicurezza meglio di higlander )
      FileCopy(template, tempFileName)
      foglio = ApplicationExcel.Workbooks.Open(tempFileName).Worksheets(1)


      ' CType(Nothing, Integer?) keeps the If result a nullable Integer, so "no filter" is passed
      ' as Nothing and not as 0. With a filter checked but no item picked, the index is -1, the
      ' list lookup throws and the error message is shown.
      EVNODOR.Controls.Helpers.ReportUtilizzoEsplosivoHelperClass.CreaReport(foglio, dtpInizio.Value, dtpFine.Value, CInt(nudMinOreMacchina.Value),
        If(chkFiltraCantiere.Checked, elencoCantieri(cmbCantiere.SelectedIndex).id, CType(Nothing, Integer?)),
        If(chkFiltraEsplosivo.Checked, elencoEsplosivi(cmbEsplosivo.SelectedIndex).id, CType(Nothing, Integer?)))

      Dim sfd As New SaveFileDialog()
      sfd.Title = "Salva report utilizzo esplosivo"
      sfd.DefaultExt = ".xls"
      sfd.Filter = "File di Excel (*.xls)|*.xls"
      ' Month and day are not zero-padded, so March is written as "3".
      sfd.FileName = String.Format("Utilizzo esplosivo {0}-{1}-{2}", Now.Year, Now.Month, Now.Day)
      ' Close(True, path) saves the workbook under the chosen name, and Close(False) discards it.
      If sfd.ShowDialog = DialogResult.OK Then
        ApplicationExcel.ActiveWorkbook.Close(True, sfd.FileName)
      Else
        ApplicationExcel.ActiveWorkbook.Close(False)
      End If
    Catch ex As Exception
      MessageBox.Show("Errore generazione report utilizzo esplosivo", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

    ' Kept in its own Try so Excel is asked to quit even after a report error. A failure here is
    ' ignored.
    Try
      ApplicationExcel.Quit()
    Catch ex As Exception
    End Try

  End Sub

  Private Sub dtpInizio_ValueChanged(sender As Object, e As EventArgs) Handles dtpInizio.ValueChanged
    dtpFine.Value = dtpInizio.Value.AddMonths(1)
  End Sub

End Class
