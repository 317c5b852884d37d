' Builds the control tree for the document-detail page at ~/DetalheDoc.aspx on top of the
' DetalheDoc base class. FrameworkInitialize drives the build. It first points the page at the
' shared string resource. BuildControlTree then nests the head, the form, the script manager, an
' UpdatePanel whose template holds a DevExpress callback panel, a tabless page control around the
' results grid, and two buttons. Each BuildControl method creates one control, stores it in the
' page field of the same name, and returns it so the caller can add it to its parent between
' literal markup. Shared fields hold per-type data that the first instance computes once.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports DevExpress.Web.ASPxClasses
Imports DevExpress.Web.ASPxGridView
Imports DevExpress.Web.ASPxTabControl
Imports DevExpress.Web.ASPxPanel
Imports DevExpress.Web.ASPxCallbackPanel

Namespace ASP
Public Partial Class detalhedoc_aspx
    Inherits Global.DetalheDoc

    ''' <summary>
    ''' Set by the first constructor run, so later instances skip reading the resource and building
    ''' the dependency list again.
    ''' </summary>
    Private Shared _initialized As Boolean
    ''' <summary>
    ''' Holds the page's string resource, read once and shared. The
    ''' CreateResourceBasedLiteralControl calls take slices of it by offset and length, so it must
    ''' be set as the pointer before the tree is built.
    ''' </summary>
    Private Shared _stringResource As Object
    ''' <summary>
    ''' Holds the wrapped form of the two file paths, shared by all instances and registered on
    ''' every request in FrameworkInitialize.
    ''' </summary>
    Private Shared _fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/DetalheDoc.aspx"
        ' Only the first instance fills the shared fields. The flag is set last, so once it reads
        ' True the resource and the dependencies are already in place.
        If Not _initialized Then
            _stringResource = Me.ReadStringResource()
            ' In VB, dependencies(1) gives two slots (indices 0 and 1), one for the markup file
            ' and one for the code file.
            Dim dependencies(1) As String
            dependencies(0) = "~/DetalheDoc.aspx"
            dependencies(1) = "~/DetalheDoc.aspx.vb"
            _fileDependencies = GetWrappedFileDependencies(dependencies)
            _initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False turns off by-name wiring of handlers such as Page_Load, so DetalheDoc has to
    ''' hook its events explicitly.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTitle() As HtmlTitle
        Dim titleControl As New HtmlTitle()
        Dim parser As IParserAccessor = titleControl
        ' The title text is added as a parsed child so it renders as the content of the title
        ' element.
        parser.AddParsedSubObject(New LiteralControl("Sistema de Digitalização - Demonstrativo Detalhado da Pesquisa por Palavra"))
        Return titleControl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlLinkPadraoIE9() As HtmlLink
        Dim link As New HtmlLink()
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        ' This stylesheet is the IE9-specific one; it sits only inside the conditional block for
        ' that browser.
        link.Href = "CSSEstilos/CSSPadraoPaginaIE9.css"
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlLinkLoaderIE9() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "CSSEstilos/AjaxLoaderIE9.CSS"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlLinkPadraoOldIE() As HtmlLink
        Dim link As New HtmlLink()
        ' Uses the same file as the non-IE link, so each conditional block carries its own
        ' complete set of links.
        link.Href = "CSSEstilos/CSSPadraoPagina.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlLinkLoaderOldIE() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "CSSEstilos/AjaxLoader.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlLinkPadraoOther() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "CSSEstilos/CSSPadraoPagina.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlLinkLoaderOther() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "CSSEstilos/AjaxLoader.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlHead1() As HtmlHead
        ' Stored in Head1 with an explicit ID so page code can reach the head and add to it.
        Dim head As New HtmlHead("head")
        Head1 = head
        head.ID = "Head1"
        Dim titleControl As HtmlTitle = BuildControlTitle()
        Dim linkPadraoIE9, linkLoaderIE9, linkPadraoOldIE, linkLoaderOldIE, linkPadraoOther, linkLoaderOther As HtmlLink
        Dim parser As IParserAccessor = head
        parser.AddParsedSubObject(titleControl)
        ' Adds a markup slice taken from the shared string resource by offset and length; True
        ' marks the text as ASCII-only.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(727, 354, True))
        linkPadraoIE9 = BuildControlLinkPadraoIE9()
        parser.AddParsedSubObject(linkPadraoIE9)
        linkLoaderIE9 = BuildControlLinkLoaderIE9()
        parser.AddParsedSubObject(linkLoaderIE9)
        ' Ends the conditional block around the IE9 links and opens one for IE versions below 9,
        ' so those browsers get the older stylesheets instead.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<![endif]-->" & vbCrLf & vbTab & vbCrLf & vbTab & "<!--[if lt IE 9]>" & vbCrLf & vbTab & vbTab))
        linkPadraoOldIE = BuildControlLinkPadraoOldIE()
        parser.AddParsedSubObject(linkPadraoOldIE)
        linkLoaderOldIE = BuildControlLinkLoaderOldIE()
        parser.AddParsedSubObject(linkLoaderOldIE)
        ' Closes the below-9 block and opens the "!IE" form, whose inner <!--> lets non-IE
        ' browsers read the following links as ordinary markup.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<![endif]-->" & vbCrLf & vbTab & vbTab & vbCrLf & vbTab & "<!--[if !IE]><!-->" & vbCrLf & vbTab & vbTab))
        linkPadraoOther = BuildControlLinkPadraoOther()
        parser.AddParsedSubObject(linkPadraoOther)
        linkLoaderOther = BuildControlLinkLoaderOther()
        parser.AddParsedSubObject(linkLoaderOther)
        ' A second resource slice completes the head content after the last link.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1081, 368, True))
        Return head
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlScriptManager1() As ScriptManager
        Dim manager As New ScriptManager()
        ScriptManager1 = manager
        manager.ID = "ScriptManager1"
        ' Lets client script call static page methods through the PageMethods client proxy.
        manager.EnablePageMethods = True
        ' Given in seconds, so async postbacks may run for five minutes before the client reports
        ' a timeout.
        manager.AsyncPostBackTimeout = 300
        Return manager
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTipoJanela() As HiddenField
        ' This hidden field carries a value between client script and the server across postbacks;
        ' the next two fields follow the same pattern.
        Dim field As New HiddenField()
        TipoJanela = field
        field.ID = "TipoJanela"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlEstadoJanela() As HiddenField
        Dim field As New HiddenField()
        EstadoJanela = field
        field.ID = "EstadoJanela"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlLocalArquivos() As HiddenField
        Dim field As New HiddenField()
        LocalArquivos = field
        field.ID = "LocalArquivos"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridBehavior(ByVal settings As ASPxGridViewBehaviorSettings)
        ' Together these two settings make a row click select that row and drop any earlier
        ' selection, so at most one row is selected at a time.
        settings.AllowSelectByRowClick = True
        settings.AllowSelectSingleRowOnly = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridSettings(ByVal settings As ASPxGridViewSettings)
        ' Fixed table layout takes column widths from the column settings rather than from
        ' content. With the no-wrap styles below, this keeps long values from widening the grid.
        settings.UseFixedTableLayout = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridTableStyle(ByVal style As GridViewTableStyle)
        style.Wrap = DevExpress.Utils.DefaultBoolean.[False]
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridRowStyle(ByVal style As GridViewDataRowStyle)
        style.Wrap = DevExpress.Utils.DefaultBoolean.[False]
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridDetailCellStyle(ByVal style As GridViewCellStyle)
        style.Wrap = DevExpress.Utils.DefaultBoolean.[False]
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridCellStyle(ByVal style As GridViewCellStyle)
        style.Wrap = DevExpress.Utils.DefaultBoolean.[False]
    End Sub

    ''' <summary>
    ''' Applies no-wrap to the table, data rows, detail cells and cells, so the text in every cell
    ''' stays on one line.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridStyles(ByVal styles As GridViewStyles)
        BuildGridTableStyle(styles.Table)
        BuildGridRowStyle(styles.Row)
        BuildGridDetailCellStyle(styles.DetailCell)
        BuildGridCellStyle(styles.Cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlgrdVisualiza() As ASPxGridView
        Dim grid As New ASPxGridView()
        grdVisualiza = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "grdVisualiza"
        ' A 99% width with auto left and right margins centers the grid inside its container.
        grid.Width = New Unit(99.0R, UnitType.Percentage)
        CType(grid, IAttributeAccessor).SetAttribute("style", "margin: 0px auto 0px auto;")
        grid.ClientInstanceName = "grdVisualiza"
        ' A composite key: DevExpress splits it on semicolons, so each row is identified by
        ' EMPRESA_DPL, CODIGO_DOC_DPL, ITEM_DPL and PAG together. All four must exist in the bound
        ' data and, taken together, be unique per row.
        grid.KeyFieldName = "EMPRESA_DPL;CODIGO_DOC_DPL;ITEM_DPL;PAG"
        ' AutoID keeps the older naming-container-based client IDs, so client code should use the
        ' ClientInstanceName set above rather than a fixed element id.
        grid.ClientIDMode = ClientIDMode.AutoID
        BuildGridBehavior(grid.SettingsBehavior)
        BuildGridSettings(grid.Settings)
        BuildGridStyles(grid.Styles)
        Return grid
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControldivTabVisualizar() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divTabVisualizar = div
        div.ID = "divTabVisualizar"
        Dim grid As ASPxGridView
        Dim parser As IParserAccessor = div
        ' The grid sits inside a relatively positioned divGrid wrapper written as literal markup,
        ' so the wrapper is not a server control and has no field.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(11, vbTab) & "        <div id=""divGrid"" style=""position:relative;margin:1px auto 0px auto;"" >" & vbCrLf & StrDup(12, vbTab) & "        "))
        grid = BuildControlgrdVisualiza()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(11, vbTab) & "        </div>" & vbCrLf & StrDup(10, vbTab) & "        "))
        Return div
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlContentControl2() As ContentControl
        Dim content As New ContentControl()
        ContentControl2 = content
        content.ApplyStyleSheetSkin(Me)
        content.ID = "ContentControl2"
        CType(content, IAttributeAccessor).SetAttribute("SupportsDisabledAttribute", "True")
        Dim div As HtmlGenericControl
        Dim parser As IParserAccessor = content
        parser.AddParsedSubObject(New LiteralControl("                                    " & vbCrLf & StrDup(10, vbTab) & "        "))
        div = BuildControldivTabVisualizar()
        parser.AddParsedSubObject(div)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(9, vbTab) & "        "))
        Return content
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTabContents(ByVal contents As ContentControlCollection)
        ' The single content control holds divTabVisualizar, which in turn holds the grid.
        Dim content As ContentControl = BuildControlContentControl2()
        contents.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTabVisualizar() As TabPage
        Dim tab As New TabPage()
        tab.Name = "tab2"
        tab.Text = "Visualizar"
        BuildTabContents(tab.ContentCollection)
        Return tab
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTabPages(ByVal pages As TabPageCollection)
        Dim tab As TabPage = BuildControlTabVisualizar()
        pages.Add(tab)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlASPxPageControl1() As ASPxPageControl
        Dim pageControl As New ASPxPageControl()
        ASPxPageControl1 = pageControl
        pageControl.ApplyStyleSheetSkin(Me)
        pageControl.ID = "ASPxPageControl1"
        ' With tabs hidden and one page at index 0, the control acts as a fixed 600x380 pixel
        ' frame around the grid. Adding pages would also need ShowTabs or code that changes
        ' ActiveTabIndex.
        pageControl.ActiveTabIndex = 0
        pageControl.ClientIDMode = ClientIDMode.AutoID
        CType(pageControl, IAttributeAccessor).SetAttribute("style", "margin:1px auto 3px auto;")
        pageControl.Height = New Unit(380.0R, UnitType.Pixel)
        pageControl.Width = New Unit(600.0R, UnitType.Pixel)
        pageControl.ShowTabs = False
        BuildTabPages(pageControl.TabPages)
        Return pageControl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlbtnOK() As Button
        Dim btn As New Button()
        btnOK = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "btnOK"
        ' btnOK has no client handler, so a click posts straight back to server code.
        btn.Width = New Unit(140.0R, UnitType.Pixel)
        CType(btn, IAttributeAccessor).SetAttribute("Style", "display: inline-block; margin: 2px;")
        btn.Text = "Abrir Documento"
        Return btn
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlbtnSair() As Button
        Dim btn As New Button()
        btnSair = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "btnSair"
        btn.Text = "Sair"
        btn.Width = New Unit(100.0R, UnitType.Pixel)
        CType(btn, IAttributeAccessor).SetAttribute("Style", "display: inline-block; margin: 2px;")
        ' onCancelar runs first. Because the attribute does not return false, the button's submit
        ' still follows unless that script stops the event.
        btn.OnClientClick = "onCancelar();"
        Return btn
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlPanelContent1() As PanelContent
        Dim panel As New PanelContent()
        PanelContent1 = panel
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "PanelContent1"
        CType(panel, IAttributeAccessor).SetAttribute("SupportsDisabledAttribute", "True")
        ' The order of the AddParsedSubObject calls below sets the render order: the hidden
        ' fields, then the page control, then the OK button, then the exit button.
        Dim tipo, estado, local As HiddenField
        Dim pageControl As ASPxPageControl
        Dim okButton, exitButton As Button
        Dim parser As IParserAccessor = panel
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
        tipo = BuildControlTipoJanela()
        parser.AddParsedSubObject(tipo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        estado = BuildControlEstadoJanela()
        parser.AddParsedSubObject(estado)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        local = BuildControlLocalArquivos()
        parser.AddParsedSubObject(local)
        ' Resource slices placed here and after the page control supply the markup between the
        ' hidden fields, the page control and the OK button.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1449, 265, True))
        pageControl = BuildControlASPxPageControl1()
        parser.AddParsedSubObject(pageControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1714, 263, True))
        okButton = BuildControlbtnOK()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <div style=""text-align:right;"">" & vbCrLf & StrDup(4, vbTab) & "            "))
        exitButton = BuildControlbtnSair()
        parser.AddParsedSubObject(exitButton)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                        </div>" & vbCrLf & StrDup(3, vbTab) & "        </div>" & vbCrLf & "                    " & vbCrLf & StrDup(2, vbTab) & "        </div>" & vbCrLf & vbCrLf & "                "))
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildPanelCollection(ByVal panels As PanelCollection)
        Dim panel As PanelContent = BuildControlPanelContent1()
        panels.Add(panel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlpnCallBack() As ASPxCallbackPanel
        Dim callbackPanel As New ASPxCallbackPanel()
        pnCallBack = callbackPanel
        ' Makes the callback panel's content resolve against this page as its template control.
        callbackPanel.TemplateControl = Me
        callbackPanel.ApplyStyleSheetSkin(Me)
        callbackPanel.ID = "pnCallBack"
        callbackPanel.Width = New Unit(600.0R, UnitType.Pixel)
        callbackPanel.ClientInstanceName = "pnCallBack"
        ' Adds one PanelContent, which holds the hidden fields, the page control and both buttons.
        BuildPanelCollection(callbackPanel.PanelCollection)
        Return callbackPanel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildUpdatePanelContent(ByVal container As Control)
        ' Runs when the UpdatePanel instantiates its template, with the panel's template container
        ' as the parent.
        Dim callbackPanel As ASPxCallbackPanel
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "        "))
        callbackPanel = BuildControlpnCallBack()
        parser.AddParsedSubObject(callbackPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlUpdatePanel1() As UpdatePanel
        Dim updatePanel As New UpdatePanel()
        UpdatePanel1 = updatePanel
        ' The content is built through BuildUpdatePanelContent when the template is instantiated.
        ' So pnCallBack, the controls inside it and their fields exist only after that point, not
        ' when this method returns.
        updatePanel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildUpdatePanelContent))
        updatePanel.ID = "UpdatePanel1"
        Return updatePanel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlform1() As HtmlForm
        Dim form As New HtmlForm()
        form1 = form
        form.ID = "form1"
        Dim manager As ScriptManager
        Dim updatePanel As UpdatePanel
        Dim parser As IParserAccessor = form
        ' The divLayout wrapper encloses everything in the form, including the script manager. The
        ' script manager must come before the UpdatePanel that depends on it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div  id=""divLayout"">" & vbCrLf & vbTab & vbTab))
        manager = BuildControlScriptManager1()
        parser.AddParsedSubObject(manager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbCrLf & "        "))
        updatePanel = BuildControlUpdatePanel1()
        parser.AddParsedSubObject(updatePanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    </div>" & vbCrLf & "    "))
        Return form
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildControlTree(ByVal targetPage As detalhedoc_aspx)
        ' Runs before any control is created, so the culture settings apply to everything built
        ' below.
        InitializeCulture()
        Dim head As HtmlHead
        Dim form As HtmlForm
        Dim parser As IParserAccessor = targetPage
        ' Writes the XHTML 1.0 Transitional doctype and the opening html tag ahead of the head.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        head = BuildControlHead1()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & vbTab))
        form = BuildControlform1()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' Must come before BuildControlTree, because the resource-based literals read from the
        ' pointer set here.
        Me.SetStringResourcePointer(_stringResource, 0)
        BuildControlTree(Me)
        ' Registers the shared dependency list, so changes to the markup or code file are tracked
        ' for this page.
        AddWrappedFileDependencies(_fileDependencies)
        ' Turns on request validation for this request's input collections; the checks run when
        ' those collections are first read.
        Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Returns a fixed value that ASP.NET uses for this page type when tagging view state.
        ' Changing it makes view state from earlier renderings fail validation.
        Return 1170597525
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Only delegates to the base class, where the page lifecycle runs.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
