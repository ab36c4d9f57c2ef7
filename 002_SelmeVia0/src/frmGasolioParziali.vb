Imports PMClasses

''' <summary>
''' grdPeriodi rows change only through code; users cannot edit, add or delete them.
''' </summary>
Public Class frmGasolioParziali

#Region "attributes"
    ''' <summary>
    ''' Lista di periodi da processare. Ogni periodo ha una data iniziale e una data finale
    ''' </summary>
    ''' <remarks></remarks>
    Private elencoPeriodi As New List(Of periodo)
#End Region

#Region "methods"

    Private Sub AggiornaPeriodi()


    End Sub

#End Region

#Region "structs"

    ''' <summary>
    ''' Contiene informazioni sul periodo.
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure periodo
        ''' <summary>
        ''' Elements read from elencoPeriodi are copies; reassign the whole periodo to change a
        ''' field.
        ''' </summary>
        Public id As Integer            'identificativo del periodo
        Public dataInizio As DateTime   'data inizio periodo
        Public dataFine As DateTime     'data fine periodo
    End Structure

#End Region
End Class
