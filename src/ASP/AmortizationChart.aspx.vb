' Builds the server-side control tree for a loan amortization page and writes the client script
' that goes with it. The page sits on a master page, and its content goes into that master's
' placeholder. The content holds a validation summary and a one-view MultiView. That view holds
' the input form (product, method, dates, amount, period, frequency, rate and installment
' amounts), the Show and Cancel buttons, and a panel wrapping the schedule grid. Each builder
' creates one control, stores it in the matching page field, sets it up and returns it, and a
' parent builder adds it between static markup chunks. Static markup comes partly from inline
' strings and partly from slices of one shared string resource. That resource has to be attached
' in FrameworkInitialize before the tree is built.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Page class for ~/AmortizationChart.aspx. It gets its behaviour and control fields from EMIChart,
''' and its only job here is to lay out controls and markup. Builders are called once per page
''' instance, from FrameworkInitialize through __BuildControlTree. The content builders then run
''' when the master page instantiates the registered content template.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class amortizationchart_aspx
    Inherits Global.EMIChart

    ''' <summary>
    ''' Shared by every instance of this page in the application domain. It becomes True after the
    ''' first constructor has loaded the string resource and dependency list, so later instances
    ''' skip that work.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the page's string resource once for all instances. FrameworkInitialize points each
    ''' instance at it, and the offset/length pairs passed to CreateResourceBasedLiteralControl and
    ''' WriteUTF8ResourceString are read from it.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped list of the ten source files this page depends on, built once and then attached to
    ''' each instance in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Sets the page's virtual path on every construction. The first construction also loads the
    ''' shared string resource and the dependency list into the Shared fields, so the work is not
    ''' repeated per request. It then sets the request's script timeout.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' Set before anything else, because the resource read and the dependency wrapping that
        ' follow are tied to this page's path.
        Me.AppRelativeVirtualPath = "~/AmortizationChart.aspx"
        ' The check-then-set on the Shared flag means the block runs for the first instance. After
        ' that, every instance reuses the stored resource and dependency objects.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' Upper bound 9 gives ten slots, one for each dependency assigned below. Adding a
            ' dependency means raising this bound, or the new index would fall outside the array.
            Dim dependencies(9) As String
            dependencies(0) = "~/AmortizationChart.aspx.vb"
            dependencies(1) = "~/UserControls/VerticalMenu.ascx.vb"
            dependencies(2) = "~/UserControls/VerticalMenu.ascx"
            dependencies(3) = "~/HelpDesk.master"
            dependencies(4) = "~/UserControls/HorizontalMenu.ascx"
            dependencies(5) = "~/UserControls/HorizontalMenu.ascx.vb"
            dependencies(6) = "~/AmortizationChart.aspx"
            dependencies(7) = "~/UserControls/PELRAVIADatePicker.ascx.vb"
            dependencies(8) = "~/UserControls/PelraviaDatePicker.ascx"
            dependencies(9) = "~/HelpDesk.master.vb"
            ' The wrapped result is what AddWrappedFileDependencies consumes later in
            ' FrameworkInitialize for each instance.
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' Runs on every construction, not only the first, so each request gets this timeout.
        ' ScriptTimeout is measured in seconds.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False turns off automatic binding of handlers by method name, such as Page_Load.
    ''' Any page event handling in EMIChart must therefore be wired explicitly, for example with
    ''' Handles clauses.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Builds the summary that collects the messages of every validator on the form. ShowMessageBox
    ''' is True and ShowSummary is False, so the errors appear only in a browser alert, as a
    ''' bulleted list under the header text. Every validator below uses Display None, so this alert
    ''' is the only place their ErrorMessage text shows.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlvldSummary() As ValidationSummary
        Dim __ctrl As New ValidationSummary()
        ' The field is assigned before any property is set, so code in EMIChart that uses
        ' vldSummary sees this very instance. Every builder below follows the same pattern.
        vldSummary = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "vldSummary"
        __ctrl.DisplayMode = ValidationSummaryDisplayMode.BulletList
        __ctrl.ShowMessageBox = True
        __ctrl.ShowSummary = False
        __ctrl.HeaderText = "Please refer following error(s)."
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption placed in the first form cell, just before the uxMethod dropdown. Its text reads
    ''' "Product :", while uxMethodProductName, which reads "Method :", sits before uxMethodProd.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxMethodLiteral() As Literal
        Dim __ctrl As New Literal()
        uxMethodLiteral = __ctrl
        __ctrl.ID = "uxMethodLiteral"
        __ctrl.Text = "Product :"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Placeholder entry with Value "0" and preselected. Value "0" is what uxmethoreq treats as
    ''' "nothing chosen".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "0"
        __ctrl.Selected = True
        __ctrl.Text = "--Please Select--"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills uxMethod with just the placeholder. As built, the list offers no other choice, so
    ''' uxmethoreq fails until more items are added to uxMethod at run time.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = Me.__BuildControl__control3()
        __ctrl.Add(item1)
    End Sub

    ''' <summary>
    ''' Dropdown that posts the form back as soon as the selection changes, because AutoPostBack is
    ''' True. ApplyStyleSheetSkin runs before the explicit settings, so the CssClass and Width set
    ''' here override any theme skin values.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxMethod() As DropDownList
        Dim __ctrl As New DropDownList()
        uxMethod = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxMethod"
        __ctrl.CssClass = "input"
        __ctrl.AutoPostBack = True
        __ctrl.Width = New Unit(280.0R, UnitType.Pixel)
        Me.__BuildControl__control2(__ctrl.Items)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Required check on uxMethod. ControlToValidate must match the ID string "uxMethod" exactly.
    ''' InitialValue "0" makes the placeholder count as empty, so leaving "--Please Select--"
    ''' selected raises "Please Select Product." in the summary alert.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxmethoreq() As RequiredFieldValidator
        Dim __ctrl As New RequiredFieldValidator()
        uxmethoreq = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxmethoreq"
        __ctrl.ControlToValidate = "uxMethod"
        __ctrl.InitialValue = "0"
        __ctrl.Display = ValidatorDisplay.None
        __ctrl.ErrorMessage = "Please Select Product."
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption placed before uxMethodProd, the disabled list of calculation methods.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxMethodProductName() As Literal
        Dim __ctrl As New Literal()
        uxMethodProductName = __ctrl
        __ctrl.ID = "uxMethodProductName"
        __ctrl.Text = "Method :"
        Return __ctrl
    End Function

    ''' <summary>
    ''' First entry of uxMethodProd, selected and with neither Value nor Text, so the list starts
    ''' out showing a blank choice.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Selected = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1036"
        __ctrl.Text = "Profit on Reducing Balance"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1033"
        __ctrl.Text = "Declining Balance Amortization"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1037"
        __ctrl.Text = "Fixed Total Profit"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1038"
        __ctrl.Text = "IRR"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1039"
        __ctrl.Text = "RULE78"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1031"
        __ctrl.Text = "Flat"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Loads uxMethodProd in a fixed order: the blank selected entry, then the six named methods
    ''' with their Values 1036, 1033, 1037, 1038, 1039 and 1031. Code that selects an entry by Value
    ''' has to use these exact strings.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = Me.__BuildControl__control5()
        __ctrl.Add(item1)
        Dim item2 As ListItem = Me.__BuildControl__control6()
        __ctrl.Add(item2)
        Dim item3 As ListItem = Me.__BuildControl__control7()
        __ctrl.Add(item3)
        Dim item4 As ListItem = Me.__BuildControl__control8()
        __ctrl.Add(item4)
        Dim item5 As ListItem = Me.__BuildControl__control9()
        __ctrl.Add(item5)
        Dim item6 As ListItem = Me.__BuildControl__control10()
        __ctrl.Add(item6)
        Dim item7 As ListItem = Me.__BuildControl__control11()
        __ctrl.Add(item7)
    End Sub

    ''' <summary>
    ''' Method list that starts disabled and has no AutoPostBack. It shows the blank entry until
    ''' server code sets a selection or enables it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxMethodProd() As DropDownList
        Dim __ctrl As New DropDownList()
        uxMethodProd = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxMethodProd"
        __ctrl.CssClass = "input"
        __ctrl.Width = New Unit(200.0R, UnitType.Pixel)
        __ctrl.Enabled = False
        Me.__BuildControl__control4(__ctrl.Items)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxDisbursementdateLiteral() As Literal
        Dim __ctrl As New Literal()
        uxDisbursementdateLiteral = __ctrl
        __ctrl.ID = "uxDisbursementdateLiteral"
        __ctrl.Text = "Disbursement Date :"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Date picker user control for the disbursement date. InitializeAsUserControl is called with
    ''' the page before the ID is set, so the control is tied to the page before it joins the tree.
    ''' AutoPostBack is True, so changing the date posts back.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxDisbursementDate() As Global.ASP.usercontrols_tssipldatepicker_ascx
        Dim __ctrl As New Global.ASP.usercontrols_tssipldatepicker_ascx()
        uxDisbursementDate = __ctrl
        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "uxDisbursementDate"
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxLoanAmountLiteral() As Literal
        Dim __ctrl As New Literal()
        uxLoanAmountLiteral = __ctrl
        __ctrl.ID = "uxLoanAmountLiteral"
        __ctrl.Text = "Loan Amount :"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Loan amount box. The onKeyPress handler returns the result of MaskMoney(event), and
    ''' returning false from a keypress handler stops the key from being entered. MaskMoney comes
    ''' from script the page includes outside the code built here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxLoanAmount() As TextBox
        Dim __ctrl As New TextBox()
        uxLoanAmount = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxLoanAmount"
        __ctrl.CssClass = "input"
        __ctrl.Width = New Unit(168.0R, UnitType.Pixel)
        CType(__ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Required check on uxLoanAmount. No InitialValue is set, so only an empty or all-whitespace
    ''' box fails, with "Please Enter Loan Amount".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxLoanAmountReq() As RequiredFieldValidator
        Dim __ctrl As New RequiredFieldValidator()
        uxLoanAmountReq = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxLoanAmountReq"
        __ctrl.ControlToValidate = "uxLoanAmount"
        __ctrl.Display = ValidatorDisplay.None
        __ctrl.ErrorMessage = "Please Enter Loan Amount"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxLoanPeriodUnitLiteral() As Literal
        Dim __ctrl As New Literal()
        uxLoanPeriodUnitLiteral = __ctrl
        __ctrl.ID = "uxLoanPeriodUnitLiteral"
        __ctrl.Text = "Loan Period Unit :"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Only period unit offered: "Months" with Value "69", preselected.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Selected = True
        __ctrl.Value = "69"
        __ctrl.Text = "Months"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = Me.__BuildControl__control13()
        __ctrl.Add(item1)
    End Sub

    ''' <summary>
    ''' Period unit list that starts disabled and holds the single "Months" item. Browsers do not
    ''' post disabled fields, so its value on postback comes from view state rather than from the
    ''' form.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxLoanPeriodUnit() As DropDownList
        Dim __ctrl As New DropDownList()
        uxLoanPeriodUnit = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxLoanPeriodUnit"
        __ctrl.CssClass = "input"
        __ctrl.Width = New Unit(168.0R, UnitType.Pixel)
        __ctrl.Enabled = False
        Me.__BuildControl__control12(__ctrl.Items)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxLoanPeriodLiteral() As Literal
        Dim __ctrl As New Literal()
        uxLoanPeriodLiteral = __ctrl
        __ctrl.ID = "uxLoanPeriodLiteral"
        __ctrl.Text = "Loan Period :"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Loan period box, limited to 8 characters. Leaving the field after a change calls Enable(),
    ''' which __RenderContent1 writes out. That script turns uxInterestRepaymentFrequency off when
    ''' this box is empty and on when it has a value. Keypresses are filtered through MaskMoney, the
    ''' same filter used on the loan amount.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxLoanPeriod() As TextBox
        Dim __ctrl As New TextBox()
        uxLoanPeriod = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxLoanPeriod"
        __ctrl.CssClass = "input"
        __ctrl.Width = New Unit(168.0R, UnitType.Pixel)
        CType(__ctrl, IAttributeAccessor).SetAttribute("onChange", " Enable();")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
        __ctrl.MaxLength = 8
        Return __ctrl
    End Function

    ''' <summary>
    ''' Required check on uxLoanPeriod. A blank box stops submission with "Please Enter Loan
    ''' Period".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlreqLoanPeriod() As RequiredFieldValidator
        Dim __ctrl As New RequiredFieldValidator()
        reqLoanPeriod = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "reqLoanPeriod"
        __ctrl.ControlToValidate = "uxLoanPeriod"
        __ctrl.Display = ValidatorDisplay.None
        __ctrl.ErrorMessage = "Please Enter Loan Period"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxInterestRepaymentFrequencyLiteral() As Literal
        Dim __ctrl As New Literal()
        uxInterestRepaymentFrequencyLiteral = __ctrl
        __ctrl.ID = "uxInterestRepaymentFrequencyLiteral"
        __ctrl.Text = "Installment Frequency :"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Placeholder for the installment frequency, Value "0" and preselected. Value "0" is what
    ''' reqInstallmentfreq treats as unchosen.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "0"
        __ctrl.Selected = True
        __ctrl.Text = "------Select------"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1001"
        __ctrl.Text = "Daily"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1002"
        __ctrl.Text = "Weekly"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1003"
        __ctrl.Text = "Bi Weekly"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1007"
        __ctrl.Text = "Fortnightly"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1008"
        __ctrl.Text = "Monthly"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1010"
        ' The Text carries a line break and padding after the word. Lookups by Text must include
        ' that whitespace, while lookups by Value "1010" are not affected.
        __ctrl.Text = "Quarterly" & vbCrLf & "                                        "
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1013"
        __ctrl.Text = "Semi Yearly"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1019"
        __ctrl.Text = "Yearly"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the installment frequency list: the placeholder, then eight frequencies with Values
    ''' 1001, 1002, 1003, 1007, 1008, 1010, 1013 and 1019, in that order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = Me.__BuildControl__control15()
        __ctrl.Add(item1)
        Dim item2 As ListItem = Me.__BuildControl__control16()
        __ctrl.Add(item2)
        Dim item3 As ListItem = Me.__BuildControl__control17()
        __ctrl.Add(item3)
        Dim item4 As ListItem = Me.__BuildControl__control18()
        __ctrl.Add(item4)
        Dim item5 As ListItem = Me.__BuildControl__control19()
        __ctrl.Add(item5)
        Dim item6 As ListItem = Me.__BuildControl__control20()
        __ctrl.Add(item6)
        Dim item7 As ListItem = Me.__BuildControl__control21()
        __ctrl.Add(item7)
        Dim item8 As ListItem = Me.__BuildControl__control22()
        __ctrl.Add(item8)
        Dim item9 As ListItem = Me.__BuildControl__control23()
        __ctrl.Add(item9)
    End Sub

    ''' <summary>
    ''' Installment frequency list. AutoPostBack is True, so picking a frequency posts back at once.
    ''' On the client, Enable() disables or enables it depending on whether uxLoanPeriod is empty.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxInterestRepaymentFrequency() As DropDownList
        Dim __ctrl As New DropDownList()
        uxInterestRepaymentFrequency = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxInterestRepaymentFrequency"
        __ctrl.CssClass = "input"
        __ctrl.Width = New Unit(168.0R, UnitType.Pixel)
        __ctrl.AutoPostBack = True
        Me.__BuildControl__control14(__ctrl.Items)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Required check on the installment frequency. InitialValue "0" matches the
    ''' "------Select------" placeholder, so the form is valid only once a real frequency is picked.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlreqInstallmentfreq() As RequiredFieldValidator
        Dim __ctrl As New RequiredFieldValidator()
        reqInstallmentfreq = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "reqInstallmentfreq"
        __ctrl.ControlToValidate = "uxInterestRepaymentFrequency"
        __ctrl.Display = ValidatorDisplay.None
        __ctrl.ErrorMessage = "Please Select Installment Frequency"
        __ctrl.InitialValue = "0"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Number-of-installments box that starts disabled. MaxLength 3 caps the entry at three digits,
    ''' so at most 999. Keypresses go through IsNumberKey(), and a change calls Enable(), like the
    ''' loan period box.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxNoofInst() As TextBox
        Dim __ctrl As New TextBox()
        uxNoofInst = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxNoofInst"
        __ctrl.CssClass = "input"
        __ctrl.MaxLength = 3
        CType(__ctrl, IAttributeAccessor).SetAttribute("onChange", " Enable();")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return IsNumberKey();")
        __ctrl.Width = New Unit(168.0R, UnitType.Pixel)
        __ctrl.Enabled = False
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the principal repayment frequency. It starts invisible, and invisible server
    ''' controls are not rendered at all, so it shows only after server code sets Visible to True.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxPrincipalRepaymentFrequencyLiteral() As Literal
        Dim __ctrl As New Literal()
        uxPrincipalRepaymentFrequencyLiteral = __ctrl
        __ctrl.ID = "uxPrincipalRepaymentFrequencyLiteral"
        __ctrl.Visible = False
        __ctrl.Text = "Principal Repayment Frequency :"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Placeholder with Text but no Value. A ListItem without a Value reports its Text as its
    ''' Value, so this entry's value reads "------Select------", not "0".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Selected = True
        __ctrl.Text = "------Select------"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1001"
        __ctrl.Text = "Daily"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1002"
        __ctrl.Text = "Weekly"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1003"
        __ctrl.Text = "Bi Weekly"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1004"
        __ctrl.Text = "Once Every 3 Weeks"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1005"
        __ctrl.Text = "Once Every 4 Weeks"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1006"
        ' Like the quarterly entries, this Text ends in a line break and padding, which matters
        ' only to code that matches on Text.
        __ctrl.Text = "Once Every 5 Weeks" & vbCrLf & "                                        "
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1007"
        __ctrl.Text = "Fortnightly"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1008"
        __ctrl.Text = "Monthly"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1009"
        __ctrl.Text = "BI Monthly"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1010"
        __ctrl.Text = "Quarterly" & vbCrLf & "                                        "
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1011"
        __ctrl.Text = "Once Every 4 Months"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1012"
        __ctrl.Text = "Once Every 5 Months"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1013"
        __ctrl.Text = "Semi Yearly"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1014"
        __ctrl.Text = "Once Every 7 Months"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1015"
        __ctrl.Text = "Once Every 8 Months"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1016"
        __ctrl.Text = "Once Every 9 Months"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1017"
        __ctrl.Text = "Once Every 10 Months"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1018"
        __ctrl.Text = "Once Every 11 Months"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1019"
        __ctrl.Text = "Yearly"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1020"
        __ctrl.Text = "First"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "1021"
        __ctrl.Text = "Last"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the principal repayment frequency list with 22 entries in a fixed order: the
    ''' placeholder, frequencies from daily to yearly (Values 1001 to 1019), then "First" (1020) and
    ''' "Last" (1021). This list is longer than the installment frequency list. It adds 1004 to
    ''' 1006, 1009, 1011, 1012 and 1014 to 1018.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = Me.__BuildControl__control25()
        __ctrl.Add(item1)
        Dim item2 As ListItem = Me.__BuildControl__control26()
        __ctrl.Add(item2)
        Dim item3 As ListItem = Me.__BuildControl__control27()
        __ctrl.Add(item3)
        Dim item4 As ListItem = Me.__BuildControl__control28()
        __ctrl.Add(item4)
        Dim item5 As ListItem = Me.__BuildControl__control29()
        __ctrl.Add(item5)
        Dim item6 As ListItem = Me.__BuildControl__control30()
        __ctrl.Add(item6)
        Dim item7 As ListItem = Me.__BuildControl__control31()
        __ctrl.Add(item7)
        Dim item8 As ListItem = Me.__BuildControl__control32()
        __ctrl.Add(item8)
        Dim item9 As ListItem = Me.__BuildControl__control33()
        __ctrl.Add(item9)
        Dim item10 As ListItem = Me.__BuildControl__control34()
        __ctrl.Add(item10)
        Dim item11 As ListItem = Me.__BuildControl__control35()
        __ctrl.Add(item11)
        Dim item12 As ListItem = Me.__BuildControl__control36()
        __ctrl.Add(item12)
        Dim item13 As ListItem = Me.__BuildControl__control37()
        __ctrl.Add(item13)
        Dim item14 As ListItem = Me.__BuildControl__control38()
        __ctrl.Add(item14)
        Dim item15 As ListItem = Me.__BuildControl__control39()
        __ctrl.Add(item15)
        Dim item16 As ListItem = Me.__BuildControl__control40()
        __ctrl.Add(item16)
        Dim item17 As ListItem = Me.__BuildControl__control41()
        __ctrl.Add(item17)
        Dim item18 As ListItem = Me.__BuildControl__control42()
        __ctrl.Add(item18)
        Dim item19 As ListItem = Me.__BuildControl__control43()
        __ctrl.Add(item19)
        Dim item20 As ListItem = Me.__BuildControl__control44()
        __ctrl.Add(item20)
        Dim item21 As ListItem = Me.__BuildControl__control45()
        __ctrl.Add(item21)
        Dim item22 As ListItem = Me.__BuildControl__control46()
        __ctrl.Add(item22)
    End Sub

    ''' <summary>
    ''' Principal repayment frequency list. It starts invisible, like its caption, and has no
    ''' validator or AutoPostBack, so it plays no part in the form until server code makes it
    ''' visible.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxPrincipalRepaymentFrequency() As DropDownList
        Dim __ctrl As New DropDownList()
        uxPrincipalRepaymentFrequency = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxPrincipalRepaymentFrequency"
        __ctrl.CssClass = "input"
        __ctrl.Width = New Unit(186.0R, UnitType.Pixel)
        __ctrl.Visible = False
        Me.__BuildControl__control24(__ctrl.Items)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxFirstInstallmentDateLiteral() As Literal
        Dim __ctrl As New Literal()
        uxFirstInstallmentDateLiteral = __ctrl
        __ctrl.ID = "uxFirstInstallmentDateLiteral"
        __ctrl.Text = "First Installment Date :"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Date picker for the first installment date. It is set up in the same order as the
    ''' disbursement picker and also posts back when changed.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxFirstInstallmentDate() As Global.ASP.usercontrols_tssipldatepicker_ascx
        Dim __ctrl As New Global.ASP.usercontrols_tssipldatepicker_ascx()
        uxFirstInstallmentDate = __ctrl
        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "uxFirstInstallmentDate"
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxFirstInterestInstallmentDateLiteral() As Literal
        Dim __ctrl As New Literal()
        uxFirstInterestInstallmentDateLiteral = __ctrl
        __ctrl.ID = "uxFirstInterestInstallmentDateLiteral"
        __ctrl.Text = "First Profit Installment Date :"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Date picker for the first profit installment date, built the same way and also posting back
    ''' when changed.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxFirstInterestInstallmentDate() As Global.ASP.usercontrols_tssipldatepicker_ascx
        Dim __ctrl As New Global.ASP.usercontrols_tssipldatepicker_ascx()
        uxFirstInterestInstallmentDate = __ctrl
        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "uxFirstInterestInstallmentDate"
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxInstAmtLbl() As Label
        Dim __ctrl As New Label()
        uxInstAmtLbl = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxInstAmtLbl"
        __ctrl.Text = "Installment Amount:"
        Return __ctrl
    End Function

    ''' <summary>
    ''' First cell of the installment amount row: the uxInstAmtLbl label between whitespace
    ''' literals, followed by a red asterisk span marking the field as required. Children are added
    ''' to the cell in the order they should render.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bold")
        Dim __ctrl1 As Label
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        __ctrl1 = Me.__BuildControluxInstAmtLbl()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <span style=""font-size: 9pt; color: #ff0000"">*</span>" & vbCrLf & "                                "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Installment amount box limited to 15 characters. It has no key filter and no validator
    ''' attached here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxInstallmentamount() As TextBox
        Dim __ctrl As New TextBox()
        uxInstallmentamount = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxInstallmentamount"
        __ctrl.CssClass = "input"
        __ctrl.Width = New Unit(168.0R, UnitType.Pixel)
        __ctrl.MaxLength = 15
        Return __ctrl
    End Function

    ''' <summary>
    ''' Second cell of the row, holding uxInstallmentamount, left-aligned.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "text-align: left")
        Dim __ctrl1 As TextBox
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        __ctrl1 = Me.__BuildControluxInstallmentamount()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Third cell, holding only whitespace. It pads the row to the same column layout as the other
    ''' rows.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bold")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                                "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              " & vbCrLf & "                                "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Last cell, spanning two columns and holding only whitespace. With the four cells before it,
    ''' the row covers six columns.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.ColSpan = 2
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                     "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Adds the five cells in column order. Moving a call changes where that cell appears in the
    ''' row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal __ctrl As HtmlTableCellCollection)
        Dim cell1 As HtmlTableCell = Me.__BuildControl__control48()
        __ctrl.Add(cell1)
        Dim cell2 As HtmlTableCell = Me.__BuildControl__control49()
        __ctrl.Add(cell2)
        Dim cell3 As HtmlTableCell = Me.__BuildControl__control50()
        __ctrl.Add(cell3)
        Dim cell4 As HtmlTableCell = Me.__BuildControl__control51()
        __ctrl.Add(cell4)
        Dim cell5 As HtmlTableCell = Me.__BuildControl__control52()
        __ctrl.Add(cell5)
    End Sub

    ''' <summary>
    ''' Server-side table row that holds the installment amount field. It has an ID and a field, so
    ''' server code can hide or show the whole row, cells included, through uxInstAmtRow.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxInstAmtRow() As HtmlTableRow
        Dim __ctrl As New HtmlTableRow()
        uxInstAmtRow = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bg2")
        __ctrl.ID = "uxInstAmtRow"
        Me.__BuildControl__control47(__ctrl.Cells)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxIntrest() As Literal
        Dim __ctrl As New Literal()
        uxIntrest = __ctrl
        __ctrl.ID = "uxIntrest"
        __ctrl.Text = "Profit Rate :"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Profit rate box limited to 5 characters, for example "12.75". Keypresses go through
    ''' IsNumberKeyDecimal4(this), and key release goes through IsNumberKeyDecimal5(this), so input
    ''' is checked both before and after each character lands.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxInterestRate() As TextBox
        Dim __ctrl As New TextBox()
        uxInterestRate = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxInterestRate"
        __ctrl.CssClass = "input"
        __ctrl.MaxLength = 5
        CType(__ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return IsNumberKeyDecimal4(this);")
        __ctrl.Width = New Unit(168.0R, UnitType.Pixel)
        CType(__ctrl, IAttributeAccessor).SetAttribute("onkeyup", "return IsNumberKeyDecimal5(this);")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxExpriydate() As Literal
        Dim __ctrl As New Literal()
        uxExpriydate = __ctrl
        __ctrl.ID = "uxExpriydate"
        __ctrl.Text = "Expiry Date:"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Plain text box for the expiry date. The getExpriyDate() script from __RenderContent1 finds
    ''' it by ClientID and writes a computed date string into its value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxExpriyDateCal() As TextBox
        Dim __ctrl As New TextBox()
        uxExpriyDateCal = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxExpriyDateCal"
        __ctrl.CssClass = "input"
        __ctrl.Width = New Unit(168.0R, UnitType.Pixel)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxPrinInstAmtLbl() As Label
        Dim __ctrl As New Label()
        uxPrinInstAmtLbl = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxPrinInstAmtLbl"
        __ctrl.Text = "Principal Installment Amount:"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Red label next to the principal installment caption. Its Text starts empty, so nothing shows
    ''' until server code sets it, for example to an asterisk.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxPrinInstAmtStar() As Label
        Dim __ctrl As New Label()
        uxPrinInstAmtStar = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxPrinInstAmtStar"
        __ctrl.ForeColor = Global.System.Drawing.Color.Red
        __ctrl.Text = ""
        Return __ctrl
    End Function

    ''' <summary>
    ''' Principal installment amount box. ReadOnly is True, so the user cannot type in it and its
    ''' value is meant to be filled by the page.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxPrincipalInstallmentAmount() As TextBox
        Dim __ctrl As New TextBox()
        uxPrincipalInstallmentAmount = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxPrincipalInstallmentAmount"
        __ctrl.CssClass = "input"
        __ctrl.Width = New Unit(168.0R, UnitType.Pixel)
        __ctrl.MaxLength = 15
        __ctrl.ReadOnly = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxIntInstAmtLbl() As Label
        Dim __ctrl As New Label()
        uxIntInstAmtLbl = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxIntInstAmtLbl"
        __ctrl.Text = "Profit Installment Amount:"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Red marker for the profit installment caption. Like uxPrinInstAmtStar, it starts empty.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxIntInstAmtStar() As Label
        Dim __ctrl As New Label()
        uxIntInstAmtStar = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxIntInstAmtStar"
        __ctrl.ForeColor = Global.System.Drawing.Color.Red
        __ctrl.Text = ""
        Return __ctrl
    End Function

    ''' <summary>
    ''' Read-only profit installment amount box. Unlike the other inputs, it sets no CssClass, so it
    ''' keeps only the styling its skin provides.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxInterestInstallmentAmount() As TextBox
        Dim __ctrl As New TextBox()
        uxInterestInstallmentAmount = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxInterestInstallmentAmount"
        __ctrl.Width = New Unit(168.0R, UnitType.Pixel)
        __ctrl.MaxLength = 15
        __ctrl.ReadOnly = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxManualInstallmentAmountLabel0() As Label
        Dim __ctrl As New Label()
        uxManualInstallmentAmountLabel0 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxManualInstallmentAmountLabel0"
        __ctrl.Text = "Total Installment Amount:"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Box for a manually entered total installment amount. AutoPostBack is True, so editing it and
    ''' leaving the field posts back. The only check on it is the format validator below.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxManualInstallmentAmount() As TextBox
        Dim __ctrl As New TextBox()
        uxManualInstallmentAmount = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxManualInstallmentAmount"
        __ctrl.CssClass = "input"
        __ctrl.Width = New Unit(168.0R, UnitType.Pixel)
        __ctrl.MaxLength = 15
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    ''' <summary>
    ''' Format check on the manual total. An empty box is not checked by a
    ''' RegularExpressionValidator, so leaving it blank passes, and only typed values must match.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxvRegManualInstallmentAmount() As RegularExpressionValidator
        Dim __ctrl As New RegularExpressionValidator()
        uxvRegManualInstallmentAmount = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxvRegManualInstallmentAmount"
        __ctrl.ControlToValidate = "uxManualInstallmentAmount"
        __ctrl.Display = ValidatorDisplay.None
        __ctrl.ErrorMessage = "Manual Installment Amount should be numeric or decimal value."
        ' Allows 1 to 19 digits, optionally followed by a point and 1 to 4 digits. For example,
        ' "1500" and "1500.2575" pass, while "1500.", ".5", "-5" and "1,500" fail.
        __ctrl.ValidationExpression = "^\d{1,19}(\.\d{1,4})?$"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Submit button. CausesValidation is not set, so its default of True applies, and clicking it
    ''' runs every validator on the page first, with failures reported through the summary alert.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxShow() As Button
        Dim __ctrl As New Button()
        uxShow = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxShow"
        __ctrl.CssClass = "submit"
        __ctrl.Text = "Show"
        __ctrl.Width = New Unit(75.0R, UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' CausesValidation is False, so Cancel posts back even while required fields are empty or
    ''' invalid.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxCancel() As Button
        Dim __ctrl As New Button()
        uxCancel = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxCancel"
        __ctrl.CssClass = "submit"
        __ctrl.CausesValidation = False
        __ctrl.Text = "Cancel"
        __ctrl.Width = New Unit(75.0R, UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Header style for the whole grid: centred text with the grid-1 class. Each column's
    ''' HeaderStyle below can override it for that column.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control53(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Center
        __ctrl.CssClass = "grid-1"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control56(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grid-1"
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    ''' <summary>
    ''' Item style for the instalment-number cells: right-aligned with a 1-pixel border. Each
    ''' visible column uses the same pair of settings for its item cells.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control57(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
        __ctrl.BorderWidth = New Unit(1.0R, UnitType.Pixel)
    End Sub

    ''' <summary>
    ''' Column bound to the "id" field of each schedule row, headed "Inst.No.". The data source must
    ''' expose a field with exactly this name, or binding fails.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As BoundField
        Dim __ctrl As New BoundField()
        __ctrl.DataField = "id"
        __ctrl.HeaderText = "Inst.No."
        Me.__BuildControl__control56(__ctrl.HeaderStyle)
        Me.__BuildControl__control57(__ctrl.ItemStyle)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control59(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grid-1"
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control60(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
        __ctrl.BorderWidth = New Unit(1.0R, UnitType.Pixel)
    End Sub

    ''' <summary>
    ''' Column bound to "DueDate", with HtmlEncode off so the value is written without HTML
    ''' encoding.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As BoundField
        Dim __ctrl As New BoundField()
        __ctrl.DataField = "DueDate"
        ' The pattern gives a two-digit day, the abbreviated month name and a four-digit year,
        ' joined by hyphens. The month name follows the current culture.
        __ctrl.DataFormatString = "{0:dd-MMM-yyyy}"
        __ctrl.HeaderText = "Date"
        __ctrl.HtmlEncode = False
        Me.__BuildControl__control59(__ctrl.HeaderStyle)
        Me.__BuildControl__control60(__ctrl.ItemStyle)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control62(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grid-1"
        __ctrl.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control63(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
        __ctrl.BorderWidth = New Unit(1.0R, UnitType.Pixel)
    End Sub

    ''' <summary>
    ''' Column bound to "prinInstl". The money columns that follow (intInstl, totalInstl, prinBal,
    ''' intBal, totalBal) are built the same way.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As BoundField
        Dim __ctrl As New BoundField()
        __ctrl.DataField = "prinInstl"
        __ctrl.HeaderText = "Principal Installment"
        ' "#0.00" always shows at least one integer digit and exactly two decimals, with no
        ' thousands separator. For example, 1234.5 becomes "1234.50" and 0.456 becomes "0.46".
        __ctrl.DataFormatString = "{0:#0.00}"
        __ctrl.HtmlEncode = False
        Me.__BuildControl__control62(__ctrl.HeaderStyle)
        Me.__BuildControl__control63(__ctrl.ItemStyle)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control65(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grid-1"
        __ctrl.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control66(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
        __ctrl.BorderWidth = New Unit(1.0R, UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control64() As BoundField
        Dim __ctrl As New BoundField()
        __ctrl.DataField = "intInstl"
        __ctrl.HeaderText = "Profit Installment"
        __ctrl.DataFormatString = "{0:#0.00}"
        __ctrl.HtmlEncode = False
        Me.__BuildControl__control65(__ctrl.HeaderStyle)
        Me.__BuildControl__control66(__ctrl.ItemStyle)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control68(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grid-1"
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control69(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
        __ctrl.BorderWidth = New Unit(1.0R, UnitType.Pixel)
    End Sub

    ''' <summary>
    ''' The totalInstl column's header is centred, while the two money columns before it use
    ''' right-aligned headers.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control67() As BoundField
        Dim __ctrl As New BoundField()
        __ctrl.DataField = "totalInstl"
        __ctrl.HeaderText = "Total Installment"
        __ctrl.DataFormatString = "{0:#0.00}"
        __ctrl.HtmlEncode = False
        Me.__BuildControl__control68(__ctrl.HeaderStyle)
        Me.__BuildControl__control69(__ctrl.ItemStyle)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control71(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grid-1"
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control72(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
        __ctrl.BorderWidth = New Unit(1.0R, UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As BoundField
        Dim __ctrl As New BoundField()
        __ctrl.DataField = "prinBal"
        __ctrl.HeaderText = "Principal Balance"
        __ctrl.DataFormatString = "{0:#0.00}"
        __ctrl.HtmlEncode = False
        Me.__BuildControl__control71(__ctrl.HeaderStyle)
        Me.__BuildControl__control72(__ctrl.ItemStyle)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control74(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grid-1"
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control75(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
        __ctrl.BorderWidth = New Unit(1.0R, UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As BoundField
        Dim __ctrl As New BoundField()
        __ctrl.DataField = "intBal"
        __ctrl.HeaderText = "Profit Balance"
        __ctrl.DataFormatString = "{0:#0.00}"
        __ctrl.HtmlEncode = False
        Me.__BuildControl__control74(__ctrl.HeaderStyle)
        Me.__BuildControl__control75(__ctrl.ItemStyle)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control77(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grid-1"
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control78(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
        __ctrl.BorderWidth = New Unit(1.0R, UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As BoundField
        Dim __ctrl As New BoundField()
        __ctrl.DataField = "totalBal"
        __ctrl.HeaderText = "Total Balance"
        __ctrl.DataFormatString = "{0:#0.00}"
        __ctrl.HtmlEncode = False
        Me.__BuildControl__control77(__ctrl.HeaderStyle)
        Me.__BuildControl__control78(__ctrl.ItemStyle)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control80(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grid-1"
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control81(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
        __ctrl.BorderWidth = New Unit(1.0R, UnitType.Pixel)
    End Sub

    ''' <summary>
    ''' Column for the "isPrinDueDate" flag. With Visible False it is neither rendered nor shown,
    ''' but it still names a field, so the bound data must contain "isPrinDueDate".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As BoundField
        Dim __ctrl As New BoundField()
        __ctrl.DataField = "isPrinDueDate"
        __ctrl.HeaderText = "Is Principle Due date "
        __ctrl.Visible = False
        __ctrl.HtmlEncode = False
        Me.__BuildControl__control80(__ctrl.HeaderStyle)
        Me.__BuildControl__control81(__ctrl.ItemStyle)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control83(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grid-1"
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control84(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
        __ctrl.BorderWidth = New Unit(1.0R, UnitType.Pixel)
    End Sub

    ''' <summary>
    ''' Hidden column for the "isIntDueDate" flag. Like the previous column, it still requires that
    ''' field in the bound data.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As BoundField
        Dim __ctrl As New BoundField()
        __ctrl.DataField = "isIntDueDate"
        __ctrl.HeaderText = "Is Profit Due date"
        __ctrl.Visible = False
        __ctrl.HtmlEncode = False
        Me.__BuildControl__control83(__ctrl.HeaderStyle)
        Me.__BuildControl__control84(__ctrl.ItemStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Adds the ten columns in display order: number, date, the three installment amounts, the
    ''' three balances, then the two hidden flag columns.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control54(ByVal __ctrl As DataControlFieldCollection)
        Dim field1 As BoundField = Me.__BuildControl__control55()
        __ctrl.Add(field1)
        Dim field2 As BoundField = Me.__BuildControl__control58()
        __ctrl.Add(field2)
        Dim field3 As BoundField = Me.__BuildControl__control61()
        __ctrl.Add(field3)
        Dim field4 As BoundField = Me.__BuildControl__control64()
        __ctrl.Add(field4)
        Dim field5 As BoundField = Me.__BuildControl__control67()
        __ctrl.Add(field5)
        Dim field6 As BoundField = Me.__BuildControl__control70()
        __ctrl.Add(field6)
        Dim field7 As BoundField = Me.__BuildControl__control73()
        __ctrl.Add(field7)
        Dim field8 As BoundField = Me.__BuildControl__control76()
        __ctrl.Add(field8)
        Dim field9 As BoundField = Me.__BuildControl__control79()
        __ctrl.Add(field9)
        Dim field10 As BoundField = Me.__BuildControl__control82()
        __ctrl.Add(field10)
    End Sub

    ''' <summary>
    ''' Schedule grid with explicit columns only, because AutoGenerateColumns is False. Extra fields
    ''' in the bound data therefore do not appear as columns. Width is 100 percent of its container.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxAmortizationChartGrid() As GridView
        Dim __ctrl As New GridView()
        uxAmortizationChartGrid = __ctrl
        ' SkinID is set before ApplyStyleSheetSkin, so the theme's "GridView" skin is the one
        ' applied. Setting it afterwards would leave the default skin in place.
        __ctrl.SkinID = "GridView"
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxAmortizationChartGrid"
        __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        __ctrl.PageSize = 5
        __ctrl.CellPadding = 2
        __ctrl.AutoGenerateColumns = False
        Me.__BuildControl__control53(__ctrl.HeaderStyle)
        Me.__BuildControl__control54(__ctrl.Columns)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Panel wrapping the schedule grid. It opens a full-width table row and cell as an inline
    ''' literal, places the grid inside, then closes them with the resource slice added after the
    ''' grid.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxPnlamortize() As Panel
        Dim __ctrl As New Panel()
        uxPnlamortize = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "uxPnlamortize"
        Dim __ctrl1 As GridView
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              <table border=""0"" cellpadding=""0"" cellspacing=""0"" width =""100%"">" & vbCrLf & "                <tr  class =""bg2"">" & vbCrLf & "                    <td  class=""grid"" width=""100%"">" & vbCrLf & "                      " & vbCrLf & "                            "))
        __ctrl1 = Me.__BuildControluxAmortizationChartGrid()
        __parser.AddParsedSubObject(__ctrl1)
        ' Resource slice from offset 0, 713 characters long. Each later slice on this page starts
        ' where the previous one ended. The next starts at 713 (0+713), then 997 (713+284), then
        ' 1415 (997+418), and so on up to 10445.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 713, True))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the whole form inside the one view. It alternates static markup (inline strings or
    ''' resource slices) with each control's builder, so the order of the AddParsedSubObject calls
    ''' is the order the form renders in. Moving a control means moving its call together with the
    ''' markup around it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxCharCalcView() As View
        Dim __ctrl As New View()
        uxCharCalcView = __ctrl
        __ctrl.ID = "uxCharCalcView"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(713, 284, True))
        Dim __ctrl1 As Literal = Me.__BuildControluxMethodLiteral()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <span style=""color: #FF3300"">*</span>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                            " & vbCrLf & "                                    "))
        Dim __ctrl2 As DropDownList = Me.__BuildControluxMethod()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                      "))
        Dim __ctrl3 As RequiredFieldValidator = Me.__BuildControluxmethoreq()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                     " & vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""bold"">" & vbCrLf & "                                    "))
        Dim __ctrl4 As Literal = Me.__BuildControluxMethodProductName()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left""> " & vbCrLf & "                                 " & vbCrLf & "                                    "))
        Dim __ctrl5 As DropDownList = Me.__BuildControluxMethodProd()
        __parser.AddParsedSubObject(__ctrl5)
        ' Slice 997 for 418 characters closes the product row and opens the disbursement date row.
        ' It starts where the slice at 713 of length 284 ended.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(997, 418, True))
        Dim __ctrl6 As Literal = Me.__BuildControluxDisbursementdateLiteral()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                                    "))
        Dim __ctrl7 As Global.ASP.usercontrols_tssipldatepicker_ascx = Me.__BuildControluxDisbursementDate()
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""bold"">" & vbCrLf & "                                    "))
        Dim __ctrl8 As Literal = Me.__BuildControluxLoanAmountLiteral()
        __parser.AddParsedSubObject(__ctrl8)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <span style=""color: #FF3300"">*</span>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                               " & vbCrLf & "                                    "))
        Dim __ctrl9 As TextBox = Me.__BuildControluxLoanAmount()
        __parser.AddParsedSubObject(__ctrl9)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             " & vbCrLf & "                              " & vbCrLf & "                                    "))
        Dim __ctrl10 As RequiredFieldValidator = Me.__BuildControluxLoanAmountReq()
        __parser.AddParsedSubObject(__ctrl10)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1415, 547, True))
        Dim __ctrl11 As Literal = Me.__BuildControluxLoanPeriodUnitLiteral()
        __parser.AddParsedSubObject(__ctrl11)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <span style=""color: #FF3300""></span>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                                     "))
        Dim __ctrl12 As DropDownList = Me.__BuildControluxLoanPeriodUnit()
        __parser.AddParsedSubObject(__ctrl12)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""bold"">" & vbCrLf & "                                    "))
        Dim __ctrl13 As Literal = Me.__BuildControluxLoanPeriodLiteral()
        __parser.AddParsedSubObject(__ctrl13)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <span style=""color: #FF3300"">*</span>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                       " & vbCrLf & "                                    "))
        Dim __ctrl14 As TextBox = Me.__BuildControluxLoanPeriod()
        __parser.AddParsedSubObject(__ctrl14)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        " & vbCrLf & "                                    " & vbCrLf & "                                    "))
        Dim __ctrl15 As RequiredFieldValidator = Me.__BuildControlreqLoanPeriod()
        __parser.AddParsedSubObject(__ctrl15)
        ' Slice 1962 for 518 characters follows the slice at 1415 of length 547 (1415+547=1962),
        ' and comes between the loan period validator and the frequency caption.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1962, 518, True))
        Dim __ctrl16 As Literal = Me.__BuildControluxInterestRepaymentFrequencyLiteral()
        __parser.AddParsedSubObject(__ctrl16)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <span style=""color: #FF3300"">*</span>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                                   "))
        Dim __ctrl17 As DropDownList = Me.__BuildControluxInterestRepaymentFrequency()
        __parser.AddParsedSubObject(__ctrl17)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    " & vbCrLf & "                                    "))
        Dim __ctrl18 As RequiredFieldValidator = Me.__BuildControlreqInstallmentfreq()
        __parser.AddParsedSubObject(__ctrl18)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2480, 362, True))
        Dim __ctrl19 As TextBox = Me.__BuildControluxNoofInst()
        __parser.AddParsedSubObject(__ctrl19)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    " & vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""bold"">" & vbCrLf & "                                    "))
        Dim __ctrl20 As Literal = Me.__BuildControluxPrincipalRepaymentFrequencyLiteral()
        __parser.AddParsedSubObject(__ctrl20)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                  " & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                                    &nbsp;" & vbCrLf & "                                    "))
        Dim __ctrl21 As DropDownList = Me.__BuildControluxPrincipalRepaymentFrequency()
        __parser.AddParsedSubObject(__ctrl21)
        ' Slice 2842 for 273 characters follows 2480+362 and leads into the first installment date
        ' row.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2842, 273, True))
        Dim __ctrl22 As Literal = Me.__BuildControluxFirstInstallmentDateLiteral()
        __parser.AddParsedSubObject(__ctrl22)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""bold"" style=""text-align: left;"">" & vbCrLf & "                                    "))
        Dim __ctrl23 As Global.ASP.usercontrols_tssipldatepicker_ascx = Me.__BuildControluxFirstInstallmentDate()
        __parser.AddParsedSubObject(__ctrl23)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""bold"">" & vbCrLf & "                                    "))
        Dim __ctrl24 As Literal = Me.__BuildControluxFirstInterestInstallmentDateLiteral()
        __parser.AddParsedSubObject(__ctrl24)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                                    "))
        Dim __ctrl25 As Global.ASP.usercontrols_tssipldatepicker_ascx = Me.__BuildControluxFirstInterestInstallmentDate()
        __parser.AddParsedSubObject(__ctrl25)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3115, 272, True))
        ' The installment amount row is added as a server control, not as markup, so it can be
        ' hidden as a whole. The literal after it opens the next row.
        Dim __ctrl26 As HtmlTableRow = Me.__BuildControluxInstAmtRow()
        __parser.AddParsedSubObject(__ctrl26)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <tr class=""bg1"">" & vbCrLf & "                                <td class=""bold"">" & vbCrLf & "                                    "))
        Dim __ctrl27 As Literal = Me.__BuildControluxIntrest()
        __parser.AddParsedSubObject(__ctrl27)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <span style=""color: #FF3300"">*</span>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                                   " & vbCrLf & "                                    "))
        Dim __ctrl28 As TextBox = Me.__BuildControluxInterestRate()
        __parser.AddParsedSubObject(__ctrl28)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""bold"">" & vbCrLf & "                                   "))
        Dim __ctrl29 As Literal = Me.__BuildControluxExpriydate()
        __parser.AddParsedSubObject(__ctrl29)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                "))
        Dim __ctrl30 As TextBox = Me.__BuildControluxExpriyDateCal()
        __parser.AddParsedSubObject(__ctrl30)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3387, 377, True))
        Dim __ctrl31 As Label = Me.__BuildControluxPrinInstAmtLbl()
        __parser.AddParsedSubObject(__ctrl31)
        Dim __ctrl32 As Label = Me.__BuildControluxPrinInstAmtStar()
        __parser.AddParsedSubObject(__ctrl32)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        Dim __ctrl33 As TextBox = Me.__BuildControluxPrincipalInstallmentAmount()
        __parser.AddParsedSubObject(__ctrl33)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    " & vbCrLf & "                                </td>" & vbCrLf & "                                <td class =""bold"">" & vbCrLf & "                                    "))
        Dim __ctrl34 As Label = Me.__BuildControluxIntInstAmtLbl()
        __parser.AddParsedSubObject(__ctrl34)
        Dim __ctrl35 As Label = Me.__BuildControluxIntInstAmtStar()
        __parser.AddParsedSubObject(__ctrl35)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                                    "))
        Dim __ctrl36 As TextBox = Me.__BuildControluxInterestInstallmentAmount()
        __parser.AddParsedSubObject(__ctrl36)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3764, 416, True))
        Dim __ctrl37 As Label = Me.__BuildControluxManualInstallmentAmountLabel0()
        __parser.AddParsedSubObject(__ctrl37)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        Dim __ctrl38 As TextBox = Me.__BuildControluxManualInstallmentAmount()
        __parser.AddParsedSubObject(__ctrl38)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim __ctrl39 As RegularExpressionValidator = Me.__BuildControluxvRegManualInstallmentAmount()
        __parser.AddParsedSubObject(__ctrl39)
        ' Slice 4180 for 690 characters follows 3764+416. It sits between the manual amount
        ' validator and the Show button.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4180, 690, True))
        Dim __ctrl40 As Button = Me.__BuildControluxShow()
        __parser.AddParsedSubObject(__ctrl40)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    &nbsp   &nbsp"))
        Dim __ctrl41 As Button = Me.__BuildControluxCancel()
        __parser.AddParsedSubObject(__ctrl41)
        ' Slice 4870 for 352 characters comes between the buttons and the grid panel, and ends at
        ' 5222. That is where __RenderContent1 resumes reading the same resource.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4870, 352, True))
        Dim __ctrl42 As Panel = Me.__BuildControluxPnlamortize()
        __parser.AddParsedSubObject(__ctrl42)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            " & vbCrLf & "                        </table>" & vbCrLf & "                    " & vbCrLf & "                    " & vbCrLf & "                   " & vbCrLf & "        "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' MultiView with ActiveViewIndex 0, so the form view is the active one from the start. It is
    ''' the only view, so any other index would point at a view that does not exist.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxChartMV() As MultiView
        Dim __ctrl As New MultiView()
        uxChartMV = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "uxChartMV"
        __ctrl.ActiveViewIndex = 0
        Dim __ctrl1 As View
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        __ctrl1 = Me.__BuildControluxCharCalcView()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       " & vbCrLf & "    "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the master page placeholder. Child order is fixed: the validation summary is child 0
    ''' and the MultiView is child 1. It then replaces normal child rendering with __RenderContent1,
    ''' which renders those two children by index.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim __ctrl1 As ValidationSummary = Me.__BuildControlvldSummary()
        Dim __ctrl2 As MultiView
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        __ctrl2 = Me.__BuildControluxChartMV()
        __parser.AddParsedSubObject(__ctrl2)
        ' Once a render delegate is set, the container no longer renders its children by itself.
        ' Only the children __RenderContent1 renders explicitly reach the output.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderContent1))
    End Sub

    ''' <summary>
    ''' Writes the placeholder's output by hand. It emits the inline client scripts with the live
    ''' ClientIDs of uxLoanPeriod, uxExpriyDateCal, uxInterestRepaymentFrequency and uxNoofInst
    ''' spliced into the script text. It then renders the summary and the MultiView between resource
    ''' slices. ClientIDs are read at render time, so they carry whatever naming-container prefix
    ''' the master page adds.
    ''' </summary>
    Private Sub __RenderContent1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        ' Starts the getExpriyDate() script. Its month-name array and the lookup of uxLoanPeriod
        ' by ClientID lead into the resource slice that holds the rest of the date calculation.
        __w.Write(vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "<script  type =""text/javascript"" >" & vbCrLf & vbCrLf & "function getExpriyDate()" & vbCrLf & "{" & vbCrLf & "   var months = ['Jan','Feb','Mar','Apr','May','Jun','Jul','Aug','Sep','Oct','Nov','Dec'];" & vbCrLf & "   var monthNo =document .getElementById ('")
        __w.Write(uxLoanPeriod.ClientID)
        ' Slice 5222 for 496 characters continues getExpriyDate() between the loan period lookup
        ' and the line that assigns the result to uxExpriyDateCal.
        Me.WriteUTF8ResourceString(__w, 5222, 496, True)
        __w.Write(uxExpriyDateCal.ClientID)
        __w.Write("').value =currDateStr;" & vbCrLf & "  " & vbCrLf & "}" & vbCrLf & vbCrLf & "</script>" & vbCrLf & vbCrLf & " <script language=""javascript"" type=""text/javascript"">" & vbCrLf & " " & vbCrLf & "//    window.onload = function()" & vbCrLf & "//    {" & vbCrLf & "//     document.getElementById('")
        __w.Write(uxInterestRepaymentFrequency.ClientID)
        ' Writes Enable(). It reads uxLoanPeriod's value, disables uxInterestRepaymentFrequency if
        ' the value is "", and enables it otherwise. It also writes the value back into the box
        ' when it is not empty. For example, an empty period disables the frequency list, and "24"
        ' enables it.
        __w.Write("').disabled=true ;" & vbCrLf & "//    }" & vbCrLf & "// " & vbCrLf & vbCrLf & vbCrLf & "    function Enable() " & vbCrLf & "    {" & vbCrLf & "    " & vbCrLf & "    try " & vbCrLf & "    {" & vbCrLf & "        var val = document.getElementById('")
        __w.Write(uxLoanPeriod.ClientID)
        __w.Write("').value;" & vbCrLf & "         if(document.getElementById('")
        __w.Write(uxLoanPeriod.ClientID)
        __w.Write("').value =="""")" & vbCrLf & "         {" & vbCrLf & "                  document.getElementById('")
        __w.Write(uxInterestRepaymentFrequency.ClientID)
        __w.Write("').disabled=true ;" & vbCrLf & "                  if (val !="""")" & vbCrLf & "                  {" & vbCrLf & "                           document.getElementById('")
        __w.Write(uxLoanPeriod.ClientID)
        __w.Write("').value = val;" & vbCrLf & "                  }" & vbCrLf & "         }" & vbCrLf & "         else " & vbCrLf & "          {   " & vbCrLf & "             " & vbCrLf & "                  document.getElementById('")
        __w.Write(uxInterestRepaymentFrequency.ClientID)
        __w.Write("').disabled=false;" & vbCrLf & "                " & vbCrLf & "                  if (val !="""")" & vbCrLf & "                  {" & vbCrLf & "                            document.getElementById('")
        __w.Write(uxLoanPeriod.ClientID)
        __w.Write("').value = val;" & vbCrLf & "                  }" & vbCrLf & "          }" & vbCrLf & "    " & vbCrLf & "//    if(document.getElementById('")
        __w.Write(uxNoofInst.ClientID)
        __w.Write("').value ="""")" & vbCrLf & "//    {" & vbCrLf & "//            document.getElementById('")
        __w.Write(uxInterestRepaymentFrequency.ClientID)
        ' Slice 5718 for 3972 characters holds the rest of the script block, up to the point where
        ' the summary is rendered.
        Me.WriteUTF8ResourceString(__w, 5718, 3972, True)
        ' Index 0 is the ValidationSummary added first in __BuildControlContent1. Changing the
        ' order children are added there would swap what renders here.
        parameterContainer.Controls(0).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 9690, 310, True)
        ' Index 1 is the MultiView holding the form and grid, rendered after the markup in the
        ' slice at 9690 of length 310.
        parameterContainer.Controls(1).RenderControl(__w)
        ' Final slice, 10000 for 445 characters, closes the markup and ends at 10445, the last
        ' offset used on this page.
        Me.WriteUTF8ResourceString(__w, 10000, 445, True)
    End Sub

    ''' <summary>
    ''' Sets the page-level settings (master page, title, theme) and registers the content template.
    ''' The template's builder runs when the master page instantiates its "CPH_HelpDesk"
    ''' placeholder, not here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As amortizationchart_aspx)
        __ctrl.MasterPageFile = "~/HelpDesk.master"
        __ctrl.Title = "Untitled Page"
        __ctrl.Theme = "bank_theme1"
        ' Culture is set up before any content is built, so culture-dependent work later in the
        ' request, such as the grid's date and number formats, uses it.
        Me.InitializeCulture()
        ' The name must match a ContentPlaceHolder ID in HelpDesk.master, or the content has
        ' nowhere to go.
        Me.AddContentTemplate("CPH_HelpDesk", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Order matters. The string resource pointer must be set before __BuildControlTree, because
    ''' the builders create literals that read slices of it. The shared dependencies are then
    ''' attached, and request validation is switched on.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on validation of request input such as form fields, query string and cookies.
        ' Input the framework flags as potentially dangerous markup then raises an exception when
        ' it is read.
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed constant that the page framework uses to identify this page type. Keeping it
    ''' fixed keeps that identity stable from one request to the next.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1688138264
    End Function

    ''' <summary>
    ''' Passes the request straight to the base page's processing, which runs the page lifecycle,
    ''' including FrameworkInitialize above.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
