Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Builds the date picker's markup in code: the constructor sets the markup path, and
''' FrameworkInitialize runs __BuildControlTree, which adds one text box as the control's only
''' child.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class usercontrols_tssipldatepicker_ascx
    Inherits Global.Pelravia.UserControls.PELRAVIADatePicker

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/UserControls/PelraviaDatePicker.ascx"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControluxDate() As TextBox
        Dim __ctrl As New TextBox()
        ' Assigning the field here gives the base class's Text, HasValue and AutoPostBack their
        ' box; before FrameworkInitialize runs, uxDate is Nothing.
        uxDate = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "uxDate"
        __ctrl.CssClass = "input"
        __ctrl.Width = New Unit(168.0R, UnitType.Pixel)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_tssipldatepicker_ascx)
        Dim __ctrl1 As TextBox = Me.__BuildControluxDate()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
