Imports System.Data.SqlClient

Namespace Global.PMClasses

    ''' <summary>
    ''' Reading the columns of a row where NULL stands for the empty value of the field's type
    ''' (the program's tables allow NULL in most of their columns), and parameters where a String
    ''' left Nothing is stored as NULL.
    ''' </summary>
    Friend Module CampiDb

        Function TestoCampo(valore As Object) As String
            Return If(IsDBNull(valore), "", CStr(valore))
        End Function

        Function VeroCampo(valore As Object) As Boolean
            Return Not IsDBNull(valore) AndAlso CBool(valore)
        End Function

        Function InteroCampo(valore As Object) As Integer
            Return If(IsDBNull(valore), 0, CInt(valore))
        End Function

        Function RealeCampo(valore As Object) As Double
            Return If(IsDBNull(valore), 0, CDbl(valore))
        End Function

        Function ImportoCampo(valore As Object) As Decimal
            Return If(IsDBNull(valore), 0D, CDec(valore))
        End Function

        Function ParametroSql(nome As String, valore As Object) As SqlParameter
            Return New SqlParameter(nome, If(valore, DBNull.Value))
        End Function

        ''' <summary>MAX(id)+1 of the table, 1 when it is empty: the id of the next new row.</summary>
        Function ProssimoId(tabella As String, Optional colonna As String = "id") As Integer
            Return InteroCampo(If(utility.LeggiValore("select max(" & colonna & ") from " & tabella), DBNull.Value)) + 1
        End Function

    End Module

End Namespace
