Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Pelravia.WebLibrary

    Public Enum eControlState
        Init
        Required
        [ReadOnly]
    End Enum

    Public Class PageHelper

        ''' <summary>
        ''' Required makes a mark label show "*"; Init clears the mark and makes a text box
        ''' editable; ReadOnly makes a text box read-only.
        ''' </summary>
        Public Shared Sub ResetControls(ByVal state As eControlState, ByVal ParamArray controls() As Control)
            For Each ctrl As Control In controls
                Dim mark As Label = TryCast(ctrl, Label)
                Dim box As TextBox = TryCast(ctrl, TextBox)
                Select Case state
                    Case eControlState.Init
                        If mark IsNot Nothing Then mark.Text = ""
                        If box IsNot Nothing Then box.ReadOnly = False
                    Case eControlState.Required
                        If mark IsNot Nothing Then mark.Text = "*"
                    Case eControlState.ReadOnly
                        If box IsNot Nothing Then box.ReadOnly = True
                End Select
            Next
        End Sub

    End Class

End Namespace
