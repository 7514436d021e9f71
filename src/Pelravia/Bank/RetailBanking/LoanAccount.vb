Namespace Pelravia.Bank.RetailBanking

    ''' <summary>
    ''' A loan account of the retail bank.
    ''' </summary>
    Public Class LoanAccount
    End Class

End Namespace
