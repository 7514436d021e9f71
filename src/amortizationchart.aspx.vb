' Shows a loan amortization chart. The user picks a scheme and a frequency and enters loan terms,
' then the page asks a RequestClient service for the schedule and binds it to a grid with a bold
' totals row. The chosen scheme gives a calculation type, which GetCalculationtypeID looks up
' again from the scheme list each time it is used; that type sets the amount row's label and the
' inputs are reset. A frequency change mirrors the principal frequency, works out the installment
' count and first dates, and then GetInstallmentAmounts adjusts the split amount fields. On Show,
' validation runs and the chart is fetched and bound. Total then sums the bound cells into the
' page fields, and AppendTotal rebinds with a totals row added to the table kept in ViewState.
Imports System.Web.UI
Imports MelleLio.WsHelpDesk.Proxy
Imports Pelravia.Bank.RetailBanking
Imports Pelravia.UserControls
Imports Pelravia.WebLibrary
Imports System.Web.UI.WebControls


Partial Class EMIChart
    Inherits System.Web.UI.Page

''' <summary>
''' Calculation type IDs as stored in the scheme rows' calculationtypeid column. Callers compare the
''' string ID from GetCalculationtypeID numerically with these members, so a scheme's ID must equal
''' one of these values for its special handling to apply.
''' </summary>
Public Enum eInterestCalculationMethodNew
    Flat = 1031
    DecliningBalanceDiscounted = 1032
    DecliningBalanceAmortization = 1033
    Compound = 1034
    DecliningBalanceEqualDue = 1035
    ProfitOnReducingBalance = 1036
    FixedTotalInterest = 1037
    IRR = 1038
    RULE78 = 1039
End Enum


''' <summary>
''' Values of the frequency drop-downs' items. GetNoOfInstl and GetFirstInstallmentDate switch on
''' them, and each handles only some of them: any other member falls to a default branch or leaves
''' the dates as they are.
''' </summary>
Public Enum ePeriodicFrequencyNew
    Daily = 1001
    Weekly = 1002
    Bi_Weekly = 1003
    Once_Every_3_Weeks = 1004
    Once_Every_4_Weeks = 1005
    Once_Every_5_Weeks = 1006
    Fortnightly = 1007
    Monthly = 1008
    BI_Monthly = 1009
    Quarterly = 1010
    Once_Every_4_Months = 1011
    Once_Every_5_Months = 1012
    Semi_Yearly = 1013
    Once_Every_7_Months = 1014
    Once_Every_8_Months = 1015
    Once_Every_9_Months = 1016
    Once_Every_10_Months = 1017
    Once_Every_11_Months = 1018
    Yearly = 1019
    First = 1020
    Last = 1021
