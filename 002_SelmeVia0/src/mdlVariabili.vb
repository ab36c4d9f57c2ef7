''' <summary>
''' Values shared by every form: the SQL Server helper and the role of the user who logged in.
''' </summary>
Public Module mdlVariabili

    Public utility As New MyUtility.utility

    ''' <summary>Set by the log-in from utenti.responsabile_produzione.</summary>
    Public IsResponsabileProduzione As Boolean

    ''' <summary>What the user chose in frmNuovoReport, handed to frmElaborazione and back.</summary>
    Public Structure opzioniReport
        Dim dataInizio As Date
        Dim dataFine As Date
        Dim dettagliProduzione As Boolean
        Dim statistichePersonale As Boolean
        Dim escludiSabati As Boolean
        Dim consumiCdc As Boolean
        Dim oreOperaiLavori As Boolean
        Dim dettaglioProduzione As Boolean
        Dim dettaglioPersonale As Boolean
        Dim dettaglioMacchine As Boolean
        Dim dettaglioMateriale As Boolean
        Dim reportHSE As Boolean
        Dim avanzamentoTopografi As Boolean
    End Structure

End Module
