Imports System.Drawing
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web.ASPxGridView

Imports Sydavia.SED

Partial Public Class AnexosDoc
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Gives Nothing until another page has put the parameters in the session. AtualizaGrid reads
    ''' it only when the cached table has no rows, because only then does it need the connection
    ''' string.
    ''' </summary>
    Private ReadOnly Property AppWebParametros() As AppParametros
        Get
            Return DirectCast(Session("AppParametros"), AppParametros)
        End Get
    End Property

    ''' <summary>
    ''' The grid is bound in Init so it has its rows before postback events are handled.
    ''' </summary>
    Protected Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        AtualizaGrid()
    End Sub

    ''' <summary>
    ''' Called from Init on every request. The session must already hold a DataTable under
    ''' dtbCadastrosBasicos, or the Rows check throws. Login success, cancel and logout all store an
    ''' empty table there, so the next call to this method queries again.
    ''' </summary>
    Protected Sub AtualizaGrid()
        Dim objSED As SED

        ' The attachments of the document picked on the search page (btnAbrirDoc fills the
        ' parameters); the cached table is reused while it has rows.
        If DirectCast(Session("dtbCadastrosBasicos"), DataTable).Rows.Count = 0 Then
            objSED = New SED(AppWebParametros.ConnectionString)
            ' colParametrosAnexos is used late bound: Item("Empresa") and Item("Codigo") are
            ' resolved at run time, and each value is turned into text before the query.
            Session("dtbCadastrosBasicos") = objSED.ListaAnexos(Session("colParametrosAnexos").Item("Empresa").ToString(), _
                                                                Session("colParametrosAnexos").Item("Codigo").ToString())
        End If

        ' The grid is always bound from the session table, whether it was reused or just loaded,
        ' so paging and selection see the same rows.
        grdVisualiza.DataSource = Session("dtbCadastrosBasicos")
        grdVisualiza.DataBind()

        ' This runs after DataBind, and every field name it uses must exist as a column of this
        ' grid.
        ConfigurarGridPadraoSydavia()
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' On postback the hidden fields keep these values, so they are only set once.
        If Not IsPostBack Then
            TipoJanela.Value = CType(Session("strTipoJanela"), String)
            EstadoJanela.Value = "N"
        End If
    End Sub

    Protected Sub ConfigurarGridPadraoSydavia()
        grdVisualiza.ForeColor = ColorTranslator.FromHtml("#363636")
        grdVisualiza.Font.Names = {"Segoe UI", "Calibri", "Arial"}
        grdVisualiza.Font.Size = New FontUnit("9pt")

        grdVisualiza.Settings.GridLines = GridLines.Vertical
        grdVisualiza.SettingsText.EmptyDataRow = "Não foi encontrado nenhum documento anexo..."
        ' Only one row can be selected, by clicking it, so btnOK_Click has at most one value to
        ' read.
        grdVisualiza.SettingsBehavior.AllowSelectSingleRowOnly = True
        grdVisualiza.SettingsBehavior.AllowSelectByRowClick = True

        grdVisualiza.SettingsPager.Mode = GridViewPagerMode.ShowPager
        grdVisualiza.SettingsPager.PageSize = 10
        grdVisualiza.SettingsPager.AlwaysShowPager = True
        ' {0} is the current page, {1} the page count and {2} the number of records.
        grdVisualiza.SettingsPager.Summary.Text = "Registros Encontrados - {2} - Mostrando página {0}  -  Total de páginas - {1}"
        grdVisualiza.StylesPager.Summary.CssClass = "CSS_TextoRodape_ASPx"
        grdVisualiza.SettingsPager.FirstPageButton.Visible = True
        grdVisualiza.SettingsPager.LastPageButton.Visible = True

        grdVisualiza.Styles.Row.BackColor = ColorTranslator.FromHtml("#FFFFFF")
        grdVisualiza.Styles.AlternatingRow.BackColor = ColorTranslator.FromHtml("#F7F6F3")
        grdVisualiza.Styles.SelectedRow.BackColor = ColorTranslator.FromHtml("#6679B8")
        grdVisualiza.Styles.SelectedRow.ForeColor = ColorTranslator.FromHtml("#FFF")
        grdVisualiza.Styles.RowHotTrack.BackColor = ColorTranslator.FromHtml("#E1EEFD")
        grdVisualiza.Styles.Header.CssClass = "Jr_HeaderImagem"
        grdVisualiza.Styles.Footer.CssClass = "Jr_FooterImagem"
        grdVisualiza.CssClass = "Jr_GridBorda"

        ' The key columns are hidden from view but stay in the bound data.
        grdVisualiza.Columns("EMPRESA_IND").Visible = False
        grdVisualiza.Columns("CODIGO_DOC_IND").Visible = False

        grdVisualiza.Columns("ITEM").VisibleIndex = 2
        grdVisualiza.Columns("ITEM").Caption = "Item"
        grdVisualiza.Columns("ITEM").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("ITEM").Width = 50

        grdVisualiza.Columns("NOME_TPO").VisibleIndex = 3
        grdVisualiza.Columns("NOME_TPO").Caption = "Tipo"
        grdVisualiza.Columns("NOME_TPO").HeaderStyle.Font.Bold = True

        grdVisualiza.Columns("CHAVE_IND").VisibleIndex = 4
        grdVisualiza.Columns("CHAVE_IND").Caption = "Arquivo"
        grdVisualiza.Columns("CHAVE_IND").HeaderStyle.Font.Bold = True
    End Sub

    Protected Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim lstArquivo = grdVisualiza.GetSelectedFieldValues("CHAVE_IND")
        Dim strArq As String

        ' With no row selected, the click does nothing and no window opens.
        If lstArquivo.Count = 0 Then Return

        ' The selected file key is URL-encoded first, so "x y.pdf" becomes "x+y.pdf". It is then
        ' made safe to sit inside the single-quoted script text.
        strArq = HttpUtility.JavaScriptStringEncode(HttpUtility.UrlEncode(lstArquivo(0).ToString()))
        ' The script opens the viewer in a new 950 by 700 window. Because it uses the key
        ' "funcao", only one such script is registered per request.
        ScriptManager.RegisterStartupScript(Me.Page, Page.GetType(), "funcao", "window.open('Visualiza_Pdf.aspx?Arq=" + strArq + "', '_blank', 'status=0,toolbar=0,menubar=0,scrollbars=1,resizable=1,width=950,height=700');", True)
    End Sub

End Class
