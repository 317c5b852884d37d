' Code-behind for a search page that lists document types in a DevExpress grid. On every request,
' Page_Init fills the grid from a DataTable cached in session, and queries the database only when
' that table has no rows, then reapplies the grid's look, pager and column setup. Page_Load runs
' on the first request only and reads the window type from session into hidden fields. The search
' button does not query again; it filters the cached table through the grid's filter expression.
Imports Sydavia.SED
Imports System.Drawing
Imports DevExpress.Web.ASPxGridView
Imports DevExpress.Web.ASPxPager
Imports DevExpress.Web.ASPxTabControl
Imports System.Web.UI.WebControls
Imports DevExpress.XtraPrinting
Imports System.Web.UI
Partial Class PesqTipoDocumento
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Read-only parameters that are cached in session, so the XML file is read only once per
    ''' session.
    ''' </summary>
    Private ReadOnly Property AppWebParametros() As AppParametros
        Get
            ' A new session (expired, or the page opened directly) loads the parameters here.
            If Session("AppParametros") Is Nothing Then Session("AppParametros") = New XMLParametros(Server.MapPath(".")).AppWebParametros
            Return CType(Session("AppParametros"), AppParametros)
        End Get
    End Property

    ''' <summary>
    ''' Runs before Load on every request, postbacks included, so the grid is bound again before its
    ''' paging, sorting and filter state is applied.
    ''' </summary>
    Protected Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        'Atualiza Grid
        AtualizaGrid()
    End Sub

    Protected Sub AtualizaGrid()

        ' Expects the session to already hold a DataTable. A table with rows is reused, but an
        ' empty one is fetched again, so an empty result is queried on every request.
        If CType(Session("dtbCadastrosBasicos"), DataTable).Rows.Count = 0 Then
            'Recupera os dados
            Dim obj As Sydavia.SED.TipoDocumento = New Sydavia.SED.TipoDocumento(AppWebParametros.ConnectionString)
            Session("dtbCadastrosBasicos") = obj.ListaTipoDocumento()
        End If

        'Atualiza grid a partir da sessão
        grdVisualiza.DataSource = Session("dtbCadastrosBasicos")
        ' The columns this bind yields must include the field names used in
        ' ConfigurarGridPadraoSydavia, which runs after it.
        grdVisualiza.DataBind()

        'Configura Aparencia Grid
        ConfigurarGridPadraoSydavia()

    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' Pressing Enter in the form fires the search button.
            Me.Page.Form.DefaultButton = btnPesquisa.UniqueID

            'Recupera parametros
            TipoJanela.Value = CStr(Session("strTipoJanela"))

            ' Session value "C" hides the exit button; any other value, including an empty one,
            ' leaves it visible.
            If TipoJanela.Value = "C" Then
                btnSair.Visible = False
            End If

            EstadoJanela.Value = "N"

            txtPesquisa.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs after every bind, so these settings are reapplied on each request rather than carried
    ''' over from earlier ones.
    ''' </summary>
    Protected Sub ConfigurarGridPadraoSydavia()

        'Configura aparencia da Grid
        grdVisualiza.ForeColor = ColorTranslator.FromHtml("#363636")
        grdVisualiza.Font.Names = New String() {"Segoe UI", "Calibri", "Arial"}
        grdVisualiza.Font.Size = New FontUnit("9pt")

        'Padrao Selecao de Linhas
        grdVisualiza.Settings.GridLines = GridLines.Vertical

        'Configurações 
        grdVisualiza.Settings.ShowFilterRow = False
        grdVisualiza.Settings.ShowFooter = False
        grdVisualiza.SettingsText.EmptyDataRow = "Não foi encontrado nenhum tipo de documento dentro das opções de filtro selecionadas..."

        'Configura Funcionalidades Grid
        grdVisualiza.SettingsBehavior.AllowSelectSingleRowOnly = True
        grdVisualiza.SettingsBehavior.EnableRowHotTrack = True
        grdVisualiza.SettingsBehavior.AllowSelectByRowClick = True
        grdVisualiza.SettingsBehavior.AllowDragDrop = False
        grdVisualiza.SettingsBehavior.AllowSort = True
        ' Sorting works on the bound rows. Together with single-row selection, a click selects one
        ' document type.
        grdVisualiza.SettingsBehavior.SortMode = DevExpress.XtraGrid.ColumnSortMode.Default

        'Configura Paginação
        grdVisualiza.SettingsPager.Mode = GridViewPagerMode.ShowPager
        grdVisualiza.SettingsPager.PageSize = 10
        grdVisualiza.SettingsPager.AlwaysShowPager = True
        grdVisualiza.SettingsPager.ShowSeparators = True
        grdVisualiza.SettingsPager.ShowNumericButtons = False
        ' {0} is the current page, {1} the page count and {2} the record count. With 23 rows and
        ' PageSize 10, the pager reads 23 records, page 1, 3 pages.
        grdVisualiza.SettingsPager.Summary.Text = "Registros Encontrados - {2} - Mostrando página {0}  -  Total de páginas - {1}"
        grdVisualiza.StylesPager.Summary.CssClass = "CSS_TextoRodape_ASPx"
        grdVisualiza.SettingsPager.FirstPageButton.Visible = True
        grdVisualiza.SettingsPager.LastPageButton.Visible = True

        'Cores Status / Exemplo para criar paleta de cores ASPxGridViewStatusReportEditTask
        grdVisualiza.Styles.Row.BackColor = ColorTranslator.FromHtml("#FFFFFF")
        grdVisualiza.Styles.AlternatingRow.BackColor = ColorTranslator.FromHtml("#F7F6F3")
        grdVisualiza.Styles.SelectedRow.BackColor = ColorTranslator.FromHtml("#6679B8")
        grdVisualiza.Styles.SelectedRow.ForeColor = ColorTranslator.FromHtml("#FFF")

        grdVisualiza.Styles.RowHotTrack.BackColor = ColorTranslator.FromHtml("#E1EEFD")

        'Cor Cabeçalho 
        grdVisualiza.Styles.Header.CssClass = "Jr_HeaderImagem"
        grdVisualiza.Styles.Footer.CssClass = "Jr_FooterImagem"
        grdVisualiza.CssClass = "Jr_GridBorda"

        'EMPRESA
        grdVisualiza.Columns.Item("EMPRESA_TPO").VisibleIndex = 0
        grdVisualiza.Columns.Item("EMPRESA_TPO").Visible = False

        'CÓDIGO DO DOCUMENTO
        grdVisualiza.Columns.Item("CODIGO_TPO").VisibleIndex = 0
        grdVisualiza.Columns.Item("CODIGO_TPO").Visible = True
        grdVisualiza.Columns.Item("CODIGO_TPO").Caption = "Código"
        grdVisualiza.Columns.Item("CODIGO_TPO").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns.Item("CODIGO_TPO").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns.Item("CODIGO_TPO").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns.Item("CODIGO_TPO").Width = 40

        'NOME DO DOCUMENTO
        grdVisualiza.Columns.Item("NOME_TPO").VisibleIndex = 1
        grdVisualiza.Columns.Item("NOME_TPO").Visible = True
        grdVisualiza.Columns.Item("NOME_TPO").Caption = "Descrição"
        grdVisualiza.Columns.Item("NOME_TPO").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns.Item("NOME_TPO").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns.Item("NOME_TPO").HeaderStyle.Font.Bold = True

    End Sub

    ''' <summary>
    ''' Filters only the cached rows in the grid. A match is any part of NOME_TPO, and the database
    ''' is not queried again.
    ''' </summary>
    Protected Sub btnPesquisa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPesquisa.Click
        'Define a condição do filtro para o Grid
        Dim strPesquisa As String = txtPesquisa.Text.Trim
        Dim strCondicaoFiltro As String = String.Empty

        If strPesquisa <> String.Empty Then
            ' Single quotes are doubled so the text stays inside the literal. For example, O'Brien
            ' gives NOME_TPO LIKE '%O''Brien%'.
            strCondicaoFiltro = "NOME_TPO LIKE '%" & strPesquisa.Replace("'", "''") & "%'"
            grdVisualiza.FilterExpression = strCondicaoFiltro
            grdVisualiza.FilterEnabled = True
        Else
            ' A blank or all-space search clears the filter and shows every cached row again.
            grdVisualiza.FilterExpression = String.Empty
            grdVisualiza.FilterEnabled = False
        End If

        ' Clears the earlier selection, which may point to a row the new filter hides.
        grdVisualiza.Selection.UnselectAll()

        txtPesquisa.Focus()

    End Sub

End Class
