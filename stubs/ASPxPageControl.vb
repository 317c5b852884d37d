' Stand-in for the DevExpress ASPxPageControl, TabPage and ContentControl controls (not the real
' product). It has only the members the pages call. A tab page's content controls join the
' control tree as soon as they are added (so their post data and events work); only the active
' tab is drawn, with a plain tab strip when ShowTabs is True. None of them is a naming container,
' so the controls inside keep their own IDs as client IDs.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace DevExpress.Web.ASPxClasses

    ' Conteúdo de uma aba: desenha só os filhos, sem marca própria.
    Public Class ContentControl
        Inherits WebControl

        Protected Overrides Sub Render(writer As HtmlTextWriter)
            RenderChildren(writer)
        End Sub
    End Class

    ' Coleção de conteúdos (das abas e dos painéis): cada conteúdo entra logo na árvore do dono.
    Public Class ColecaoConteudo(Of T As Control)
        Private ReadOnly _dono As Control

        Friend Sub New(dono As Control)
            _dono = dono
        End Sub

        Public Sub Add(conteudo As T)
            _dono.Controls.Add(conteudo)
        End Sub
    End Class

    Public Class ContentControlCollection
        Inherits ColecaoConteudo(Of ContentControl)

        Friend Sub New(dono As Control)
            MyBase.New(dono)
        End Sub
    End Class

End Namespace

Namespace DevExpress.Web.ASPxTabControl

    Public Class TabPage
        Inherits Control

        Public Sub New()
            ContentCollection = New Global.DevExpress.Web.ASPxClasses.ContentControlCollection(Me)
        End Sub

        Public Property Name As String = ""
        Public Property Text As String = ""
        Public ReadOnly Property ContentCollection As Global.DevExpress.Web.ASPxClasses.ContentControlCollection
    End Class

    Public Class TabPageCollection
        Private ReadOnly _dono As ASPxPageControl
        Private ReadOnly _abas As New List(Of TabPage)

        Friend Sub New(dono As ASPxPageControl)
            _dono = dono
        End Sub

        Public Sub Add(aba As TabPage)
            _abas.Add(aba)
            _dono.Controls.Add(aba)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As TabPage
            Get
                Return _abas(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _abas.Count
            End Get
        End Property
    End Class

    Public Class ASPxPageControl
        Inherits WebControl

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
            TabPages = New TabPageCollection(Me)
        End Sub

        Public ReadOnly Property TabPages As TabPageCollection
        Public Property ActiveTabIndex As Integer
        Public Property ShowTabs As Boolean = True

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            If ShowTabs Then
                writer.Write("<div style=""border-bottom:1px solid #A0A0A0;"">")
                For i As Integer = 0 To TabPages.Count - 1
                    writer.Write("<span style=""display:inline-block;padding:3px 10px;border:1px solid #A0A0A0;border-bottom:none;" &
                                 If(i = ActiveTabIndex, "font-weight:bold;background-color:#FFFFFF;", "") & """>")
                    writer.Write(Global.DevExpress.Web.ASPxClasses.HtmlStandIn.Enc(TabPages(i).Text))
                    writer.Write("</span>")
                Next
                writer.Write("</div>")
            End If
            If ActiveTabIndex >= 0 AndAlso ActiveTabIndex < TabPages.Count Then TabPages(ActiveTabIndex).RenderControl(writer)
        End Sub
    End Class

End Namespace
