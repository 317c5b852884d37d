Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pesquisased_aspx
    Inherits Global.PesquisaSED

    ''' <summary>
    ''' Being Shared, this one flag serves every instance of the page class in the application
    ''' domain. The constructor sets it to True once the two Shared objects below have been filled,
    ''' and later constructors skip that setup.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds what ReadStringResource returned. FrameworkInitialize hands it to
    ''' SetStringResourcePointer at offset 0, and each CreateResourceBasedLiteralControl call then
    ''' cuts its markup from it by an offset and a length. The resource itself is never read or
    ''' changed anywhere else in this class.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Holds the wrapped list of the .aspx and .aspx.vb paths. It is built once in the constructor
    ''' and passed to AddWrappedFileDependencies on each request in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor, and over every other
    ''' member marked the same way, instead of stopping inside it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Sub New()
        ' Base construction runs before any of the page setup below, so the Global.PesquisaSED
        ' part of the object is in place before the path and the Shared data are touched.
        MyBase.New()
        ' Relative URLs on this page resolve against this path.
        Me.AppRelativeVirtualPath = "~/PesquisaSED.aspx"
        ' The string resource and dependency list are Shared. Only the first instance reads them,
        ' and later instances reuse the stored objects.
        If Not __initialized Then
            ' The returned object is kept only as an opaque handle. Nothing here inspects it;
            ' later it is sliced by offset and length, so its length must cover the last slice,
            ' which ends at 6188 + 789 = 6977.
            __stringResource = Me.ReadStringResource()
            ' New String(1) makes two slots, indices 0 and 1, one per file listed below. Adding a
            ' dependency means raising the bound.
            Dim dependencies As String() = New String(1) {}
            ' Both paths are app-relative, with ~ standing for the application root, in the same
            ' form as AppRelativeVirtualPath above.
            dependencies(0) = "~/PesquisaSED.aspx"
            dependencies(1) = "~/PesquisaSED.aspx.vb"
            ' The list is wrapped once into the form that AddWrappedFileDependencies takes, so
            ' each request reuses the same object instead of rebuilding the array.
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' The flag is set only after both Shared objects have been assigned.
            __initialized = True
        End If
    End Sub

    ''' <summary>
    ''' With auto events off, methods such as Page_Load are not bound by name. Handlers must be
    ''' attached with Handles on the WithEvents fields.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        Dim __ctrl As HtmlTitle = New HtmlTitle()
        Dim __parser As IParserAccessor = __ctrl
        ' The literal's text becomes the title text. Server code can replace it through
        ' Page.Title, which works only because the head is a server control built in
        ' __BuildControl__control2.
        __parser.AddParsedSubObject(New LiteralControl("Sistema de Digitalização - Módulo Consulta"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        Dim __ctrl As HtmlLink = New HtmlLink()
        ' HtmlLink has a typed Href property but no typed rel or type property, so those two are
        ' written through the attribute accessor as plain strings.
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        ' The browser resolves this relative path against the page's URL, so the CSSEstilos folder
        ' has to sit beside PesquisaSED.aspx for the sheet to load.
        __ctrl.Href = "CSSEstilos/CSSPadraoPaginaIE9.css"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim __ctrl As HtmlLink = New HtmlLink()
        ' This link is added right after the first one in __BuildControl__control2, and both come
        ' before the first endif marker.
        __ctrl.Href = "CSSEstilos/AjaxLoaderIE9.CSS"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim __ctrl As HtmlLink = New HtmlLink()
        ' __BuildControl__control8 links the same stylesheet path again. The two copies sit in
        ' different conditional blocks, so which one a browser loads depends on the block it
        ' reads.
        __ctrl.Href = "CSSEstilos/CSSPadraoPagina.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlLink
        Dim __ctrl As HtmlLink = New HtmlLink()
        ' __BuildControl__control9 links this same path again, for the block after the next
        ' marker.
        __ctrl.Href = "CSSEstilos/AjaxLoader.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As HtmlLink
        Dim __ctrl As HtmlLink = New HtmlLink()
        ' This is the same path as __BuildControl__control6, repeated for the block opened with
        ' the !IE marker.
        __ctrl.Href = "CSSEstilos/CSSPadraoPagina.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As HtmlLink
        Dim __ctrl As HtmlLink = New HtmlLink()
        ' This is the same path as __BuildControl__control7, again for the !IE block.
        __ctrl.Href = "CSSEstilos/AjaxLoader.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As HtmlLink
        Dim __ctrl As HtmlLink = New HtmlLink()
        ' This stylesheet is the one added after the last conditional marker in
        ' __BuildControl__control2.
        __ctrl.Href = "CSSEstilos/MostraModalWindow.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        ' A server-side head lets code change the title and stylesheet links at run time.
        Dim __ctrl As HtmlHead = New HtmlHead("head")
        Dim titleCtrl As HtmlTitle = Me.__BuildControl__control3()
        Dim link1, link2, link3, link4, link5, link6, link7 As HtmlLink
        Dim __parser As IParserAccessor = __ctrl
        ' The title goes in before any resource markup or link, so it renders first inside the
        ' head.
        __parser.AddParsedSubObject(titleCtrl)
        ' Each call takes an offset and a length into the shared string resource, and the slices
        ' run back to back: 4136 + 478 = 4614, which is the next offset. A change to that resource
        ' moves every later pair.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4136, 478, True))
        ' Each link is built and added in turn, so its place among the literal markers fixes both
        ' its rendered order and the conditional block it falls in.
        link1 = Me.__BuildControl__control4()
        __parser.AddParsedSubObject(link1)
        link2 = Me.__BuildControl__control5()
        __parser.AddParsedSubObject(link2)
        ' Each endif/if marker here decides which browsers load the links between it and the next
        ' marker: link1 and link2 come before this one, link3 and link4 before the next, and link5
        ' and link6 before the last. Moving a link across a marker changes who loads it.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <![endif]-->" & vbCrLf & "    <!--[if lt IE 9]>" & vbCrLf & "    "))
        link3 = Me.__BuildControl__control6()
        __parser.AddParsedSubObject(link3)
        link4 = Me.__BuildControl__control7()
        __parser.AddParsedSubObject(link4)
        ' The "<!-->" ending closes the opening comment at once, so browsers that ignore
        ' conditional comments still read the links that follow.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <![endif]-->" & vbCrLf & "    <!--[if !IE]><!-->" & vbCrLf & "    "))
        link5 = Me.__BuildControl__control8()
        __parser.AddParsedSubObject(link5)
        link6 = Me.__BuildControl__control9()
        __parser.AddParsedSubObject(link6)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <!--<![endif]-->" & vbCrLf & "    " & vbCrLf & "    "))
        ' link7 sits outside every conditional block, so every browser loads this stylesheet.
        link7 = Me.__BuildControl__control10()
        __parser.AddParsedSubObject(link7)
        ' This slice starts at 4614, where the first one ended, and runs 352 characters to 4966.
        ' The next slice, in __BuildControldivTabVisualizar, starts at 4966.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4614, 352, True))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        ' The ScriptManager is added to the form before UpdatePanel1. An UpdatePanel needs a
        ' ScriptManager on the page for partial rendering and fails without one.
        Dim __ctrl As ScriptManager = New ScriptManager()
        ' Assigning the field lets the code-behind reach the control as ScriptManager1. Every
        ' builder below that assigns a Me field does the same for its own control.
        Me.ScriptManager1 = __ctrl
        __ctrl.ID = "ScriptManager1"
        ' Page methods let client script call Shared methods marked as web methods on this page
        ' without a postback.
        __ctrl.EnablePageMethods = True
        ' Async postbacks are allowed 300 seconds, five minutes, before the client stops waiting.
        ' Searches that run from inside the update panel depend on this limit.
        __ctrl.AsyncPostBackTimeout = 300
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTipoJanela() As HiddenField
        Dim __ctrl As HiddenField = New HiddenField()
        Me.TipoJanela = __ctrl
        ' TemplateControl is set only on the controls added directly inside the update panel's
        ' template. They report this page as their template control even though the template
        ' creates them.
        __ctrl.TemplateControl = Me
        ' The ID is the name that server code and FindControl use to reach this field.
        __ctrl.ID = "TipoJanela"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlEstadoJanela() As HiddenField
        Dim __ctrl As HiddenField = New HiddenField()
        Me.EstadoJanela = __ctrl
        ' The setup is the same as for TipoJanela. The four hidden fields differ only in ID and in
        ' the field each one is stored in.
        __ctrl.TemplateControl = Me
        __ctrl.ID = "EstadoJanela"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDescTipoDocumento() As HiddenField
        ' A hidden field's value is posted back on every submit; a Label's text is not.
        Dim __ctrl As HiddenField = New HiddenField()
        Me.DescTipoDocumento = __ctrl
        ' The TemplateControl is tied to the page in the same way as the other hidden fields.
        __ctrl.TemplateControl = Me
        __ctrl.ID = "DescTipoDocumento"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDescClassificacaoDoc() As HiddenField
        Dim __ctrl As HiddenField = New HiddenField()
        Me.DescClassificacaoDoc = __ctrl
        __ctrl.TemplateControl = Me
        ' The value can be set by client script before a submit and is read back from the posted
        ' form. It is held in a hidden field rather than a Label, like DescTipoDocumento.
        __ctrl.ID = "DescClassificacaoDoc"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtExercicio() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.txtExercicio = __ctrl
        ' The theme skin is applied before ID and style are set, so the explicit values set
        ' afterwards take precedence over the skin.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtExercicio"
        ' The box is absolute at 5 px inside pnlExercicio's relative div. With a width of 80 px it
        ' ends at 85 px, inside the 120 px group.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:5px; width:80px;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpnlExercicio() As Panel
        Dim __ctrl As Panel = New Panel()
        Me.pnlExercicio = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "pnlExercicio"
        ' A non-empty GroupingText makes the panel render a fieldset whose legend shows this text.
        ' Each framed filter group on the page uses it.
        __ctrl.GroupingText = "Exercício"
        ' The group sits at top 0 and left 0, which makes it the first box on the first filter
        ' row.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top:0px; left:0px; width:120px;")
        Dim childTextBox As TextBox
        Dim __parser As IParserAccessor = __ctrl
        ' The inner div is relative and has a fixed height because its child is absolutely
        ' positioned and adds no height. Without that height the group box collapses over its
        ' contents.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            <div style=""position:relative; height:30px;"">" & vbCrLf & "                                                                "))
        ' The text box is created only while its panel is being built, so txtExercicio is assigned
        ' from inside this method.
        childTextBox = Me.__BuildControltxtExercicio()
        __parser.AddParsedSubObject(childTextBox)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </div>" & vbCrLf & "                                                            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As DevExpress.Web.ASPxEditors.CalendarHeaderFooterStyle)
        ' The calendar header of datDocInicial gets 1 px spacing. __BuildControl__control20 sets
        ' the same value for datDocFinal.
        __ctrl.Spacing = New Unit(1.0R, UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As DevExpress.Web.ASPxEditors.DateEditCalendarProperties)
        ' HeaderStyle is an object the editor already owns. The helper only changes its spacing
        ' and does not replace it.
        Me.__BuildControl__control17(__ctrl.HeaderStyle)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As DevExpress.Web.ASPxEditors.EditButtonStyle)
        ' The drop-down button is 13 px wide, the same as on datDocFinal through
        ' __BuildControl__control21.
        __ctrl.Width = New Unit(13.0R, UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldatDocInicial() As DevExpress.Web.ASPxEditors.ASPxDateEdit
        Dim __ctrl As DevExpress.Web.ASPxEditors.ASPxDateEdit = New DevExpress.Web.ASPxEditors.ASPxDateEdit()
        Me.datDocInicial = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "datDocInicial"
        ' At left 5 px and 100 px wide, the editor spans 5 to 105 px inside pnlDataDocumento's
        ' relative div.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:5px; width:100px;")
        ' The same four theme values (CSS path, postfix, spacing and sprite path) are set on
        ' datDocFinal. The {0} in each path is kept as written and is not formatted here.
        __ctrl.CssFilePath = "~/App_Themes/DevEx/{0}/styles.css"
        __ctrl.CssPostfix = "DevEx"
        __ctrl.Spacing = 0
        __ctrl.SpriteCssFilePath = "~/App_Themes/DevEx/{0}/sprite.css"
        ' ClientInstanceName makes the editor reachable from client script as a global named
        ' datDocInicial. That name must stay unique on the page.
        __ctrl.ClientInstanceName = "datDocInicial"
        ' The calendar header and the button style are set last. Each call writes to a separate
        ' style object, so their order does not matter.
        Me.__BuildControl__control16(__ctrl.CalendarProperties)
        Me.__BuildControl__control18(__ctrl.ButtonStyle)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblDataAte() As Label
        Dim __ctrl As Label = New Label()
        Me.lblDataAte = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblDataAte"
        ' This is the fixed text between the two date editors. It is set here only and carries no
        ' client handler.
        __ctrl.Text = "até:"
        ' At 110 px the label starts just right of the start editor, which ends at 105 px.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:110px;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal __ctrl As DevExpress.Web.ASPxEditors.CalendarHeaderFooterStyle)
        ' The value is the same as in __BuildControl__control17, applied to datDocFinal's calendar
        ' header.
        __ctrl.Spacing = New Unit(1.0R, UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As DevExpress.Web.ASPxEditors.DateEditCalendarProperties)
        Me.__BuildControl__control20(__ctrl.HeaderStyle)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As DevExpress.Web.ASPxEditors.EditButtonStyle)
        ' The width is the same as in __BuildControl__control18.
        __ctrl.Width = New Unit(13.0R, UnitType.Pixel)
    End Sub

    ''' <summary>
    ''' Mirrors datDocInicial except for its ID, client name and the 140 px offset. Style changes
    ''' should be made to both editors.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldatDocFinal() As DevExpress.Web.ASPxEditors.ASPxDateEdit
        Dim __ctrl As DevExpress.Web.ASPxEditors.ASPxDateEdit = New DevExpress.Web.ASPxEditors.ASPxDateEdit()
        Me.datDocFinal = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "datDocFinal"
        ' At 140 px and 100 px wide, the editor ends at 240 px, 20 px short of the 260 px group
        ' width.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:140px; width:100px;")
        __ctrl.CssFilePath = "~/App_Themes/DevEx/{0}/styles.css"
        __ctrl.CssPostfix = "DevEx"
        __ctrl.Spacing = 0
        __ctrl.SpriteCssFilePath = "~/App_Themes/DevEx/{0}/sprite.css"
        ' The client name differs from datDocInicial, so script can read the start and end dates
        ' separately.
        __ctrl.ClientInstanceName = "datDocFinal"
        Me.__BuildControl__control19(__ctrl.CalendarProperties)
        Me.__BuildControl__control21(__ctrl.ButtonStyle)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpnlDataDocumento() As Panel
        Dim __ctrl As Panel = New Panel()
        Me.pnlDataDocumento = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "pnlDataDocumento"
        ' The legend text is fixed and is not changed anywhere in this class.
        __ctrl.GroupingText = "Data do Documento"
        ' Inside the 260 px group, the start editor spans 5 to 105 px, the label starts at 110 px,
        ' and the end editor spans 140 to 240 px.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top:0px; left:130px; width:260px;")
        Dim initialDateEdit As DevExpress.Web.ASPxEditors.ASPxDateEdit
        Dim untilLabel As Label
        Dim finalDateEdit As DevExpress.Web.ASPxEditors.ASPxDateEdit
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            <div style=""position:relative; height:30px;"">" & vbCrLf & "                                                                "))
        initialDateEdit = Me.__BuildControldatDocInicial()
        ' The three children are added in visual left-to-right order: the start editor, the label,
        ' then the end editor.
        __parser.AddParsedSubObject(initialDateEdit)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        untilLabel = Me.__BuildControllblDataAte()
        __parser.AddParsedSubObject(untilLabel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        finalDateEdit = Me.__BuildControldatDocFinal()
        __parser.AddParsedSubObject(finalDateEdit)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </div>" & vbCrLf & "                                                            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtNDocumento() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.txtNDocumento = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtNDocumento"
        ' 5 + 110 px ends at 115 px, inside the 150 px group that starts at 400 px on the first
        ' row.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:5px; width:110px;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpnlNDocumento() As Panel
        Dim __ctrl As Panel = New Panel()
        Me.pnlNDocumento = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "pnlNDocumento"
        __ctrl.GroupingText = "Nº Documento"
        ' 400 + 150 = 550 px, 10 px before pnlTipoDocumento starts at 560 px.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top:0px; left:400px; width:150px;")
        Dim childTextBox As TextBox
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            <div style=""position:relative; height:30px;"">" & vbCrLf & "                                                                "))
        childTextBox = Me.__BuildControltxtNDocumento()
        __parser.AddParsedSubObject(childTextBox)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </div>" & vbCrLf & "                                                            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtTipoDocumento() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.txtTipoDocumento = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtTipoDocumento"
        ' 5 + 60 px ends at 65 px, leaving 10 px before the lookup button at 75 px.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:5px; width:60px;")
        ' The client functions named here must be defined in script the page loads. A missing name
        ' fails only in the browser, on blur or key press.
        CType(__ctrl, IAttributeAccessor).SetAttribute("onBlur", "ValidaTipoDocumento();")
        ' Here this is the rendered input element, and soNumeros is passed as a function
        ' reference, not a string.
        CType(__ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "mascara(this, soNumeros);")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnPesquisaTipoDoc() As ImageButton
        Dim __ctrl As ImageButton = New ImageButton()
        Me.btnPesquisaTipoDoc = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnPesquisaTipoDoc"
        ' 75 + 25 px ends at 100 px, and the description label follows at 110 px.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:75px; width:25px;")
        ' The control resolves the ~ path to a client URL when it renders, unlike the relative
        ' stylesheet paths in the head.
        __ctrl.ImageUrl = "~/AppImagens/imgBtnPesquisar.jpg"
        ' A client handler that returns false cancels the postback. The image button reaches the
        ' server only if ConsultaTipoDocumento does not return false.
        __ctrl.OnClientClick = "return ConsultaTipoDocumento();"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblDescTipoDocumento() As Label
        Dim __ctrl As Label = New Label()
        Me.lblDescTipoDocumento = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblDescTipoDocumento"
        ' The description starts empty. A Label keeps text set by server code in view state, so a
        ' value filled on one postback stays on later ones.
        __ctrl.Text = ""
        ' 110 + 180 px ends at 290 px, inside the 315 px group.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:110px; width:180px;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpnlTipoDocumento() As Panel
        Dim __ctrl As Panel = New Panel()
        Me.pnlTipoDocumento = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "pnlTipoDocumento"
        __ctrl.GroupingText = "Selecione o Tipo do Documento"
        ' The group starts at 560 px, and 560 + 315 = 875 px, the right edge shared by the wider
        ' groups on the rows below.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top:0px; left:560px; width:315px;")
        Dim childTextBox As TextBox
        Dim childImageButton As ImageButton
        Dim childLabel As Label
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            <div style=""position:relative; height:30px;"">" & vbCrLf & "                                                                "))
        childTextBox = Me.__BuildControltxtTipoDocumento()
        __parser.AddParsedSubObject(childTextBox)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        childImageButton = Me.__BuildControlbtnPesquisaTipoDoc()
        __parser.AddParsedSubObject(childImageButton)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        childLabel = Me.__BuildControllblDescTipoDocumento()
        __parser.AddParsedSubObject(childLabel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </div>" & vbCrLf & "                                                            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtInteressado() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.txtInteressado = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtInteressado"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:5px; width:60px;")
        ' MaxLength is enforced by the browser only. A posted value is not cut to 8 characters, so
        ' server code cannot rely on the limit.
        __ctrl.MaxLength = 8
        ' On blur this box calls ValidaInteressado, just as the type box calls
        ' ValidaTipoDocumento. Both also filter key presses through mascara.
        CType(__ctrl, IAttributeAccessor).SetAttribute("onBlur", "ValidaInteressado();")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "mascara(this, soNumeros);")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnPesquisaInteressado() As ImageButton
        Dim __ctrl As ImageButton = New ImageButton()
        Me.btnPesquisaInteressado = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnPesquisaInteressado"
        ' The layout is the same as the type lookup: the button spans 75 to 100 px, right after
        ' the 5 to 65 px code box.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:75px; width:25px;")
        __ctrl.ImageUrl = "~/AppImagens/imgBtnPesquisar.jpg"
        ' The button posts back only if ConsultaInteressado does not return false, as with the
        ' other lookup buttons.
        __ctrl.OnClientClick = "return ConsultaInteressado();"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtNomeInteressado() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.txtNomeInteressado = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtNomeInteressado"
        ' Unlike the two description labels, the name is a text box. It can be typed into, and its
        ' value posts back. It has no client handlers, so a typed name is checked by nothing on
        ' the client.
        __ctrl.Text = ""
        ' 110 + 250 px ends at 360 px, inside the 395 px group.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:110px; width:250px;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpnlInteressado() As Panel
        Dim __ctrl As Panel = New Panel()
        Me.pnlInteressado = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "pnlInteressado"
        __ctrl.GroupingText = "Selecione o Interessado ou digite parte do seu Nome"
        ' Top 60 px puts this group on the second row. Its 395 px width leaves a 5 px gap before
        ' pnlClassificacaoDoc at 400 px.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top:60px; left:0px; width:395px;")
        Dim codeTextBox As TextBox
        Dim childImageButton As ImageButton
        Dim nameTextBox As TextBox
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            <div style=""position:relative; height:30px;"">" & vbCrLf & "                                                                "))
        codeTextBox = Me.__BuildControltxtInteressado()
        __parser.AddParsedSubObject(codeTextBox)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        childImageButton = Me.__BuildControlbtnPesquisaInteressado()
        __parser.AddParsedSubObject(childImageButton)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        nameTextBox = Me.__BuildControltxtNomeInteressado()
        __parser.AddParsedSubObject(nameTextBox)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </div>" & vbCrLf & "                                                            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtClassificacaoDoc() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.txtClassificacaoDoc = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtClassificacaoDoc"
        ' This layout repeats the other code boxes: 5 + 60 px ends at 65 px.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:5px; width:60px;")
        ' Unlike the type and interested-party boxes, this box has no key press handler attached,
        ' so any characters can be typed.
        CType(__ctrl, IAttributeAccessor).SetAttribute("onBlur", "ValidaClassificacaoDoc();")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnPesquisaClassificacao() As ImageButton
        Dim __ctrl As ImageButton = New ImageButton()
        Me.btnPesquisaClassificacao = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnPesquisaClassificacao"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:75px; width:25px;")
        __ctrl.ImageUrl = "~/AppImagens/imgBtnPesquisar.jpg"
        ' The button posts back only if ConsultaClassificacaoDoc does not return false.
        __ctrl.OnClientClick = "return ConsultaClassificacaoDoc();"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblDescClassificacaoDoc() As Label
        Dim __ctrl As Label = New Label()
        Me.lblDescClassificacaoDoc = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblDescClassificacaoDoc"
        __ctrl.Text = ""
        ' 110 + 330 px ends at 440 px, inside the 475 px group.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:110px; width:330px;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpnlClassificacaoDoc() As Panel
        Dim __ctrl As Panel = New Panel()
        Me.pnlClassificacaoDoc = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "pnlClassificacaoDoc"
        __ctrl.GroupingText = "Selecione a Classificação do Documento"
        ' 400 + 475 = 875 px, the same right edge as pnlTipoDocumento on the first row.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top:60px; left:400px; width:475px;")
        Dim childTextBox As TextBox
        Dim childImageButton As ImageButton
        Dim childLabel As Label
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            <div style=""position:relative; height:30px;"">" & vbCrLf & "                                                                "))
        childTextBox = Me.__BuildControltxtClassificacaoDoc()
        __parser.AddParsedSubObject(childTextBox)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        childImageButton = Me.__BuildControlbtnPesquisaClassificacao()
        __parser.AddParsedSubObject(childImageButton)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        childLabel = Me.__BuildControllblDescClassificacaoDoc()
        __parser.AddParsedSubObject(childLabel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </div>" & vbCrLf & "                                                            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlrbDescResumida() As RadioButton
        Dim __ctrl As RadioButton = New RadioButton()
        Me.rbDescResumida = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "rbDescResumida"
        __ctrl.Text = "Descrição Resumida"
        ' Radio buttons that share a GroupName are exclusive, so at most one of the two can be
        ' checked.
        __ctrl.GroupName = "Opcao1"
        ' The two buttons sit at top 10 and top 30 px, which fit inside the 70 px div built in
        ' __BuildControlpnlOpcao1.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:10px; left:5px;")
        ' AutoPostBack posts on every change. The button sits inside UpdatePanel1, so the postback
        ' is async and redraws the whole panel.
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlrbCorpoDoc() As RadioButton
        Dim __ctrl As RadioButton = New RadioButton()
        Me.rbCorpoDoc = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "rbCorpoDoc"
        __ctrl.Text = "Corpo do Documento"
        __ctrl.GroupName = "Opcao1"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:30px; left:5px;")
        ' Both buttons in Opcao1 post back on change, so picking either one starts a partial
        ' update.
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpnlOpcao1() As Panel
        Dim __ctrl As Panel = New Panel()
        Me.pnlOpcao1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "pnlOpcao1"
        ' With an empty GroupingText no fieldset or legend is rendered, so this option group has
        ' no frame or title, unlike the filter groups.
        __ctrl.GroupingText = ""
        ' At left 0 and 160 px wide, the group ends at 160 px, 10 px before pnlOpcao2.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top:0px; left:0px; width:160px;")
        Dim summaryRadio, bodyRadio As RadioButton
        Dim __parser As IParserAccessor = __ctrl
        ' The 70 px height stands in for the absolutely placed radio buttons, which add no height
        ' of their own.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            <div style=""position:relative; height:70px;"">" & vbCrLf & "                                                                "))
        summaryRadio = Me.__BuildControlrbDescResumida()
        __parser.AddParsedSubObject(summaryRadio)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        bodyRadio = Me.__BuildControlrbCorpoDoc()
        __parser.AddParsedSubObject(bodyRadio)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </div>" & vbCrLf & "                                                            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlrbPalavrasSeparadas() As RadioButton
        Dim __ctrl As RadioButton = New RadioButton()
        Me.rbPalavrasSeparadas = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "rbPalavrasSeparadas"
        __ctrl.Text = "Palavras Separadas"
        ' The three word-match options form their own group, separate from Opcao1. Each change
        ' posts back in the same way.
        __ctrl.GroupName = "Opcao2"
        ' The three buttons are placed at top 5, 25 and 45 px, all inside the 70 px div of
        ' pnlOpcao2.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:5px; left:5px;")
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlrbPalavrasJuntas() As RadioButton
        Dim __ctrl As RadioButton = New RadioButton()
        Me.rbPalavrasJuntas = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "rbPalavrasJuntas"
        __ctrl.Text = "Palavras Juntas"
        __ctrl.GroupName = "Opcao2"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:25px; left:5px;")
        ' This button posts back on change, the same as the other two in Opcao2.
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlrbContemPalavras() As RadioButton
        Dim __ctrl As RadioButton = New RadioButton()
        Me.rbContemPalavras = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "rbContemPalavras"
        __ctrl.Text = "Não Contém Palavras"
        __ctrl.GroupName = "Opcao2"
        ' The button at top 45 px still fits inside the 70 px div.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:45px; left:5px;")
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpnlOpcao2() As Panel
        Dim __ctrl As Panel = New Panel()
        Me.pnlOpcao2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "pnlOpcao2"
        __ctrl.GroupingText = ""
        ' 170 + 160 = 330 px, 5 px before the search text box at 335 px.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top:0px; left:170px; width:160px;")
        Dim separateRadio, togetherRadio, notContainRadio As RadioButton
        Dim __parser As IParserAccessor = __ctrl
        ' The div is 70 px high, as in pnlOpcao1, so both option groups have the same height.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            <div style=""position:relative; height:70px;"">" & vbCrLf & "                                                                "))
        separateRadio = Me.__BuildControlrbPalavrasSeparadas()
        __parser.AddParsedSubObject(separateRadio)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        togetherRadio = Me.__BuildControlrbPalavrasJuntas()
        __parser.AddParsedSubObject(togetherRadio)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        notContainRadio = Me.__BuildControlrbContemPalavras()
        __parser.AddParsedSubObject(notContainRadio)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </div>" & vbCrLf & "                                                            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtBuscaPalavras() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.txtBuscaPalavras = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtBuscaPalavras"
        ' At 335 px it follows the two 160 px option groups placed at 0 and 170 px, and it ends at
        ' 845 px inside the 875 px group.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position:absolute; top:0px; left:335px; width:510px; height:70px;")
        ' MultiLine renders a textarea, so the posted text can contain line breaks.
        __ctrl.TextMode = TextBoxMode.MultiLine
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpnlBuscaPalavras() As Panel
        Dim __ctrl As Panel = New Panel()
        Me.pnlBuscaPalavras = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "pnlBuscaPalavras"
        __ctrl.GroupingText = "Busca por Palavras"
        ' Top 120 px puts this group on the third row, spanning the full 875 px.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top:120px; left:0px; width:875px;")
        Dim option1Panel, option2Panel As Panel
        Dim wordsTextBox As TextBox
        Dim __parser As IParserAccessor = __ctrl
        ' The 80 px height holds both 70 px option groups and the 70 px text box, with room to
        ' spare.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            <div style=""position:relative; height:80px;"">" & vbCrLf & "                                                            "))
        option1Panel = Me.__BuildControlpnlOpcao1()
        __parser.AddParsedSubObject(option1Panel)
        ' The literal starts with a single space before the line break, and that space is rendered
        ' as part of the markup.
        __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                                            "))
        option2Panel = Me.__BuildControlpnlOpcao2()
        __parser.AddParsedSubObject(option2Panel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        wordsTextBox = Me.__BuildControltxtBuscaPalavras()
        __parser.AddParsedSubObject(wordsTextBox)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </div>" & vbCrLf & "                                                            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnPesqDoc() As Button
        Dim __ctrl As Button = New Button()
        Me.btnPesqDoc = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnPesqDoc"
        ' The action buttons are 160 px wide and sit 170 px apart, at 210, 380, 550 and 720 px.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top:5px; left: 210px; width:160px;")
        ' The search posts back only if btnPesquisa() does not return false.
        __ctrl.OnClientClick = "return btnPesquisa();"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnAbrirDoc() As Button
        Dim __ctrl As Button = New Button()
        Me.btnAbrirDoc = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnAbrirDoc"
        ' The button sits at 380 px, the second slot of the action row.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top:5px; left: 380px; width:160px;")
        ' Opening a document and viewing its details share the same client check, so changing the
        ' check affects both buttons.
        __ctrl.OnClientClick = "return VerificaSelecao();"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnVerDetalhe() As Button
        Dim __ctrl As Button = New Button()
        Me.btnVerDetalhe = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnVerDetalhe"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top:5px; left: 550px; width:160px;")
        ' This is the same client check as btnAbrirDoc, so both buttons post back under the same
        ' conditions.
        __ctrl.OnClientClick = "return VerificaSelecao();"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnImprimirLista() As Button
        Dim __ctrl As Button = New Button()
        Me.btnImprimirLista = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnImprimirLista"
        ' 720 + 160 px ends at 880 px, the right end of the action row.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top:5px; left: 720px; width:160px;")
        ' The button starts disabled. It renders disabled and cannot post back until server code
        ' sets Enabled to True.
        __ctrl.Enabled = False
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(ByVal __ctrl As DevExpress.Web.ASPxGridView.ASPxGridViewBehaviorSettings)
        ' Clicking a row selects it, and selecting one row clears any other. At most one row is
        ' therefore selected when the open or detail buttons run.
        __ctrl.AllowSelectByRowClick = True
        __ctrl.AllowSelectSingleRowOnly = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(ByVal __ctrl As DevExpress.Web.ASPxGridView.ASPxGridViewSettings)
        ' A fixed table layout, together with the no-wrap styles below, keeps the set column
        ' widths; long values are clipped rather than widening the grid.
        __ctrl.UseFixedTableLayout = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control25(ByVal __ctrl As DevExpress.Web.ASPxGridView.GridViewTableStyle)
        ' The table itself does not wrap its text.
        __ctrl.Wrap = DevExpress.Utils.DefaultBoolean.[False]
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As DevExpress.Web.ASPxGridView.GridViewDataRowStyle)
        ' Each data row does not wrap its text.
        __ctrl.Wrap = DevExpress.Utils.DefaultBoolean.[False]
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As DevExpress.Web.ASPxGridView.GridViewCellStyle)
        ' The detail cell does not wrap its text.
        __ctrl.Wrap = DevExpress.Utils.DefaultBoolean.[False]
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As DevExpress.Web.ASPxGridView.GridViewCellStyle)
        ' Each ordinary data cell does not wrap its text. This is the fourth of the style objects
        ' set through __BuildControl__control24.
        __ctrl.Wrap = DevExpress.Utils.DefaultBoolean.[False]
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As DevExpress.Web.ASPxGridView.GridViewStyles)
        ' The four style objects get Wrap False: the table, each row, the detail cell and each
        ' data cell.
        Me.__BuildControl__control25(__ctrl.Table)
        Me.__BuildControl__control26(__ctrl.Row)
        Me.__BuildControl__control27(__ctrl.DetailCell)
        Me.__BuildControl__control28(__ctrl.Cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlgrdVisualiza() As DevExpress.Web.ASPxGridView.ASPxGridView
        Dim __ctrl As DevExpress.Web.ASPxGridView.ASPxGridView = New DevExpress.Web.ASPxGridView.ASPxGridView()
        Me.grdVisualiza = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "grdVisualiza"
        ' The grid takes 99 percent of its container's width. The auto left and right margins in
        ' the style center it in the remaining 1 percent.
        __ctrl.Width = New Unit(99.0R, UnitType.Percentage)
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin: 0px auto 0px auto;")
        ' The client name matches the server ID, so script reaches the grid as grdVisualiza no
        ' matter what client ID AutoID produces.
        __ctrl.ClientInstanceName = "grdVisualiza"
        ' The key has two fields separated by a semicolon. The bound data must contain both
        ' EMPRESA_DOC and CODIGO_DOC, and a row's key is the pair of their values.
        __ctrl.KeyFieldName = "EMPRESA_DOC;CODIGO_DOC"
        ' AutoID builds the client ID from the chain of naming containers, so the rendered ID is
        ' not "grdVisualiza". Client script should use the ClientInstanceName instead.
        __ctrl.ClientIDMode = ClientIDMode.AutoID
        ' Behavior, settings and styles are nested objects the grid owns. Each helper only sets
        ' properties on them.
        Me.__BuildControl__control22(__ctrl.SettingsBehavior)
        Me.__BuildControl__control23(__ctrl.Settings)
        Me.__BuildControl__control24(__ctrl.Styles)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivTabVisualizar() As HtmlGenericControl
        ' The constructor argument is the tag name, so this server control renders as a div with
        ' the ID below.
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divTabVisualizar = __ctrl
        __ctrl.ID = "divTabVisualizar"
        Dim exercicioPanel As Panel
        Dim detailButton, printButton As Button
        Dim resultGrid As DevExpress.Web.ASPxGridView.ASPxGridView
        Dim datePanel, numberPanel, typePanel, interestedPanel, classificationPanel, wordsPanel As Panel
        Dim searchButton, openButton As Button
        Dim __parser As IParserAccessor = __ctrl
        ' The 230 px wrapper holds three rows of filter groups at top 0, 60 and 120 px. The first
        ' row spans 0-120, 130-390, 400-550 and 560-875 px, the second 0-395 and 400-875 px, and
        ' the third 0-875 px. Moving a group means keeping these spans from overlapping.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "            <div style=""position:relative; height:230px;"">" & vbCrLf & "                                                            "))
        ' The filter groups are added in the order they appear on the page: the three first-row
        ' groups after this one, then the second row, then the words group.
        exercicioPanel = Me.__BuildControlpnlExercicio()
        __parser.AddParsedSubObject(exercicioPanel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        datePanel = Me.__BuildControlpnlDataDocumento()
        __parser.AddParsedSubObject(datePanel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        numberPanel = Me.__BuildControlpnlNDocumento()
        __parser.AddParsedSubObject(numberPanel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        typePanel = Me.__BuildControlpnlTipoDocumento()
        __parser.AddParsedSubObject(typePanel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        interestedPanel = Me.__BuildControlpnlInteressado()
        __parser.AddParsedSubObject(interestedPanel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        classificationPanel = Me.__BuildControlpnlClassificacaoDoc()
        __parser.AddParsedSubObject(classificationPanel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        wordsPanel = Me.__BuildControlpnlBuscaPalavras()
        __parser.AddParsedSubObject(wordsPanel)
        ' This slice starts at 4966, right after the head's second slice (4614 + 352), and runs
        ' 258 characters to 5224. It sits between the filter groups and the first action button.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4966, 258, True))
        searchButton = Me.__BuildControlbtnPesqDoc()
        __parser.AddParsedSubObject(searchButton)
        ' The literal opens with a run of spaces, which is rendered between the search and open
        ' buttons.
        __parser.AddParsedSubObject(New LiteralControl("                                                  " & vbCrLf & "                                                            "))
        openButton = Me.__BuildControlbtnAbrirDoc()
        __parser.AddParsedSubObject(openButton)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        detailButton = Me.__BuildControlbtnVerDetalhe()
        __parser.AddParsedSubObject(detailButton)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        printButton = Me.__BuildControlbtnImprimirLista()
        __parser.AddParsedSubObject(printButton)
        ' This slice starts at 5224 (4966 + 258) and runs 398 characters to 5622. It separates the
        ' action buttons from the result grid.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5224, 398, True))
        resultGrid = Me.__BuildControlgrdVisualiza()
        ' The grid is added last inside the div, below the filters and buttons.
        __parser.AddParsedSubObject(resultGrid)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "            </div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As DevExpress.Web.ASPxClasses.ContentControl
        Dim __ctrl As DevExpress.Web.ASPxClasses.ContentControl = New DevExpress.Web.ASPxClasses.ContentControl()
        ' The theme skin is applied to the content container before its attribute and children are
        ' set.
        __ctrl.ApplyStyleSheetSkin(Me)
        CType(__ctrl, IAttributeAccessor).SetAttribute("SupportsDisabledAttribute", "True")
        Dim tabDiv As HtmlGenericControl
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        ' The div holds the whole filter and result layout. It is the single child of this content
        ' control, apart from whitespace literals.
        tabDiv = Me.__BuildControldivTabVisualizar()
        __parser.AddParsedSubObject(tabDiv)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As DevExpress.Web.ASPxClasses.ContentControlCollection)
        Dim content As DevExpress.Web.ASPxClasses.ContentControl = Me.__BuildControl__control15()
        ' A tab page shows what is in its ContentCollection. The one ContentControl added here
        ' carries all of its content.
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As DevExpress.Web.ASPxTabControl.TabPage
        Dim __ctrl As DevExpress.Web.ASPxTabControl.TabPage = New DevExpress.Web.ASPxTabControl.TabPage()
        ' The Name identifies the page within the tab collection. The Text would label a tab
        ' header, but headers are hidden in __BuildControlASPxPageControl1.
        __ctrl.Name = "tabVisualizar"
        __ctrl.Text = "Visualizar"
        Me.__BuildControl__control14(__ctrl.ContentCollection)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As DevExpress.Web.ASPxTabControl.TabPageCollection)
        ' TabPages gets one page only, which is what the ActiveTabIndex of 0 refers to.
        Dim page As DevExpress.Web.ASPxTabControl.TabPage = Me.__BuildControl__control13()
        __ctrl.Add(page)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxPageControl1() As DevExpress.Web.ASPxTabControl.ASPxPageControl
        Dim __ctrl As DevExpress.Web.ASPxTabControl.ASPxPageControl = New DevExpress.Web.ASPxTabControl.ASPxPageControl()
        Me.ASPxPageControl1 = __ctrl
        ' The page control is one of the template's direct children, so it gets the page as its
        ' TemplateControl like the hidden fields.
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ASPxPageControl1"
        ' Index 0 selects the single tab page added by __BuildControl__control12.
        __ctrl.ActiveTabIndex = 0
        ' As with the grid, AutoID builds the rendered ID from the naming containers above, so it
        ' need not equal ASPxPageControl1.
        __ctrl.ClientIDMode = ClientIDMode.AutoID
        ' Auto left and right margins center the 900 px control. The top and bottom margins are 1
        ' px and 3 px.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin:1px auto 3px auto;")
        ' At 900 px wide, the page control holds the 875 px filter rows.
        __ctrl.Height = New Unit(610.0R, UnitType.Pixel)
        __ctrl.Width = New Unit(900.0R, UnitType.Pixel)
        ' The tab headers are hidden and there is only one tab page, so 0 is the only valid
        ' ActiveTabIndex.
        __ctrl.ShowTabs = False
        Me.__BuildControl__control12(__ctrl.TabPages)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblSumario() As Label
        Dim __ctrl As Label = New Label()
        Me.lblSumario = __ctrl
        ' The summary label is another direct child of the update panel's template, so it also
        ' gets the page as its TemplateControl.
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblSumario"
        ' The note applies only to body searches. It is fixed text here and is not changed when
        ' rbCorpoDoc is picked.
        __ctrl.Text = "OCOR.* = Número de Vezes que as Palavras Pesquisadas foram localizadas no Documento opção válida somente para Pesquisa no Corpo do Documento"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSair() As Button
        Dim __ctrl As Button = New Button()
        Me.btnSair = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnSair"
        __ctrl.Text = "Sair"
        ' The exit button has a fixed width of 100 px, set through the typed Width property.
        __ctrl.Width = New Unit(100.0R, UnitType.Pixel)
        ' The attribute key is written as Style. The control's attribute collection matches the
        ' style key without regard to case, so it is treated like the lowercase style used
        ' elsewhere.
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: inline-block; margin: 2px;")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the content of UpdatePanel1. Everything added here is redrawn on each async postback,
    ''' including the four hidden fields, so their values travel with every partial update.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As Control)
        Dim tipoJanelaField, estadoJanelaField, descTipoField, descClassificacaoField As HiddenField
        Dim pageControl As DevExpress.Web.ASPxTabControl.ASPxPageControl
        Dim summaryLabel As Label
        Dim exitButton As Button
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("                       " & vbCrLf & "                    "))
        ' The hidden fields come first in the template, ahead of the page control and the rest of
        ' the layout.
        tipoJanelaField = Me.__BuildControlTipoJanela()
        __parser.AddParsedSubObject(tipoJanelaField)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        estadoJanelaField = Me.__BuildControlEstadoJanela()
        __parser.AddParsedSubObject(estadoJanelaField)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        descTipoField = Me.__BuildControlDescTipoDocumento()
        __parser.AddParsedSubObject(descTipoField)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        descClassificacaoField = Me.__BuildControlDescClassificacaoDoc()
        __parser.AddParsedSubObject(descClassificacaoField)
        ' This slice runs from 5622, where the last slice in __BuildControldivTabVisualizar ended,
        ' for 280 characters, ending at 5902.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5622, 280, True))
        pageControl = Me.__BuildControlASPxPageControl1()
        __parser.AddParsedSubObject(pageControl)
        ' This slice starts at 5902 (5622 + 280) and runs 286 characters to 6188. It separates the
        ' page control from the summary label.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5902, 286, True))
        summaryLabel = Me.__BuildControllblSumario()
        __parser.AddParsedSubObject(summaryLabel)
        ' The literal closes one div and opens another, so the exit button renders in a div of its
        ' own below the summary.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                            <div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & "                "))
        exitButton = Me.__BuildControlbtnSair()
        __parser.AddParsedSubObject(exitButton)
        ' This trailing literal closes the remaining open divs. Their matching opening tags come
        ' from resource slices and literals, so removing a div here or there unbalances the
        ' markup.
        __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                            </div>    " & vbTab & vbTab & vbTab & vbTab & "        " & vbCrLf & vbTab & vbTab & vbTab & "            </div>" & vbCrLf & vbTab & vbTab & "            </div>" & vbCrLf & "                    "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim __ctrl As UpdatePanel = New UpdatePanel()
        Me.UpdatePanel1 = __ctrl
        ' The update panel instantiates this template itself. Until it does, every field assigned
        ' in __BuildControl__control11 stays Nothing, so code that reaches those controls earlier
        ' gets a null reference.
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
        ' The template's content is built only when the panel instantiates it, so setting the ID
        ' after assigning the template does not affect that content.
        __ctrl.ID = "UpdatePanel1"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim __ctrl As HtmlForm = New HtmlForm()
        Me.form1 = __ctrl
        __ctrl.ID = "form1"
        Dim scriptManagerCtrl As ScriptManager
        Dim updatePanelCtrl As UpdatePanel
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ' Adding the ScriptManager before UpdatePanel1 keeps the manager ahead of the panel in the
        ' form, which the panel needs for partial rendering.
        scriptManagerCtrl = Me.__BuildControlScriptManager1()
        __parser.AddParsedSubObject(scriptManagerCtrl)
        ' The divLayout element opens here. The update panel renders inside it, and the closing
        ' markup comes from the resource slice below.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divLayout"">" & vbCrLf & "                "))
        updatePanelCtrl = Me.__BuildControlUpdatePanel1()
        __parser.AddParsedSubObject(updatePanelCtrl)
        ' This is the last slice, from 6188 (5902 + 286) for 789 characters, ending at 6977. It is
        ' the markup after the update panel inside the form.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6188, 789, True))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the whole page in render order: doctype text, head, then the form. Controls render in
    ''' the order they are added here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As pesquisased_aspx)
        ' Culture is set before any control exists, so anything parsed or formatted while the tree
        ' is built already uses the request culture.
        Me.InitializeCulture()
        Dim headCtrl As HtmlHead
        Dim formCtrl As HtmlForm
        Dim __parser As IParserAccessor = __ctrl
        ' The page is declared as XHTML 1.0 Transitional, and the html element carries the XHTML
        ' namespace.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        ' The head is built and added before the body text, so it renders between the opening html
        ' tag and body.
        headCtrl = Me.__BuildControl__control2()
        __parser.AddParsedSubObject(headCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        formCtrl = Me.__BuildControlform1()
        __parser.AddParsedSubObject(formCtrl)
        ' This closing literal ends the body and the html element, which the doctype literal
        ' opened.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>"))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' Base initialization runs first, before the resource pointer is set and the tree is
        ' built.
        MyBase.FrameworkInitialize()
        ' The string resource pointer must be set before the tree is built. Every
        ' CreateResourceBasedLiteralControl call below reads its markup from it.
        Me.SetStringResourcePointer(__stringResource, 0)
        ' Passing Me makes the page itself the root. The doctype literal, head, body literals and
        ' form become its direct children.
        Me.__BuildControlTree(Me)
        ' This registers the two files as file dependencies of the response, using the object
        ' wrapped once in the constructor.
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' ValidateInput only marks the form, query string and cookies for checking. The check runs
        ' when a collection is first read, and markup-like input then throws
        ' HttpRequestValidationException.
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' The page framework uses this value to tie view state to this page type.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -812228960
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        ' The call only forwards to the base page, which runs the request through the page life
        ' cycle. That life cycle starts with FrameworkInitialize and the tree build above.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
