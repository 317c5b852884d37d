Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web.ASPxEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.Web.ASPxTabControl
Imports Sydavia.SED
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Drawing

Partial Public Class PesquisaSED
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Builds the application parameters from the XML read under the page's directory on first use
    ''' and caches them in Session under "AppParametros", so the XML is read once per session. The
    ''' shared page methods below cast that same session key directly and have no such fallback, so
    ''' the key must be filled before they are called.
    ''' </summary>
    Private ReadOnly Property AppWebParametros() As AppParametros
        Get
            If Session("AppParametros") Is Nothing Then Session("AppParametros") = New XMLParametros(Server.MapPath(".")).AppWebParametros
            Return Session("AppParametros")
        End Get
    End Property

    ''' <summary>
    ''' Runs on every request, postbacks included, so the grid has its rows bound before paging,
    ''' sorting, selection and button events are handled. At Init the controls still hold their
    ''' markup defaults, because posted values and view state are applied later in the page
    ''' lifecycle.
    ''' </summary>
    Protected Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        AtualizaGrid()

    End Sub

    ''' <summary>
    ''' Rebinds the grid from the table kept in Session("dtbCadastrosBasicos"), running a default
    ''' search first when that table has no rows, and then reapplies the grid layout. It is called
    ''' from Page_Init and again from btnPesqDoc_Click after a new result has been stored.
    ''' </summary>
    Protected Sub AtualizaGrid()

        ' The session key must already hold a DataTable; LimpaSessaoCadastrosBasicos stores an
        ' empty one. Any empty table triggers the query below. That includes a result a search
        ' stored because it matched nothing, which this default search then replaces.
        If CType(Session("dtbCadastrosBasicos"), DataTable).Rows.Count = 0 Then
            Dim objSED As New SED(AppWebParametros.ConnectionString)
            ' Unlike the button search, this passes the literal "-1" in the document-type slot. It
            ' also passes empty strings where the logged user's company and user codes would go.
            ' When called from Page_Init, the control values it reads are the markup defaults, not
            ' what the user posted.
            Session("dtbCadastrosBasicos") = objSED.PesquisaDocumento(rbDescResumida.Checked, rbPalavrasSeparadas.Checked, rbPalavrasJuntas.Checked, _
                                                                           rbContemPalavras.Checked, txtBuscaPalavras.Text, datDocInicial.Text, _
                                                                           datDocFinal.Text, txtExercicio.Text, _
                                                                           txtNDocumento.Text, "-1", _
                                                                           txtInteressado.Text, txtNomeInteressado.Text, _
                                                                           txtClassificacaoDoc.Text, _
                                                                           String.Empty, String.Empty)
        End If

        ' Binding straight from Session lets the result survive postbacks without a new query,
        ' because a non-empty table is reused as is on each request.
        grdVisualiza.DataSource = Session("dtbCadastrosBasicos")
        grdVisualiza.DataBind()

        ' The column settings are reapplied after each bind, so every rebind leaves the grid with
        ' the same order, captions and widths.
        ConfigurarGridPadraoSydavia()

    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' These defaults are set only on the first request; on postbacks the controls keep their
        ' posted and view-state values.
        If Not IsPostBack Then

            btnPesqDoc.Text = "Pesquisar Documentos"
            btnAbrirDoc.Text = "Abrir Documentos"
            btnVerDetalhe.Text = "Ver Detalhes"
            btnImprimirLista.Text = "Imprimir Lista"

            rbDescResumida.Checked = True
            rbPalavrasSeparadas.Checked = True
            ' Details start disabled because the summary search is the default, which matches what
            ' rbDescResumida_CheckedChanged sets when that option is checked.
            btnVerDetalhe.Enabled = False

            txtExercicio.Focus()

        Else
            ' On postback the description labels are filled from the posted values of
            ' DescTipoDocumento and DescClassificacaoDoc. These values come from the client, so
            ' they are HTML-encoded and any markup in them shows as plain text.
            lblDescTipoDocumento.Text = HttpUtility.HtmlEncode(Me.DescTipoDocumento.Value)
            lblDescClassificacaoDoc.Text = HttpUtility.HtmlEncode(Me.DescClassificacaoDoc.Value)

        End If

    End Sub

    ''' <summary>
    ''' Applies a fixed look and behavior to the grid: single-row selection by click, sortable
    ''' columns, a pager of ten rows with first and last buttons, and alternating row colors. It
    ''' also gives each named field a fixed order, caption and width, and hides the fields that only
    ''' the handlers use.
    ''' </summary>
    Private Sub ConfigurarGridPadraoSydavia()

        grdVisualiza.ForeColor = ColorTranslator.FromHtml("#363636")
        grdVisualiza.Font.Names = New String() {"Segoe UI", "Calibri", "Arial"}
        grdVisualiza.Font.Size = New FontUnit("9pt")
        grdVisualiza.Settings.GridLines = Web.UI.WebControls.GridLines.Vertical
        grdVisualiza.Settings.ShowFilterRow = False
        grdVisualiza.Settings.ShowFooter = False
        grdVisualiza.SettingsText.EmptyDataRow = "Não foi encontrado nenhum documento digitalizado dentro das opções de filtro selecionadas..."

        ' With single selection, the handlers that read GetSelectedFieldValues(...)(0) see the one
        ' row the user picked, and they exit when none is picked.
        grdVisualiza.SettingsBehavior.AllowSelectSingleRowOnly = True
        grdVisualiza.SettingsBehavior.EnableRowHotTrack = True
        grdVisualiza.SettingsBehavior.AllowSelectByRowClick = True
        grdVisualiza.SettingsBehavior.AllowDragDrop = False
        grdVisualiza.SettingsBehavior.AllowSort = True
        grdVisualiza.SettingsBehavior.SortMode = DevExpress.XtraGrid.ColumnSortMode.Default

        ''Settings Pager
        grdVisualiza.SettingsPager.Mode = DevExpress.Web.ASPxGridView.GridViewPagerMode.ShowPager
        ' With ten rows per page, a result of 23 documents gives three pages. On the first page
        ' the summary set below reads "Registros Encontrados - 23 - Mostrando página 1 - Total de
        ' páginas - 3", since {0} is the current page, {1} the page count and {2} the record
        ' count.
        grdVisualiza.SettingsPager.PageSize = 10
        grdVisualiza.SettingsPager.AlwaysShowPager = True
        grdVisualiza.SettingsPager.ShowSeparators = True
        grdVisualiza.SettingsPager.ShowNumericButtons = False

        ''Texto Pager 
        grdVisualiza.SettingsPager.Summary.Text = "Registros Encontrados - {2} - Mostrando página {0}  -  Total de páginas - {1}"
        grdVisualiza.StylesPager.Summary.CssClass = "CSS_TextoRodape_ASPx"

        ''Settings Pager Buttons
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

        ' VisibleIndex runs from 0 to 17 in the order the fields are listed here. EMPRESA_DOC,
        ' ITEM and CHAVE_IND are hidden but stay in the bound rows, and btnAbrirDoc_Click and
        ' btnVerDetalhe_Click read them from the selected row.
        grdVisualiza.Columns("EMPRESA_DOC").VisibleIndex = 0
        grdVisualiza.Columns("EMPRESA_DOC").Visible = False
        grdVisualiza.Columns("CODIGO_DOC").VisibleIndex = 1
        grdVisualiza.Columns("CODIGO_DOC").Visible = True
        grdVisualiza.Columns("CODIGO_DOC").Caption = "Cód"
        grdVisualiza.Columns("CODIGO_DOC").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("CODIGO_DOC").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("CODIGO_DOC").HeaderStyle.Font.Bold = True
        ' A unit string with no suffix parses as pixels, so this is a 40-pixel column. The visible
        ' columns given a width add up to 40+40+120+50+80+50+150+60 = 590 pixels, not counting
        ' NOME_CNT.
        grdVisualiza.Columns("CODIGO_DOC").Width = Web.UI.WebControls.Unit.Parse("40", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        grdVisualiza.Columns("EXERCICIO_DOC").VisibleIndex = 2
        grdVisualiza.Columns("EXERCICIO_DOC").Visible = True
        grdVisualiza.Columns("EXERCICIO_DOC").Caption = "Exerc"
        grdVisualiza.Columns("EXERCICIO_DOC").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("EXERCICIO_DOC").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("EXERCICIO_DOC").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("EXERCICIO_DOC").Width = Web.UI.WebControls.Unit.Parse("40", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        grdVisualiza.Columns("NOME_TPO").VisibleIndex = 3
        grdVisualiza.Columns("NOME_TPO").Visible = True
        grdVisualiza.Columns("NOME_TPO").Caption = "Tipo"
        grdVisualiza.Columns("NOME_TPO").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NOME_TPO").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NOME_TPO").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("NOME_TPO").Width = Web.UI.WebControls.Unit.Parse("120", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        grdVisualiza.Columns("NUMERO_DOC").VisibleIndex = 4
        grdVisualiza.Columns("NUMERO_DOC").Visible = True
        grdVisualiza.Columns("NUMERO_DOC").Caption = "Nº Doc"
        grdVisualiza.Columns("NUMERO_DOC").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NUMERO_DOC").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NUMERO_DOC").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("NUMERO_DOC").Width = Web.UI.WebControls.Unit.Parse("50", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        grdVisualiza.Columns("DATA_DOC").VisibleIndex = 5
        grdVisualiza.Columns("DATA_DOC").Visible = True
        grdVisualiza.Columns("DATA_DOC").Caption = "Data"
        grdVisualiza.Columns("DATA_DOC").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("DATA_DOC").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("DATA_DOC").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("DATA_DOC").Width = Web.UI.WebControls.Unit.Parse("80", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        grdVisualiza.Columns("OCORRENCIAS").VisibleIndex = 6
        grdVisualiza.Columns("OCORRENCIAS").Visible = True
        grdVisualiza.Columns("OCORRENCIAS").Caption = "Ocor.*"
        grdVisualiza.Columns("OCORRENCIAS").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("OCORRENCIAS").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("OCORRENCIAS").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("OCORRENCIAS").Width = Web.UI.WebControls.Unit.Parse("50", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        grdVisualiza.Columns("RESUMO_DOC").VisibleIndex = 7
        grdVisualiza.Columns("RESUMO_DOC").Visible = True
        grdVisualiza.Columns("RESUMO_DOC").Caption = "Resumo"
        grdVisualiza.Columns("RESUMO_DOC").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("RESUMO_DOC").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("RESUMO_DOC").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("RESUMO_DOC").Width = Web.UI.WebControls.Unit.Parse("150", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        grdVisualiza.Columns("CODIGO_CNT_DOC").VisibleIndex = 8
        grdVisualiza.Columns("CODIGO_CNT_DOC").Visible = True
        grdVisualiza.Columns("CODIGO_CNT_DOC").Caption = "Interessado"
        grdVisualiza.Columns("CODIGO_CNT_DOC").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("CODIGO_CNT_DOC").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("CODIGO_CNT_DOC").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("CODIGO_CNT_DOC").Width = Web.UI.WebControls.Unit.Parse("60", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        ' NOME_CNT is the one visible column given no width, so its size is left to the grid.
        grdVisualiza.Columns("NOME_CNT").VisibleIndex = 9
        grdVisualiza.Columns("NOME_CNT").Visible = True
        grdVisualiza.Columns("NOME_CNT").Caption = "Nome Interessado"
        grdVisualiza.Columns("NOME_CNT").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NOME_CNT").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NOME_CNT").HeaderStyle.Font.Bold = True
        ' The fields from NRO_CLS onward are hidden and keep their raw field names as captions.
        grdVisualiza.Columns("NRO_CLS").VisibleIndex = 10
        grdVisualiza.Columns("NRO_CLS").Visible = False
        grdVisualiza.Columns("NRO_CLS").Caption = "NRO_CLS"
        grdVisualiza.Columns("NRO_CLS").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NRO_CLS").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NRO_CLS").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("NRO_CLS").Width = Web.UI.WebControls.Unit.Parse("40", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        grdVisualiza.Columns("ASSUNTO_CLS").VisibleIndex = 11
        grdVisualiza.Columns("ASSUNTO_CLS").Visible = False
        grdVisualiza.Columns("ASSUNTO_CLS").Caption = "ASSUNTO_CLS"
        grdVisualiza.Columns("ASSUNTO_CLS").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("ASSUNTO_CLS").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("ASSUNTO_CLS").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("ASSUNTO_CLS").Width = Web.UI.WebControls.Unit.Parse("40", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        grdVisualiza.Columns("NOME_LOC").VisibleIndex = 12
        grdVisualiza.Columns("NOME_LOC").Visible = False
        grdVisualiza.Columns("NOME_LOC").Caption = "NOME_LOC"
        grdVisualiza.Columns("NOME_LOC").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NOME_LOC").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NOME_LOC").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("NOME_LOC").Width = Web.UI.WebControls.Unit.Parse("40", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        grdVisualiza.Columns("NOME_ARM").VisibleIndex = 13
        grdVisualiza.Columns("NOME_ARM").Visible = False
        grdVisualiza.Columns("NOME_ARM").Caption = "NOME_ARM"
        grdVisualiza.Columns("NOME_ARM").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NOME_ARM").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NOME_ARM").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("NOME_ARM").Width = Web.UI.WebControls.Unit.Parse("40", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        grdVisualiza.Columns("NOME_CAX").VisibleIndex = 14
        grdVisualiza.Columns("NOME_CAX").Visible = False
        grdVisualiza.Columns("NOME_CAX").Caption = "NOME_CAX"
        grdVisualiza.Columns("NOME_CAX").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NOME_CAX").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NOME_CAX").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("NOME_CAX").Width = Web.UI.WebControls.Unit.Parse("40", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        grdVisualiza.Columns("NOME_PST").VisibleIndex = 15
        grdVisualiza.Columns("NOME_PST").Visible = False
        grdVisualiza.Columns("NOME_PST").Caption = "NOME_PST"
        grdVisualiza.Columns("NOME_PST").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NOME_PST").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("NOME_PST").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("NOME_PST").Width = Web.UI.WebControls.Unit.Parse("40", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        grdVisualiza.Columns("ITEM").VisibleIndex = 16
        grdVisualiza.Columns("ITEM").Visible = False
        grdVisualiza.Columns("ITEM").Caption = "ITEM"
        grdVisualiza.Columns("ITEM").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("ITEM").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("ITEM").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("ITEM").Width = Web.UI.WebControls.Unit.Parse("40", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))
        grdVisualiza.Columns("CHAVE_IND").VisibleIndex = 17
        grdVisualiza.Columns("CHAVE_IND").Visible = False
        grdVisualiza.Columns("CHAVE_IND").Caption = "CHAVE_IND"
        grdVisualiza.Columns("CHAVE_IND").CellStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("CHAVE_IND").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        grdVisualiza.Columns("CHAVE_IND").HeaderStyle.Font.Bold = True
        grdVisualiza.Columns("CHAVE_IND").Width = Web.UI.WebControls.Unit.Parse("40", System.Globalization.CultureInfo.GetCultureInfo("pt-br"))

    End Sub

    ''' <summary>
    ''' Page method called from client script. It replaces the stored result with an empty table so
    ''' the next AtualizaGrid runs its default search, sets the "strTipoJanela" session value to
    ''' "C", and echoes the given page name back to the caller.
    ''' </summary>
    <ScriptMethod(), WebMethod()> _
    Public Shared Function LimpaSessaoCadastrosBasicos(ByVal strPagina As String) As String

        Try

            HttpContext.Current.Session("dtbCadastrosBasicos") = New DataTable()
            HttpContext.Current.Session("strTipoJanela") = "C"

            Return strPagina

        Catch ex As System.Exception
            ' The handlers here store the caught exception in Session("ObjErro") and then rethrow
            ' it wrapped in a message naming the page and method. The session therefore keeps the
            ' original error for later requests.
            HttpContext.Current.Session.Item("ObjErro") = ex
            Throw New Exception("Página PesquisaSED PageMethod LimpaSessaoCadastrosBasicos", ex)
        End Try
    End Function

    ''' <summary>
    ''' Page method that reruns the search from values sent by client script and stores the result
    ''' in Session("dtbCadastrosBasicos") without binding the grid; the next request binds it in
    ''' Page_Init through AtualizaGrid. All thirteen keys read below must be present, because a
    ''' missing one throws KeyNotFoundException, which the Catch records and wraps.
    ''' </summary>
    <ScriptMethod(), WebMethod()> _
    Public Shared Sub RestauraSessaoCadastrosBasicos(ByVal parametros As Dictionary(Of String, Object))

        ' This lookup and the SED construction run before the Try, so a failure here is neither
        ' stored in ObjErro nor wrapped.
        Dim strConnectionString As String = CType(HttpContext.Current.Session("AppParametros"), AppParametros).ConnectionString
        Dim objSED As New SED(strConnectionString)

        Try

            ' When Session("objUsuario") holds a logged user, the search also gets that user's
            ' company and user codes; otherwise both are empty strings. This is the same split
            ' btnPesqDoc_Click makes.
            If HttpContext.Current.Session("objUsuario") IsNot Nothing Then
                ' CBool converts each flag whether the client sends it as a JSON boolean or as a
                ' string such as "true".
                HttpContext.Current.Session("dtbCadastrosBasicos") = objSED.PesquisaDocumento(CBool(parametros("bolPesqResumo")), _
                                                    CBool(parametros("bolPesqPalavrasSeparadas")), _
                                                    CBool(parametros("bolPesqPalavrasJuntas")), _
                                                    CBool(parametros("bolPesqSemPalavra")), _
                                                    CStr(parametros("strBuscaPalavras")), _
                                                    CStr(parametros("strDataInicial")), _
                                                    CStr(parametros("strDataFinal")), _
                                                    CStr(parametros("strExercicio")), _
                                                    CStr(parametros("strNDocumento")), _
                                                    CStr(parametros("strTipoDocumento")), _
                                                    CStr(parametros("strInteressado")), _
                                                    CStr(parametros("strInteressadoNome")), _
                                                    CStr(parametros("strClassificacaoDoc")), _
                                                    CType(HttpContext.Current.Session("objUsuario"), Usuario).CodigoEmpresa, _
                                                    CType(HttpContext.Current.Session("objUsuario"), Usuario).Codigo)
            Else
                HttpContext.Current.Session("dtbCadastrosBasicos") = objSED.PesquisaDocumento(CBool(parametros("bolPesqResumo")), _
                                                    CBool(parametros("bolPesqPalavrasSeparadas")), _
                                                    CBool(parametros("bolPesqPalavrasJuntas")), _
                                                    CBool(parametros("bolPesqSemPalavra")), _
                                                    CStr(parametros("strBuscaPalavras")), _
                                                    CStr(parametros("strDataInicial")), _
                                                    CStr(parametros("strDataFinal")), _
                                                    CStr(parametros("strExercicio")), _
                                                    CStr(parametros("strNDocumento")), _
                                                    CStr(parametros("strTipoDocumento")), _
                                                    CStr(parametros("strInteressado")), _
                                                    CStr(parametros("strInteressadoNome")), _
                                                    CStr(parametros("strClassificacaoDoc")), _
                                                    String.Empty, String.Empty)
            End If

        Catch ex As System.Exception

            HttpContext.Current.Session.Item("ObjErro") = ex
            Throw New Exception("Página PesquisaSED PageMethod RestauraSessaoCadastrosBasicos", ex)
        Finally
            objSED = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Page method that looks up a document type by code. It returns NOME_TPO from the first
    ''' matching row, or an empty string when no row matches.
    ''' </summary>
    <ScriptMethod(), WebMethod()> _
    Public Shared Function ValidarTipoDocumento(ByVal strCodigo As String) As String

        Dim dtbTipoDocumento As DataTable
        Dim strConnectionString As String = CType(HttpContext.Current.Session("AppParametros"), AppParametros).ConnectionString
        Dim objTipoDocumento As New TipoDocumento(strConnectionString)

        ' This placeholder keeps the variable non-null, so the Finally can dispose it even when
        ' RecuperaTipoDocumento throws; on success the returned table replaces it.
        dtbTipoDocumento = New DataTable

        Try
            dtbTipoDocumento = objTipoDocumento.RecuperaTipoDocumento(strCodigo)
            If dtbTipoDocumento.Rows.Count > 0 Then
                ' The cell is converted implicitly to String on return. A DBNull name fails that
                ' conversion and ends up in the Catch.
                Return dtbTipoDocumento.Rows(0)("NOME_TPO")
            Else
                Return String.Empty
            End If

        Catch ex As System.Exception

            HttpContext.Current.Session.Item("ObjErro") = ex
            Throw New Exception("Página PesquisaSED PageMethod ValidarTipoDocumento", ex)

        Finally

            ' Finally also runs after the Return, so the returned table is disposed once its name
            ' has been read; the string result does not depend on the table.
            dtbTipoDocumento.Dispose()
            objTipoDocumento = Nothing

        End Try
    End Function

    ''' <summary>
    ''' Same pattern as ValidarTipoDocumento, but for an interested party: returns the NOME of the
    ''' first row for the code, or an empty string.
    ''' </summary>
    <WebMethod(), ScriptMethod()> _
    Public Shared Function ValidarInteressado(ByVal strCodigo As String) As String

        Dim dtbInteressado As DataTable
        Dim strConnectionString As String = CType(HttpContext.Current.Session("AppParametros"), AppParametros).ConnectionString
        Dim objInteressado As New Interessado(strConnectionString)
        dtbInteressado = New DataTable

        Try
            dtbInteressado = objInteressado.RecuperaInteressado(strCodigo)
            If dtbInteressado.Rows.Count > 0 Then
                Return dtbInteressado.Rows(0)("NOME")
            Else
                Return String.Empty
            End If

        Catch ex As System.Exception

            HttpContext.Current.Session.Item("ObjErro") = ex
            Throw New Exception("Página PesquisaSED PageMethod ValidarInteressado", ex)

        Finally

            dtbInteressado.Dispose()
            objInteressado = Nothing

        End Try
    End Function

    ''' <summary>
    ''' Same pattern again, for a document classification: returns the NOME column of the first
    ''' match, or an empty string.
    ''' </summary>
    <ScriptMethod(), WebMethod()> _
    Public Shared Function ValidarClassificacaoDoc(ByVal strCodigo As String) As String

        Dim dtbClassificacao As DataTable
        Dim strConnectionString As String = CType(HttpContext.Current.Session("AppParametros"), AppParametros).ConnectionString
        Dim objClassificacao As New ClassificacaoDoc(strConnectionString)
        dtbClassificacao = New DataTable

        Try
            dtbClassificacao = objClassificacao.RecuperaClassificacaoDoc(strCodigo)
            If dtbClassificacao.Rows.Count > 0 Then
                Return dtbClassificacao.Rows(0)("NOME")
            Else
                Return String.Empty
            End If

        Catch ex As System.Exception

            HttpContext.Current.Session.Item("ObjErro") = ex
            Throw New Exception("Página PesquisaSED PageMethod ValidarClassificacaoDoc", ex)

        Finally

            dtbClassificacao.Dispose()
            objClassificacao = Nothing

        End Try
    End Function

    ''' <summary>
    ''' Runs the search from the posted form values, stores the result in Session, rebinds the grid
    ''' and clears the selection. Unlike the default search in AtualizaGrid, it passes the typed
    ''' document type.
    ''' </summary>
    Protected Sub btnPesqDoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPesqDoc.Click

        Dim objSED As New SED(AppWebParametros.ConnectionString)
        Dim dtbCadastrosBasicos As New DataTable

        Try

            If Session("objUsuario") IsNot Nothing Then
                dtbCadastrosBasicos = objSED.PesquisaDocumento(rbDescResumida.Checked, rbPalavrasSeparadas.Checked, rbPalavrasJuntas.Checked, _
                                                                           rbContemPalavras.Checked, txtBuscaPalavras.Text, datDocInicial.Text, _
                                                                           datDocFinal.Text, txtExercicio.Text, _
                                                                           txtNDocumento.Text, txtTipoDocumento.Text, _
                                                                           txtInteressado.Text, txtNomeInteressado.Text, _
                                                                           txtClassificacaoDoc.Text, _
                                                                           CType(Session("objUsuario"), Usuario).CodigoEmpresa, _
                                                                           CType(Session("objUsuario"), Usuario).Codigo)
            Else
                dtbCadastrosBasicos = objSED.PesquisaDocumento(rbDescResumida.Checked, rbPalavrasSeparadas.Checked, rbPalavrasJuntas.Checked, _
                                                                       rbContemPalavras.Checked, txtBuscaPalavras.Text, datDocInicial.Text, _
                                                                       datDocFinal.Text, txtExercicio.Text, _
                                                                       txtNDocumento.Text, txtTipoDocumento.Text, _
                                                                       txtInteressado.Text, txtNomeInteressado.Text, _
                                                                       txtClassificacaoDoc.Text, _
                                                                       String.Empty, String.Empty)
            End If


            ' The table must be stored before AtualizaGrid runs: a non-empty table is bound as is,
            ' while an empty one makes AtualizaGrid run its default search instead.
            Session("dtbCadastrosBasicos") = dtbCadastrosBasicos

            AtualizaGrid()

            ' The old selection pointed at rows of the previous result, so it is cleared.
            ' btnAbrirDoc_Click and btnVerDetalhe_Click then exit until the user picks a new row.
            grdVisualiza.Selection.UnselectAll()

        Catch ex As System.Exception

            HttpContext.Current.Session.Item("ObjErro") = ex
            Throw New Exception("Página PesquisaSED btnPesqDoc", ex)

        Finally

            ' This is the same table object now held in Session and bound to the grid.
            ' DataTable.Dispose leaves its rows in place, and later requests keep reading the
            ' table from Session.
            dtbCadastrosBasicos.Dispose()
            objSED = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Opens the attachments of the selected document. One attachment opens Visualiza_Pdf.aspx in a
    ''' new window; several pass the document key to the client script ConsultaAnexosDoc through
    ''' Session; none shows an alert.
    ''' </summary>
    Protected Sub btnAbrirDoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAbrirDoc.Click

        Dim objSED As New SED(AppWebParametros.ConnectionString)
        Dim dtbAnexos As New DataTable
        Dim strArquivo As String

        ' The click does nothing when no row is selected.
        If grdVisualiza.GetSelectedFieldValues("CODIGO_DOC").Count = 0 Then Exit Sub
        ' The company and code of the single selected row identify the document whose attachments
        ' ListaAnexos returns.
        dtbAnexos = objSED.ListaAnexos(grdVisualiza.GetSelectedFieldValues("EMPRESA_DOC")(0).ToString, grdVisualiza.GetSelectedFieldValues("CODIGO_DOC")(0).ToString)

        If dtbAnexos.Rows.Count > 0 Then
            If dtbAnexos.Rows.Count = 1 Then
                strArquivo = dtbAnexos.Rows(0)("CHAVE_IND").ToString
                ' The CHAVE_IND of the one attachment is passed as the Arq query value. The new
                ' window is 950 by 700 pixels, with scrollbars and resizing on and the status,
                ' tool and menu bars off.
                ScriptManager.RegisterStartupScript(Me.Page, Me.Page.GetType(), "funcao", "window.open('Visualiza_Pdf.aspx?Arq=" + strArquivo + "', '_blank', 'status=0,toolbar=0,menubar=0,scrollbars=1,resizable=1,width=950,height=700');", True)

            ElseIf dtbAnexos.Rows.Count > 1 Then
                ' Session("colParametrosAnexos") must already hold a dictionary. It is cleared
                ' first because Add throws on a key left over from an earlier click.
                CType(Session("colParametrosAnexos"), Dictionary(Of String, String)).Clear()
                CType(Session("colParametrosAnexos"), Dictionary(Of String, String)).Add("Empresa", grdVisualiza.GetSelectedFieldValues("EMPRESA_DOC")(0).ToString)
                CType(Session("colParametrosAnexos"), Dictionary(Of String, String)).Add("Codigo", grdVisualiza.GetSelectedFieldValues("CODIGO_DOC")(0).ToString)
                ScriptManager.RegisterStartupScript(Me.Page, Me.Page.GetType(), "funcao2", "ConsultaAnexosDoc();", True)
            End If
        Else
            ' The zero-attachment branch reuses the "funcao" script key of the single-attachment
            ' branch. Only one branch runs per click, so the two registrations never meet.
            ScriptManager.RegisterStartupScript(Me.Page, Me.Page.GetType(), "funcao", "alert('Não há documentos a serem mostrados');", True)

        End If

    End Sub

    ''' <summary>
    ''' Passes the selected row to the client script ConsultaDetalheDoc through
    ''' Session("colParametrosDetalhes"): company, code, ITEM, the typed search words, and CHAVE_IND
    ''' as the file name. The radio handlers below enable this button for the body search and
    ''' disable it for the summary search.
    ''' </summary>
    Protected Sub btnVerDetalhe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerDetalhe.Click
        If grdVisualiza.GetSelectedFieldValues("CODIGO_DOC").Count = 0 Then Exit Sub
        ' The dictionary must already exist in Session. It is cleared before the adds because Add
        ' throws on duplicate keys left by an earlier click.
        CType(Session("colParametrosDetalhes"), Dictionary(Of String, String)).Clear()
        CType(Session("colParametrosDetalhes"), Dictionary(Of String, String)).Add("Empresa", grdVisualiza.GetSelectedFieldValues("EMPRESA_DOC")(0).ToString)
        CType(Session("colParametrosDetalhes"), Dictionary(Of String, String)).Add("Codigo", grdVisualiza.GetSelectedFieldValues("CODIGO_DOC")(0).ToString)
        CType(Session("colParametrosDetalhes"), Dictionary(Of String, String)).Add("Item", grdVisualiza.GetSelectedFieldValues("ITEM")(0).ToString)
        ' The search words come from the text box as posted, not from the search that produced the
        ' grid, so they differ if the user edited the box after searching.
        CType(Session("colParametrosDetalhes"), Dictionary(Of String, String)).Add("BuscaPalavras", txtBuscaPalavras.Text)
        CType(Session("colParametrosDetalhes"), Dictionary(Of String, String)).Add("NomeArquivo", grdVisualiza.GetSelectedFieldValues("CHAVE_IND")(0).ToString)
        ScriptManager.RegisterStartupScript(Me.Page, Me.Page.GetType(), "funcao2", "ConsultaDetalheDoc();", True)
    End Sub

    ''' <summary>
    ''' This handler and rbCorpoDoc_CheckedChanged set the same state for the same choice. Summary
    ''' search enables all three word modes and disables details. Body search checks
    ''' rbPalavrasSeparadas, unchecks and disables rbPalavrasJuntas, and enables details. If both
    ''' handlers fire on one postback, their order does not change the result.
    ''' </summary>
    Protected Sub rbDescResumida_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbDescResumida.CheckedChanged
        If rbDescResumida.Checked = True Then
            rbPalavrasSeparadas.Enabled = True
            rbPalavrasJuntas.Enabled = True
            rbContemPalavras.Enabled = True
            btnVerDetalhe.Enabled = False
        Else
            rbPalavrasSeparadas.Enabled = True
            ' For example, if rbPalavrasJuntas was checked, leaving the summary search moves the
            ' choice to rbPalavrasSeparadas, because the joined-words mode is not offered for the
            ' body search.
            rbPalavrasSeparadas.Checked = True
            rbPalavrasJuntas.Checked = False
            rbPalavrasJuntas.Enabled = False
            rbContemPalavras.Enabled = True
            btnVerDetalhe.Enabled = True
        End If
        ' Focus returns to the search box after the postback this change raises.
        txtBuscaPalavras.Focus()
    End Sub

    ''' <summary>
    ''' This mirrors rbDescResumida_CheckedChanged: the checked branch here matches the unchecked
    ''' branch there, and the unchecked branch here matches the checked branch there.
    ''' </summary>
    Protected Sub rbCorpoDoc_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbCorpoDoc.CheckedChanged
        If rbCorpoDoc.Checked = True Then
            rbPalavrasSeparadas.Enabled = True
            rbPalavrasSeparadas.Checked = True
            rbPalavrasJuntas.Checked = False
            rbPalavrasJuntas.Enabled = False
            rbContemPalavras.Enabled = True
            btnVerDetalhe.Enabled = True
        Else
            rbPalavrasSeparadas.Enabled = True
            rbPalavrasJuntas.Enabled = True
            rbContemPalavras.Enabled = True
            btnVerDetalhe.Enabled = False
        End If
        txtBuscaPalavras.Focus()
    End Sub

    ''' <summary>
    ''' This handler and the two below only move focus back to the search box after the postback
    ''' that a change of word mode raises.
    ''' </summary>
    Protected Sub rbPalavrasSeparadas_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbPalavrasSeparadas.CheckedChanged
        txtBuscaPalavras.Focus()
    End Sub

    Protected Sub rbPalavrasJuntas_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbPalavrasJuntas.CheckedChanged
        txtBuscaPalavras.Focus()
    End Sub

    Protected Sub rbContemPalavras_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbContemPalavras.CheckedChanged
        txtBuscaPalavras.Focus()
    End Sub

    ''' <summary>
    ''' Uses a script run on load to ask the parent window to go to the exit link from the
    ''' application parameters. The parent window must define redirecionar.
    ''' </summary>
    Protected Sub btnSair_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSair.Click

        Try
            ScriptManager.RegisterStartupScript(Me.Page, Me.Page.GetType(), "funcao3", "self.parent.redirecionar('" + AppWebParametros.LinkBotaoSair + "');", True)

        Catch ex As System.Exception
            HttpContext.Current.Session.Item("ObjErro") = ex
            Throw New Exception("Página PesquisaSED btnSair", ex)
        End Try

    End Sub

End Class
