Namespace Global.PMClasses

    ''' <summary>Accounting figures of the general report; frmNuovoReport only creates it.</summary>
    Public Class Contabilita
    End Class

End Namespace
