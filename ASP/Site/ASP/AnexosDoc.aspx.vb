' Builds the attached-documents page's control tree for each request. The head holds a title and
' browser-conditional stylesheet links. The form holds a ScriptManager, an UpdatePanel, a
' DevExpress callback panel, a tabless page control wrapping a single-row-selectable grid, two
' hidden fields and two buttons. FrameworkInitialize drives the build: it points the page at a
' shared string resource, then calls BuildControlTree, which nests each builder's result into its
' parent through IParserAccessor. It then registers file dependencies and turns on request
' validation. The first constructed instance loads the resource and dependency list into shared
' fields, and later instances reuse them.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports DevExpress.Web.ASPxClasses
Imports DevExpress.Web.ASPxGridView
Imports DevExpress.Web.ASPxTabControl
Imports DevExpress.Web.ASPxPanel
Imports DevExpress.Web.ASPxCallbackPanel

Namespace ASP
    Public Class anexosdoc_aspx
        Inherits Global.AnexosDoc

        ''' <summary>
        ''' Shared across all instances of the page type; set once by the first constructor run so
        ''' later requests skip reading the resource and building the dependency list again.
        ''' </summary>
        Private Shared initialized As Boolean
        ''' <summary>
        ''' Holds the page's string resource; FrameworkInitialize must hand it to
        ''' SetStringResourcePointer before any CreateResourceBasedLiteralControl call reads from
        ''' it.
        ''' </summary>
        Private Shared stringResource As Object
        ''' <summary>
        ''' Wrapped form of the markup and code-behind paths, registered on every request in
        ''' FrameworkInitialize.
        ''' </summary>
        Private Shared fileDependencies As Object

        <DebuggerNonUserCode>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/AnexosDoc.aspx"
            ' Only the first instance fills the shared fields; because the flag is set last, the
            ' two other fields are already assigned whenever it reads True.
            If Not initialized Then
                stringResource = Me.ReadStringResource()
                ' New String(1) makes an array of two elements (upper bound 1), one per dependency
                ' path below.
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/AnexosDoc.aspx"
                dependencies(1) = "~/AnexosDoc.aspx.vb"
                fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False means handlers such as Page_Load are not wired up by name, so
        ''' code-behind must attach page events explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode>
        Private Function BuildControlTitle() As HtmlTitle
            Dim titleControl As New HtmlTitle()
            Dim parser As IParserAccessor = titleControl
            ' The title text is added as a parsed literal child, so it renders inside the title
            ' element exactly as written.
            parser.AddParsedSubObject(New LiteralControl("Sistema de Digitalização - Documentos Anexos"))
            Return titleControl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildControlLinkPadraoIE9() As HtmlLink
            Dim link As New HtmlLink()
            ' rel and type are written as raw attributes; Href is set as a property and resolved
            ' to a client URL when rendered.
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            link.Href = "CSSEstilos/CSSPadraoPaginaIE9.css"
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function BuildControlLinkAjaxLoaderIE9() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/AjaxLoaderIE9.CSS"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function BuildControlLinkPadraoIE8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/CSSPadraoPagina.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function BuildControlLinkAjaxLoaderIE8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/AjaxLoader.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function BuildControlLinkPadrao() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/CSSPadraoPagina.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function BuildControlLinkAjaxLoader() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/AjaxLoader.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' Assembles the head in render order: title, a literal from the string resource, the IE9
        ''' links, a literal that closes the preceding block and opens an "if lt IE 9" block, the
        ''' older-IE links, a literal that closes that block and opens an "if !IE" block, the
        ''' default links, and a final resource literal.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildControlHead1() As HtmlHead
            Dim head As New HtmlHead("head")
            ' Storing the new head in the page's Head1 member makes it reachable from code-behind;
            ' every later builder that assigns a member does the same.
            Head1 = head
            head.ID = "Head1"
            Dim titleControl As HtmlTitle = BuildControlTitle()
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(titleControl)
            ' Emits a slice of the shared string resource; it depends on SetStringResourcePointer
            ' having been called first in FrameworkInitialize.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9449, 354, True))
            parser.AddParsedSubObject(BuildControlLinkPadraoIE9())
            parser.AddParsedSubObject(BuildControlLinkAjaxLoaderIE9())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<![endif]-->" & vbCrLf & vbTab & vbCrLf & vbTab & "<!--[if lt IE 9]>" & vbCrLf & vbTab & vbTab))
            parser.AddParsedSubObject(BuildControlLinkPadraoIE8())
            parser.AddParsedSubObject(BuildControlLinkAjaxLoaderIE8())
            ' The "<!--[if !IE]><!-->" form closes the comment straight away, so browsers that
            ' ignore conditional comments still see the two default links that follow.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<![endif]-->" & vbCrLf & vbTab & vbTab & vbCrLf & vbTab & "<!--[if !IE]><!-->" & vbCrLf & vbTab & vbTab))
            parser.AddParsedSubObject(BuildControlLinkPadrao())
            parser.AddParsedSubObject(BuildControlLinkAjaxLoader())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9803, 367, True))
            Return head
        End Function

        <DebuggerNonUserCode>
        Private Function BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            ' Lets client script call the page's static web methods through the generated
            ' PageMethods proxy.
            manager.EnablePageMethods = True
            ' Async postbacks may run up to 300 seconds before the client gives up waiting.
            manager.AsyncPostBackTimeout = 300
            Return manager
        End Function

        <DebuggerNonUserCode>
        Private Function BuildControlTipoJanela() As HiddenField
            Dim hidden As New HiddenField()
            TipoJanela = hidden
            hidden.ID = "TipoJanela"
            Return hidden
        End Function

        <DebuggerNonUserCode>
        Private Function BuildControlEstadoJanela() As HiddenField
            Dim hidden As New HiddenField()
            EstadoJanela = hidden
            hidden.ID = "EstadoJanela"
            Return hidden
        End Function

        ''' <summary>
        ''' Clicking anywhere on a row selects it, and selecting one row clears any other selection,
        ''' so at most one row is selected at a time.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub BuildControlGridBehavior(behavior As ASPxGridViewBehaviorSettings)
            behavior.AllowSelectByRowClick = True
            behavior.AllowSelectSingleRowOnly = True
        End Sub

        <DebuggerNonUserCode>
        Private Sub BuildControlGridSettings(settings As ASPxGridViewSettings)
            ' Fixed table layout sizes columns from their set widths rather than cell content;
            ' with wrapping turned off in the styles below, long text is cut off instead of
            ' growing the row.
            settings.UseFixedTableLayout = True
        End Sub

        <DebuggerNonUserCode>
        Private Sub BuildControlGridTableStyle(style As GridViewTableStyle)
            style.Wrap = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <DebuggerNonUserCode>
        Private Sub BuildControlGridRowStyle(style As GridViewDataRowStyle)
            style.Wrap = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <DebuggerNonUserCode>
        Private Sub BuildControlGridDetailCellStyle(style As GridViewCellStyle)
            style.Wrap = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <DebuggerNonUserCode>
        Private Sub BuildControlGridCellStyle(style As GridViewCellStyle)
            style.Wrap = DevExpress.Utils.DefaultBoolean.False
        End Sub

        ''' <summary>
        ''' Turns off wrapping on the table, data rows, detail cells and ordinary cells so every
        ''' level stays on one line.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub BuildControlGridStyles(styles As GridViewStyles)
            BuildControlGridTableStyle(styles.Table)
            BuildControlGridRowStyle(styles.Row)
            BuildControlGridDetailCellStyle(styles.DetailCell)
            BuildControlGridCellStyle(styles.Cell)
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildControlgrdVisualiza() As ASPxGridView
            Dim grid As New ASPxGridView()
            grdVisualiza = grid
            ' Applies the page's theme skin before the explicit settings below, so those settings
            ' override the skin.
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "grdVisualiza"
            ' 99 percent width, centred by the auto left and right margins in the style attribute.
            grid.Width = New Unit(99.0, UnitType.Percentage)
            CType(grid, IAttributeAccessor).SetAttribute("style", "margin: 0px auto 0px auto;")
            ' Client script reaches the grid through this fixed name rather than its rendered ID.
            grid.ClientInstanceName = "grdVisualiza"
            ' Semicolons separate three key fields, so each row's key combines EMPRESA_IND,
            ' CODIGO_DOC_IND and ITEM, and a selected row is identified by all three values
            ' together.
            grid.KeyFieldName = "EMPRESA_IND;CODIGO_DOC_IND;ITEM"
            ' AutoID derives the client ID from the naming-container chain.
            grid.ClientIDMode = ClientIDMode.AutoID
            BuildControlGridBehavior(grid.SettingsBehavior)
            BuildControlGridSettings(grid.Settings)
            BuildControlGridStyles(grid.Styles)
            Return grid
        End Function

        <DebuggerNonUserCode>
        Private Function BuildControldivTabVisualizar() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divTabVisualizar = div
            div.ID = "divTabVisualizar"
            Dim parser As IParserAccessor = div
            ' The divGrid wrapper is plain markup inside the div, not a server control, so it has
            ' no page member; StrDup only repeats tabs for indentation.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(11, vbTab) & "        <div id=""divGrid"" style=""position:relative;margin:1px auto 0px auto;"" >" & vbCrLf & StrDup(12, vbTab) & "        "))
            parser.AddParsedSubObject(BuildControlgrdVisualiza())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(11, vbTab) & "        </div>" & vbCrLf & StrDup(10, vbTab) & "        "))
            Return div
        End Function

        <DebuggerNonUserCode>
        Private Function BuildControlContentControl2() As ContentControl
            Dim content As New ContentControl()
            ContentControl2 = content
            content.ApplyStyleSheetSkin(Me)
            content.ID = "ContentControl2"
            ' Writes SupportsDisabledAttribute as a plain attribute string on the content control.
            CType(content, IAttributeAccessor).SetAttribute("SupportsDisabledAttribute", "True")
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl("                                    " & vbCrLf & StrDup(10, vbTab) & "        "))
            parser.AddParsedSubObject(BuildControldivTabVisualizar())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(9, vbTab) & "        "))
            Return content
        End Function

        ''' <summary>
        ''' The tab has exactly one content control, which carries the whole grid area.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub BuildControlTabContent(collection As ContentControlCollection)
            Dim content As ContentControl = BuildControlContentControl2()
            collection.Add(content)
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildControlTabVisualizar() As TabPage
            Dim tab As New TabPage()
            ' The tab is looked up by the name "tab2" while its caption says "Visualizar"; with
            ' tabs hidden the caption never renders.
            tab.Name = "tab2"
            tab.Text = "Visualizar"
            BuildControlTabContent(tab.ContentCollection)
            Return tab
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildControlTabPages(tabPages As TabPageCollection)
            Dim tab As TabPage = BuildControlTabVisualizar()
            tabPages.Add(tab)
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildControlASPxPageControl1() As ASPxPageControl
            Dim pageControl As New ASPxPageControl()
            ASPxPageControl1 = pageControl
            pageControl.ApplyStyleSheetSkin(Me)
            pageControl.ID = "ASPxPageControl1"
            ' With one page and ShowTabs False, the control acts as a fixed 600 by 380 pixel frame
            ' that always shows the Visualizar page.
            pageControl.ActiveTabIndex = 0
            pageControl.ClientIDMode = ClientIDMode.AutoID
            CType(pageControl, IAttributeAccessor).SetAttribute("style", "margin:1px auto 3px auto;")
            pageControl.Height = New Unit(380.0, UnitType.Pixel)
            pageControl.Width = New Unit(600.0, UnitType.Pixel)
            pageControl.ShowTabs = False
            BuildControlTabPages(pageControl.TabPages)
            Return pageControl
        End Function

        ''' <summary>
        ''' Posts back normally with no client-side script; any server handler has to be attached in
        ''' code-behind because auto events are off.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildControlbtnOK() As Button
            Dim okButton As New Button()
            btnOK = okButton
            okButton.ApplyStyleSheetSkin(Me)
            okButton.ID = "btnOK"
            okButton.Width = New Unit(140.0, UnitType.Pixel)
            CType(okButton, IAttributeAccessor).SetAttribute("Style", "display: inline-block; margin: 2px;")
            okButton.Text = "Abrir Documento"
            Return okButton
        End Function

        <DebuggerNonUserCode>
        Private Function BuildControlbtnSair() As Button
            Dim exitButton As New Button()
            btnSair = exitButton
            exitButton.ApplyStyleSheetSkin(Me)
            exitButton.ID = "btnSair"
            exitButton.Text = "Sair"
            exitButton.Width = New Unit(100.0, UnitType.Pixel)
            CType(exitButton, IAttributeAccessor).SetAttribute("Style", "display: inline-block; margin: 2px;")
            ' The script is not returned to the browser, so after onCancelar runs the button still
            ' submits unless the function itself stops the event.
            exitButton.OnClientClick = "onCancelar();"
            Return exitButton
        End Function

        ''' <summary>
        ''' Lays out the panel body in order: the two hidden fields, a resource literal, the page
        ''' control, another resource literal, the OK button, closing markup with a right-aligned
        ''' div, the exit button, and the closing markup for the outer divs.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildControlPanelContent1() As PanelContent
            Dim content As New PanelContent()
            PanelContent1 = content
            content.ApplyStyleSheetSkin(Me)
            content.ID = "PanelContent1"
            CType(content, IAttributeAccessor).SetAttribute("SupportsDisabledAttribute", "True")
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
            ' The hidden fields round-trip TipoJanela and EstadoJanela values between client and
            ' server within the callback panel.
            parser.AddParsedSubObject(BuildControlTipoJanela())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            parser.AddParsedSubObject(BuildControlEstadoJanela())
            ' Both resource literals read the shared string resource at fixed offsets and lengths,
            ' so they rely on the pointer set in FrameworkInitialize.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10170, 291, True))
            parser.AddParsedSubObject(BuildControlASPxPageControl1())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10461, 263, True))
            parser.AddParsedSubObject(BuildControlbtnOK())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <div style=""text-align:right;"">" & vbCrLf & StrDup(4, vbTab) & "            "))
            parser.AddParsedSubObject(BuildControlbtnSair())
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                        </div>" & vbCrLf & StrDup(3, vbTab) & "        </div>" & vbCrLf & "                    " & vbCrLf & vbTab & vbTab & "        </div>" & vbCrLf & vbCrLf & "                "))
            Return content
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildControlPanelCollection(collection As PanelCollection)
            Dim content As PanelContent = BuildControlPanelContent1()
            collection.Add(content)
        End Sub

        ''' <summary>
        ''' The callback panel can refresh its content through DevExpress callbacks, separately from
        ''' the UpdatePanel around it; client script addresses it as pnCallBack.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildControlpnCallBack() As ASPxCallbackPanel
            Dim callbackPanel As New ASPxCallbackPanel()
            pnCallBack = callbackPanel
            ' Sets this page as the panel's template control, so the controls built inside it
            ' belong to this page.
            callbackPanel.TemplateControl = Me
            callbackPanel.ApplyStyleSheetSkin(Me)
            callbackPanel.ID = "pnCallBack"
            callbackPanel.Width = New Unit(600.0, UnitType.Pixel)
            callbackPanel.ClientInstanceName = "pnCallBack"
            BuildControlPanelCollection(callbackPanel.PanelCollection)
            Return callbackPanel
        End Function

        ''' <summary>
        ''' Runs only when the UpdatePanel instantiates its content template, so pnCallBack and
        ''' everything under it, including the grid, buttons and hidden fields, are created and
        ''' assigned to their members at that point.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub BuildControlUpdatePanelContent(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "        "))
            parser.AddParsedSubObject(BuildControlpnCallBack())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildControlUpdatePanel1() As UpdatePanel
            Dim updatePanel As New UpdatePanel()
            UpdatePanel1 = updatePanel
            ' Wrapping BuildControlUpdatePanelContent in a template defers building the inner tree
            ' until the UpdatePanel asks for it.
            updatePanel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildControlUpdatePanelContent))
            updatePanel.ID = "UpdatePanel1"
            Return updatePanel
        End Function

        ''' <summary>
        ''' The ScriptManager is added before the UpdatePanel because an UpdatePanel needs a
        ''' ScriptManager on the page.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildControlform1() As HtmlForm
            Dim formControl As New HtmlForm()
            form1 = formControl
            formControl.ID = "form1"
            Dim parser As IParserAccessor = formControl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div  id=""divLayout"">" & vbCrLf & vbTab & vbTab))
            parser.AddParsedSubObject(BuildControlScriptManager1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbCrLf & "        "))
            parser.AddParsedSubObject(BuildControlUpdatePanel1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    </div>" & vbCrLf & "    "))
            Return formControl
        End Function

        ''' <summary>
        ''' Adds the doctype and html opening, the head, the body with the form, and the closing
        ''' tags, in that order, as the page's top-level children.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub BuildControlTree(targetPage As anexosdoc_aspx)
            ' Runs the culture setup before any control is created, so controls built afterwards
            ' see the request's culture.
            InitializeCulture()
            Dim parser As IParserAccessor = targetPage
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            parser.AddParsedSubObject(BuildControlHead1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & vbTab))
            parser.AddParsedSubObject(BuildControlform1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            ' The base call runs first, then the resource pointer is set; BuildControlTree depends
            ' on that pointer for its resource-based literals.
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(stringResource, 0)
            BuildControlTree(Me)
            Me.AddWrappedFileDependencies(fileDependencies)
            ' Marks the request for validation, so reading form, query string or cookie values
            ' that contain markup-like input raises an error when first accessed.
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Returns a fixed integer for this page type instead of computing one.
            Return 938873220
        End Function

        <DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
