' Stand-in for the DevExpress XtraReport, ReportViewer and ReportToolbar classes, the toolbar's
' items and styles, ListElement and Margins (not the real product). It has only the members the
' pages call. No report renderer is rebuilt: XtraReport is a plain class, the viewer shows the
' report's name (or a "no report" note) as its one-page document and caches that document
' through its CacheReportDocument / RestoreReportDocumentFromCache events; the toolbar draws its
' items, and only the print buttons act (window.print()).
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Text
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web.ASPxClasses

Namespace DevExpress.XtraReports.UI

    ''' <summary>
    ''' Holds only a name and lays out or prints nothing; the viewer shows this name as its whole
    ''' document, or the type name when the name is empty.
    ''' </summary>
    Public Class XtraReport
        Public Property Name As String = ""
    End Class

End Namespace

Namespace DevExpress.Web.ASPxClasses

    Public Class Margins
        Public Property MarginLeft As Unit
        Public Property MarginRight As Unit
        Public Property MarginTop As Unit
        Public Property MarginBottom As Unit
    End Class

    Public Class ListElement
        Public Property Value As Object
    End Class

    Public Class ListElementCollection
        Inherits Collection(Of ListElement)
    End Class

End Namespace

Namespace DevExpress.XtraReports.Web

    Public Class CacheReportDocumentEventArgs
        Inherits EventArgs

        Private ReadOnly _documento As String

        Friend Sub New(documento As String)
            _documento = documento
        End Sub

        ' Chave sob a qual a página guardou o documento; volta no RestoreReportDocumentFromCache.
        Public Property Key As String = ""

        ''' <summary>
        ''' The saved stream holds only the UTF-8 bytes of the shown text (the report's name), not a
        ''' serialized printed document as DevExpress's viewer saves.
        ''' </summary>
        Public Function SaveDocumentToMemoryStream() As MemoryStream
            Return New MemoryStream(Encoding.UTF8.GetBytes(_documento))
        End Function
    End Class

    Public Class RestoreReportDocumentFromCacheEventArgs
        Inherits EventArgs

        Friend Sub New(key As String)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As String
        Friend Property Documento As String

        ''' <summary>
        ''' Rewinds a seekable stream and reads all of it back as UTF-8 text, so only streams
        ''' written by SaveDocumentToMemoryStream here round-trip; DevExpress instead loads a saved
        ''' printed document.
        ''' </summary>
        Public Sub RestoreDocumentFromStream(stream As Stream)
            If stream.CanSeek Then stream.Position = 0
            Documento = New StreamReader(stream, Encoding.UTF8).ReadToEnd()
        End Sub
    End Class

    Public Class ReportViewer
        Inherits WebControl

        Private _documento As String

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Public Property Report As Global.DevExpress.XtraReports.UI.XtraReport
        Public Event CacheReportDocument As EventHandler(Of CacheReportDocumentEventArgs)
        Public Event RestoreReportDocumentFromCache As EventHandler(Of RestoreReportDocumentFromCacheEventArgs)

        Friend ReadOnly Property TemDocumento As Boolean
            Get
                Return _documento IsNot Nothing
            End Get
        End Property

        ' Num postback com chave guardada, pede o documento à página; senão, se há relatório, gera o
        ' documento (o nome do relatório) e o entrega à página para guardar.
        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            Dim chave As String = CStr(ViewState("Key"))
            If Page.IsPostBack AndAlso Not String.IsNullOrEmpty(chave) Then
                Dim restaura As New RestoreReportDocumentFromCacheEventArgs(chave)
                RaiseEvent RestoreReportDocumentFromCache(Me, restaura)
                _documento = restaura.Documento
            End If
            If _documento Is Nothing AndAlso Report IsNot Nothing Then
                _documento = If(String.IsNullOrEmpty(Report.Name), Report.GetType().Name, Report.Name)
                Dim guarda As New CacheReportDocumentEventArgs(_documento)
                RaiseEvent CacheReportDocument(Me, guarda)
                ViewState("Key") = guarda.Key
            End If
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            writer.Write("<div style=""border:1px solid #A0A0A0;background-color:#FFFFFF;padding:10px;"">")
            writer.Write(If(_documento Is Nothing, "Nenhum relatório para exibir.", Enc(_documento)))
            writer.Write("</div>")
        End Sub
    End Class

    Public Enum ReportToolbarItemKind
        Search
        PrintReport
        PrintPage
        FirstPage
        PreviousPage
        PageLabel
        PageNumber
        OfLabel
        PageCount
        NextPage
        LastPage
        SaveToDisk
        SaveToWindow
        SaveFormat
    End Enum

    Public MustInherit Class ReportToolbarItem
        Public Property ItemKind As ReportToolbarItemKind
    End Class

    Public Class ReportToolbarButton
        Inherits ReportToolbarItem
        Public Property Text As String = ""
        Public Property Enabled As Boolean = True
    End Class

    Public Class ReportToolbarSeparator
        Inherits ReportToolbarItem
    End Class

    Public Class ReportToolbarLabel
        Inherits ReportToolbarItem
        Public Property Text As String = ""
    End Class

    Public Class ReportToolbarComboBox
        Inherits ReportToolbarItem
        Public Property Width As Unit
        Public ReadOnly Property Elements As New ListElementCollection()
    End Class

    Public Class ReportToolbarTextBox
        Inherits ReportToolbarItem
        Public Property IsReadOnly As Boolean
    End Class

    Public Class ReportToolbarItemCollection
        Inherits Collection(Of ReportToolbarItem)
    End Class

    Public Class ReportToolbarImages
        Public Property SpriteCssFilePath As String = ""
    End Class

    Public Class ReportToolbarItemStyle
        Inherits Style
        Public ReadOnly Property Margins As New Margins()

        Friend Function CssItem(Optional alinhamento As HorizontalAlign = HorizontalAlign.NotSet) As String
            Return Css(Me, alinhamento) & UnitCss("margin-left", Margins.MarginLeft) & UnitCss("margin-right", Margins.MarginRight) &
                UnitCss("margin-top", Margins.MarginTop) & UnitCss("margin-bottom", Margins.MarginBottom)
        End Function
    End Class

    Public Class ReportToolbarLabelStyle
        Inherits ReportToolbarItemStyle
    End Class

    Public Class ReportToolbarBoxStyle
        Inherits ReportToolbarItemStyle
    End Class

    Public Class ReportToolbarComboBoxStyle
        Inherits ReportToolbarBoxStyle
    End Class

    Public Class ReportToolbarButtonStyle
        Inherits ReportToolbarItemStyle
        Public Property HorizontalAlign As HorizontalAlign
        Public Property VerticalAlign As VerticalAlign
    End Class

    Public Class ReportToolbarStyles
        ''' <summary>
        ''' CssFilePath and CssPostfix, like Images.SpriteCssFilePath, are stored but never read, so
        ''' no theme stylesheet or sprite is linked, unlike DevExpress.
        ''' </summary>
        Public Property CssFilePath As String = ""
        Public Property CssPostfix As String = ""
        Public ReadOnly Property LabelStyle As New ReportToolbarLabelStyle()
        Public ReadOnly Property ComboBoxStyle As New ReportToolbarComboBoxStyle()
        Public ReadOnly Property TextBoxStyle As New ReportToolbarBoxStyle()
        Public ReadOnly Property ButtonStyle As New ReportToolbarButtonStyle()
    End Class

    Public Class ReportToolbar
        Inherits WebControl

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Public Property ReportViewer As ReportViewer
        ''' <summary>
        ''' ShowDefaultButtons is never read, so an empty Items collection renders an empty div,
        ''' whereas DevExpress's toolbar then shows its standard buttons.
        ''' </summary>
        Public Property ShowDefaultButtons As Boolean = True
        Public ReadOnly Property Images As New ReportToolbarImages()
        Public ReadOnly Property Items As New ReportToolbarItemCollection()
        Public ReadOnly Property Styles As New ReportToolbarStyles()

        ' O visualizador vem, como nas páginas, da ligação feita no evento DataBinding; sem DataBind
        ' da página, o próprio toolbar dispara essa ligação.
        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            If ReportViewer Is Nothing Then DataBind()
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Dim temDocumento As Boolean = ReportViewer IsNot Nothing AndAlso ReportViewer.TemDocumento
            Dim estiloBotao As ReportToolbarButtonStyle = Styles.ButtonStyle
            Dim h As New StringBuilder()
            For Each item As ReportToolbarItem In Items
                If TypeOf item Is ReportToolbarButton Then
                    Dim botao As ReportToolbarButton = DirectCast(item, ReportToolbarButton)
                    Dim imprime As Boolean = item.ItemKind = ReportToolbarItemKind.PrintReport OrElse item.ItemKind = ReportToolbarItemKind.PrintPage
                    Dim rotulo As String = If(botao.Text <> "", botao.Text, RotuloPadrao(item.ItemKind))
                    h.Append("<button type=""button"" title=""").Append(Enc(rotulo)).Append(""" style=""")
                    h.Append(estiloBotao.CssItem(estiloBotao.HorizontalAlign)).Append(If(estiloBotao.VerticalAlign <> VerticalAlign.NotSet, "vertical-align:" & estiloBotao.VerticalAlign.ToString().ToLowerInvariant() & ";", "")).Append("""")
                    h.Append(If(imprime AndAlso botao.Enabled AndAlso temDocumento, " onclick=""window.print();return false;""", " disabled=""disabled"""))
                    h.Append(">").Append(Enc(rotulo)).Append("</button>")
                ElseIf TypeOf item Is ReportToolbarSeparator Then
                    h.Append("<span style=""display:inline-block;width:1px;height:16px;margin:0 4px;vertical-align:middle;background-color:#A0A0A0;""></span>")
                ElseIf TypeOf item Is ReportToolbarLabel Then
                    h.Append("<span style=""").Append(Styles.LabelStyle.CssItem()).Append(""">")
                    h.Append(Enc(DirectCast(item, ReportToolbarLabel).Text)).Append("</span>")
                ElseIf TypeOf item Is ReportToolbarComboBox Then
                    Dim combo As ReportToolbarComboBox = DirectCast(item, ReportToolbarComboBox)
                    h.Append("<select disabled=""disabled"" style=""").Append(UnitCss("width", combo.Width)).Append(Styles.ComboBoxStyle.CssItem()).Append(""">")
                    ' Page number and page count are fixed (one page when a document exists, a
                    ' count of 0 otherwise) and the page box stays disabled, whereas DevExpress
                    ' shows the real page count and lets the user pick a page.
                    If item.ItemKind = ReportToolbarItemKind.PageNumber AndAlso temDocumento Then h.Append("<option>1</option>")
                    For Each elemento As ListElement In combo.Elements
                        h.Append("<option>").Append(Enc(Convert.ToString(elemento.Value))).Append("</option>")
                    Next
                    h.Append("</select>")
                ElseIf TypeOf item Is ReportToolbarTextBox Then
                    h.Append("<input type=""text"" size=""3""").Append(If(DirectCast(item, ReportToolbarTextBox).IsReadOnly, " readonly=""readonly""", ""))
                    h.Append(" value=""").Append(If(item.ItemKind = ReportToolbarItemKind.PageCount, If(temDocumento, "1", "0"), "")).Append("""")
                    h.Append(" style=""").Append(Styles.TextBoxStyle.CssItem()).Append(""" />")
                End If
            Next
            writer.Write(h.ToString())
        End Sub

        Private Shared Function RotuloPadrao(tipo As ReportToolbarItemKind) As String
            Select Case tipo
                Case ReportToolbarItemKind.Search : Return "Localizar"
                Case ReportToolbarItemKind.PrintReport : Return "Imprimir"
                Case ReportToolbarItemKind.PrintPage : Return "Imprimir página"
                Case ReportToolbarItemKind.FirstPage : Return "Primeira página"
                Case ReportToolbarItemKind.PreviousPage : Return "Página anterior"
                Case ReportToolbarItemKind.NextPage : Return "Próxima página"
                Case ReportToolbarItemKind.LastPage : Return "Última página"
                Case ReportToolbarItemKind.SaveToDisk : Return "Salvar"
                Case ReportToolbarItemKind.SaveToWindow : Return "Abrir em nova janela"
                Case Else : Return tipo.ToString()
            End Select
        End Function
    End Class

End Namespace
