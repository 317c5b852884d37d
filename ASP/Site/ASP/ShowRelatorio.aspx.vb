Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports DevExpress.Web.ASPxClasses
Imports DevExpress.XtraReports.Web

Namespace ASP
''' <summary>
''' Page class that builds the report-printing screen entirely in code: a head with title and
''' stylesheet links, then a form holding a report toolbar above a report viewer, all added as child
''' controls in the order they render.
''' </summary>
Public Class showrelatorio_aspx
    Inherits Global.ShowRelatorio

    ''' <summary>
    ''' Set once by the constructor so the shared resource and dependency setup below runs only for
    ''' the first instance of this page type; later instances skip it and reuse the shared values.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the result of ReadStringResource; FrameworkInitialize passes it to
    ''' SetStringResourcePointer on every request, so it must be filled before any instance is
    ''' initialized.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped list of the markup and code files this page depends on, registered on each request
    ''' by AddWrappedFileDependencies in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    '''<summary>
    '''form1 control.
    '''</summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/ShowRelatorio.aspx"
        ' The guard is a plain shared Boolean with no lock, so two first requests may both run
        ' this block; each run computes the same values.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' VB array bounds are inclusive, so dependencies(1) gives two slots, one for the
            ' markup path and one for the code file path.
            Dim dependencies(1) As String
            dependencies(0) = "~/ShowRelatorio.aspx"
            dependencies(1) = "~/ShowRelatorio.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False turns off name-based event wiring, so methods such as Page_Load run only if
    ''' attached explicitly with Handles or AddHandler.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        ' Builds the title element with its text as a literal child rather than a property, so it
        ' renders as the inner text of the title tag.
        Dim title As New HtmlTitle()
        Dim parser As IParserAccessor = title
        parser.AddParsedSubObject(New LiteralControl("Tela de Impressão"))
        Return title
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        ' Each link builder sets rel and type through IAttributeAccessor because HtmlLink exposes
        ' only Href as a typed property; the order of the Href and attribute assignments does not
        ' affect the rendered tag.
        Dim link As New HtmlLink()
        Dim attributes As IAttributeAccessor = link
        attributes.SetAttribute("rel", "stylesheet")
        attributes.SetAttribute("type", "text/css")
        link.Href = "CSSEstilos/CSSPadraoPaginaIE9.css"
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim link As New HtmlLink()
        Dim attributes As IAttributeAccessor = link
        link.Href = "CSSEstilos/AjaxLoaderIE9.CSS"
        attributes.SetAttribute("rel", "stylesheet")
        attributes.SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim link As New HtmlLink()
        Dim attributes As IAttributeAccessor = link
        link.Href = "CSSEstilos/CSSPadraoPagina.css"
        attributes.SetAttribute("rel", "stylesheet")
        attributes.SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlLink
        Dim link As New HtmlLink()
        Dim attributes As IAttributeAccessor = link
        link.Href = "CSSEstilos/AjaxLoader.css"
        attributes.SetAttribute("rel", "stylesheet")
        attributes.SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As HtmlLink
        Dim link As New HtmlLink()
        Dim attributes As IAttributeAccessor = link
        link.Href = "CSSEstilos/CSSPadraoPagina.css"
        attributes.SetAttribute("rel", "stylesheet")
        attributes.SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As HtmlLink
        Dim link As New HtmlLink()
        Dim attributes As IAttributeAccessor = link
        link.Href = "CSSEstilos/AjaxLoader.css"
        attributes.SetAttribute("rel", "stylesheet")
        attributes.SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        ' The argument is the tag name, so this control renders as a head element and the page can
        ' reach it through Page.Header.
        Dim head As New HtmlHead("head")
        Dim title As HtmlTitle = __BuildControl__control3()
        Dim ie9Styles, ie9Loader, oldIeStyles, oldIeLoader, otherStyles, otherLoader As HtmlLink
        Dim parser As IParserAccessor = head
        parser.AddParsedSubObject(title)
        ' Literal children carry the conditional-comment markers, so the order of literals and
        ' links decides which link pair lands inside the IE 9 block, the below-IE-9 block and the
        ' not-IE block.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbCrLf & vbTab & "<!--[if IE 9]><!-->" & vbCrLf & vbTab & vbTab))
        ie9Styles = __BuildControl__control4()
        parser.AddParsedSubObject(ie9Styles)
        ie9Loader = __BuildControl__control5()
        parser.AddParsedSubObject(ie9Loader)
        ' Closes the IE 9 block and opens the below-IE-9 block; the next two links become its
        ' contents.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<![endif]-->" & vbCrLf & vbTab & vbCrLf & vbTab & "<!--[if lt IE 9]>" & vbCrLf & vbTab & vbTab))
        oldIeStyles = __BuildControl__control6()
        parser.AddParsedSubObject(oldIeStyles)
        oldIeLoader = __BuildControl__control7()
        parser.AddParsedSubObject(oldIeLoader)
        ' Closes the below-IE-9 block and opens the not-IE block, which holds the last stylesheet
        ' and loader pair.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<![endif]-->" & vbCrLf & vbTab & vbTab & vbCrLf & vbTab & "<!--[if !IE]><!-->" & vbCrLf & vbTab & vbTab))
        otherStyles = __BuildControl__control8()
        parser.AddParsedSubObject(otherStyles)
        otherLoader = __BuildControl__control9()
        parser.AddParsedSubObject(otherLoader)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<!--<![endif]-->" & vbCrLf & vbCrLf))
        Return head
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As ReportToolbarImages)
        ' The sprite path is app-relative through the tilde and keeps a {0} format placeholder in
        ' place of a fixed theme folder name.
        __ctrl.SpriteCssFilePath = "~/App_Themes/DevEx/{0}/sprite.css"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As ReportToolbarButton
        Dim button As New ReportToolbarButton()
        ' Item kinds, not text, decide what each toolbar entry does; Text only sets the visible
        ' caption, and entries built without it keep the toolbar's own caption.
        button.ItemKind = ReportToolbarItemKind.Search
        button.Text = "Localizar"
        Return button
    End Function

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

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As ReportToolbarButton
        Dim button As New ReportToolbarButton()
        ' First-page and previous-page buttons are built disabled, so they start unusable while
        ' every other navigation entry starts enabled.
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As ReportToolbarLabel
        Dim label As New ReportToolbarLabel()
        ' Together with the page-number combo, the "de" label and the read-only page-count box,
        ' this label forms the "Página N de M" group; __BuildControl__control11 must add the four
        ' items in that order for the text to read correctly.
        label.ItemKind = ReportToolbarItemKind.PageLabel
        label.Text = "Página"
        Return label
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As ReportToolbarComboBox
        Dim comboBox As New ReportToolbarComboBox()
        comboBox.ItemKind = ReportToolbarItemKind.PageNumber
        ' Width fixed at 65 pixels; the save-format combo further down uses 70.
        comboBox.Width = New Unit(65.0, UnitType.Pixel)
        Return comboBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As ReportToolbarLabel
        Dim label As New ReportToolbarLabel()
        label.ItemKind = ReportToolbarItemKind.OfLabel
        label.Text = "de"
        Return label
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As ReportToolbarTextBox
        Dim textBox As New ReportToolbarTextBox()
        ' Read-only because it shows the total page count, which the user cannot edit.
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As ListElement
        Dim element As New ListElement()
        ' Each export-format element stores only a Value string; __BuildControl__control29 adds
        ' them in a fixed order, which is the order the save-format combo lists them.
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal __ctrl As ListElementCollection)
        ' Fills the save-format list with nine entries, pdf first and png last; adding, removing
        ' or reordering calls here changes what the combo offers.
        Dim pdfElement As ListElement = __BuildControl__control30()
        __ctrl.Add(pdfElement)
        Dim xlsElement As ListElement = __BuildControl__control31()
        __ctrl.Add(xlsElement)
        Dim xlsxElement As ListElement = __BuildControl__control32()
        __ctrl.Add(xlsxElement)
        Dim rtfElement As ListElement = __BuildControl__control33()
        __ctrl.Add(rtfElement)
        Dim mhtElement As ListElement = __BuildControl__control34()
        __ctrl.Add(mhtElement)
        Dim htmlElement As ListElement = __BuildControl__control35()
        __ctrl.Add(htmlElement)
        Dim txtElement As ListElement = __BuildControl__control36()
        __ctrl.Add(txtElement)
        Dim csvElement As ListElement = __BuildControl__control37()
        __ctrl.Add(csvElement)
        Dim pngElement As ListElement = __BuildControl__control38()
        __ctrl.Add(pngElement)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As ReportToolbarComboBox
        Dim comboBox As New ReportToolbarComboBox()
        ' SaveFormat ties this combo to the two save buttons added just before it, which use the
        ' selected format when saving to disk or opening in a window.
        comboBox.ItemKind = ReportToolbarItemKind.SaveFormat
        comboBox.Width = New Unit(70.0, UnitType.Pixel)
        ' The list elements are added to the combo's own Elements collection, so the combo must
        ' exist before its entries are built.
        __BuildControl__control29(comboBox.Elements)
        Return comboBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As ReportToolbarItemCollection)
        ' Items render left to right in the order they are added: search, separator, print report,
        ' print page, separator, first, previous, page label, page number, "de", page count, next,
        ' last, separator, save to disk, save to window, save format, for seventeen entries in
        ' all.
        Dim searchButton As ReportToolbarButton = __BuildControl__control12()
        __ctrl.Add(searchButton)
        Dim ofLabel As ReportToolbarLabel
        Dim pageCountBox As ReportToolbarTextBox
        Dim nextPageButton, lastPageButton As ReportToolbarButton
        Dim saveSeparator As ReportToolbarSeparator
        Dim saveToDiskButton, saveToWindowButton As ReportToolbarButton
        Dim saveFormatBox As ReportToolbarComboBox
        Dim searchSeparator As ReportToolbarSeparator = __BuildControl__control13()
        __ctrl.Add(searchSeparator)
        Dim printReportButton As ReportToolbarButton = __BuildControl__control14()
        __ctrl.Add(printReportButton)
        Dim printPageButton As ReportToolbarButton = __BuildControl__control15()
        __ctrl.Add(printPageButton)
        Dim printSeparator As ReportToolbarSeparator = __BuildControl__control16()
        __ctrl.Add(printSeparator)
        Dim firstPageButton As ReportToolbarButton = __BuildControl__control17()
        __ctrl.Add(firstPageButton)
        Dim previousPageButton As ReportToolbarButton = __BuildControl__control18()
        __ctrl.Add(previousPageButton)
        Dim pageLabel As ReportToolbarLabel = __BuildControl__control19()
        __ctrl.Add(pageLabel)
        Dim pageNumberBox As ReportToolbarComboBox = __BuildControl__control20()
        __ctrl.Add(pageNumberBox)
        ofLabel = __BuildControl__control21()
        __ctrl.Add(ofLabel)
        pageCountBox = __BuildControl__control22()
        __ctrl.Add(pageCountBox)
        nextPageButton = __BuildControl__control23()
        __ctrl.Add(nextPageButton)
        lastPageButton = __BuildControl__control24()
        __ctrl.Add(lastPageButton)
        saveSeparator = __BuildControl__control25()
        __ctrl.Add(saveSeparator)
        saveToDiskButton = __BuildControl__control26()
        __ctrl.Add(saveToDiskButton)
        saveToWindowButton = __BuildControl__control27()
        __ctrl.Add(saveToWindowButton)
        saveFormatBox = __BuildControl__control28()
        __ctrl.Add(saveFormatBox)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control41(ByVal __ctrl As Margins)
        ' Three-pixel left and right margins for toolbar labels; top and bottom are left unset
        ' here, unlike the combo-box margins below, which set them to zero.
        __ctrl.MarginLeft = New Unit(3.0, UnitType.Pixel)
        __ctrl.MarginRight = New Unit(3.0, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(ByVal __ctrl As Margins)
        __ctrl.MarginLeft = New Unit(3.0, UnitType.Pixel)
        __ctrl.MarginRight = New Unit(3.0, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(ByVal __ctrl As ReportToolbarLabelStyle)
        __ctrl.ForeColor = System.Drawing.Color.Black
        __BuildControl__control41(__ctrl.Margins)
        __BuildControl__control42(__ctrl.Margins)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control44(ByVal __ctrl As Margins)
        ' Combo boxes get zero top and bottom margins and three-pixel side margins, so they line
        ' up vertically with the buttons around them.
        __ctrl.MarginBottom = New Unit(0.0, UnitType.Pixel)
        __ctrl.MarginLeft = New Unit(3.0, UnitType.Pixel)
        __ctrl.MarginRight = New Unit(3.0, UnitType.Pixel)
        __ctrl.MarginTop = New Unit(0.0, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control43(ByVal __ctrl As ReportToolbarComboBoxStyle)
        __BuildControl__control44(__ctrl.Margins)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control46(ByVal __ctrl As Margins)
        ' Text boxes, here the page-count box, get two-pixel side margins, slightly tighter than
        ' labels and combos.
        __ctrl.MarginLeft = New Unit(2.0, UnitType.Pixel)
        __ctrl.MarginRight = New Unit(2.0, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control45(ByVal __ctrl As ReportToolbarBoxStyle)
        __BuildControl__control46(__ctrl.Margins)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal __ctrl As ReportToolbarButtonStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Center
        __ctrl.VerticalAlign = VerticalAlign.Middle
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control39(ByVal __ctrl As ReportToolbarStyles)
        ' Style sheet path and CssPostfix are set together; the path keeps a {0} placeholder in
        ' the same form as the sprite path set on Images.
        __ctrl.CssFilePath = "~/App_Themes/DevEx/{0}/styles.css"
        __ctrl.CssPostfix = "DevEx"
        ' Each style group is set up by its own helper: label colour and margins, combo margins,
        ' text-box margins, then button alignment.
        __BuildControl__control40(__ctrl.LabelStyle)
        __BuildControl__control43(__ctrl.ComboBoxStyle)
        __BuildControl__control45(__ctrl.TextBoxStyle)
        __BuildControl__control47(__ctrl.ButtonStyle)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlReportToolbar1() As ReportToolbar
        Dim toolbar As New ReportToolbar()
        ' Stores the toolbar in the page's ReportToolbar1 member before further setup, so page
        ' code refers to this same instance.
        Me.ReportToolbar1 = toolbar
        ' Applies the skin first so that the explicit ID, width, font and other settings below
        ' override any skin values.
        toolbar.ApplyStyleSheetSkin(Me)
        toolbar.ID = "ReportToolbar1"
        toolbar.Width = New Unit(840.0, UnitType.Pixel)
        ' With default buttons off, only the items added by __BuildControl__control11 appear on
        ' the toolbar.
        toolbar.ShowDefaultButtons = False
        ' AutoID keeps the older naming-container ID scheme for this control regardless of the
        ' page-level ClientIDMode.
        toolbar.ClientIDMode = System.Web.UI.ClientIDMode.AutoID
        Dim fontNames(0) As String
        fontNames(0) = "Tahoma"
        toolbar.Font.Names = fontNames
        ' Font size is given in points (8pt Tahoma), while toolbar and viewer widths elsewhere are
        ' in pixels.
        toolbar.Font.Size = New FontUnit(New Unit(8.0, UnitType.Point))
        __BuildControl__control10(toolbar.Images)
        __BuildControl__control11(toolbar.Items)
        __BuildControl__control39(toolbar.Styles)
        ' The toolbar is linked to the viewer only inside this DataBinding handler, so the link
        ' exists only after DataBind runs on the toolbar or one of its ancestors; without that
        ' call the toolbar has no viewer to control.
        AddHandler toolbar.DataBinding, AddressOf Me.__DataBindingReportToolbar1
        Return toolbar
    End Function

    Public Sub __DataBindingReportToolbar1(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim bindingPage As Page
        ' The toolbar raising the event is passed as sender, so the cast cannot fail while this
        ' handler is attached only to ReportToolbar1.
        Dim toolbar As ReportToolbar = CType(sender, ReportToolbar)
        bindingPage = CType(toolbar.BindingContainer, Page)
        ' ReportViewer1 is assigned in __BuildControlReportViewer1, which runs after the toolbar
        ' is built but before any data binding, so the member is filled by the time this line
        ' executes.
        toolbar.ReportViewer = Me.ReportViewer1
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlReportViewer1() As ReportViewer
        Dim viewer As New ReportViewer()
        ' Stores the viewer in ReportViewer1, the member the toolbar's DataBinding handler reads
        ' to find the viewer it controls.
        Me.ReportViewer1 = viewer
        viewer.ApplyStyleSheetSkin(Me)
        viewer.ID = "ReportViewer1"
        Dim attributes As IAttributeAccessor = viewer
        ' Relative positioning with auto left and right margins centres the viewer horizontally
        ' inside its container div.
        attributes.SetAttribute("style", "position:relative; margin: 0px auto 0px auto;")
        Return viewer
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim form As New HtmlForm()
        Me.form1 = form
        form.ID = "form1"
        Dim toolbar As ReportToolbar
        Dim viewer As ReportViewer
        Dim parser As IParserAccessor = form
        ' The inner div is fixed at 840 pixels, the same width given to the toolbar, so toolbar
        ' and viewer share one column.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div>" & vbCrLf & "        <div id=""divPagina"" style=""position:relative; width:840px;"">" & vbCrLf & vbCrLf & "            "))
        ' The toolbar is built and added before the viewer, so it renders above the report and
        ' ReportViewer1 is still empty while the toolbar is being built.
        toolbar = __BuildControlReportToolbar1()
        parser.AddParsedSubObject(toolbar)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        viewer = __BuildControlReportViewer1()
        parser.AddParsedSubObject(viewer)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    "))
        Return form
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As showrelatorio_aspx)
        ' Culture is set before any control is created, so culture-sensitive values applied while
        ' building the tree use the request's culture.
        Me.InitializeCulture()
        Dim head As HtmlHead
        Dim form As HtmlForm
        Dim parser As IParserAccessor = __ctrl
        ' Emits the XHTML 1.0 Transitional doctype and the opening html tag as a literal ahead of
        ' the head control.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        head = __BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        form = __BuildControlform1()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base call must come first; the string resource pointer is set next, then the control
        ' tree is built, then the file dependencies are registered.
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation, so later reads of form fields, query string or cookies that
        ' contain markup-like input throw HttpRequestValidationException.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' A fixed constant, so every instance and request of this page type reports the same hash;
        ' the page framework uses this value when handling view state for the type.
        Return 1569981608
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Delegates request processing unchanged to the base class, which drives the page life
        ' cycle, including FrameworkInitialize above.
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
