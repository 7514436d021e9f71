Imports System.Collections.Specialized
Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' Posts the page's form as a browser does: the hidden fields, the text boxes and the selected
''' options of the lists that are not disabled, as the last answer held them.
''' </summary>
Public Class Browser
    Private Shared ReadOnly Url As String = Environment.GetEnvironmentVariable("SITE_URL")
    Public Page As String
    Private ReadOnly Fields As New NameValueCollection

    Public Sub New()
        Load(New WebClient().DownloadData(Url))
    End Sub

    Private Sub Load(ByVal answer As Byte())
        Page = Global.System.Text.Encoding.UTF8.GetString(answer)
        Fields.Clear()
        For Each input As Match In Regex.Matches(Page, "<input [^>]*>")
            If input.Value.Contains("disabled=") OrElse input.Value.Contains("type=""submit""") Then Continue For
            Fields(Attribute(input.Value, "name")) = Attribute(input.Value, "value")
        Next
        For Each list As Match In Regex.Matches(Page, "<select name=""([^""]+)""([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            If list.Groups(2).Value.Contains("disabled=") Then Continue For
            Dim chosen As Match = Regex.Match(list.Groups(3).Value, "selected=""selected"" value=""([^""]*)""")
            If Not chosen.Success Then chosen = Regex.Match(list.Groups(3).Value, "value=""([^""]*)""")
            Fields(list.Groups(1).Value) = chosen.Groups(1).Value
        Next
    End Sub

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(tag, " " & name & "=""([^""]*)""").Groups(1).Value)
    End Function

    ''' <summary>The form field's full name, from the control's ID ("uxLoanAmount").</summary>
    Private Function Name(ByVal id As String) As String
        Return Regex.Match(Page, "name=""([^""]*\$" & Regex.Escape(id) & ")""").Groups(1).Value
    End Function

    Public Function [Set](ByVal id As String, ByVal value As String) As Browser
        Fields(Name(id)) = value
        Return Me
    End Function

    ''' <summary>Posts the form as the control's AutoPostBack does.</summary>
    Public Function PostBack(ByVal id As String) As Browser
        Fields("__EVENTTARGET") = Name(id)
        Return Post(Fields)
    End Function

    Public Function Click(ByVal button As String) As Browser
        Dim form As New NameValueCollection(Fields)
        form(Name(button)) = button
        form("__EVENTTARGET") = ""
        Return Post(form)
    End Function

    Private Function Post(ByVal form As NameValueCollection) As Browser
        Load(New WebClient().UploadValues(Url, form))
        Return Me
    End Function

    ''' <summary>The value attribute of the input with this ID ("uxNoofInst").</summary>
    Public Function Value(ByVal id As String) As String
        Return Attribute(Tag(id), "value")
    End Function

    ''' <summary>The opening tag of the element with this ID, or "" where the page has none.</summary>
    Public Function Tag(ByVal id As String) As String
        Return Regex.Match(Page, "<[^>]* id=""[^""]*_" & Regex.Escape(id) & """[^>]*>").Value
    End Function

    ''' <summary>The text of the span with this ID.</summary>
    Public Function Text(ByVal id As String) As String
        Return Regex.Match(Page, " id=""[^""]*_" & Regex.Escape(id) & """[^>]*>([^<]*)<").Groups(1).Value
    End Function

    Public Function Alerts() As String()
        Return (From alert As Match In Regex.Matches(Page, "alert\('(.*?)'\);") Select alert.Groups(1).Value).ToArray()
    End Function

    ''' <summary>The chart's rows below its heading: each row's opening tag, then its cells' texts.</summary>
    Public Function ChartRows() As List(Of String())
        Dim grid As String = Regex.Match(Page, "id=""[^""]*_uxAmortizationChartGrid"".*?</table>", RegexOptions.Singleline).Value
        Return (From row As Match In Regex.Matches(grid, "(<tr[^>]*>)\s*<td(.*?)</tr>", RegexOptions.Singleline)
                Select New String() {row.Groups(1).Value}.Concat(
                    From cell As Match In Regex.Matches("<td" & row.Groups(2).Value, "<td[^>]*>([^<]*)</td>")
                    Select cell.Groups(1).Value).ToArray()).ToList()
    End Function
End Class
