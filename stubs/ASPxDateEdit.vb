' Stand-in for the DevExpress ASPxDateEdit control and the style classes set on it (not the real
' product). It has only the members the pages call: a text input (name = UniqueID) whose posted
' value is its Text, typed as dd/mm/aaaa; the style members are kept but draw nothing.
Imports System.Collections.Specialized
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace DevExpress.Web.ASPxEditors

    Public Class CalendarHeaderFooterStyle
        Inherits Style
        Public Property Spacing As Unit
    End Class

    Public Class DateEditCalendarProperties
        Public ReadOnly Property HeaderStyle As New CalendarHeaderFooterStyle()
    End Class

    Public Class EditButtonStyle
        Inherits Style
    End Class

    Public Class ASPxDateEdit
        Inherits WebControl
        Implements IPostBackDataHandler

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Input)
        End Sub

        Public Property Text As String
            Get
                Return If(CStr(ViewState("Text")), "")
            End Get
            Set(value As String)
                ViewState("Text") = value
            End Set
        End Property

        Public Property ClientInstanceName As String = ""
        Public Property CssFilePath As String = ""
        Public Property CssPostfix As String = ""
        Public Property SpriteCssFilePath As String = ""
        Public Property Spacing As Integer
        Public ReadOnly Property CalendarProperties As New DateEditCalendarProperties()
        Public ReadOnly Property ButtonStyle As New EditButtonStyle()

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            writer.AddAttribute(HtmlTextWriterAttribute.Type, "text")
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            writer.AddAttribute(HtmlTextWriterAttribute.Value, Text)
        End Sub

        Public Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Dim valor As String = postCollection(postDataKey)
            If valor Is Nothing OrElse valor = Text Then Return False
            Text = valor
            Return True
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
        End Sub

    End Class

End Namespace
