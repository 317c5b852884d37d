Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Page class for ~/Erro.aspx. It builds the control tree in code and assigns the fields
    ''' declared in Erro, in the same way as the other page classes of the site.
    ''' </summary>
    Public Class erro_aspx
        Inherits Global.Erro

        ''' <summary>
        ''' Shared across every instance of the page, so the dependency list below is built by the
        ''' first constructor call and reused by all later ones.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/Erro.aspx"
            ' Only the first construction fills in the dependency list; later instances skip
            ' straight past this block.
            If Not __initialized Then
                Dim dependencies(1) As String
                dependencies(0) = "~/Erro.aspx"
                dependencies(1) = "~/Erro.aspx.vb"
                ' Editing either the markup file or its code file invalidates the built page and
                ' causes a rebuild.
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False means handlers such as Page_Load are not found by name and have to be
        ''' wired up explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlHead() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = head
            ' The title text is parsed into the title element before the title is added to the
            ' head, so it renders inside the title tags.
            DirectCast(title, IParserAccessor).AddParsedSubObject(New LiteralControl("Sistema de Digitalização - Aviso de Erro"))
            parser.AddParsedSubObject(title)
            ' The stylesheet is written as plain literal text rather than as a link control, so
            ' server code has no object through which to change its address.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <link href=""CSSEstilos/CSSPadraoPagina.css"" rel=""stylesheet"" type=""text/css"" />" & vbCrLf))
            Return head
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel(ByVal id As String, ByVal cssClass As String, ByVal style As String) As Label
            ' The skin is applied first, so the ID, CSS class and style set next override any
            ' value the skin gives the same property.
            Dim lbl As New Label()
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = id
            lbl.CssClass = cssClass
            DirectCast(lbl, IAttributeAccessor).SetAttribute("style", style)
            Return lbl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnHome() As ImageButton
            Dim btn As New ImageButton()
            ' The field is set as soon as the button exists, so page code can reach btnHome once
            ' the tree is built.
            btnHome = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "btnHome"
            btn.AlternateText = "Início"
            Return btn
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivSuperiorPagina() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divSuperiorPagina = div
            div.ID = "divSuperiorPagina"
            Dim parser As IParserAccessor = div
            ' The inner div opened here is closed by the literal added right after the button, and
            ' the two must stay paired.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div style=""text-align:right; height:70px; padding:20px 10px 0px 0px;"">" & vbCrLf & "                "))
            parser.AddParsedSubObject(__BuildControlbtnHome())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "        "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim frm As New HtmlForm()
            form1 = frm
            frm.ID = "form1"
            Dim manager As New ScriptManager()
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            ' All labels are created and stored in their fields first; their order on the page
            ' comes only from the loops further down.
            Label2 = __BuildControlLabel("Label2", "TextoTituloPagina", "")
            Label2.Text = "SEDWeb"
            lblTituloPagina = __BuildControlLabel("lblTituloPagina", "TextoTituloPagina", "display:block; margin:10px 0px;")
            lblAviso = __BuildControlLabel("lblAviso", "TextoCinzaEscuro", "display:block;")
            Label1 = __BuildControlLabel("Label1", "TextoCinzaEscuro", "display:block; margin-top:10px; font-weight:bold;")
            Label1.Text = "Detalhes técnicos:"
            TXTDescricaoFalha = __BuildControlLabel("TXTDescricaoFalha", "TextoErroValidate", "display:block;")
            lblResolucao = __BuildControlLabel("lblResolucao", "TextoRodape", "left:5px;top:18px;font-size:9pt;")
            lblCR1 = __BuildControlLabel("lblCR1", "TextoRodape", "left:715px; top:18px;font-size:9pt;")
            lblCR2 = __BuildControlLabel("lblCR2", "TextoRodapeSimbolo", "left:852px; top:14px; font-family:Arial;")
            lblCR2.Text = "©"
            lblCR3 = __BuildControlLabel("lblCR3", "TextoRodape", "left:875px; top:18px; font-size:9pt;")
            Dim parser As IParserAccessor = frm
            ' The script manager is added to the form ahead of every other control.
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""divPagina"">" & vbCrLf & "        "))
            parser.AddParsedSubObject(__BuildControldivSuperiorPagina())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divConteudo"" style=""padding:10px 20px;"">" & vbCrLf & "            "))
            ' The array order is the render order inside divConteudo, so the site name comes first
            ' and the failure description comes last.
            For Each ctrl As Control In New Control() {Label2, lblTituloPagina, lblAviso, Label1, TXTDescricaoFalha}
                parser.AddParsedSubObject(ctrl)
            Next
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        <div id=""divRodape"">" & vbCrLf & "            "))
            For Each ctrl As Control In New Control() {lblResolucao, lblCR1, lblCR2, lblCR3}
                parser.AddParsedSubObject(ctrl)
            Next
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    "))
            Return frm
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As erro_aspx)
            ' Culture is set before any control is created, so any formatting done during
            ' construction already uses it.
            InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            parser.AddParsedSubObject(__BuildControlHead())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlform1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Every piece of markup in this tree is an inline literal, so no string resource has
            ' to be set up before it is built.
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            ' Validation is applied when form, query string and cookie values are first read, so
            ' it covers every such read made after this call.
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' This value is part of view state validation, and changing it makes postbacks from
            ' pages rendered with the old value fail.
            Return 1087361024
        End Function

    End Class

End Namespace
