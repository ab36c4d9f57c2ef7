Imports System.Data.OleDb

''' <summary>
''' Reads the old Access databases that frmConversione copies into SQL Server: one file a year,
''' named after the year (2009.mdb) in the program's folder, through the Jet OLE DB provider.
''' </summary>
Public Class databaseAccess

    Private Shared connessione As OleDbConnection

    Public Shared Sub ApriConnessione(anno As Integer)
        connessione = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\" & anno & ".mdb")
        connessione.Open()
    End Sub

    ''' <summary>Runs a query on the open Access file and returns the open reader.</summary>
    Public Shared Function LeggiDati(sql As String) As OleDbDataReader
        Return New OleDbCommand(sql, connessione).ExecuteReader()
    End Function

    Public Shared Sub ChiudiConnessione()
        If connessione IsNot Nothing Then connessione.Close()
    End Sub
End Class
