' Stand-in for the DevExpress ASPxCallbackPanel and PanelContent controls (not the real product).
' It has only the members the pages call: a div that draws its content. The content joins the
' control tree as soon as it is added; neither control is a naming container.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace DevExpress.Web.ASPxPanel

    ' Conteúdo do painel: como o conteúdo de uma aba, desenha só os filhos, sem marca própria.
    Public Class PanelContent
        Inherits Global.DevExpress.Web.ASPxClasses.ContentControl
    End Class

    Public Class PanelCollection
        Inherits Global.DevExpress.Web.ASPxClasses.ColecaoConteudo(Of PanelContent)

        Friend Sub New(dono As Control)
            MyBase.New(dono)
        End Sub
    End Class

End Namespace

Namespace DevExpress.Web.ASPxCallbackPanel

    Public Class ASPxCallbackPanel
        Inherits WebControl

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
            PanelCollection = New Global.DevExpress.Web.ASPxPanel.PanelCollection(Me)
        End Sub

        Public Property ClientInstanceName As String = ""
        Public ReadOnly Property PanelCollection As Global.DevExpress.Web.ASPxPanel.PanelCollection
    End Class

End Namespace