End Enum
    ''' <summary>
    ''' These sums belong to the page, so each request has its own. uxShow_Click
    ''' zeroes them before Total adds into them, and AppendTotal reads them.
    ''' </summary>
    Public prinInstsum As Double = 0
    Public intInstSum As Double = 0
    Public totInstSum As Double = 0


    ''' <summary>
    ''' Setup runs only on the first request, so the scheme list is fetched once and the user's
    ''' entries are not overwritten on a postback.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            ' Assigning a Date to Text stores its current-culture string, time included; later
            ' code reads it back with DateValue and DateTime.Parse in the same culture.
            uxFirstInstallmentDate.Text = Date.Now
            BindDropDownlist()
            uxPnlamortize.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Fills uxMethod from the service with scheme names as text and scheme IDs as values, then
    ''' puts a "Please Select" item with value "0" at index 0. ValidateLoanDetails treats index 0 as
    ''' no selection, and uxMethod_SelectedIndexChanged treats a value of 0 as none, so both depend
    ''' on that item. An empty table adds no items at all, the placeholder included.
    ''' </summary>
    Protected Sub BindDropDownlist()
        Dim dsloanType As New DataSet
        Try

            Dim obj As New RequestClient
            dsloanType = obj.GetloanScheme()
            If dsloanType.Tables(0).Rows.Count > 0 Then
                uxMethod.DataSource = dsloanType.Tables(0)
                uxMethod.DataTextField = "name"
                uxMethod.DataValueField = "schemeid"
                uxMethod.DataBind()
                uxMethod.Items.Insert(0, New ListItem("Please Select", "0"))

            End If


        Catch ex As Exception
            ' A failed fetch is shown, not thrown, so the page still renders, with an empty method
            ' list.
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Fetches the whole scheme list again on every call and scans it for the row whose schemeid
    ''' equals SchemID, returning that row's calculationtypeid as text. For example, SchemID 5 with
    ''' a row of schemeid 5 and calculationtypeid 1037 gives "1037", which callers match to
    ''' FixedTotalInterest. uxShow_Click, uxMethod_SelectedIndexChanged and GetInstallmentAmounts
    ''' each call it, so each costs one service round trip. Callers pass a SelectedValue string,
    ''' which is converted to Integer on the way in.
    ''' </summary>
    Public Function GetCalculationtypeID(ByVal SchemID As Integer) As String
           Try
               Dim objScheme As New RequestClient
               Dim dsloanType As New DataSet
               dsloanType = objScheme.GetloanScheme()
               If dsloanType.Tables(0).Rows.Count > 0 Then
                   For i As Integer = 0 To dsloanType.Tables(0).Rows.Count - 1
                       ' CInt on the cell text throws for a non-numeric schemeid, and that
                       ' exception reaches the caller.
                       If SchemID = CInt(dsloanType.Tables(0).Rows(i).Item("schemeid").ToString()) Then
                           GetCalculationtypeID = dsloanType.Tables(0).Rows(i).Item("calculationtypeid").ToString()
                           ' The first matching row wins; later rows with the same schemeid are
                           ' not looked at.
                           Exit For
                       End If
                   Next
               End If

               Return GetCalculationtypeID
           Catch ex As Exception
               Throw ex
           End Try
    End Function

''' <summary>
''' Checks run in a fixed order and stop at the first failure, which shows its message before False
''' is returned; True means every check passed. GetInstallmentAmounts also calls this, so a message
''' can appear while the user is still filling in the form after a frequency change.
''' </summary>
Private Function ValidateLoanDetails() As Boolean
        Dim Result As Boolean = True
        If uxLoanAmount.Text = String.Empty Then
            MessageBox.Show("Enter Loan Amount")
            Result = False
            Return Result
        Else
            If Not uxDisbursementDate.HasValue Then
                MessageBox.Show("Select Disbrushment Date ")
                Result = False
                Return Result
            End If
            If Not uxFirstInstallmentDate.HasValue Then
                MessageBox.Show("Select First Installment Date ")
                Result = False
                Return Result
            End If
            If Not uxFirstInterestInstallmentDate.HasValue Then
                MessageBox.Show("Select First Profit Installment Date ")
                Result = False
                Return Result
            End If
            If uxLoanPeriod.Text = String.Empty Then
                MessageBox.Show("Enter Loan Period")
                Result = False
                Return Result
            End If
            If uxLoanPeriodUnit.Text = String.Empty Then
                MessageBox.Show("Enter Loan Period Unit")
                Result = False
                Return Result
            End If
            ' Index 0 is the placeholder item, so an unselected list fails here; the two frequency
            ' lists below are checked the same way.
            If uxMethod.SelectedIndex = 0 Then
                MessageBox.Show("Select Method")
                Result = False
                Return Result
            End If
            If uxInterestRepaymentFrequency.SelectedIndex = 0 Then
                MessageBox.Show("Select Installment Frequency")
                Result = False
                Return Result
            End If
            If uxPrincipalRepaymentFrequency.SelectedIndex = 0 Then
                MessageBox.Show("Select Principle Repayment Frequency")
                Result = False
                Return Result
            End If
            ' This check comes before the CDbl below because CDbl of a lone "." throws instead of
            ' giving a number.
            If uxLoanPeriod.Text = "." Then
                MessageBox.Show(" Loan Amount should be greater than 0.0")
                Result = False
                Return Result
            End If
            ' Other non-numeric text, such as "abc", still makes CDbl throw; the callers' Try
            ' blocks turn that into a message.
            If CDbl(uxLoanPeriod.Text) <= 0 Then
                MessageBox.Show(" Period should be greater than 0")
                Result = False
                Return Result
            End If
            ' Val reads only the leading number, so an empty rate gives 0 and passes, 99.99
            ' passes, and 100 or "100%" fails.
            If Val(uxInterestRate.Text) >= 100 Then
                MessageBox.Show("Profit Rate should be less than 100")
                Result = False
                Return Result
            End If
            Return Result
        End If
    End Function

