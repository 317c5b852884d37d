' Builds the page for a document-type search entirely in code on top of the PesqTipoDocumento base
' class: a text box and search button above a single-select grid, with OK, Cancelar and Sair
' buttons below. The constructor loads a shared string resource and a list of file dependencies
' once per application domain. FrameworkInitialize points the page at that resource and builds the
' control tree from the root down: head, form, ScriptManager, UpdatePanel, callback panel, tab
' control, then grid. It then turns on request validation. Each builder method creates one
' control, stores it in the matching inherited field, sets its properties and nests the children
' that further builders return.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class pesqtipodocumento_aspx
        Inherits Global.PesqTipoDocumento

        ''' <summary>
        ''' Guards the one-time load in the constructor; once True, later instances skip straight
        ''' past it and reuse the two shared fields below.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Resource text that CreateResourceBasedLiteralControl slices by offset and length; it
        ''' must be set before FrameworkInitialize binds it to the page.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped dependency list for the markup and code-behind paths, loaded once and registered
        ''' again on every request in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            ' Assigned on every instance, whether or not the one-time load below runs.
            Me.AppRelativeVirtualPath = "~/PesqTipoDocumento.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' VB array bounds: dependencies(1) declares two slots, indexes 0 and 1, one for
                ' each path.
                Dim dependencies(1) As String
                dependencies(0) = "~/PesqTipoDocumento.aspx"
                dependencies(1) = "~/PesqTipoDocumento.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' Set only after both loads finish, so if either throws, the flag stays False and
                ' the next instance tries again.
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off automatic wiring of handlers named like Page_Load, so any page
        ''' event handlers have to be attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control2() As HtmlTitle
            ' The title text is a fixed literal child rather than an expression, so it renders the
            ' same on every request.
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("Sistema de Digitalização - Pesquisa de Tipo de Documento"))
            Return title
        End Function

        ''' <summary>
        ''' First stylesheet link; in the head it sits after the first resource slice and before the
        ''' '&lt;![endif]--&gt;' literal, so which browsers load it depends on that surrounding
        ''' text.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control3() As HtmlLink
            Dim link As New HtmlLink()
            ' HtmlLink exposes only Href as a typed property, so rel and type go through
            ' IAttributeAccessor and render as plain HTML attributes.
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            link.Href = "CSSEstilos/CSSPadraoPaginaIE9.css"
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/AjaxLoaderIE9.CSS"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' control5 and control6 land between '&lt;!--[if lt IE 9]&gt;' and '&lt;![endif]--&gt;'.
        ''' Browsers that honour IE conditional comments load them only below version 9, and other
        ''' browsers read them as comment text.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/CSSPadraoPagina.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/AjaxLoader.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' control7 and control8 repeat the hrefs of control5 and control6 but follow '&lt;!--[if
        ''' !IE]&gt;&lt;!--&gt;'. Its trailing '&lt;!--&gt;' closes the comment at once, so non-IE
        ''' browsers load these links while IE skips them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/CSSPadraoPagina.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/AjaxLoader.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' The head's children are added in exactly this order: title, resource slice, two links,
        ''' markers, two links, markers, two links, then a second resource slice. The
        ''' conditional-comment markers only wrap the links placed between them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlHead1() As HtmlHead
            Dim head As New HtmlHead("head")
            Me.Head1 = head
            head.ID = "Head1"
            Dim title As HtmlTitle = Me.__BuildControl__control2()
            Dim link1, link2, link3, link4, link5, link6 As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
            ' Inserts 354 characters of the string resource starting at offset 6977, that is
            ' characters 6977 to 7330, as one literal; the third argument marks the slice as
            ' ASCII-only.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6977, 354, True))
            link1 = Me.__BuildControl__control3()
            parser.AddParsedSubObject(link1)
            link2 = Me.__BuildControl__control4()
            parser.AddParsedSubObject(link2)
            ' Ends a conditional block with '<![endif]-->' and opens '<!--[if lt IE 9]>' for the
            ' next two links.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<![endif]-->" & vbCrLf & vbTab & vbCrLf & vbTab & "<!--[if lt IE 9]>" & vbCrLf & vbTab & vbTab))
            link3 = Me.__BuildControl__control5()
            parser.AddParsedSubObject(link3)
            link4 = Me.__BuildControl__control6()
            parser.AddParsedSubObject(link4)
            ' Closes the 'lt IE 9' block and opens the non-IE block for control7 and control8.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<![endif]-->" & vbCrLf & vbTab & vbTab & vbCrLf & vbTab & "<!--[if !IE]><!-->" & vbCrLf & vbTab & vbTab))
            link5 = Me.__BuildControl__control7()
            parser.AddParsedSubObject(link5)
            link6 = Me.__BuildControl__control8()
            parser.AddParsedSubObject(link6)
            ' Offset 7331 equals 6977 + 354, so this slice starts where the first one ended in the
            ' resource, even though links and literals render between them on the page.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7331, 375, True))
            Return head
        End Function

        ''' <summary>
        ''' Added to the form ahead of UpdatePanel1, since an UpdatePanel needs the page's
        ''' ScriptManager to exist when it initializes.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            Me.ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            ' Lets client script call the page's shared web methods through the PageMethods client
            ' proxy.
            manager.EnablePageMethods = True
            ' Value in seconds: an asynchronous postback may run up to 300 s (5 minutes) before
            ' the client reports a timeout, instead of the default 90 s.
            manager.AsyncPostBackTimeout = 300
            Return manager
        End Function

        ''' <summary>
        ''' Hidden field whose value travels with the form on each postback; nothing shown here
        ''' assigns it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlTipoJanela() As HiddenField
            Dim field As New HiddenField()
            Me.TipoJanela = field
            field.ID = "TipoJanela"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlEstadoJanela() As HiddenField
            Dim field As New HiddenField()
            Me.EstadoJanela = field
            field.ID = "EstadoJanela"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControltxtPesquisa() As TextBox
            Dim box As New TextBox()
            Me.txtPesquisa = box
            ' The skin is applied before ID and width are set, so the 350 px width and inline
            ' style given here override any skin values for those properties.
            box.ApplyStyleSheetSkin(Me)
            box.ID = "txtPesquisa"
            box.Width = New Unit(350.0R, UnitType.Pixel)
            ' CSS uppercase changes only how the text is shown; the posted value keeps the casing
            ' the user typed, so server code receives mixed case.
            CType(box, IAttributeAccessor).SetAttribute("Style", "text-transform: uppercase;")
            Return box
        End Function

        ''' <summary>
        ''' A plain server button with no client script; inside UpdatePanel1's template, which keeps
        ''' the default ChildrenAsTriggers, a click becomes an asynchronous postback rather than a
        ''' full page load.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlbtnPesquisa() As Button
            Dim btn As New Button()
            Me.btnPesquisa = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "btnPesquisa"
            btn.Text = "Pesquisa"
            btn.Width = New Unit(100.0R, UnitType.Pixel)
            Return btn
        End Function

        ''' <summary>
        ''' Double-clicking a grid row calls onOk(), the same client function that btnOK calls, but
        ''' without the 'return' that btnOK uses.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control14(ByVal __ctrl As DevExpress.Web.ASPxGridView.GridViewClientSideEvents)
            __ctrl.RowDblClick = "function(s, e) { onOk(); }"
        End Sub

        ''' <summary>
        ''' A click selects a row, and the single-row rule clears any earlier selection, so at most
        ''' one row is selected at a time.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control15(ByVal __ctrl As DevExpress.Web.ASPxGridView.ASPxGridViewBehaviorSettings)
            __ctrl.AllowSelectByRowClick = True
            __ctrl.AllowSelectSingleRowOnly = True
        End Sub

        ''' <summary>
        ''' With fixed table layout, column widths come from the column settings rather than from
        ''' cell content.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control16(ByVal __ctrl As DevExpress.Web.ASPxGridView.ASPxGridViewSettings)
            __ctrl.UseFixedTableLayout = True
        End Sub

        ''' <summary>
        ''' Sets the same property as control14 on the same ClientSideEvents object and runs after
        ''' it, so if the two strings ever differ, this one wins.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control17(ByVal __ctrl As DevExpress.Web.ASPxGridView.GridViewClientSideEvents)
            __ctrl.RowDblClick = "function(s, e) { onOk(); }"
        End Sub

        ''' <summary>
        ''' Repeats control15 on the same SettingsBehavior object; whichever call runs later decides
        ''' the values.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control18(ByVal __ctrl As DevExpress.Web.ASPxGridView.ASPxGridViewBehaviorSettings)
            __ctrl.AllowSelectByRowClick = True
            __ctrl.AllowSelectSingleRowOnly = True
        End Sub

        ''' <summary>
        ''' Repeats control16 on the same Settings object; the later call decides the value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control19(ByVal __ctrl As DevExpress.Web.ASPxGridView.ASPxGridViewSettings)
            __ctrl.UseFixedTableLayout = True
        End Sub

        ''' <summary>
        ''' Together with control22 to control24, this turns off wrapping, so long values stay on
        ''' one line instead of making rows taller.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control21(ByVal __ctrl As DevExpress.Web.ASPxGridView.GridViewTableStyle)
            __ctrl.Wrap = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control22(ByVal __ctrl As DevExpress.Web.ASPxGridView.GridViewDataRowStyle)
            __ctrl.Wrap = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control23(ByVal __ctrl As DevExpress.Web.ASPxGridView.GridViewCellStyle)
            __ctrl.Wrap = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control24(ByVal __ctrl As DevExpress.Web.ASPxGridView.GridViewCellStyle)
            __ctrl.Wrap = DevExpress.Utils.DefaultBoolean.False
        End Sub

        ''' <summary>
        ''' Sends each style builder a different style object of the same grid: Table, Row,
        ''' DetailCell and Cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control20(ByVal __ctrl As DevExpress.Web.ASPxGridView.GridViewStyles)
            Me.__BuildControl__control21(__ctrl.Table)
            Me.__BuildControl__control22(__ctrl.Row)
            Me.__BuildControl__control23(__ctrl.DetailCell)
            Me.__BuildControl__control24(__ctrl.Cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlgrdVisualiza() As DevExpress.Web.ASPxGridView.ASPxGridView
            Dim grid As New DevExpress.Web.ASPxGridView.ASPxGridView()
            Me.grdVisualiza = grid
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "grdVisualiza"
            ' At 99% of its container with auto side margins, the grid is centred, leaving about
            ' 0.5% on each side.
            grid.Width = New Unit(99.0R, UnitType.Percentage)
            CType(grid, IAttributeAccessor).SetAttribute("style", "margin: 0px auto 0px auto;")
            ' Client script reaches the grid through the global name grdVisualiza, whatever
            ' element IDs AutoID produces.
            grid.ClientInstanceName = "grdVisualiza"
            ' Two key fields separated by ';': each row is identified by the pair of EMPRESA_TPO
            ' and CODIGO_TPO values, so rows sharing a CODIGO_TPO under different EMPRESA_TPO stay
            ' distinct.
            grid.KeyFieldName = "EMPRESA_TPO;CODIGO_TPO"
            ' AutoID builds client IDs by joining the IDs of the naming containers, so the grid's
            ' element ID changes if its nesting changes.
            grid.ClientIDMode = ClientIDMode.AutoID
            Me.__BuildControl__control14(grid.ClientSideEvents)
            Me.__BuildControl__control17(grid.ClientSideEvents)
            Me.__BuildControl__control15(grid.SettingsBehavior)
            Me.__BuildControl__control18(grid.SettingsBehavior)
            Me.__BuildControl__control16(grid.Settings)
            Me.__BuildControl__control19(grid.Settings)
            Me.__BuildControl__control20(grid.Styles)
            Return grid
        End Function

        ''' <summary>
        ''' Tab content: a 30 px search row holding the text box, a non-breaking space and the
        ''' button, then a divGrid wrapper around the grid.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivTabVisualizar() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            Me.divTabVisualizar = div
            div.ID = "divTabVisualizar"
            Dim searchBox As TextBox
            Dim searchButton As Button
            Dim grid As DevExpress.Web.ASPxGridView.ASPxGridView
            Dim parser As IParserAccessor = div
            ' These divs are literal HTML, not server controls, so server code cannot find them by
            ' ID.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(11, vbTab) & "        <div style=""height:30px; padding-bottom: 2px; background-color: #FFFFFF; padding-top:5px;"">" & vbCrLf & StrDup(12, vbTab) & "        "))
            searchBox = Me.__BuildControltxtPesquisa()
            parser.AddParsedSubObject(searchBox)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & StrDup(12, vbTab) & "          "))
            searchButton = Me.__BuildControlbtnPesquisa()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(11, vbTab) & "        </div>" & vbCrLf & StrDup(11, vbTab) & "        <div id=""divGrid"" style=""position:relative;margin:1px auto 0px auto;"" >" & vbCrLf & StrDup(12, vbTab) & "        "))
            grid = Me.__BuildControlgrdVisualiza()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(11, vbTab) & "        </div>" & vbCrLf & StrDup(10, vbTab) & "        "))
            Return div
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlContentControl2() As DevExpress.Web.ASPxClasses.ContentControl
            Dim content As New DevExpress.Web.ASPxClasses.ContentControl()
            Me.ContentControl2 = content
            content.ApplyStyleSheetSkin(Me)
            content.ID = "ContentControl2"
            CType(content, IAttributeAccessor).SetAttribute("SupportsDisabledAttribute", "True")
            Dim div As HtmlGenericControl
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl("                                    " & vbCrLf & StrDup(10, vbTab) & "        "))
            div = Me.__BuildControldivTabVisualizar()
            parser.AddParsedSubObject(div)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(9, vbTab) & "        "))
            Return content
        End Function

        ''' <summary>
        ''' Puts ContentControl2 into the tab page as its only content.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control13(ByVal __ctrl As DevExpress.Web.ASPxClasses.ContentControlCollection)
            Dim content As DevExpress.Web.ASPxClasses.ContentControl = Me.__BuildControlContentControl2()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control12() As DevExpress.Web.ASPxTabControl.TabPage
            Dim page As New DevExpress.Web.ASPxTabControl.TabPage()
            ' The name "tab2" lets code look the page up by name; as the only page added, it also
            ' sits at index 0.
            page.Name = "tab2"
            page.Text = "Visualizar"
            Me.__BuildControl__control13(page.ContentCollection)
            Return page
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control11(ByVal __ctrl As DevExpress.Web.ASPxTabControl.TabPageCollection)
            Dim page As DevExpress.Web.ASPxTabControl.TabPage = Me.__BuildControl__control12()
            __ctrl.Add(page)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlASPxPageControl1() As DevExpress.Web.ASPxTabControl.ASPxPageControl
            Dim pageControl As New DevExpress.Web.ASPxTabControl.ASPxPageControl()
            Me.ASPxPageControl1 = pageControl
            pageControl.ApplyStyleSheetSkin(Me)
            pageControl.ID = "ASPxPageControl1"
            ' Index 0 is the only page added, so the Visualizar tab is active on the first render.
            pageControl.ActiveTabIndex = 0
            pageControl.ClientIDMode = ClientIDMode.AutoID
            CType(pageControl, IAttributeAccessor).SetAttribute("style", "margin:1px auto 3px auto;")
            ' The 380 px height fits inside the 390 px divConteudoLocal that holds this control.
            pageControl.Height = New Unit(380.0R, UnitType.Pixel)
            pageControl.Width = New Unit(600.0R, UnitType.Pixel)
            Me.__BuildControl__control11(pageControl.TabPages)
            Return pageControl
        End Function

        ''' <summary>
        ''' OnClientClick returns onOk()'s result, so when onOk() returns false the browser cancels
        ''' the submit and no postback happens.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlbtnOK() As Button
            Dim btn As New Button()
            Me.btnOK = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "btnOK"
            btn.Text = "OK"
            btn.Width = New Unit(100.0R, UnitType.Pixel)
            CType(btn, IAttributeAccessor).SetAttribute("Style", "display: inline-block; margin: 2px;")
            btn.OnClientClick = "return onOk();"
            Return btn
        End Function

        ''' <summary>
        ''' Same pattern as btnOK with onCancelar(): a false result cancels the submit.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlbtnCancelar() As Button
            Dim btn As New Button()
            Me.btnCancelar = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "btnCancelar"
            btn.Text = "Cancelar"
            btn.Width = New Unit(100.0R, UnitType.Pixel)
            CType(btn, IAttributeAccessor).SetAttribute("Style", "display: inline-block; margin: 2px;")
            btn.OnClientClick = "return onCancelar();"
            Return btn
        End Function

        ''' <summary>
        ''' VoltarMenu() is called without 'return', so its result cannot cancel the button's
        ''' submit.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlbtnSair() As Button
            Dim btn As New Button()
            Me.btnSair = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "btnSair"
            btn.Text = "Sair"
            btn.Width = New Unit(100.0R, UnitType.Pixel)
            CType(btn, IAttributeAccessor).SetAttribute("Style", "display: inline-block; margin: 2px;")
            btn.OnClientClick = "VoltarMenu();"
            Return btn
        End Function

        ''' <summary>
        ''' Body of the callback panel: the two hidden fields first, then the title and content divs
        ''' around the tab control, then a right-aligned bottom bar with OK, Cancelar and Sair.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlPanelContent1() As DevExpress.Web.ASPxPanel.PanelContent
            Dim content As New DevExpress.Web.ASPxPanel.PanelContent()
            Me.PanelContent1 = content
            content.ApplyStyleSheetSkin(Me)
            content.ID = "PanelContent1"
            CType(content, IAttributeAccessor).SetAttribute("SupportsDisabledAttribute", "True")
            Dim windowType, windowState As HiddenField
            Dim pageControl As DevExpress.Web.ASPxTabControl.ASPxPageControl
            Dim okButton, cancelButton, exitButton As Button
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
            windowType = Me.__BuildControlTipoJanela()
            parser.AddParsedSubObject(windowType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            windowState = Me.__BuildControlEstadoJanela()
            parser.AddParsedSubObject(windowState)
            ' The heading and the divPaginaLocal and divConteudoLocal wrappers are literal HTML;
            ' divConteudoLocal is fixed at 598 × 390 px and holds the page control.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & "        <div id=""divPaginaLocal"" style=""width:600px;"">" & vbCrLf & vbTab & vbTab & vbTab & "        <div class=""TituloAba"">Pesquisa de Tipo de Documento</div>" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & "        <div id=""divConteudoLocal"" style=""margin:0px auto 0px auto; width:598px;height:390px;"">" & vbCrLf & StrDup(5, vbTab) & "        "))
            pageControl = Me.__BuildControlASPxPageControl1()
            parser.AddParsedSubObject(pageControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & "        </div>" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & "        <div id=""divBotoesInferiorLocal"" style=""margin:1px auto 3px auto; width: 600px; height: 30px; padding-bottom: 2px; background-color: #FFFFFF; text-align:right;"">" & vbCrLf & StrDup(4, vbTab) & "        "))
            okButton = Me.__BuildControlbtnOK()
            parser.AddParsedSubObject(okButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(4, vbTab) & "        "))
            cancelButton = Me.__BuildControlbtnCancelar()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(4, vbTab) & "        "))
            exitButton = Me.__BuildControlbtnSair()
            parser.AddParsedSubObject(exitButton)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & vbTab & vbTab & vbTab & "        </div>" & vbCrLf & vbCrLf & vbTab & vbTab & "        </div>" & vbCrLf & vbCrLf & "                "))
            Return content
        End Function

        ''' <summary>
        ''' Adds PanelContent1 as the only item in the callback panel's collection.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control10(ByVal __ctrl As DevExpress.Web.ASPxPanel.PanelCollection)
            Dim content As DevExpress.Web.ASPxPanel.PanelContent = Me.__BuildControlPanelContent1()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlpnCallBack() As DevExpress.Web.ASPxCallbackPanel.ASPxCallbackPanel
            Dim panel As New DevExpress.Web.ASPxCallbackPanel.ASPxCallbackPanel()
            Me.pnCallBack = panel
            ' The panel is created inside UpdatePanel1's template, so its TemplateControl is
            ' pointed back at this page explicitly.
            panel.TemplateControl = Me
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = "pnCallBack"
            panel.Width = New Unit(600.0R, UnitType.Pixel)
            ' The global client-side name by which script addresses this panel and drives its
            ' callbacks.
            panel.ClientInstanceName = "pnCallBack"
            Me.__BuildControl__control10(panel.PanelCollection)
            Return panel
        End Function

        ''' <summary>
        ''' Template body for UpdatePanel1. It runs when the panel instantiates its content
        ''' template, receives the template container as __ctrl and places pnCallBack inside it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim panel As DevExpress.Web.ASPxCallbackPanel.ASPxCallbackPanel
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "        "))
            panel = Me.__BuildControlpnCallBack()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            Me.UpdatePanel1 = panel
            ' The whole subtree from pnCallBack down is built through this delegate, so fields
            ' such as pnCallBack, grdVisualiza and btnOK stay Nothing until UpdatePanel1
            ' instantiates the template.
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
            panel.ID = "UpdatePanel1"
            Return panel
        End Function

        ''' <summary>
        ''' Form body: the divLayout wrapper, with ScriptManager1 placed before UpdatePanel1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            Me.form1 = form
            form.ID = "form1"
            Dim manager As ScriptManager
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div  id=""divLayout"">" & vbCrLf & vbTab & vbTab))
            manager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbCrLf & "        "))
            panel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    </div>" & vbCrLf & vbCrLf & "    "))
            Return form
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As pesqtipodocumento_aspx)
            ' Called first, so the culture is in effect before any child control is created.
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            ' The doctype and html root are literal text; head and form are the only server
            ' controls at the root.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = Me.__BuildControlHead1()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & vbTab))
            form = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must come before the tree build, because the two resource-based literals in the head
            ' read through this pointer; offset 0 means their offsets count from the start of the
            ' resource.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Ties the response to the markup and code-behind paths loaded once in the
            ' constructor.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so later reads of form, query string or cookie values
            ' throw HttpRequestValidationException when they hold markup-like input.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            ' Fixed constant, the same for every instance and request of this page type.
            Return 1911016163
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Hands the request to the base Page, which runs the whole life cycle, including
            ' FrameworkInitialize above.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
