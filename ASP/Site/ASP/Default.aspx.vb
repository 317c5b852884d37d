Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Builds the control tree of the consultation module's main page: a header with login links, a
''' user label and a lock image; an empty iframe that holds the content; and a footer of positioned
''' labels. Each built control is stored in a field of the _Default base class, which is where any
''' behavior comes from. Each request creates a new instance, so the tree is rebuilt every time from
''' the shared resource.
''' </summary>
Public Class default_aspx
    Inherits Global._Default

    ''' <summary>
    ''' Set only after the resource and dependency fields are filled, so later instances skip that
    ''' work and reuse both values for the life of the application domain.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the page's string resource. Every resource-based literal in the head writes a slice of
    ''' this object, chosen by offset and length.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped once in the constructor and then attached to each instance in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        ' Relative hrefs such as the CSSEstilos links resolve against the directory of this path,
        ' so it has to match where the page is deployed.
        Me.AppRelativeVirtualPath = "~/Default.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' An upper bound of 1 allocates two slots: one for the markup file and one for its
            ' code file.
            Dim dependencies(1) As String
            dependencies(0) = "~/Default.aspx"
            dependencies(1) = "~/Default.aspx.vb"
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False means Page_Load-style methods are not wired up by name. Handlers in the base
    ''' class run only if they are attached with Handles or AddHandler.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        Dim ctrl As New HtmlTitle()
        Dim parser As IParserAccessor = ctrl
        ' The title is added as a parsed child literal, so it renders as the inner text of the
        ' title element.
        parser.AddParsedSubObject(New LiteralControl("Sistema de Digitalização - Módulo Consulta"))
        Return ctrl
    End Function

    ''' <summary>
    ''' This stylesheet and the loader below sit in the branch that the next literal closes. That
    ''' branch is opened by the resource slice added before them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "CSSEstilos/CSSPadraoPaginaIE9.css"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "CSSEstilos/AjaxLoaderIE9.CSS"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    ''' <summary>
    ''' The lt IE 9 branch loads the same two files as the non-IE branch. Only the IE9 branch uses
    ''' different stylesheets.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "CSSEstilos/CSSPadraoPagina.css"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "CSSEstilos/AjaxLoader.css"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "CSSEstilos/CSSPadraoPagina.css"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "CSSEstilos/AjaxLoader.css"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    ''' <summary>
    ''' The head gets no ID and is not stored in a field, so code in the base class can reach it
    ''' only through the page's Header property.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        Dim ctrl As New HtmlHead("head")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.__BuildControl__control3())
        ' Writes the 297 characters that start at offset 1977 of the shared resource. If the
        ' resource changes, these offsets must change with it.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1977, 297, True))
        parser.AddParsedSubObject(Me.__BuildControl__control4())
        parser.AddParsedSubObject(Me.__BuildControl__control5())
        ' Ends the first conditional-comment branch and opens the branch for IE versions below 9.
        ' Moving a link across this literal changes which browsers load it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <![endif]-->" & vbCrLf & "    " & vbCrLf & "    <!--[if lt IE 9]>" & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControl__control6())
        parser.AddParsedSubObject(Me.__BuildControl__control7())
        ' The downlevel-revealed form "<!--[if !IE]><!-->" reads as a closed comment to non-IE
        ' browsers, so they load the links that follow.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <![endif]-->" & vbCrLf & "        " & vbCrLf & "    <!--[if !IE]><!-->" & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControl__control8())
        parser.AddParsedSubObject(Me.__BuildControl__control9())
        ' The longest slice: 1862 characters starting at offset 2274. It continues straight on
        ' from the previous slice (1977 + 297 = 2274) and finishes the head markup.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2274, 1862, True))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim ctrl As New ScriptManager()
        Me.ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        ' Lets client script call shared methods on the page that are marked as web methods.
        ctrl.EnablePageMethods = True
        ' Given in seconds. An asynchronous postback that runs longer than 300 seconds, which is
        ' five minutes, ends with a timeout error on the client.
        ctrl.AsyncPostBackTimeout = 300
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnAreaRestrita() As LinkButton
        Dim ctrl As New LinkButton()
        Me.btnAreaRestrita = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnAreaRestrita"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "linkLogin")
        Dim parser As IParserAccessor = ctrl
        ' The caption is a child literal rather than Text, so it renders as the inner content of
        ' the anchor.
        parser.AddParsedSubObject(New LiteralControl("Área Restrita"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblUsuario() As Label
        Dim ctrl As New Label()
        Me.lblUsuario = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblUsuario"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "color:#fff; font-family:Arial; font-size:12px;")
        ' The label starts empty. Any user name it shows must be set later through the lblUsuario
        ' field.
        ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' No OnClientClick is set, so a click posts straight back to the server.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSair() As LinkButton
        Dim ctrl As New LinkButton()
        Me.btnSair = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnSair"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "linkLogin")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "font-size:10px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Sair"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlimgLogin() As Image
        Dim ctrl As New Image()
        Me.imgLogin = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgLogin"
        ' The "~/" prefix resolves from the application root, so the image path does not depend on
        ' this page's directory.
        ctrl.ImageUrl = "~/AppImagens/Cadeado-SemLogin.png"
        ' Only the height is fixed. With no width set, the browser scales the width to keep the
        ' image's proportions.
        ctrl.Height = New Unit(30.0R, UnitType.Pixel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivSuperiorPagina() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.divSuperiorPagina = ctrl
        ctrl.ID = "divSuperiorPagina"
        Dim parser As IParserAccessor = ctrl
        ' Both inner divs float right. The first one, which holds the links and the label, ends up
        ' rightmost, and the 20px image column sits to its left.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "            <div style=""text-align:right; color:#fff; height:70px;"">" & vbCrLf & "                <div style=""float:right; text-align:left; margin: 30px 10px 30px 5px; "">" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlbtnAreaRestrita())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControllblUsuario())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div style=""text-align:right;"">" & vbCrLf & "                        "))
        parser.AddParsedSubObject(Me.__BuildControlbtnSair())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "                <div style=""float:right; width:20px; margin: 20px 0px 20px 0px; "">" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlimgLogin())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & vbCrLf & "        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlfrmPaginaAspx() As HtmlGenericControl
        ' A generic control emits a raw iframe tag with no src. The frame stays empty until
        ' something sets its source through the frmPaginaAspx field.
        Dim ctrl As New HtmlGenericControl("iframe")
        Me.frmPaginaAspx = ctrl
        ctrl.ID = "frmPaginaAspx"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "CSS_FramePaginaASPX")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("frameborder", "0")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("scrolling", "no")
        ' 920x705 inside the 930x745 wrapper leaves 10px of width and 40px of height around the
        ' frame.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width:920px;height:705px;")
        Dim parser As IParserAccessor = ctrl
        ' Whitespace inside the iframe tag becomes its fallback content, which browsers that
        ' render frames do not show.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivConteudo() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.divConteudo = ctrl
        ctrl.ID = "divConteudo"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "height:740px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "            <div id=""divPaginaConteudo"" style=""position:relative;margin:5px auto 0px auto;width:930px;height:745px;"">" & vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlfrmPaginaAspx())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & vbCrLf & "        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblLoginNome() As Label
        Dim ctrl As New Label()
        Me.lblLoginNome = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblLoginNome"
        ' The footer labels have no position set inline, so their left and top offsets take effect
        ' only if their CSS classes give them a position.
        ctrl.CssClass = "TextoRodapeDados"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "left:5px;top:2px;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblExercicio() As Label
        Dim ctrl As New Label()
        Me.lblExercicio = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblExercicio"
        ctrl.CssClass = "TextoRodapeDados"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "left:270px; top:2px;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblPrefeitura() As Label
        Dim ctrl As New Label()
        Me.lblPrefeitura = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblPrefeitura"
        ctrl.CssClass = "TextoRodapeDados"
        ' Spans from 367px to 927px (367 + 560), with its text right-aligned.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "left:367px; top:2px;width:560px; text-align:right;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblVersao() As Label
        Dim ctrl As New Label()
        Me.lblVersao = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblVersao"
        ctrl.CssClass = "TextoRodape"
        ' Spans from 730px to 930px (730 + 200) on the same top offset of 2px as the data labels.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "left:730px; top:2px; font-size:9pt; text-align:right; width:200px;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblResolucao() As Label
        Dim ctrl As New Label()
        Me.lblResolucao = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblResolucao"
        ctrl.CssClass = "TextoRodape"
        ' Starts the second footer row at top 18px, under the data labels at top 2px.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "left:5px;top:18px;font-size:9pt;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblCR1() As Label
        Dim ctrl As New Label()
        Me.lblCR1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblCR1"
        ctrl.CssClass = "TextoRodape"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "left:715px; top:18px;font-size:9pt;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblCR2() As Label
        Dim ctrl As New Label()
        Me.lblCR2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblCR2"
        ' Sits at top 14px, 4px higher than its neighbors at 18px, and uses its own class and
        ' Arial.
        ctrl.Text = "©"
        ctrl.CssClass = "TextoRodapeSimbolo"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "left:852px; top:14px; font-family:Arial;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblCR3() As Label
        Dim ctrl As New Label()
        Me.lblCR3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblCR3"
        ctrl.CssClass = "TextoRodape"
        ' Placed after the symbol at 852px and in the same row as lblCR1 at 715px.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "left:875px; top:18px; font-size:9pt;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim ctrl As New HtmlForm()
        Me.form1 = ctrl
        ctrl.ID = "form1"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
        ' The script manager has to come before any control that uses page methods or partial
        ' rendering, so it is the form's first child.
        parser.AddParsedSubObject(Me.__BuildControlScriptManager1())
        ' The divPagina and divRodape openings in these literals are closed by the last literal of
        ' the form. Edit the opening and closing tags together.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    <div id=""divPagina"" >" & vbCrLf & "    " & vbCrLf & "        "))
        parser.AddParsedSubObject(Me.__BuildControldivSuperiorPagina())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        "))
        parser.AddParsedSubObject(Me.__BuildControldivConteudo())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        <div id=""divRodape"" >" & vbCrLf & vbCrLf & "            "))
        parser.AddParsedSubObject(Me.__BuildControllblLoginNome())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        parser.AddParsedSubObject(Me.__BuildControllblExercicio())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        parser.AddParsedSubObject(Me.__BuildControllblPrefeitura())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        parser.AddParsedSubObject(Me.__BuildControllblVersao())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        parser.AddParsedSubObject(Me.__BuildControllblResolucao())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        parser.AddParsedSubObject(Me.__BuildControllblCR1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        parser.AddParsedSubObject(Me.__BuildControllblCR2())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        parser.AddParsedSubObject(Me.__BuildControllblCR3())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        </div>" & vbCrLf & vbCrLf & "    </div>" & vbCrLf & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As default_aspx)
        ' Runs before any control exists, so the whole tree is built under the culture chosen for
        ' the request.
        Me.InitializeCulture()
        Dim parser As IParserAccessor = __ctrl
        ' The XHTML 1.0 Transitional doctype puts browsers in standards mode, which affects how
        ' the fixed pixel sizes below are laid out.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"" >" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf & vbCrLf))
        parser.AddParsedSubObject(Me.__BuildControl__control2())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<body>" & vbCrLf & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlform1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' Must come before the tree is built, because every resource-based literal reads the
        ' resource at offset 0 plus its own offset.
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation. Form, query or cookie values that look like markup raise an
        ' exception when they are first read.
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' A fixed value that identifies this page's control hierarchy to the framework.
        Return -715286065
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        ' Adds nothing of its own and passes the request on to the base page's handling.
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