Protected Sub uxShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxShow.Click

        Try

            prinInstsum = 0
            totInstSum = 0
            intInstSum = 0
            MessageBox.Show("")
            If Not ValidateLoanDetails() Then Exit Sub
            Dim calcType As String
            ' The scheme's calculation type decides which amount checks apply below and is sent,
            ' as an integer, as the first argument to GetAmortizationChart.
            calcType = GetCalculationtypeID(uxMethod.SelectedValue)
            ' The label text is set by uxMethod_SelectedIndexChanged, so that check also depends
            ' on the method change having run.
            If (calcType = eInterestCalculationMethodNew.FixedTotalInterest) _
               AndAlso (uxInstAmtLbl.Text.Equals("Total Profit") AndAlso (String.IsNullOrEmpty(uxInstallmentamount.Text))) Then
                MessageBox.Show("Please Enter Total Profit")
                Exit Sub
            End If
            If (calcType = eInterestCalculationMethodNew.RULE78) AndAlso (uxInstAmtLbl.Text.Equals("Rental Amount") AndAlso (String.IsNullOrEmpty(uxInstallmentamount.Text))) Then
                MessageBox.Show("Please Enter Rental Amount")
                Exit Sub
            End If
            ' The grid is emptied before the call, so a result with no rows leaves an empty grid
            ' in the shown panel rather than the previous chart.
            uxAmortizationChartGrid.DataSource = Nothing
            uxAmortizationChartGrid.DataBind()
            Dim ds As New DataSet
            Dim obj As New RequestClient

            ' Amounts go through Val, so an empty installment amount or count is sent as 0. The
            ' three dates are parsed and sent as dd-MMM-yyyy text, and the rate as two-decimal
            ' text: "12.5" becomes "12.50". The interest frequency value fills both frequency
            ' positions; uxInterestRepaymentFrequency_SelectedIndexChanged keeps the principal
            ' list set to the same value.
            ds = obj.GetAmortizationChart(CInt(calcType), CDec(Val(uxInstallmentamount.Text)), Val(uxNoofInst.Text), uxInterestRepaymentFrequency.SelectedValue, _
                                uxInterestRepaymentFrequency.SelectedValue, 0, CDec(Val(uxLoanAmount.Text)), _
                                    DateTime.Parse(uxDisbursementDate.Text).ToString("dd-MMM-yyyy"), DateTime.Parse(uxFirstInstallmentDate.Text).ToString("dd-MMM-yyyy"), DateTime.Parse(uxFirstInterestInstallmentDate.Text).ToString("dd-MMM-yyyy"), 0, 0, Val(uxInterestRate.Text).ToString("#0.00"))
            If ds.Tables(0).Rows.Count > 0 Then

                uxAmortizationChartGrid.DataSource = ds
                uxAmortizationChartGrid.DataBind()
                ' The bound table is kept in ViewState so that AppendTotal can rebind it with a
                ' totals row added.
                ViewState("Totalvalue") = ds.Tables(0)
                ' Total must run now, while the grid holds only the service rows. After
                ' AppendTotal rebinds, the last grid row is the totals row, and summing it as well
                ' would double every total.
                Total()
                AppendTotal()

            End If

            uxPnlamortize.Visible = True
        Catch ex As Exception
            ' Any failure in validation, lookup, fetch or binding switches the view back to the
            ' calculator and shows the message.
            uxChartMV.SetActiveView(uxCharCalcView)
            MessageBox.Show(ex.Message)
        End Try

    End Sub

''' <summary>
''' Sums the rendered grid cells into the page's three fields, reading columns 2, 3 and 4 as
''' principal, interest and total installment. It depends on the grid's column order and on those
''' cells holding plain numeric text. For example, principal cells of 100, 100 and an empty cell add
''' 200 to prinInstsum.
''' </summary>
Public Sub Total()
    Try

     
        Dim intInstCell As String
        Dim prinInstCell As String
        Dim totInstCell As String

        For Index As Integer = 0 To uxAmortizationChartGrid.Rows.Count - 1

            prinInstCell = uxAmortizationChartGrid.Rows(Index).Cells(2).Text

            If prinInstCell.Trim = "&nbsp;" Then
                prinInstCell = 0
            End If
            prinInstsum += Convert.ToDouble(prinInstCell)


            intInstCell = uxAmortizationChartGrid.Rows(Index).Cells(3).Text
            If intInstCell.Trim = "&nbsp;" Then
                intInstCell = 0
            End If
            intInstSum += Convert.ToDouble(intInstCell)

            totInstCell = uxAmortizationChartGrid.Rows(Index).Cells(4).Text
            If totInstCell.Trim = "&nbsp;" Then
                totInstCell = 0
            End If
            totInstSum += Convert.ToDouble(totInstCell)


        Next

    Catch ex As Exception
        ' A parse failure stops the loop, leaving the sums with only the rows already added.
        MessageBox.Show(ex.Message)
    End Try
