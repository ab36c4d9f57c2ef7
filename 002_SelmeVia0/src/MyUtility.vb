Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Text

Namespace MyUtility

    ''' <summary>
    ''' SQL Server helper of the whole program. LeggiDati reads on one shared connection, opened by
    ''' ApriConnessione and closed by ChiudiConnessione; EseguiSql and the calls with parameters open
    ''' their own connection, so they work whether or not the shared one is open.
    ''' </summary>
    Public Class utility

        ''' <summary>Set at start from My.Settings.</summary>
        Public Property StringaConnessione As String

        Private connessione As SqlConnection

        Public Sub ApriConnessione()
            If connessione Is Nothing Then connessione = New SqlConnection(StringaConnessione)
            If connessione.State <> ConnectionState.Open Then connessione.Open()
        End Sub

        ''' <summary>Runs a query on the shared connection and returns the open reader.</summary>
        Public Function LeggiDati(sql As String) As SqlDataReader
            Return New SqlCommand(sql, connessione).ExecuteReader()
        End Function

        ''' <summary>Safe to call twice, or without ApriConnessione.</summary>
        Public Sub ChiudiConnessione()
            If connessione IsNot Nothing Then connessione.Close()
        End Sub

        Public Sub EseguiSql(sql As String, ParamArray parametri() As SqlParameter)
            Using con As New SqlConnection(StringaConnessione)
                con.Open()
                Using cmd As New SqlCommand(sql, con)
                    cmd.Parameters.AddRange(parametri)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        ''' <summary>Runs a query with parameters on its own connection and returns all its rows.</summary>
        Public Function LeggiTabella(sql As String, ParamArray parametri() As SqlParameter) As DataTable
            Dim tabella As New DataTable
            Using con As New SqlConnection(StringaConnessione)
                con.Open()
                Using cmd As New SqlCommand(sql, con)
                    cmd.Parameters.AddRange(parametri)
                    Using rdr As SqlDataReader = cmd.ExecuteReader()
                        tabella.Load(rdr)
                    End Using
                End Using
            End Using
            Return tabella
        End Function

        ''' <summary>The first column of the first row, or Nothing where there is no row or it is null.</summary>
        Public Function LeggiValore(sql As String, ParamArray parametri() As SqlParameter) As Object
            Using con As New SqlConnection(StringaConnessione)
                con.Open()
                Using cmd As New SqlCommand(sql, con)
                    cmd.Parameters.AddRange(parametri)
                    Dim valore As Object = cmd.ExecuteScalar()
                    If IsDBNull(valore) Then Return Nothing
                    Return valore
                End Using
            End Using
        End Function

        ''' <summary>The date as text for a literal between quotes in T-SQL: yyyyMMdd, which SQL Server
        ''' reads the same whatever the language; soloData False adds the time.</summary>
        Public Function RestituisciData(data As Date, soloData As Boolean) As String
            If soloData Then Return data.ToString("yyyyMMdd")
            Return data.ToString("yyyyMMdd HH:mm:ss")
        End Function

        ''' <summary>A number as SQL text, with a dot as decimal separator.</summary>
        Public Function ConvertiAPunto(valore As Object) As String
            Return Convert.ToString(valore).Replace(",", ".")
        End Function

        ''' <summary>A number typed by the user, with a comma as decimal separator, as the Italian
        ''' settings read it; an empty field, which some forms allow, is 0.</summary>
        Public Function ConvertiAVirgola(testo As String) As String
            If testo.Trim() = "" Then Return "0"
            Return testo.Replace(".", ",")
        End Function

        ''' <summary>Trims the text and reduces every run of blanks to one.</summary>
        Public Function EliminaSpazi(testo As String) As String
            Return System.Text.RegularExpressions.Regex.Replace(testo.Trim(), "\s+", " ")
        End Function

        ''' <summary>Writes an error into logErrori; never throws.</summary>
        Public Sub LogErrore(modulo As String, messaggio As String)
            Try
                EseguiSql("insert into logErrori (data, modulo, messaggio) values (@data, @modulo, @messaggio)",
                          New SqlParameter("@data", Now), New SqlParameter("@modulo", modulo), New SqlParameter("@messaggio", messaggio))
            Catch
            End Try
        End Sub

        ''' <summary>MD5 of the UTF-8 bytes, as 32 lowercase hex characters.</summary>
        Public Function md5Hash(testo As String) As String
            Dim sb As New StringBuilder
            Using md5 As MD5 = MD5.Create()
                For Each b As Byte In md5.ComputeHash(Encoding.UTF8.GetBytes(testo))
                    sb.Append(b.ToString("x2"))
                Next
            End Using
            Return sb.ToString()
        End Function

        ''' <summary>The ISO week of the day: weeks start on Monday, and week 1 holds the year's first
        ''' Thursday. A Monday to Wednesday is moved to its Thursday, which GetWeekOfYear numbers right.</summary>
        Public Function SettimanaIso(ByVal giorno As Date) As Integer
            Dim cal As Globalization.Calendar = Globalization.CultureInfo.InvariantCulture.Calendar
            Dim dow As DayOfWeek = cal.GetDayOfWeek(giorno)
            If dow >= DayOfWeek.Monday AndAlso dow <= DayOfWeek.Wednesday Then
                giorno = giorno.AddDays(3)
            End If
            Return cal.GetWeekOfYear(giorno, Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
        End Function

    End Class

End Namespace
