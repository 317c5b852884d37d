' Builds a report display page entirely in code: an XHTML head with a title and
' browser-conditional stylesheet links, then a form that holds a DevExpress report toolbar and
' report viewer inside a fixed 1180px container. FrameworkInitialize starts construction through
' __BuildControlTree, which calls builder functions from the top down. Each builder creates one
' control or item, sets its properties, calls the builders for its children, and returns it so the
' caller can append it to its parent in document order. The toolbar and viewer are stored in the
' inherited ReportToolbar1 and ReportViewer1 members, and the toolbar is linked to the viewer only
' when its DataBinding event fires. The only shared state is the file dependency list, which the
' first instance computes.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports DevExpress.Web.ASPxClasses
Imports DevExpress.XtraReports.Web

Namespace ASP

    ''' <summary>
    ''' Serves the request for the page and inherits the page logic from ShowRelatorioPaisagem; on
    ''' top of that it adds control-tree construction, file dependencies and request validation.
    ''' </summary>
    Public Class showrelatoriopaisagem_aspx
        Inherits Global.ShowRelatorioPaisagem

        ''' <summary>
        ''' Holds the server form built in __BuildControlform1; WithEvents lets Handles clauses in
        ''' the inherited class attach to it.
        ''' </summary>
        Protected WithEvents form1 As HtmlForm

        ''' <summary>
        ''' Shared across all instances, so the dependency list below is wrapped on the first
        ''' construction in the application domain and then reused by every later instance.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Typed as Object because it is never inspected here, only handed back to
        ''' AddWrappedFileDependencies in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Gives the page its application-relative identity, against which "~" paths and
            ' relative URLs such as the CSSEstilos links are resolved.
            Me.AppRelativeVirtualPath = "~/ShowRelatorioPaisagem.aspx"
            If Not showrelatoriopaisagem_aspx.__initialized Then
                ' An upper bound of 1 gives two slots: the markup file and its code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/ShowRelatorioPaisagem.aspx"
                dependencies(1) = "~/ShowRelatorioPaisagem.aspx.vb"
                ' Converts the virtual paths into the wrapped form that AddWrappedFileDependencies
                ' accepts, so the conversion runs once instead of on every request.
                showrelatoriopaisagem_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                showrelatoriopaisagem_aspx.__initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off the wiring of Page_ methods by name, so the inherited class
        ''' must hook page events explicitly (Handles clauses or overrides) for them to run.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The title text is added as a parsed literal child, the same way markup content would be
        ''' added, rather than through a property.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("Tela de Impressão"))
            Return title
        End Function

        ''' <summary>
        ''' Builds the stylesheet link for the IE 9 block; rel and type are written as raw
        ''' attributes, while Href goes through the property so it is resolved as a URL.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As New HtmlLink()
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            link.Href = "CSSEstilos/CSSPadraoPaginaIE9.css"
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/AjaxLoaderIE9.CSS"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' Builds the stylesheet link for the old-IE block; it points at the same file as control8,
        ''' while the IE 9 block uses the IE9-suffixed files.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/CSSPadraoPagina.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/AjaxLoader.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' A separate instance is still needed even though it matches control6, because a control
        ''' can belong to only one parent and each conditional block needs its own link.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/CSSPadraoPagina.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/AjaxLoader.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' The head's children are appended in this order: title, IE 9 block, below-IE 9 block,
        ''' non-IE block; the literal controls carry the conditional comment markers, so moving a
        ''' link across one of them changes which browsers use it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim title As HtmlTitle = Me.__BuildControl__control3()
            Dim linkIE9Style As HtmlLink
            Dim linkIE9Loader As HtmlLink
            Dim linkOldIEStyle As HtmlLink
            Dim linkOldIELoader As HtmlLink
            Dim linkOtherStyle As HtmlLink
            Dim linkOtherLoader As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbCrLf & vbTab & "<!--[if IE 9]><!-->" & vbCrLf & vbTab & vbTab))
            linkIE9Style = Me.__BuildControl__control4()
            parser.AddParsedSubObject(linkIE9Style)
            linkIE9Loader = Me.__BuildControl__control5()
            parser.AddParsedSubObject(linkIE9Loader)
            ' To browsers that do not read conditional comments this block is an ordinary HTML
            ' comment; its links are still rendered by the server, but such browsers do not apply
            ' them.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<![endif]-->" & vbCrLf & vbTab & vbCrLf & vbTab & "<!--[if lt IE 9]>" & vbCrLf & vbTab & vbTab))
            linkOldIEStyle = Me.__BuildControl__control6()
            parser.AddParsedSubObject(linkOldIEStyle)
            linkOldIELoader = Me.__BuildControl__control7()
            parser.AddParsedSubObject(linkOldIELoader)
            ' In the reveal form `<!--[if !IE]><!-->` ... `<!--<![endif]-->`, browsers that do not
            ' read conditional comments see the links, while IE versions that read them skip the
            ' block.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<![endif]-->" & vbCrLf & vbTab & vbTab & vbCrLf & vbTab & "<!--[if !IE]><!-->" & vbCrLf & vbTab & vbTab))
            linkOtherStyle = Me.__BuildControl__control8()
            parser.AddParsedSubObject(linkOtherStyle)
            linkOtherLoader = Me.__BuildControl__control9()
            parser.AddParsedSubObject(linkOtherLoader)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<!--<![endif]-->" & vbCrLf & vbCrLf))
            Return head
        End Function

        ''' <summary>
        ''' The sprite path keeps its {0} placeholder unformatted; the toolbar resolves the path
        ''' itself, so this method only stores the pattern.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As ReportToolbarImages)
            __ctrl.SpriteCssFilePath = "~/App_Themes/DevEx/{0}/sprite.css"
        End Sub

        ''' <summary>
        ''' ItemKind selects the built-in toolbar behaviour; Text only relabels it, and items
        ''' without Text are left at their defaults.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ReportToolbarButton
            Dim button As New ReportToolbarButton()
            button.ItemKind = ReportToolbarItemKind.Search
            button.Text = "Localizar"
            Return button
        End Function

        ''' <summary>
        ''' Separators carry no settings; three instances split the toolbar into search, printing,
        ''' navigation and saving groups.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As ReportToolbarSeparator
            Dim separator As New ReportToolbarSeparator()
            Return separator
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As ReportToolbarButton
            Dim button As New ReportToolbarButton()
            button.ItemKind = ReportToolbarItemKind.PrintReport
            button.Text = "Imprimir"
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As ReportToolbarButton
            Dim button As New ReportToolbarButton()
            button.ItemKind = ReportToolbarItemKind.PrintPage
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As ReportToolbarSeparator
            Dim separator As New ReportToolbarSeparator()
            Return separator
        End Function

        ''' <summary>
        ''' First and Previous are the only items created with Enabled = False; Next and Last keep
        ''' their default enabled state.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As ReportToolbarButton
            Dim button As New ReportToolbarButton()
            button.Enabled = False
            button.ItemKind = ReportToolbarItemKind.FirstPage
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As ReportToolbarButton
            Dim button As New ReportToolbarButton()
            button.Enabled = False
            button.ItemKind = ReportToolbarItemKind.PreviousPage
            Return button
        End Function

        ''' <summary>
        ''' This label, the page number combo, the "de" label and the page count box render together
        ''' as, for example, "Página 3 de 12".
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As ReportToolbarLabel
            Dim label As New ReportToolbarLabel()
            label.ItemKind = ReportToolbarItemKind.PageLabel
            label.Text = "Página"
            Return label
        End Function

        ''' <summary>
        ''' 65px is enough for the page-number dropdown; the save-format combo gets 70px.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As ReportToolbarComboBox
            Dim comboBox As New ReportToolbarComboBox()
            comboBox.ItemKind = ReportToolbarItemKind.PageNumber
            comboBox.Width = New Unit(65.0R, UnitType.Pixel)
            Return comboBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As ReportToolbarLabel
            Dim label As New ReportToolbarLabel()
            label.ItemKind = ReportToolbarItemKind.OfLabel
            label.Text = "de"
            Return label
        End Function

        ''' <summary>
        ''' Read-only because the count is display-only; page changes go through the page number
        ''' combo and the navigation buttons.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As ReportToolbarTextBox
            Dim textBox As New ReportToolbarTextBox()
            textBox.IsReadOnly = True
            textBox.ItemKind = ReportToolbarItemKind.PageCount
            Return textBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As ReportToolbarButton
            Dim button As New ReportToolbarButton()
            button.ItemKind = ReportToolbarItemKind.NextPage
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As ReportToolbarButton
            Dim button As New ReportToolbarButton()
            button.ItemKind = ReportToolbarItemKind.LastPage
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As ReportToolbarSeparator
            Dim separator As New ReportToolbarSeparator()
            Return separator
        End Function

        ''' <summary>
        ''' SaveToDisk and SaveToWindow sit right before the SaveFormat combo that lists the export
        ''' formats.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As ReportToolbarButton
            Dim button As New ReportToolbarButton()
            button.ItemKind = ReportToolbarItemKind.SaveToDisk
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As ReportToolbarButton
            Dim button As New ReportToolbarButton()
            button.ItemKind = ReportToolbarItemKind.SaveToWindow
            Return button
        End Function

        ''' <summary>
        ''' Each ListElement value is a format key for the SaveFormat combo; one builder per format.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As ListElement
            Dim element As New ListElement()
            element.Value = "pdf"
            Return element
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As ListElement
            Dim element As New ListElement()
            element.Value = "xls"
            Return element
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As ListElement
            Dim element As New ListElement()
            element.Value = "xlsx"
            Return element
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As ListElement
            Dim element As New ListElement()
            element.Value = "rtf"
            Return element
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As ListElement
            Dim element As New ListElement()
            element.Value = "mht"
            Return element
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As ListElement
            Dim element As New ListElement()
            element.Value = "html"
            Return element
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As ListElement
            Dim element As New ListElement()
            element.Value = "txt"
            Return element
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As ListElement
            Dim element As New ListElement()
            element.Value = "csv"
            Return element
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As ListElement
            Dim element As New ListElement()
            element.Value = "png"
            Return element
        End Function

        ''' <summary>
        ''' Adds nine formats in the order pdf, xls, xlsx, rtf, mht, html, txt, csv, png, which is
        ''' also the dropdown order; adding a format takes a new builder plus one Add here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control29(ByVal __ctrl As ListElementCollection)
            Dim pdfElement As ListElement = Me.__BuildControl__control30()
            __ctrl.Add(pdfElement)
            Dim xlsElement As ListElement = Me.__BuildControl__control31()
            __ctrl.Add(xlsElement)
            Dim xlsxElement As ListElement = Me.__BuildControl__control32()
            __ctrl.Add(xlsxElement)
            Dim rtfElement As ListElement = Me.__BuildControl__control33()
            __ctrl.Add(rtfElement)
            Dim mhtElement As ListElement = Me.__BuildControl__control34()
            __ctrl.Add(mhtElement)
            Dim htmlElement As ListElement = Me.__BuildControl__control35()
            __ctrl.Add(htmlElement)
            Dim txtElement As ListElement = Me.__BuildControl__control36()
            __ctrl.Add(txtElement)
            Dim csvElement As ListElement = Me.__BuildControl__control37()
            __ctrl.Add(csvElement)
            Dim pngElement As ListElement = Me.__BuildControl__control38()
            __ctrl.Add(pngElement)
        End Sub

        ''' <summary>
        ''' The elements are filled through the combo's own Elements collection before the combo is
        ''' returned, so it is complete when added to the toolbar.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As ReportToolbarComboBox
            Dim comboBox As New ReportToolbarComboBox()
            comboBox.ItemKind = ReportToolbarItemKind.SaveFormat
            comboBox.Width = New Unit(70.0R, UnitType.Pixel)
            Me.__BuildControl__control29(comboBox.Elements)
            Return comboBox
        End Function

        ''' <summary>
        ''' The order of the Add calls is the left-to-right order on the toolbar, 17 items in all.
        ''' Because ShowDefaultButtons is False, this list is the whole toolbar.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As ReportToolbarItemCollection)
            Dim searchButton As ReportToolbarButton = Me.__BuildControl__control12()
            __ctrl.Add(searchButton)
            Dim ofLabel As ReportToolbarLabel
            Dim pageCountTextBox As ReportToolbarTextBox
            Dim nextPageButton As ReportToolbarButton
            Dim lastPageButton As ReportToolbarButton
            Dim saveSeparator As ReportToolbarSeparator
            Dim saveToDiskButton As ReportToolbarButton
            Dim saveToWindowButton As ReportToolbarButton
            Dim saveFormatComboBox As ReportToolbarComboBox
            Dim searchSeparator As ReportToolbarSeparator = Me.__BuildControl__control13()
            __ctrl.Add(searchSeparator)
            Dim printReportButton As ReportToolbarButton = Me.__BuildControl__control14()
            __ctrl.Add(printReportButton)
            Dim printPageButton As ReportToolbarButton = Me.__BuildControl__control15()
            __ctrl.Add(printPageButton)
            Dim printSeparator As ReportToolbarSeparator = Me.__BuildControl__control16()
            __ctrl.Add(printSeparator)
            Dim firstPageButton As ReportToolbarButton = Me.__BuildControl__control17()
            __ctrl.Add(firstPageButton)
            Dim previousPageButton As ReportToolbarButton = Me.__BuildControl__control18()
            __ctrl.Add(previousPageButton)
            Dim pageLabel As ReportToolbarLabel = Me.__BuildControl__control19()
            __ctrl.Add(pageLabel)
            Dim pageNumberComboBox As ReportToolbarComboBox = Me.__BuildControl__control20()
            __ctrl.Add(pageNumberComboBox)
            ofLabel = Me.__BuildControl__control21()
            __ctrl.Add(ofLabel)
            pageCountTextBox = Me.__BuildControl__control22()
            __ctrl.Add(pageCountTextBox)
            nextPageButton = Me.__BuildControl__control23()
            __ctrl.Add(nextPageButton)
            lastPageButton = Me.__BuildControl__control24()
            __ctrl.Add(lastPageButton)
            saveSeparator = Me.__BuildControl__control25()
            __ctrl.Add(saveSeparator)
            saveToDiskButton = Me.__BuildControl__control26()
            __ctrl.Add(saveToDiskButton)
            saveToWindowButton = Me.__BuildControl__control27()
            __ctrl.Add(saveToWindowButton)
            saveFormatComboBox = Me.__BuildControl__control28()
            __ctrl.Add(saveFormatComboBox)
        End Sub

        ''' <summary>
        ''' control41 and control42 both write the same 3px left and right margins to the same
        ''' Margins object, so labels end with 3px on each side.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control41(ByVal __ctrl As Margins)
            __ctrl.MarginLeft = New Unit(3.0R, UnitType.Pixel)
            __ctrl.MarginRight = New Unit(3.0R, UnitType.Pixel)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control42(ByVal __ctrl As Margins)
            __ctrl.MarginLeft = New Unit(3.0R, UnitType.Pixel)
            __ctrl.MarginRight = New Unit(3.0R, UnitType.Pixel)
        End Sub

        ''' <summary>
        ''' Labels get black text plus the horizontal spacing set by the two margin builders.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control40(ByVal __ctrl As ReportToolbarLabelStyle)
            __ctrl.ForeColor = System.Drawing.Color.Black
            Me.__BuildControl__control41(__ctrl.Margins)
            Me.__BuildControl__control42(__ctrl.Margins)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control44(ByVal __ctrl As Margins)
            __ctrl.MarginBottom = New Unit(0.0R, UnitType.Pixel)
            __ctrl.MarginLeft = New Unit(3.0R, UnitType.Pixel)
            __ctrl.MarginRight = New Unit(3.0R, UnitType.Pixel)
            __ctrl.MarginTop = New Unit(0.0R, UnitType.Pixel)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control43(ByVal __ctrl As ReportToolbarComboBoxStyle)
            ' The values are the same as the label spacing, plus zero vertical margins.
            Me.__BuildControl__control44(__ctrl.Margins)
        End Sub

        ''' <summary>
        ''' The page count text box gets 2px side margins, slightly tighter than the 3px used for
        ''' labels and combos.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control46(ByVal __ctrl As Margins)
            __ctrl.MarginLeft = New Unit(2.0R, UnitType.Pixel)
            __ctrl.MarginRight = New Unit(2.0R, UnitType.Pixel)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control45(ByVal __ctrl As ReportToolbarBoxStyle)
            Me.__BuildControl__control46(__ctrl.Margins)
        End Sub

        ''' <summary>
        ''' Centres button content both ways inside its cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(ByVal __ctrl As ReportToolbarButtonStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
            __ctrl.VerticalAlign = System.Web.UI.WebControls.VerticalAlign.Middle
        End Sub

        ''' <summary>
        ''' The CssFilePath here and the sprite path in control10 both point into the DevEx theme
        ''' folder that matches CssPostfix, so a theme change touches all three values.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control39(ByVal __ctrl As ReportToolbarStyles)
            __ctrl.CssFilePath = "~/App_Themes/DevEx/{0}/styles.css"
            __ctrl.CssPostfix = "DevEx"
            Me.__BuildControl__control40(__ctrl.LabelStyle)
            Me.__BuildControl__control43(__ctrl.ComboBoxStyle)
            Me.__BuildControl__control45(__ctrl.TextBoxStyle)
            Me.__BuildControl__control47(__ctrl.ButtonStyle)
        End Sub

        ''' <summary>
        ''' The toolbar is stored in ReportToolbar1 before it is configured, so inherited code sees
        ''' the same instance. ApplyStyleSheetSkin runs before the explicit settings, so those
        ''' settings override any theme skin values.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlReportToolbar1() As ReportToolbar
            Dim toolbar As New ReportToolbar()
            Me.ReportToolbar1 = toolbar
            toolbar.ApplyStyleSheetSkin(Me)
            toolbar.ID = "ReportToolbar1"
            ' 1180px equals the width of divPagina in the form markup, so the toolbar spans the
            ' container exactly.
            toolbar.Width = New Unit(1180.0R, UnitType.Pixel)
            toolbar.ShowDefaultButtons = False
            ' AutoID overrides the page or configuration ClientIDMode for this control alone.
            toolbar.ClientIDMode = ClientIDMode.AutoID
            ' A one-element array because Font.Names takes a list of fallback names; only Tahoma
            ' is given.
            Dim fontNames(0) As String
            fontNames(0) = "Tahoma"
            toolbar.Font.Names = fontNames
            toolbar.Font.Size = New FontUnit(New Unit(8.0R, UnitType.Point))
            Me.__BuildControl__control10(toolbar.Images)
            Me.__BuildControl__control11(toolbar.Items)
            Me.__BuildControl__control39(toolbar.Styles)
            ' The handler runs only when DataBind reaches the toolbar; if nothing calls DataBind,
            ' the toolbar never gets its viewer.
            AddHandler toolbar.DataBinding, AddressOf Me.__DataBindingReportToolbar1
            Return toolbar
        End Function

        ''' <summary>
        ''' Links the toolbar to the viewer at data-binding time. The viewer is built after the
        ''' toolbar in __BuildControlform1, so ReportViewer1 is still unset when the toolbar is
        ''' built. The cast throws InvalidCastException if the toolbar's binding container is not a
        ''' Page.
        ''' </summary>
        Public Sub __DataBindingReportToolbar1(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As Page
            Dim target As ReportToolbar = CType(sender, ReportToolbar)
            container = CType(target.BindingContainer, Page)
            target.ReportViewer = Me.ReportViewer1
        End Sub

        ''' <summary>
        ''' The viewer is stored in ReportViewer1 before it is configured; its inline style uses
        ''' relative positioning, and auto left and right margins centre it within divPagina.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlReportViewer1() As ReportViewer
            Dim viewer As New ReportViewer()
            Me.ReportViewer1 = viewer
            viewer.ApplyStyleSheetSkin(Me)
            viewer.ID = "ReportViewer1"
            CType(viewer, IAttributeAccessor).SetAttribute("style", "position:relative; margin: 0px auto 0px auto;")
            Return viewer
        End Function

        ''' <summary>
        ''' Wraps the toolbar and viewer in nested divs, the inner one fixed at 1180px; the toolbar
        ''' is appended before the viewer, so it renders above it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            Me.form1 = form
            form.ID = "form1"
            Dim toolbar As ReportToolbar
            Dim viewer As ReportViewer
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div>" & vbCrLf & "        <div id=""divPagina"" style=""position:relative; width:1180px;"">" & vbCrLf & vbCrLf & "            "))
            toolbar = Me.__BuildControlReportToolbar1()
            parser.AddParsedSubObject(toolbar)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            viewer = Me.__BuildControlReportViewer1()
            parser.AddParsedSubObject(viewer)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    "))
            Return form
        End Function

        ''' <summary>
        ''' InitializeCulture runs first so the request culture is set before any control is built.
        ''' The append order here is the rendering order: doctype and html open, head, body open,
        ''' form, closing tags. The XHTML 1.0 Transitional doctype puts browsers into standards
        ''' mode.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As showrelatoriopaisagem_aspx)
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = Me.__BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Order matters here: the base runs first, then the tree is built, then the .aspx and .vb
        ''' dependencies are registered so changes to either file are detected. ValidateInput comes
        ''' last and makes later reads of Form, QueryString and Cookies throw
        ''' HttpRequestValidationException on markup-like input.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(showrelatoriopaisagem_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed constant that identifies this page type to the framework, including in
        ''' its view state handling; changing it can make view state posted earlier fail to load.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1569981608
        End Function

        ''' <summary>
        ''' Passes the context unchanged to the base page pipeline, which calls FrameworkInitialize
        ''' and runs the page lifecycle.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