End Sub

''' <summary>
''' Adds a row holding only the three sums to the chart table and rebinds the grid, so the totals
''' appear as the last, bold row, with every other column of that row empty. The table comes from
''' ViewState when present, as it is after uxShow_Click; otherwise an empty table with these columns
''' is built so the row can still be added.
''' </summary>
Public Sub AppendTotal()


    Try
        Dim dtTotal As New DataTable

        If ViewState("Totalvalue") IsNot Nothing Then
            ' This is the same table object held in ViewState, so the totals row added below stays
            ' in the stored table as well.
            dtTotal = CType(ViewState("Totalvalue"), DataTable)
        Else
            dtTotal.Columns.Add("id", GetType(Integer))
            dtTotal.Columns.Add("DueDate", GetType(Date))
            dtTotal.Columns.Add("prinInstl", GetType(Double))
            dtTotal.Columns.Add("intInstl", GetType(Double))
            dtTotal.Columns.Add("totalInstl", GetType(Double))
            dtTotal.Columns.Add("prinBal", GetType(Double))
            dtTotal.Columns.Add("intBal", GetType(Double))
            dtTotal.Columns.Add("totalBal", GetType(Double))
            dtTotal.Columns.Add("isPrinDueDate", GetType(Double))
            dtTotal.Columns.Add("isIntDueDate", GetType(Double))
        End If

        Dim newrow As DataRow = dtTotal.NewRow
        newrow.Item("prinInstl") = prinInstsum
        newrow.Item("intInstl") = intInstSum
        newrow.Item("totalInstl") = totInstSum
        dtTotal.Rows.Add(newrow)


        uxAmortizationChartGrid.DataSource = dtTotal
        uxAmortizationChartGrid.DataBind()

        ' The totals row was added last, so when all rows are on one page it is the grid's last
        ' row.
        uxAmortizationChartGrid.Rows(uxAmortizationChartGrid.Rows.Count - 1).Style.Add(HtmlTextWriterStyle.FontWeight, "Bold")

    Catch ex As Exception
        MessageBox.Show(ex.Message)
    End Try
    



