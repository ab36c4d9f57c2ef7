' Builds an Excel report of worker allowances for the date range picked on the form. The generate
' button chooses one of two layouts by the checkbox. Each layout copies a template to
' TempReport.xls in the program folder, fills one row per record returned for the range, and saves
' the file. Both then call ReportCompletato, which copies that temporary file to a path the user
' picks. The Excel fields are shared by both generators so that their error handlers can shut
' Excel down.
Imports PMClasses
Imports Excel = Microsoft.Office.Interop.Excel


Public Class frmReportIndennità

#Region "Dichiarazioni"

    ''' <summary>
    ''' Single data-access object that both generators query for records and per-row details.
    ''' </summary>
    Private datiIndennita As New indennita

    ''' <summary>
    ''' Kept as fields rather than locals so the Catch blocks can reach the Excel instance and quit
    ''' it after a failure.
    ''' </summary>
    Private excel As Excel.Application
    Private wBook As Excel.Workbook
    Private wSheet As Excel.Worksheet
    Private selection As Excel.Range

#End Region

    ''' <summary>
    ''' Checked gives the thirteen-column layout with per-row detail lookups; unchecked gives the
    ''' six-column layout.
    ''' </summary>
    Private Sub cmdGenera_Click(sender As Object, e As EventArgs) Handles cmdGenera.Click
        If chkCapoturno.Checked Then
            GeneraReport()
        Else
            GeneraSintesi()
        End If
    End Sub

    Sub GeneraSintesi()
        Try
            Dim dataIndennita As List(Of indennita.recordIndennitaAssegnata)
            dataIndennita = datiIndennita.GetSintesiIndennitaPeriodo(dtpDataDal.Value, dtpDataAl.Value)

            ' The temp copy is overwritten on every run. ReportCompletato copies from this same
            ' path, so the two names must stay in step.
            FileCopy(My.Application.Info.DirectoryPath & "\Modelli\SintesiIndennita.xls", My.Application.Info.DirectoryPath & "\TempReport.xls")

            excel = New Excel.Application
            wBook = excel.Workbooks.Open(My.Application.Info.DirectoryPath & "\TempReport.xls", False, False)
            excel.Visible = False
            excel.DisplayAlerts = False
            ' The template must contain a sheet with this exact name; otherwise the lookup throws
            ' and the Catch below quits Excel.
            wSheet = wBook.Worksheets("Indennità")


            'Intestazione
            wSheet.Cells(1, 2) = "Indennità operai dal " & dtpDataDal.Value.ToString("dd/MM/yyyy") & " al " & dtpDataAl.Value.ToString("dd/MM/yyyy")

            Dim riga As Integer

            ' Data starts at row 4, below the heading written to row 1.
            riga = 4

            For k = 0 To dataIndennita.Count - 1
                With dataIndennita(k)
                    wSheet.Cells(riga, 2) = .matricolaOperaio
                    wSheet.Cells(riga, 3) = .nominativoOperaio
                    wSheet.Cells(riga, 4) = .descrizioneIndennita
                    ' Column 7 is the count times the unit amount, for example 1.5 × 10 gives
                    ' 15.00. Column 6 uses FormatNumber's default digits.
                    wSheet.Cells(riga, 5) = FormatNumber(.numeroIndennita, 2)
                    wSheet.Cells(riga, 6) = FormatNumber(.importoIndennita)
                    wSheet.Cells(riga, 7) = FormatNumber(.numeroIndennita * .importoIndennita, 2)
                End With
                riga += 1
            Next


            ' Save must come before Close(False), which discards unsaved changes; the saved file
            ' is what gets copied later.
            wBook.Save()
            wBook.Close(False)

            excel.Quit()
            excel = Nothing

            ReportCompletato()

        Catch ex As Exception
            ' A failure before Excel starts leaves the field Nothing, so there is no process to
            ' quit.
            If excel IsNot Nothing Then
                excel.Quit()
                excel = Nothing
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    Sub GeneraReport()
        Try

            Dim dataIndennita As List(Of indennita.recordIndennitaAssegnata)
            dataIndennita = datiIndennita.GetIndennitaPeriodo(dtpDataDal.Value, dtpDataAl.Value)

            FileCopy(My.Application.Info.DirectoryPath & "\Modelli\Indennita.xls", My.Application.Info.DirectoryPath & "\TempReport.xls")

            excel = New Excel.Application
            wBook = excel.Workbooks.Open(My.Application.Info.DirectoryPath & "\TempReport.xls", False, False)
            excel.Visible = False
            excel.DisplayAlerts = False
            wSheet = wBook.Worksheets("Indennità")


            'Intestazione
            wSheet.Cells(1, 2) = "Indennità operai dal " & dtpDataDal.Value.ToString("dd/MM/yyyy") & " al " & dtpDataAl.Value.ToString("dd/MM/yyyy")

            Dim riga As Integer

            riga = 4

            For k = 0 To dataIndennita.Count - 1
                With dataIndennita(k)
                    wSheet.Cells(riga, 2) = .matricolaOperaio
                    wSheet.Cells(riga, 3) = .nominativoOperaio
                    wSheet.Cells(riga, 4) = .descrizioneIndennita
                    wSheet.Cells(riga, 5) = .nominativoCapoturno
                    ' The leading apostrophe makes Excel keep the date as text in the short-date
                    ' format instead of reparsing it.
                    wSheet.Cells(riga, 6) = "'" & .data.ToShortDateString
                    wSheet.Cells(riga, 7) = FormatNumber(.numeroIndennita, 2)
                    wSheet.Cells(riga, 8) = FormatNumber(.importoIndennita)
                    wSheet.Cells(riga, 9) = FormatNumber(.numeroIndennita * .importoIndennita, 2)
                    wSheet.Cells(riga, 10) = .noteIndennita

                    'Dettagli dell'indennità assegnata

                    wSheet.Cells(riga, 11) = datiIndennita.GetDettaglioPresenza(.data, .matricolaOperaio)
                    wSheet.Cells(riga, 12) = datiIndennita.GetDettaglioLavoro(.data, .matricolaOperaio)
                    wSheet.Cells(riga, 13) = datiIndennita.GetDettaglioAnomalia(.data, .matricolaOperaio)


                End With
                riga += 1
            Next


            wBook.Save()
            wBook.Close(False)

            excel.Quit()
            excel = Nothing

            ReportCompletato()

        Catch ex As Exception
            If excel IsNot Nothing Then
                excel.Quit()
                excel = Nothing
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    Sub ReportCompletato()
        Try
            ' Closes the shared progress form before the modal save dialog appears.
            frmElaborazione.Close()
            dlgSave.Filter = "File di Microsoft excel|*.xls"

            Dim nomeFile As String = "Indennità operai"
            ' Removes slashes, which are not valid in file names.
            nomeFile = nomeFile.Replace("/", "-")

            dlgSave.FileName = nomeFile
            If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The copy happens only on OK. On cancel, the temporary file stays until the next
                ' run overwrites it.
                FileCopy(My.Application.Info.DirectoryPath & "\TempReport.xls", dlgSave.FileName)
            End If
        Catch ex As Exception
            MsgBox("Errore nel salvataggio del report. " & ex.Message, MsgBoxStyle.Critical, "Creazione nuovo report")
        End Try
    End Sub

End Class
