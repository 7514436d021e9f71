' Replaces the help desk web service, a server that can't be had here: this client serves the
' loan schemes itself and computes the amortization schedules on this machine.
Namespace MelleLio.WsHelpDesk.Proxy

    Public Class RequestClient

        ''' <summary>
        ''' The loan schemes: one for each calculation method.
        ''' </summary>
        Public Function GetloanScheme() As DataSet
            Dim schemes As New DataTable("LoanScheme")
            schemes.Columns.Add("schemeid", GetType(Integer))
            schemes.Columns.Add("name", GetType(String))
            schemes.Columns.Add("calculationtypeid", GetType(Integer))
            schemes.Rows.Add(1, "Reducing Balance Loan", 1036)
            schemes.Rows.Add(2, "Amortized Loan", 1033)
            schemes.Rows.Add(3, "Fixed Profit Loan", 1037)
            schemes.Rows.Add(4, "Sale Value Loan", 1038)
            schemes.Rows.Add(5, "Rental Loan", 1039)
            schemes.Rows.Add(6, "Flat Rate Loan", 1031)
            Dim ds As New DataSet
            ds.Tables.Add(schemes)
            Return ds
        End Function

        ''' <summary>
        ''' The schedule of a loan, one row per installment, due one period apart from the first
        ''' installment date. installmentAmount is the Total Profit (1037), the Sale Value (1038)
        ''' or the Rental Amount (1039). The principal frequency is the installment frequency, and
        ''' the page passes 0 for the compounding frequency and the two periods after the dates;
        ''' none of them is used here, nor are the disbursement and first profit dates.
        ''' </summary>
        Public Function GetAmortizationChart(ByVal calculationTypeId As Integer, ByVal installmentAmount As Decimal,
                                             ByVal noOfInstallments As Integer, ByVal installmentFrequency As Integer,
                                             ByVal principalFrequency As Integer, ByVal compoundingFrequency As Integer,
                                             ByVal loanAmount As Decimal, ByVal disbursementDate As String,
                                             ByVal firstInstallmentDate As String, ByVal firstProfitInstallmentDate As String,
                                             ByVal gracePeriod As Integer, ByVal moratoriumPeriod As Integer,
                                             ByVal yearlyRate As String) As DataSet
            Dim n As Integer = noOfInstallments
            If n <= 0 Then Throw New ArgumentException("No. of Installments should be greater than 0")
            Dim stepDays, stepMonths As Integer
            Select Case installmentFrequency
                Case 1001 : stepDays = 1
                Case 1002 : stepDays = 7
                Case 1003 : stepDays = 14
                Case 1007 : stepDays = 15
                Case 1008 : stepMonths = 1
                Case 1009 : stepMonths = 2
                Case 1010 : stepMonths = 3
                Case 1013 : stepMonths = 6
                Case 1019 : stepMonths = 12
                Case Else : Throw New ArgumentException("Installment frequency " & installmentFrequency & " is not supported")
            End Select
            ' The periodic rate is the yearly rate times the period's share of a year.
            Dim rate As Decimal = CDec(Val(yearlyRate)) / 100D * If(stepMonths > 0, stepMonths / 12D, stepDays / 365D)

            Dim prin(n - 1), prof(n - 1) As Decimal
            Dim balance As Decimal = loanAmount
            Select Case calculationTypeId
                Case 1031, 1037
                    ' Flat: loan x rate x the term in years; Fixed Total Profit: the profit entered.
                    Dim totalProfit As Decimal = If(calculationTypeId = 1031, Math.Round(loanAmount * rate * n, 2), installmentAmount)
                    For k As Integer = 0 To n - 1
                        prin(k) = Share(loanAmount, n, k)
                        prof(k) = Share(totalProfit, n, k)
                    Next
                Case 1033, 1036, 1038
                    ' Profit on the outstanding balance: Profit on Reducing Balance repays equal
                    ' principal, Declining Balance Amortization and IRR equal installments.
                    Dim installment As Decimal
                    If calculationTypeId = 1038 Then
                        If installmentAmount <= loanAmount Then Throw New ArgumentException("Sale Value should be greater than the Loan Amount")
                        installment = Math.Round(installmentAmount / n, 2)
                        rate = RateOf(loanAmount, installmentAmount / n, n)
                    ElseIf rate = 0 Then
                        installment = Math.Round(loanAmount / n, 2)
                    Else
                        installment = Math.Round(CDec(loanAmount * rate / (1 - (1 + rate) ^ -n)), 2)
                    End If
                    For k As Integer = 0 To n - 1
                        prof(k) = Math.Round(balance * rate, 2)
                        If k = n - 1 Then
                            prin(k) = balance
                        ElseIf calculationTypeId = 1036 Then
                            prin(k) = Share(loanAmount, n, k)
                        Else
                            prin(k) = installment - prof(k)
                        End If
                        balance -= prin(k)
                    Next
                Case 1039
                    ' Rule of 78: installment k of n takes (n - k + 1) / (n(n + 1) / 2) of the profit.
                    Dim totalProfit As Decimal = installmentAmount * n - loanAmount
                    If totalProfit <= 0 Then Throw New ArgumentException("The rentals should add up to more than the Loan Amount")
                    For k As Integer = 0 To n - 1
                        prof(k) = Math.Round(totalProfit * (n - k) / (n * (n + 1) / 2D), 2)
                        prin(k) = If(k = n - 1, balance, installmentAmount - prof(k))
                        balance -= prin(k)
                    Next
                Case Else
                    Throw New ArgumentException("Calculation type " & calculationTypeId & " is not supported")
            End Select

            Dim chart As New DataTable("AmortizationChart")
            chart.Columns.Add("id", GetType(Integer))
            chart.Columns.Add("DueDate", GetType(Date))
            For Each amount As String In {"prinInstl", "intInstl", "totalInstl", "prinBal", "intBal", "totalBal"}
                chart.Columns.Add(amount, GetType(Decimal))
            Next
            chart.Columns.Add("isPrinDueDate", GetType(Boolean))
            chart.Columns.Add("isIntDueDate", GetType(Boolean))
            Dim first As Date = Date.Parse(firstInstallmentDate)
            Dim prinBal As Decimal = loanAmount
            Dim intBal As Decimal = prof.Sum()
            For k As Integer = 0 To n - 1
                prinBal -= prin(k)
                intBal -= prof(k)
                Dim due As Date = If(stepMonths > 0, first.AddMonths(k * stepMonths), first.AddDays(k * stepDays))
                chart.Rows.Add(k + 1, due, prin(k), prof(k), prin(k) + prof(k), prinBal, intBal, prinBal + intBal, True, True)
            Next
            Dim ds As New DataSet
            ds.Tables.Add(chart)
            Return ds
        End Function

        ''' <summary>
        ''' Part k of n even parts of total, in cents; the last part takes what is left.
        ''' </summary>
        Private Shared Function Share(ByVal total As Decimal, ByVal n As Integer, ByVal k As Integer) As Decimal
            Dim part As Decimal = Math.Round(total / n, 2)
            Return If(k = n - 1, total - part * (n - 1), part)
        End Function

        ''' <summary>
        ''' The periodic rate at which n installments of the given amount repay the loan.
        ''' </summary>
        Private Shared Function RateOf(ByVal loan As Decimal, ByVal installment As Decimal, ByVal n As Integer) As Decimal
            Dim low As Double = 0
            Dim high As Double = installment / loan
            For i As Integer = 1 To 100
                Dim middle As Double = (low + high) / 2
                If installment * (1 - (1 + middle) ^ -n) / middle > loan Then low = middle Else high = middle
            Next
            Return CDec((low + high) / 2)
        End Function

    End Class

End Namespace
