Imports System.Web.UI.WebControls

Namespace Pelravia.UserControls

    ''' <summary>
    ''' The date picker: one text box that holds the date as the user typed it.
    ''' </summary>
    Public Class PELRAVIADatePicker
        Inherits System.Web.UI.UserControl

        Protected WithEvents uxDate As TextBox

        Public Property Text() As String
            Get
                Return uxDate.Text
            End Get
            Set(ByVal value As String)
                uxDate.Text = value
            End Set
        End Property

        ''' <summary>
        ''' True when the text is a date.
        ''' </summary>
        Public ReadOnly Property HasValue() As Boolean
            Get
                Return IsDate(uxDate.Text)
            End Get
        End Property

        Public Property AutoPostBack() As Boolean
            Get
                Return uxDate.AutoPostBack
            End Get
            Set(ByVal value As Boolean)
                uxDate.AutoPostBack = value
            End Set
        End Property

    End Class

End Namespace
