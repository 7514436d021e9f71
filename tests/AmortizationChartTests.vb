Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' The page's jobs, driven over HTTP in the running site. The help desk service's replacement
''' serves the schemes 1 Profit on Reducing Balance, 2 Declining Balance Amortization, 3 Fixed
''' Total Profit, 4 IRR, 5 RULE78 and 6 Flat.
''' </summary>
Public Class AmortizationChartTests

    ''' <summary>
    ''' The scheme chosen, then 120000 over 12 months at 10 %, paid out on 15-Jan-2027, and the
    ''' Monthly frequency chosen.
    ''' </summary>
    Private Shared Function FilledForm(Optional ByVal scheme As String = "2") As Browser
        ' Chooses the scheme with its own postback first, because that postback empties
        ' uxLoanAmount, and only then types the other values; the closing frequency postback is
        ' the one that fills the installment fields from them.
        Return New Browser().Set("uxMethod", scheme).PostBack("uxMethod") _
            .Set("uxLoanAmount", "120000").Set("uxLoanPeriod", "12").Set("uxInterestRate", "10") _
            .Set("uxDisbursementDate$uxDate", "15-Jan-2027").Set("uxInterestRepaymentFrequency", "1008") _
            .PostBack("uxInterestRepaymentFrequency")
    End Function

    <Fact>
    Public Sub OpeningThePageListsTheSchemesAndShowsTheForm()
        ' A new Browser is a plain GET, so these checks see the first rendering, before any
        ' postback.
        Dim page As New Browser()
        ' Singleline lets the lazy match cross line breaks and stop at the first </select>, so
        ' only the uxMethod list's options are taken.
        Dim products As String = Regex.Match(page.Page, "uxMethod"".*?</select>", RegexOptions.Singleline).Value
        ' Value 0 is the placeholder, then one option per scheme in GetloanScheme's order.
        Assert.Equal({"0", "1", "2", "3", "4", "5", "6"}, From item As Match In Regex.Matches(products, "value=""(\d+)""") Select item.Groups(1).Value)
        Assert.Contains(">Please Select<", products)
        ' Only the date part is compared, so a time written with the date does not fail the check.
        Assert.Equal(Date.Today, Date.Parse(page.Value("uxFirstInstallmentDate_uxDate")).Date)
        ' Tag gives an empty string when no element has that ID, so the grid is not rendered
        ' before Show.
        Assert.Equal("", page.Tag("uxAmortizationChartGrid"))
        For Each part As String In {"Loan Amount :", "Loan Period :", "Installment Frequency :", "No. of Installments :",
                                    "First Profit Installment Date :", "Profit Rate :", "Expiry Date:", "Total Installment Amount:",
                                    "function getExpriyDate()", "function Enable()", "getExpriyDate();", "function MaskMoney(evt)",
                                    "function IsNumberKey()", "function IsNumberKeyDecimal4(box)", "function IsNumberKeyDecimal5(box)", "</script>"}
            Assert.Contains(part, page.Page)
        Next
        For Each box As String In {"uxLoanAmount", "uxLoanPeriod", "uxNoofInst", "uxInterestRate", "uxExpriyDateCal",
                                   "uxPrincipalInstallmentAmount", "uxInterestInstallmentAmount", "uxShow", "uxCancel"}
            Assert.StartsWith("<input ", page.Tag(box))
        Next
    End Sub

    <Theory>
    <InlineData("3", "1037", "Total Profit")>
    <InlineData("4", "1038", "Sale Value")>
    <InlineData("5", "1039", "Rental Amount")>
    <InlineData("6", "1031", Nothing)>
    Public Sub ChoosingAProductShowsItsMethodAndLabelsTheAmountRow(ByVal scheme As String, ByVal method As String, ByVal label As String)
        ' The amount is typed before the scheme postback so the next checks can show the postback
        ' empties it.
        Dim page As Browser = New Browser().Set("uxLoanAmount", "5000").Set("uxMethod", scheme).PostBack("uxMethod")
        ' The selected value is the scheme's calculationtypeid from GetloanScheme: scheme 3 gives
        ' 1037, 4 gives 1038, 5 gives 1039 and 6 gives 1031.
        Assert.Contains("<option selected=""selected"" value=""" & method & """>", page.Page)
        Assert.Equal("", page.Value("uxLoanAmount"))
        If label Is Nothing Then
            Assert.Equal("", page.Tag("uxInstAmtRow"))
        Else
            Assert.Equal(label, page.Text("uxInstAmtLbl"))
        End If
    End Sub

    ''' <summary>
    ''' From 15-Jan-2027 over 12 months the counts are 365 days for 1001, 12 x 4 = 48 for 1002, 12 x
    ''' 2 = 24 for 1003 and 1007, and 12 / 1, 12 / 3, 12 / 6 and 12 / 12 for the month steps
    ''' RequestClient gives 1008, 1010, 1013 and 1019.
    ''' </summary>
    <Theory>
    <InlineData("1001", 365, "15-Jan-2027", "01-Jan-2027")>
    <InlineData("1002", 48, "22-Jan-2027", "22-Jan-2027")>
    <InlineData("1003", 24, "29-Jan-2027", "29-Jan-2027")>
    <InlineData("1007", 24, "30-Jan-2027", "30-Jan-2027")>
    <InlineData("1008", 12, "15-Feb-2027", "15-Feb-2027")>
    <InlineData("1010", 4, "15-Apr-2027", "15-Apr-2027")>
    <InlineData("1013", 2, "15-Jan-2027", "01-Jan-2027")>
    <InlineData("1019", 1, "15-Jan-2028", "15-Jan-2028")>
    Public Sub TheFrequencyGivesTheInstallmentsAndTheFirstDates(ByVal frequency As String, ByVal installments As Integer, ByVal first As String, ByVal firstProfit As String)
        Dim page As Browser = New Browser().Set("uxMethod", "2").PostBack("uxMethod") _
            .Set("uxLoanAmount", "120000").Set("uxLoanPeriod", "12").Set("uxDisbursementDate$uxDate", "15-Jan-2027") _
            .Set("uxFirstInterestInstallmentDate$uxDate", "01-Jan-2027").Set("uxInterestRepaymentFrequency", frequency) _
            .PostBack("uxInterestRepaymentFrequency")
        Assert.Equal(installments.ToString(), page.Value("uxNoofInst"))
        ' Most rows move both first dates one step past disbursement, such as plus 7 days for 1002
        ' and plus 3 months for 1010; 1001 and 1013 keep the typed dates.
        Assert.Equal(Date.Parse(first), Date.Parse(page.Value("uxFirstInstallmentDate_uxDate")))
        Assert.Equal(Date.Parse(firstProfit), Date.Parse(page.Value("uxFirstInterestInstallmentDate_uxDate")))
    End Sub

    <Fact>
    Public Sub DailyCountsTheDaysFromTheDisbursementDateOfToday()
        Dim page As Browser = New Browser().Set("uxMethod", "2").PostBack("uxMethod").Set("uxLoanPeriod", "12") _
            .Set("uxInterestRepaymentFrequency", "1001").PostBack("uxInterestRepaymentFrequency")
        ' With no disbursement date typed, the count is the days from today to the same day 12
        ' months on, 365 or 366.
        Assert.Equal((Date.Today.AddMonths(12) - Date.Today).Days.ToString(), page.Value("uxNoofInst"))
    End Sub

    <Theory>
    <InlineData("6", "*", "*", "0.00", "0.00")>
    <InlineData("1", "*", "", "0.00", "")>
    <InlineData("2", "", "", "", "")>
    Public Sub TheFrequencyMarksTheSplitAmountsForTheType(ByVal scheme As String, ByVal principalMark As String, ByVal profitMark As String,
                                                        ByVal principal As String, ByVal profit As String)
        Dim page As Browser = FilledForm(scheme)
        ' No alert means the frequency postback passed its checks.
        Assert.Empty(page.Alerts())
        ' Scheme 6 marks and zero-fills both split amounts, scheme 1 only the principal, scheme 2
        ' neither, leaving its boxes empty.
        Assert.Equal(principalMark, page.Text("uxPrinInstAmtStar"))
        Assert.Equal(profitMark, page.Text("uxIntInstAmtStar"))
        Assert.Equal(principal, page.Value("uxPrincipalInstallmentAmount"))
        Assert.Equal(profit, page.Value("uxInterestInstallmentAmount"))
    End Sub

    <Fact>
    Public Sub AFrequencyChangeThatFailsTheChecksClearsTheAmountWithoutARate()
        Dim page As Browser = New Browser().Set("uxMethod", "3").PostBack("uxMethod") _
            .Set("uxLoanAmount", "120000").Set("uxLoanPeriod", "12").Set("uxInstallmentamount", "5000") _
            .Set("uxFirstInterestInstallmentDate$uxDate", "x").Set("uxInterestRepaymentFrequency", "1001") _
            .PostBack("uxInterestRepaymentFrequency")
        ' The profit date x is not a date, so this exact message, trailing space included, is the
        ' only alert and the typed Total Profit is emptied.
        Assert.Equal({"Select First Profit Installment Date "}, page.Alerts())
        Assert.Equal("", page.Value("uxInstallmentamount"))
    End Sub

    <Fact>
    Public Sub AFrequencyChangeThatThrowsShowsTheErrorAndLocksTheAmounts()
        Dim page As Browser = New Browser().Set("uxMethod", "3").PostBack("uxMethod") _
            .Set("uxLoanAmount", "120000").Set("uxLoanPeriod", "12a").Set("uxInterestRepaymentFrequency", "1008") _
            .PostBack("uxInterestRepaymentFrequency")
        ' Assert.Single requires exactly one alert, and it must quote the unparsable period.
        Assert.Contains("12a", Assert.Single(page.Alerts()))
        Assert.Contains("readonly=", page.Tag("uxInstallmentamount"))
    End Sub

    <Fact>
    Public Sub ShowGivesTheScheduleThenABoldTotalsRow()
        ' Index 0 of each row is its tr tag, so cell 1 is the installment number and cell 5 is
        ' 10549.91, that is 120000 x (0.10 / 12) / (1 - (1 + 0.10 / 12)^-12) rounded to cents.
        Dim rows As List(Of String()) = FilledForm().Click("uxShow").ChartRows()
        Assert.Equal(13, rows.Count)
        Assert.Equal({"1", "10549.91"}, {rows(0)(1), rows(0)(5)})
        Dim totals As String() = rows(12)
        Assert.Contains("font-weight:Bold", totals(0))
        Assert.DoesNotContain("font-weight", rows(11)(0))
        ' Cell 3 is principal; it totals the whole loan because the last installment takes the
        ' remaining balance.
        Assert.Equal("120000.00", totals(3))
        For Each column As Integer In {3, 4, 5}
            Dim cell As Integer = column
            Assert.Equal(rows.Take(12).Sum(Function(row) Decimal.Parse(row(cell))), Decimal.Parse(totals(cell)))
        Next
    End Sub

    <Fact>
    Public Sub ShowsAtTheSameTimeEachTotalTheirOwnSchedule()
        Dim loans As String() = {"120000.00", "240000.00", "360000.00", "480000.00"}
        ' Typing 1000 after the frequency postback overrides the count the page filled; each
        ' Browser keeps its own fields and page.
        Dim pages As Browser() = loans.Select(Function(loan) FilledForm().Set("uxLoanAmount", loan).Set("uxNoofInst", "1000")).ToArray()
        Parallel.For(0, pages.Length, Sub(i) pages(i).Click("uxShow"))
        ' Each page's last-row principal total must equal its own loan, so concurrent Show
        ' requests must not mix results.
        Assert.Equal(loans, From page In pages Select page.ChartRows().Last()(3))
    End Sub

    <Theory>
    <InlineData("uxLoanAmount", "", "Enter Loan Amount")>
    <InlineData("uxDisbursementDate$uxDate", "x", "Select Disbrushment Date ")>
    <InlineData("uxFirstInstallmentDate$uxDate", "x", "Select First Installment Date ")>
    <InlineData("uxFirstInterestInstallmentDate$uxDate", "x", "Select First Profit Installment Date ")>
    <InlineData("uxLoanPeriod", "", "Enter Loan Period")>
    <InlineData("uxInterestRepaymentFrequency", "0", "Select Installment Frequency")>
    <InlineData("uxLoanPeriod", ".", " Loan Amount should be greater than 0.0")>
    <InlineData("uxLoanPeriod", "0", " Period should be greater than 0")>
    <InlineData("uxInterestRate", "100", "Profit Rate should be less than 100")>
    Public Sub EachFailingCheckOfShowGivesItsMessage(ByVal field As String, ByVal value As String, ByVal message As String)
        ' One field breaks an otherwise valid form, so exactly its message, spaces as written, is
        ' the only alert and no chart appears.
        Dim page As Browser = FilledForm().Set(field, value).Click("uxShow")
        Assert.Equal({message}, page.Alerts())
        Assert.Empty(page.ChartRows())
    End Sub

    <Fact>
    Public Sub ShowWithoutAProductAsksForOne()
        ' uxMethod is left unset, so the Browser posts the list's first option value, 0.
        Dim page As Browser = New Browser().Set("uxLoanAmount", "120000").Set("uxLoanPeriod", "12") _
            .Set("uxDisbursementDate$uxDate", "15-Jan-2027").Set("uxFirstInterestInstallmentDate$uxDate", "15-Feb-2027") _
            .Click("uxShow")
        Assert.Equal({"Select Method"}, page.Alerts())
    End Sub

    <Theory>
    <InlineData("3", "Please Enter Total Profit")>
    <InlineData("5", "Please Enter Rental Amount")>
    Public Sub TotalProfitAndRentalAmountAreRequiredForTheirTypes(ByVal scheme As String, ByVal message As String)
        Dim page As Browser = FilledForm(scheme).Click("uxShow")
        Assert.Equal({message}, page.Alerts())
        Assert.Empty(page.ChartRows())
    End Sub

    <Fact>
    Public Sub AServiceErrorFallsBackToTheFormWithItsMessage()
        ' Scheme 4 is type 1038 and 100000 is not above the 120000 loan, so GetAmortizationChart
        ' throws; the page shows that message and keeps the form.
        Dim page As Browser = FilledForm("4").Set("uxInstallmentamount", "100000").Click("uxShow")
        Assert.Equal({"Sale Value should be greater than the Loan Amount"}, page.Alerts())
        Assert.Empty(page.ChartRows())
        Assert.Equal("120000", page.Value("uxLoanAmount"))
    End Sub

    <Fact>
    Public Sub CancelClearsTheFormAndHidesTheChart()
        Dim page As Browser = FilledForm().Click("uxShow").Click("uxCancel")
        Assert.Empty(page.ChartRows())
        For Each box As String In {"uxLoanAmount", "uxLoanPeriod", "uxNoofInst", "uxInterestRate"}
            Assert.Equal("", page.Value(box))
        Next
        ' Some list on the page must fall back to its value 0 option.
        Assert.Contains("<option selected=""selected"" value=""0"">------Select------</option>", page.Page)
    End Sub

    <Fact>
    Public Sub ADateTypedIntoAPickerPostsBackAndStays()
        Dim page As New Browser()
        For Each picker As String In {"uxDisbursementDate", "uxFirstInstallmentDate", "uxFirstInterestInstallmentDate"}
            ' The form name uses $uxDate while the client ID uses _uxDate; __doPostBack comes from
            ' the picker's AutoPostBack.
            Assert.Contains("__doPostBack", page.Tag(picker & "_uxDate"))
            page.Set(picker & "$uxDate", "20-Mar-2027").PostBack(picker & "$uxDate")
            Assert.Equal("20-Mar-2027", page.Value(picker & "_uxDate"))
        Next
    End Sub

End Class
