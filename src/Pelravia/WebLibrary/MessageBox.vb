Imports System.Web
Imports System.Web.UI

Namespace Pelravia.WebLibrary

    Public Class MessageBox

        ''' <summary>
        ''' Shows the message as a browser alert when the page that answers this request loads.
        ''' An empty message shows nothing.
        ''' </summary>
        Public Shared Sub Show(ByVal message As String)
            If String.IsNullOrEmpty(message) Then Return
            Dim page As Page = CType(HttpContext.Current.Handler, Page)
            page.ClientScript.RegisterStartupScript(GetType(MessageBox), message, "alert('" & HttpUtility.JavaScriptStringEncode(message) & "');", True)
        End Sub

    End Class

End Namespace
