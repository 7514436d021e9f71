Partial Public Class EMIChart

    '''<summary>
    '''vldSummary control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vldSummary As Global.System.Web.UI.WebControls.ValidationSummary

    '''<summary>
    '''uxMethodLiteral control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxMethodLiteral As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''uxMethod control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxMethod As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''uxmethoreq control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxmethoreq As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxMethodProductName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxMethodProductName As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''uxMethodProd control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxMethodProd As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''uxDisbursementdateLiteral control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxDisbursementdateLiteral As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''uxDisbursementDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxDisbursementDate As Global.ASP.usercontrols_tssipldatepicker_ascx

    '''<summary>
    '''uxLoanAmountLiteral control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxLoanAmountLiteral As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''uxLoanAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxLoanAmount As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxLoanAmountReq control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxLoanAmountReq As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxLoanPeriodUnitLiteral control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxLoanPeriodUnitLiteral As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''uxLoanPeriodUnit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxLoanPeriodUnit As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''uxLoanPeriodLiteral control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxLoanPeriodLiteral As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''uxLoanPeriod control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxLoanPeriod As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''reqLoanPeriod control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents reqLoanPeriod As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxInterestRepaymentFrequencyLiteral control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxInterestRepaymentFrequencyLiteral As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''uxInterestRepaymentFrequency control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxInterestRepaymentFrequency As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''reqInstallmentfreq control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents reqInstallmentfreq As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxNoofInst control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxNoofInst As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxPrincipalRepaymentFrequencyLiteral control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxPrincipalRepaymentFrequencyLiteral As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''uxPrincipalRepaymentFrequency control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxPrincipalRepaymentFrequency As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''uxFirstInstallmentDateLiteral control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxFirstInstallmentDateLiteral As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''uxFirstInstallmentDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxFirstInstallmentDate As Global.ASP.usercontrols_tssipldatepicker_ascx

    '''<summary>
    '''uxFirstInterestInstallmentDateLiteral control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxFirstInterestInstallmentDateLiteral As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''uxFirstInterestInstallmentDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxFirstInterestInstallmentDate As Global.ASP.usercontrols_tssipldatepicker_ascx

    '''<summary>
    '''uxInstAmtLbl control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxInstAmtLbl As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxInstallmentamount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxInstallmentamount As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxInstAmtRow control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxInstAmtRow As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''uxIntrest control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxIntrest As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''uxInterestRate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxInterestRate As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxExpriydate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxExpriydate As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''uxExpriyDateCal control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxExpriyDateCal As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxPrinInstAmtLbl control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxPrinInstAmtLbl As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxPrinInstAmtStar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxPrinInstAmtStar As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxPrincipalInstallmentAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxPrincipalInstallmentAmount As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxIntInstAmtLbl control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxIntInstAmtLbl As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxIntInstAmtStar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxIntInstAmtStar As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxInterestInstallmentAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxInterestInstallmentAmount As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxManualInstallmentAmountLabel0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxManualInstallmentAmountLabel0 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxManualInstallmentAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxManualInstallmentAmount As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxvRegManualInstallmentAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxvRegManualInstallmentAmount As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''uxShow control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxShow As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxCancel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxCancel As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxAmortizationChartGrid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxAmortizationChartGrid As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''uxPnlamortize control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxPnlamortize As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''uxCharCalcView control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxCharCalcView As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''uxChartMV control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxChartMV As Global.System.Web.UI.WebControls.MultiView

    '''<summary>
    '''Profile property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property
End Class