End Sub


    ''' <summary>
    ''' Puts every input back to its start: empty amounts, today's date in all three date fields,
    ''' index 0 in the frequency and unit lists, no scheme selection in uxMethod or uxMethodProd,
    ''' and the chart panel hidden.
    ''' </summary>
    Protected Sub uxCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxCancel.Click
        uxLoanAmount.Text = ""
        uxDisbursementDate.Text = Date.Now
        uxFirstInstallmentDate.Text = Date.Now
        uxFirstInterestInstallmentDate.Text = Date.Now
        uxLoanPeriod.Text = ""
        uxInterestRate.Text = ""
        uxExpriyDateCal.Text = String.Empty
        uxInterestRepaymentFrequency.SelectedIndex = 0
        uxPrincipalRepaymentFrequency.SelectedIndex = 0
        uxLoanPeriodUnit.SelectedIndex = 0
        uxInstallmentamount.Text = String.Empty
        uxPrincipalInstallmentAmount.Text = String.Empty
        uxNoofInst.Text = String.Empty
        uxManualInstallmentAmount.Text = String.Empty
        uxInterestInstallmentAmount.Text = String.Empty
        uxLoanAmount.Focus()

        uxPnlamortize.Visible = False
        MessageBox.Show("")
        uxMethodProd.ClearSelection()
        uxMethod.ClearSelection()
        uxExpriydate.Visible = True
        uxExpriyDateCal.Visible = True
    End Sub

    ''' <summary>
    ''' Resets the same inputs as uxCancel_Click, but selects the placeholder in uxMethod by index
    ''' and leaves uxMethodProd as it is.
    ''' </summary>
    Private Sub Clearall()
        uxLoanAmount.Text = ""
        uxDisbursementDate.Text = Date.Now
        uxFirstInstallmentDate.Text = Date.Now
        uxFirstInterestInstallmentDate.Text = Date.Now
        uxLoanPeriod.Text = ""
        uxInterestRate.Text = ""
        uxMethod.SelectedIndex = 0
        uxInterestRepaymentFrequency.SelectedIndex = 0
        uxPrincipalRepaymentFrequency.SelectedIndex = 0
        uxLoanPeriodUnit.SelectedIndex = 0
        uxInstallmentamount.Text = String.Empty
        uxPrincipalInstallmentAmount.Text = String.Empty
        uxNoofInst.Text = String.Empty
        uxManualInstallmentAmount.Text = String.Empty
        uxInterestInstallmentAmount.Text = String.Empty
        uxLoanAmount.Focus()

        uxPnlamortize.Visible = False
        MessageBox.Show("")

        uxExpriydate.Visible = True
        uxExpriyDateCal.Visible = True
        uxExpriyDateCal.Text = String.Empty
    End Sub

    Protected Sub uxMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxMethod.SelectedIndexChanged
        ' The label of the amount row follows the calculation type: FixedTotalInterest is Total
        ' Profit, IRR is Sale Value and RULE78 is Rental Amount. Any other type hides the row.
        Dim calcType As String = GetCalculationtypeID(uxMethod.SelectedValue)
        ' The placeholder's value "0" fails this test, so choosing it skips the row setup but
        ' still mirrors the type and clears the form below.
        If Val(uxMethod.SelectedValue) > 0 Then
            uxInstAmtRow.Visible = True
            If (calcType = eInterestCalculationMethodNew.FixedTotalInterest) Then
                uxInstAmtLbl.Text = "Total Profit"
            ElseIf (calcType = eInterestCalculationMethodNew.IRR) Then
                uxInstAmtLbl.Text = "Sale Value"
            ElseIf (calcType = eInterestCalculationMethodNew.RULE78) Then
                uxInstAmtLbl.Text = "Rental Amount"
            Else
                uxInstAmtRow.Visible = False
            End If

            ' This block acts only once a frequency is chosen: the three amount-driven types clear
            ' the rate, and the other types show the rate and clear the amount.
            If uxInterestRepaymentFrequency.SelectedIndex > 0 Then
                If calcType = eInterestCalculationMethodNew.FixedTotalInterest Or calcType = eInterestCalculationMethodNew.IRR Or calcType = eInterestCalculationMethodNew.RULE78 Then
                    uxInstAmtRow.Visible = True
                    uxInterestRate.Text = String.Empty
                Else
                    uxInterestRate.Visible = True
                    uxInstAmtRow.Visible = False
                    uxInstallmentamount.Text = String.Empty
                End If
                If calcType = eInterestCalculationMethodNew.RULE78 Or calcType = eInterestCalculationMethodNew.IRR Or calcType = eInterestCalculationMethodNew.FixedTotalInterest Then
                    uxPrincipalInstallmentAmount.Text = String.Empty
                    uxInterestInstallmentAmount.Text = String.Empty
                    uxManualInstallmentAmount.Text = String.Empty
                Else
                    If String.IsNullOrEmpty(uxInterestRate.Text) Then
                        uxPrincipalInstallmentAmount.Text = String.Empty
                        uxInterestInstallmentAmount.Text = String.Empty
                        uxManualInstallmentAmount.Text = String.Empty
                    End If
                End If
            End If
        End If
        ' Mirrors the scheme's calculation type into uxMethodProd by value.
        uxMethodProd.SelectedValue = calcType

        ' Runs last, so after any method change the loan inputs, frequencies and rate are back at
        ' their defaults; the label, the row visibility and uxMethodProd set above are kept.
        ClearallVal()
    End Sub

    ''' <summary>
    ''' The same reset as uxCancel_Click without clearing the scheme selections, so
    ''' uxMethod_SelectedIndexChanged can call it and keep the method just chosen.
    ''' </summary>
    Private Sub ClearallVal()
        uxLoanAmount.Text = ""
        uxDisbursementDate.Text = Date.Now
        uxFirstInstallmentDate.Text = Date.Now
        uxFirstInterestInstallmentDate.Text = Date.Now
        uxLoanPeriod.Text = ""
        uxInterestRate.Text = ""
        uxExpriyDateCal.Text = String.Empty
        uxInterestRepaymentFrequency.SelectedIndex = 0
        uxPrincipalRepaymentFrequency.SelectedIndex = 0
        uxLoanPeriodUnit.SelectedIndex = 0
        uxInstallmentamount.Text = String.Empty
        uxPrincipalInstallmentAmount.Text = String.Empty
        uxNoofInst.Text = String.Empty
        uxManualInstallmentAmount.Text = String.Empty
        uxInterestInstallmentAmount.Text = String.Empty
        uxLoanAmount.Focus()

        uxPnlamortize.Visible = False
        MessageBox.Show("")

        uxExpriydate.Visible = True
        uxExpriyDateCal.Visible = True
    End Sub

    ''' <summary>
    ''' Keeps the principal frequency equal to the interest frequency, then works out the
    ''' installment count and the first installment dates from the period and the disbursement date.
    ''' GetFirstInstallmentDate runs last in every case and in turn calls GetInstallmentAmounts.
    ''' </summary>
    Protected Sub uxInterestRepaymentFrequency_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxInterestRepaymentFrequency.SelectedIndexChanged
        If uxInterestRepaymentFrequency.SelectedIndex = 0 Then
            uxPrincipalRepaymentFrequency.SelectedIndex = 0
        Else
            uxPrincipalRepaymentFrequency.SelectedValue = uxInterestRepaymentFrequency.SelectedValue
        End If
        If uxInterestRepaymentFrequency.Text <> "--Select--" Then
            ' Because the third parameter is ByRef, the date GetNoOfInstl computes is written back
            ' into uxFirstInstallmentDate.Text. The next line then replaces it with the
            ' disbursement date, and GetFirstInstallmentDate sets it again for the frequencies it
            ' handles.
            uxNoofInst.Text = GetNoOfInstl(Val(uxLoanPeriod.Text), uxInterestRepaymentFrequency.SelectedValue, uxFirstInstallmentDate.Text).ToString()
            uxFirstInstallmentDate.Text = DateValue(uxDisbursementDate.Text).ToString("dd-MMM-yyyy")
        End If
        GetFirstInstallmentDate()
    End Sub

    ''' <summary>
    ''' Turns a period in months into an installment count for the frequency, and sets
    ''' FirstPrinInstDate to the disbursement date plus one period. Weekly counts 4 per month,
    ''' Bi_Weekly and Fortnightly 2 per month, and any unlisted frequency uses the period itself
    ''' with a first date one day later. Division results are rounded to even when stored in the
    ''' Integer: Quarterly over 10 months gives 3.33, stored as 3, and Yearly over 18 months gives
    ''' 1.5, stored as 2.
    ''' </summary>
    Private Function GetNoOfInstl(ByVal Period As Integer, ByVal PrinRF As Integer, ByRef FirstPrinInstDate As Date) As Integer
        Dim instl As Integer = 0


        Try
            Select Case PrinRF
                Case ePeriodicFrequencyNew.Daily
                    ' Daily counts the actual days between disbursement and the same day Period
                    ' months later, so the count follows month lengths; DateAdd moves a month-end
                    ' day back to the end of a shorter month.
                    instl = DateAdd(DateInterval.Month, Period, DateValue(uxDisbursementDate.Text)).Subtract(DateValue(uxDisbursementDate.Text)).Days
                    FirstPrinInstDate = DateAdd(DateInterval.Day, 1, DateValue(uxDisbursementDate.Text))

                Case ePeriodicFrequencyNew.Weekly
                    instl = Period * 4
                    FirstPrinInstDate = DateAdd(DateInterval.Day, 7, DateValue(uxDisbursementDate.Text))

                Case ePeriodicFrequencyNew.Bi_Weekly
                    instl = Period * 2
                    FirstPrinInstDate = DateAdd(DateInterval.Day, 14, DateValue(uxDisbursementDate.Text))

                Case ePeriodicFrequencyNew.Fortnightly
                    instl = Period * 2
                    FirstPrinInstDate = DateAdd(DateInterval.Day, 15, DateValue(uxDisbursementDate.Text))

                Case ePeriodicFrequencyNew.Monthly
                    instl = Period
                    FirstPrinInstDate = DateAdd(DateInterval.Month, 1, DateValue(uxDisbursementDate.Text))

                Case ePeriodicFrequencyNew.Quarterly
                    instl = Period / 3
                    FirstPrinInstDate = DateAdd(DateInterval.Month, 3, DateValue(uxDisbursementDate.Text))

                Case ePeriodicFrequencyNew.Semi_Yearly
                    instl = Period / 6
                    FirstPrinInstDate = DateAdd(DateInterval.Month, 6, DateValue(uxDisbursementDate.Text))

                Case ePeriodicFrequencyNew.Yearly
                    instl = Period / 12
                    FirstPrinInstDate = DateAdd(DateInterval.Month, 12, DateValue(uxDisbursementDate.Text))

                Case Else

                    instl = Period
                    FirstPrinInstDate = DateAdd(DateInterval.Day, 1, DateValue(uxDisbursementDate.Text))
            End Select
            Return instl

        Catch ex As Exception
            Throw ex

        End Try


    End Function

    ''' <summary>
    ''' Sets both first installment dates to the disbursement date plus one period for Monthly,
    ''' BI_Monthly, Quarterly, Yearly, Weekly, Bi_Weekly and Fortnightly, adding months or days by
    ''' frequency. Any other chosen frequency, such as Daily or Semi_Yearly, leaves both fields as
    ''' the caller left them. The dates set in these branches use the Date's default string, while
    ''' the no-frequency branch formats them as dd-MMM-yyyy. The method always ends by calling
    ''' GetInstallmentAmounts.
    ''' </summary>
    Private Sub GetFirstInstallmentDate()
        Dim offset As Integer
        If uxInterestRepaymentFrequency.SelectedIndex > 0 Then
            ' SelectedValue is a string, compared numerically with the enum value in each test.
            If uxInterestRepaymentFrequency.SelectedValue = ePeriodicFrequencyNew.Monthly Then
                offset = 1
                uxFirstInterestInstallmentDate.Text = DateAdd(DateInterval.Month, offset, DateValue(uxDisbursementDate.Text))
                uxFirstInstallmentDate.Text = DateAdd(DateInterval.Month, offset, DateValue(uxDisbursementDate.Text))

            ElseIf uxInterestRepaymentFrequency.SelectedValue = ePeriodicFrequencyNew.Quarterly Then
                offset = 3
                uxFirstInterestInstallmentDate.Text = DateAdd(DateInterval.Month, offset, DateValue(uxDisbursementDate.Text))
                uxFirstInstallmentDate.Text = DateAdd(DateInterval.Month, offset, DateValue(uxDisbursementDate.Text))
            ElseIf uxInterestRepaymentFrequency.SelectedValue = ePeriodicFrequencyNew.Yearly Then
                offset = 12
                uxFirstInterestInstallmentDate.Text = DateAdd(DateInterval.Month, offset, DateValue(uxDisbursementDate.Text))
                uxFirstInstallmentDate.Text = DateAdd(DateInterval.Month, offset, DateValue(uxDisbursementDate.Text))
            ElseIf uxInterestRepaymentFrequency.SelectedValue = ePeriodicFrequencyNew.BI_Monthly Then
                offset = 2
                uxFirstInterestInstallmentDate.Text = DateAdd(DateInterval.Month, offset, DateValue(uxDisbursementDate.Text))
                uxFirstInstallmentDate.Text = DateAdd(DateInterval.Month, offset, DateValue(uxDisbursementDate.Text))
            ElseIf uxInterestRepaymentFrequency.SelectedValue = ePeriodicFrequencyNew.Weekly Then
                offset = 7
                uxFirstInterestInstallmentDate.Text = DateAdd(DateInterval.Day, offset, DateValue(uxDisbursementDate.Text))
                uxFirstInstallmentDate.Text = DateAdd(DateInterval.Day, offset, DateValue(uxDisbursementDate.Text))
            ElseIf uxInterestRepaymentFrequency.SelectedValue = ePeriodicFrequencyNew.Bi_Weekly Then
                offset = 14
                uxFirstInterestInstallmentDate.Text = DateAdd(DateInterval.Day, offset, DateValue(uxDisbursementDate.Text))
                uxFirstInstallmentDate.Text = DateAdd(DateInterval.Day, offset, DateValue(uxDisbursementDate.Text))
            ElseIf uxInterestRepaymentFrequency.SelectedValue = ePeriodicFrequencyNew.Fortnightly Then
                offset = 15
                uxFirstInterestInstallmentDate.Text = DateAdd(DateInterval.Day, offset, DateValue(uxDisbursementDate.Text))
                uxFirstInstallmentDate.Text = DateAdd(DateInterval.Day, offset, DateValue(uxDisbursementDate.Text))
            End If
        Else
            ' With no frequency chosen, offset is still 0, so both dates become the disbursement
            ' date.
            uxFirstInterestInstallmentDate.Text = Format(DateValue(DateAdd(DateInterval.Month, offset, Date.Parse(uxDisbursementDate.Text)).ToString()), "dd-MMM-yyyy")
            uxFirstInstallmentDate.Text = Format(DateValue(DateAdd(DateInterval.Month, offset, Date.Parse(uxDisbursementDate.Text)).ToString()), "dd-MMM-yyyy")
        End If

        GetInstallmentAmounts()
    End Sub

    ''' <summary>
    ''' Sets up the principal and interest split fields for the chosen calculation type once the
    ''' type, frequency, loan amount and period are all positive. It reads the type from the service
    ''' again and reruns ValidateLoanDetails, so that method's messages can show here. Any error is
    ''' shown and the amount fields are made read-only.
    ''' </summary>
    Private Sub GetInstallmentAmounts()
        Dim PrinInstl, IntInstl As Decimal
        Dim Loan As New LoanAccount
        Dim firstInstDate As Nullable(Of System.DateTime)
        Try
            Dim calcType As String = GetCalculationtypeID(uxMethod.SelectedValue)
            ' And evaluates every test, and Val turns an empty field into 0, so a missing loan
            ' amount or period skips the whole method without any message.
            If Val(calcType) > 0 And Val(uxInterestRepaymentFrequency.SelectedValue) > 0 And Val(uxLoanAmount.Text) > 0 And Val(uxLoanPeriod.Text) > 0 Then
                If ValidateLoanDetails() Then

                    If Not String.IsNullOrEmpty(uxFirstInstallmentDate.Text.Trim()) Then firstInstDate = DateValue(uxFirstInstallmentDate.Text)

                    Dim compoundingFreq As Nullable(Of Short) = Nothing
                    ' The compounding frequency is read only when that ViewState entry exists;
                    ' otherwise it stays Nothing.
                    If Not ViewState("InterestCompoundingFrequency") Is Nothing Then
                        compoundingFreq = Short.Parse(ViewState("InterestCompoundingFrequency").ToString())
                    End If

                    Dim Instamount As Nullable(Of Decimal) = Nothing
                    If Not String.IsNullOrEmpty(uxInstallmentamount.Text) Then Instamount = CDec(Val(uxInstallmentamount.Text))

                    ' RULE78, IRR and DecliningBalanceAmortization take no split amounts. Every
                    ' other type marks both split fields as required, and ProfitOnReducingBalance
                    ' marks only principal as required.
                    If (calcType = eInterestCalculationMethodNew.RULE78 Or calcType = eInterestCalculationMethodNew.IRR Or calcType = eInterestCalculationMethodNew.DecliningBalanceAmortization) Then
                        uxPrincipalInstallmentAmount.Text = String.Empty
                        uxInterestInstallmentAmount.Text = String.Empty

                        PageHelper.ResetControls(eControlState.Init, uxPrinInstAmtStar, uxIntInstAmtStar)

                    Else
                        uxPrincipalInstallmentAmount.Text = PrinInstl.ToString("#0.00")
                        uxInterestInstallmentAmount.Text = IntInstl.ToString("#0.00")
                        PageHelper.ResetControls(eControlState.Required, uxPrinInstAmtStar, uxIntInstAmtStar)
                        If calcType = eInterestCalculationMethodNew.ProfitOnReducingBalance Then
                            uxPrincipalInstallmentAmount.Text = PrinInstl.ToString("#0.00")
                            uxInterestInstallmentAmount.Text = String.Empty
                            uxManualInstallmentAmount.Text = String.Empty
                            PageHelper.ResetControls(eControlState.Init, uxIntInstAmtStar)
                            PageHelper.ResetControls(eControlState.Required, uxPrinInstAmtStar)
                        End If
                    End If
                    ' With AutoPostBack on, later edits of the loan amount post the page back.
                    uxLoanAmount.AutoPostBack = True
                Else
                    ' When validation fails and there is no rate, the split fields become
                    ' read-only. The entered amount is kept only for IRR, the Sale Value.
                    If Val(uxInterestRate.Text) = 0 Then
                        PageHelper.ResetControls(eControlState.[ReadOnly], uxPrincipalInstallmentAmount, uxInterestInstallmentAmount)
                        If calcType <> eInterestCalculationMethodNew.IRR Then
                            uxInstallmentamount.Text = String.Empty
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' After an error, the split fields and the entered amount are all put into the
            ' read-only state.
            PageHelper.ResetControls(eControlState.[ReadOnly], uxPrincipalInstallmentAmount, uxInterestInstallmentAmount, uxInstallmentamount)
        Finally
            Loan = Nothing
        End Try

    End Sub

End Class
