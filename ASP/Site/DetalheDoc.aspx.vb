' Shows the search-detail rows of one document in a grid and lets the user open that document's
' PDF in a new window. On every request, Page_Init fills the grid from a DataTable cached in
' session, and queries the business layer only when that table is empty. Page_Load copies the
' window type and file name into hidden fields on the first visit. The OK button later reads the
' file name back and opens Visualiza_Pdf.aspx with it as the Arq parameter.
Imports System.Drawing

Imports System.Web
Imports System.Web.UI

Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Imports DevExpress.Web.ASPxClasses
Imports DevExpress.Web.ASPxEditors
Imports DevExpress.Web.ASPxGridView
Imports DevExpress.XtraPrinting
Imports DevExpress.Web.ASPxTabControl


Imports Sydavia.SED

Partial Public Class DetalheDoc
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' The value is cast straight from session and never created here, so AppParametros must
    ''' already be in session when this page runs.
    ''' </summary>
    Private ReadOnly Property AppWebParametros() As AppParametros
        Get
            Return DirectCast(Session("AppParametros"), AppParametros)
        End Get
    End Property

    ''' <summary>
    ''' Binding here on every request, postbacks included, gives the grid its rows and columns
    ''' before Page_Load and any click handler run.
    ''' </summary>
    Protected Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        AtualizaGrid()

    End Sub

    Protected Sub AtualizaGrid()
        Dim objDocBus As Sydavia.SED.DetalheDoc
        Dim strEmpresa As String, strCodigo As String, strItem As String
        Dim strBusca As String


        ' Session must already hold a DataTable under this key, or this line throws. Zero rows
        ' triggers a reload, so an empty search result queries the data store again on each
        ' request, while a non-empty table is reused until other code replaces it.
        If DirectCast(Session("dtbCadastrosBasicos"), DataTable).Rows.Count = 0 Then
            objDocBus = New Sydavia.SED.DetalheDoc(AppWebParametros.ConnectionString)

            ' colParametrosDetalhes is read late-bound by string key; Empresa, Codigo, Item and
            ' BuscaPalavras must all be present, or these lines throw.
            strEmpresa = Session("colParametrosDetalhes").Item("Empresa").ToString()
            strCodigo = Session("colParametrosDetalhes").Item("Codigo").ToString()
            strItem = Session("colParametrosDetalhes").Item("Item").ToString()
            strBusca = Session("colParametrosDetalhes").Item("BuscaPalavras").ToString()


            Session("dtbCadastrosBasicos") = objDocBus.ListaDetalheDoc(strEmpresa, strCodigo, strItem, strBusca)
        End If

        grdVisualiza.DataSource = Session("dtbCadastrosBasicos")
        grdVisualiza.DataBind()

        ' Every field name used in ConfigurarGridPadraoSydavia must exist as a column of this
        ' grid.
        ConfigurarGridPadraoSydavia()
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' This runs only on the first request. The hidden fields then carry these values across
        ' postbacks, and btnOK_Click depends on LocalArquivos holding the file name.
        If Not IsPostBack Then
            TipoJanela.Value = CType(Session("strTipoJanela"), String)
            LocalArquivos.Value = Session("colParametrosDetalhes").Item("NomeArquivo").ToString()
            EstadoJanela.Value = "N"
        End If
    End Sub

    Protected Sub ConfigurarGridPadraoSydavia()
        grdVisualiza.ForeColor = ColorTranslator.FromHtml("#363636")
        grdVisualiza.Font.Names = {"Segoe UI", "Calibri", "Arial"}
        grdVisualiza.Font.Size = New FontUnit("9pt")

        '' Setar as configurações gerais..
        grdVisualiza.Settings.GridLines = GridLines.Vertical
        grdVisualiza.Settings.ShowFilterRow = False
        grdVisualiza.Settings.ShowFooter = False

        grdVisualiza.SettingsText.EmptyDataRow = "Não foi encontrado nenhum detalhe dentro das opções de filtro selecionadas..."
        ' Users select one row at a time by clicking it, with hover highlighting; sorting is on
        ' and the filter row is hidden.
        grdVisualiza.SettingsBehavior.AllowSelectSingleRowOnly = True
        grdVisualiza.SettingsBehavior.EnableRowHotTrack = True
        grdVisualiza.SettingsBehavior.AllowSelectByRowClick = True
        grdVisualiza.SettingsBehavior.AllowDragDrop = False
        grdVisualiza.SettingsBehavior.AllowSort = True
        grdVisualiza.SettingsBehavior.SortMode = Global.DevExpress.XtraGrid.ColumnSortMode.Default

        '' Configuração Padrão do Pager
        grdVisualiza.SettingsPager.Mode = GridViewPagerMode.ShowPager
        grdVisualiza.SettingsPager.PageSize = 10
        grdVisualiza.SettingsPager.AlwaysShowPager = True

        grdVisualiza.SettingsPager.ShowSeparators = True
        grdVisualiza.SettingsPager.ShowNumericButtons = False
        ' The placeholders are page number {0}, page count {1} and record count {2}. With 23 rows
        ' and a page size of 10, it shows 23 records, page 1 and 3 total pages.
        grdVisualiza.SettingsPager.Summary.Text = "Registros Encontrados - {2} - Mostrando página {0}  -  Total de páginas - {1}"
        grdVisualiza.StylesPager.Summary.CssClass = "CSS_TextoRodape_ASPx"
        grdVisualiza.SettingsPager.FirstPageButton.Visible = True
        grdVisualiza.SettingsPager.LastPageButton.Visible = True

        ''  Configuração das Cores
        grdVisualiza.Styles.Row.BackColor = ColorTranslator.FromHtml("#FFFFFF")
        grdVisualiza.Styles.AlternatingRow.BackColor = ColorTranslator.FromHtml("#F7F6F3")
        grdVisualiza.Styles.SelectedRow.BackColor = ColorTranslator.FromHtml("#6679B8")
        grdVisualiza.Styles.SelectedRow.ForeColor = ColorTranslator.FromHtml("#FFF")
        grdVisualiza.Styles.RowHotTrack.BackColor = ColorTranslator.FromHtml("#E1EEFD")

        ''  Configurando Cabeçalho e Footer...
        grdVisualiza.Styles.Header.CssClass = "Jr_HeaderImagem"
        grdVisualiza.Styles.Footer.CssClass = "Jr_FooterImagem"
        grdVisualiza.CssClass = "Jr_GridBorda"

        ''  Configuração Especifica por grid
        grdVisualiza.Columns("EMPRESA_DPL").VisibleIndex = 0
        grdVisualiza.Columns("EMPRESA_DPL").Visible = False

        grdVisualiza.Columns("CODIGO_DOC_DPL").VisibleIndex = 1
        grdVisualiza.Columns("CODIGO_DOC_DPL").Visible = False

        grdVisualiza.Columns("ITEM_DPL").VisibleIndex = 2
        grdVisualiza.Columns("ITEM_DPL").Visible = False

        grdVisualiza.Columns("CHAVE_IND").VisibleIndex = 3
        grdVisualiza.Columns("CHAVE_IND").Visible = False

        grdVisualiza.Columns("PALAVRA").VisibleIndex = 4
        grdVisualiza.Columns("PALAVRA").Visible = True
        grdVisualiza.Columns("PALAVRA").Caption = "Palavra"
        grdVisualiza.Columns("PALAVRA").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("PALAVRA").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("PALAVRA").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("PALAVRA").Width = 200

        grdVisualiza.Columns("PAG").VisibleIndex = 5
        grdVisualiza.Columns("PAG").Visible = True
        grdVisualiza.Columns("PAG").Caption = "Página"
        grdVisualiza.Columns("PAG").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("PAG").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("PAG").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("PAG").Width = 200

        grdVisualiza.Columns("OCORRENCIAS").VisibleIndex = 6
        grdVisualiza.Columns("OCORRENCIAS").Visible = True
        grdVisualiza.Columns("OCORRENCIAS").Caption = "Ocorrências"
        grdVisualiza.Columns("OCORRENCIAS").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("OCORRENCIAS").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("OCORRENCIAS").HeaderStyle.Font.Bold = True

    End Sub

    Protected Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim strArq As String

        ' The file name is first URL-encoded so that & or # stay inside the Arq value. It is then
        ' JavaScript-encoded so quotes or backslashes cannot close the single-quoted script
        ' string. For example, Ata 1&2.pdf becomes Ata+1%262.pdf, and the viewer reads it back
        ' decoded.
        strArq = HttpUtility.JavaScriptStringEncode(HttpUtility.UrlEncode(LocalArquivos.Value))
        ' The script runs once the postback page loads and opens the viewer in a separate 950 by
        ' 700 window with no toolbar or menu bar.
        ScriptManager.RegisterStartupScript(Me.Page, Page.GetType(), "funcao", "window.open('Visualiza_Pdf.aspx?Arq=" + strArq + "', '_blank', 'status=0,toolbar=0,menubar=0,scrollbars=1,resizable=1,width=950,height=700');", True)
    End Sub

End Class
