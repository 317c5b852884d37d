' Stand-in for the DevExpress ASPxGridView control and its settings, styles and column classes
' (not the real product). It has only the members the pages call. It renders a plain HTML table
' with a pager; paging and row selection post back to the grid (__doPostBack with its UniqueID)
' and are kept in control state, so they work inside an UpdatePanel. The client object named by
' ClientInstanceName offers GetSelectedRowCount() and GetSelectedFieldValues(campo).
Imports System.Data
Imports System.Globalization
Imports System.Text
Imports System.Web.Script.Serialization
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Utils
Imports DevExpress.Web.ASPxClasses

Namespace DevExpress.Web.ASPxGridView

    Public Enum GridViewPagerMode
        ShowPager
    End Enum

    Public Class GridViewCellStyle
        Inherits Style
        Public Property HorizontalAlign As HorizontalAlign = HorizontalAlign.NotSet
        Public Property Wrap As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class GridViewTableStyle
        Inherits GridViewCellStyle
    End Class

    Public Class GridViewDataRowStyle
        Inherits GridViewCellStyle
    End Class

    Public Class GridViewStyles
        Public ReadOnly Property Table As New GridViewTableStyle()
        Public ReadOnly Property Row As New GridViewDataRowStyle()
        Public ReadOnly Property AlternatingRow As New GridViewDataRowStyle()
        Public ReadOnly Property SelectedRow As New GridViewDataRowStyle()
        Public ReadOnly Property RowHotTrack As New GridViewDataRowStyle()
        Public ReadOnly Property Cell As New GridViewCellStyle()
        Public ReadOnly Property DetailCell As New GridViewCellStyle()
        Public ReadOnly Property Header As New GridViewCellStyle()
        Public ReadOnly Property Footer As New GridViewCellStyle()
    End Class

    Public Class GridViewPagerStyles
        Public ReadOnly Property Summary As New Style()
    End Class

    Public Class ASPxGridViewSettings
        Public Property GridLines As GridLines = GridLines.None
        Public Property ShowFilterRow As Boolean
        Public Property ShowFooter As Boolean
        Public Property UseFixedTableLayout As Boolean
    End Class

    Public Class ASPxGridViewTextSettings
        Public Property EmptyDataRow As String = "Nenhum dado para exibir"
    End Class

    Public Class ASPxGridViewBehaviorSettings
        Public Property AllowSelectByRowClick As Boolean
        Public Property AllowSelectSingleRowOnly As Boolean
        Public Property EnableRowHotTrack As Boolean
        Public Property AllowDragDrop As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property SortMode As Global.DevExpress.XtraGrid.ColumnSortMode
    End Class

    Public Class PagerSummaryProperties
        ' {0} = página (a partir de 1), {1} = total de páginas, {2} = total de registros.
        Public Property Text As String = "Página {0} de {1} ({2} registros)"
    End Class

    Public Class PagerButtonProperties
        Public Property Visible As Boolean
    End Class

    Public Class ASPxGridViewPagerSettings
        Public Property Mode As GridViewPagerMode
        Public Property PageSize As Integer = 10
        Public Property AlwaysShowPager As Boolean
        Public Property ShowSeparators As Boolean
        Public Property ShowNumericButtons As Boolean
        Public ReadOnly Property Summary As New PagerSummaryProperties()
        Public ReadOnly Property FirstPageButton As New PagerButtonProperties()
        Public ReadOnly Property LastPageButton As New PagerButtonProperties()
    End Class

    Public Class GridViewClientSideEvents
        ' Texto de uma função JavaScript "function(s, e) {...}".
        Public Property RowDblClick As String = ""
    End Class

    Public Class GridViewDataColumn
        Public Sub New(fieldName As String, visibleIndex As Integer)
            Me.FieldName = fieldName
            Me.VisibleIndex = visibleIndex
        End Sub
        Public ReadOnly Property FieldName As String
        Public Property Caption As String = ""
        Public Property Visible As Boolean = True
        Public Property VisibleIndex As Integer
        Public Property Width As Unit
        Public ReadOnly Property CellStyle As New GridViewCellStyle()
        Public ReadOnly Property HeaderStyle As New GridViewCellStyle()
    End Class

    Public Class GridViewColumnCollection
        Implements IEnumerable(Of GridViewDataColumn)

        Private ReadOnly _colunas As New List(Of GridViewDataColumn)

        ' Coluna pelo nome do campo (Nothing quando não existe).
        Default Public ReadOnly Property Item(fieldName As String) As GridViewDataColumn
            Get
                Return _colunas.Find(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _colunas.Count
            End Get
        End Property

        Public Sub Add(coluna As GridViewDataColumn)
            _colunas.Add(coluna)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of GridViewDataColumn) Implements IEnumerable(Of GridViewDataColumn).GetEnumerator
            Return _colunas.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _colunas.GetEnumerator()
        End Function
    End Class

    Public Class ASPxGridViewSelection
        Private ReadOnly _grid As ASPxGridView

        Friend Sub New(grid As ASPxGridView)
            _grid = grid
        End Sub

        Public Sub UnselectAll()
            _grid.ChavesSelecionadas.Clear()
        End Sub
    End Class

    Public Class ASPxGridView
        Inherits WebControl
        Implements IPostBackEventHandler

        Private Shared ReadOnly Json As New JavaScriptSerializer()
        Private _tabela As DataTable
        Private _chaves As Dictionary(Of DataRow, String)
        Private _pagina As Integer
        Private _filtro As String = ""
        Private _filtroAtivo As Boolean
        Private _estadoCarregado As Boolean
        Friend ReadOnly ChavesSelecionadas As New List(Of String)

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
            Selection = New ASPxGridViewSelection(Me)
        End Sub

        Public Property ClientInstanceName As String = ""
        ' Campos da chave separados por ";" (ex.: "EMPRESA_DOC;CODIGO_DOC").
        Public Property KeyFieldName As String = ""
        Public Property DataSource As Object
        Public ReadOnly Property Columns As New GridViewColumnCollection()
        Public ReadOnly Property Settings As New ASPxGridViewSettings()
        Public ReadOnly Property SettingsText As New ASPxGridViewTextSettings()
        Public ReadOnly Property SettingsBehavior As New ASPxGridViewBehaviorSettings()
        Public ReadOnly Property SettingsPager As New ASPxGridViewPagerSettings()
        Public ReadOnly Property Styles As New GridViewStyles()
        Public ReadOnly Property StylesPager As New GridViewPagerStyles()
        Public ReadOnly Property ClientSideEvents As New GridViewClientSideEvents()
        Public ReadOnly Property Selection As ASPxGridViewSelection

        ''' <summary>
        ''' Here the filter text goes to DataTable.Select, so it must follow DataColumn expression
        ''' syntax; the DevExpress grid reads FilterExpression in its own criteria language.
        ''' </summary>
        Public Property FilterExpression As String
            Get
                Return _filtro
            End Get
            Set(value As String)
                If If(value, "") <> _filtro Then _pagina = 0
                _filtro = If(value, "")
            End Set
        End Property

        Public Property FilterEnabled As Boolean
            Get
                Return _filtroAtivo
            End Get
            Set(value As Boolean)
                _filtroAtivo = value
            End Set
        End Property

        ''' <summary>
        ''' A negative index becomes 0 in this stub, whereas in the DevExpress grid a PageIndex of
        ''' -1 shows all rows on one page.
        ''' </summary>
        Public Property PageIndex As Integer
            Get
                Return _pagina
            End Get
            Set(value As Integer)
                _pagina = Math.Max(0, value)
            End Set
        End Property

        ' Guarda a tabela e cria uma coluna para cada coluna dela que ainda não exista. Filtro,
        ' página e seleção só se aplicam ao desenhar, pois o bind ocorre no Init, antes do estado;
        ' um novo bind depois do estado carregado (nova pesquisa) volta à primeira página.
        Public Overrides Sub DataBind()
            MyBase.DataBind()
            If _estadoCarregado Then _pagina = 0
            _tabela = TryCast(DataSource, DataTable)
            _chaves = Nothing
            If _tabela Is Nothing Then Return
            For Each dc As DataColumn In _tabela.Columns
                If Columns(dc.ColumnName) Is Nothing Then Columns.Add(New GridViewDataColumn(dc.ColumnName, Columns.Count))
            Next
        End Sub

        Public Function GetSelectedFieldValues(fieldName As String) As List(Of Object)
            Dim valores As New List(Of Object)
            For Each linha As DataRow In LinhasSelecionadas()
                valores.Add(linha(fieldName))
            Next
            Return valores
        End Function

        Protected Overrides Sub OnInit(e As EventArgs)
            MyBase.OnInit(e)
            Page.RegisterRequiresControlState(Me)
        End Sub

        Protected Overrides Function SaveControlState() As Object
            Return New Object() {MyBase.SaveControlState(), _pagina, _filtro, _filtroAtivo, ChavesSelecionadas.ToArray()}
        End Function

        Protected Overrides Sub LoadControlState(savedState As Object)
            Dim estado As Object() = TryCast(savedState, Object())
            If estado Is Nothing Then Return
            MyBase.LoadControlState(estado(0))
            _pagina = CInt(estado(1))
            _filtro = CStr(estado(2))
            _filtroAtivo = CBool(estado(3))
            ChavesSelecionadas.Clear()
            ChavesSelecionadas.AddRange(DirectCast(estado(4), String()))
            _estadoCarregado = True
        End Sub

        ' Argumentos: "PAGE:n" (página n, a partir de 0) e "SELECT:chave" (chave da linha).
        Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            If eventArgument Is Nothing Then Return
            If eventArgument.StartsWith("PAGE:", StringComparison.Ordinal) Then
                Dim n As Integer
                If Integer.TryParse(eventArgument.Substring(5), n) Then PageIndex = n
            ElseIf eventArgument.StartsWith("SELECT:", StringComparison.Ordinal) Then
                ' Selecting here always replaces the selection with the single clicked row,
                ' whatever AllowSelectSingleRowOnly says; the DevExpress grid allows several
                ' selected rows when that setting is false.
                ChavesSelecionadas.Clear()
                ChavesSelecionadas.Add(eventArgument.Substring(7))
            End If
        End Sub

        Private Function LinhasFiltradas() As DataRow()
            If _tabela Is Nothing Then Return New DataRow() {}
            Return _tabela.Select(If(_filtroAtivo, _filtro, ""))
        End Function

        Private Function LinhasSelecionadas() As List(Of DataRow)
            Dim linhas As New List(Of DataRow)
            If _tabela Is Nothing OrElse ChavesSelecionadas.Count = 0 Then Return linhas
            For Each linha As DataRow In _tabela.Select()
                If ChavesSelecionadas.Contains(Chave(linha)) Then linhas.Add(linha)
            Next
            Return linhas
        End Function

        ' Chave de cada linha: os valores de KeyFieldName em JSON (ou a posição, sem KeyFieldName).
        ' Linhas que repetem a chave (a pesquisa no corpo traz uma linha por item) levam a ordem da
        ' repetição, para que um clique escolha só a linha clicada. Calculadas uma vez por tabela.
        Private Function Chave(linha As DataRow) As String
            If _chaves Is Nothing Then
                _chaves = New Dictionary(Of DataRow, String)
                Dim repeticoes As New Dictionary(Of String, Integer)
                For i As Integer = 0 To _tabela.Rows.Count - 1
                    Dim valores As New List(Of String)
                    For Each campo As String In KeyFieldName.Split(";"c)
                        campo = campo.Trim()
                        If campo = "" Then Continue For
                        If Not _tabela.Columns.Contains(campo) Then
                            valores.Clear()
                            Exit For
                        End If
                        valores.Add(Convert.ToString(_tabela.Rows(i)(campo), CultureInfo.InvariantCulture))
                    Next
                    If valores.Count = 0 Then valores.Add("#" & i.ToString(CultureInfo.InvariantCulture))
                    Dim strValores As String = Json.Serialize(valores)
                    Dim repetidas As Integer = 0
                    repeticoes.TryGetValue(strValores, repetidas)
                    repeticoes(strValores) = repetidas + 1
                    If repetidas > 0 Then valores.Add("#" & repetidas.ToString(CultureInfo.InvariantCulture))
                    _chaves(_tabela.Rows(i)) = Json.Serialize(valores)
                Next
            End If
            Return _chaves(linha)
        End Function

        Private Shared Function TextoCelula(valor As Object) As String
            If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
            If TypeOf valor Is DateTime Then
                Dim d As DateTime = DirectCast(valor, DateTime)
                Return If(d.TimeOfDay = TimeSpan.Zero, d.ToString("d"), d.ToString())
            End If
            Return Convert.ToString(valor, CultureInfo.CurrentCulture)
        End Function

        ' Dados da linha para o cliente: {"k": chave, "v": {campo: texto, ...}}.
        Private Function DadosLinha(linha As DataRow) As Dictionary(Of String, Object)
            Dim valores As New Dictionary(Of String, Object)
            For Each dc As DataColumn In linha.Table.Columns
                valores(dc.ColumnName) = If(IsDBNull(linha(dc)), Nothing, TextoCelula(linha(dc)))
            Next
            Return New Dictionary(Of String, Object) From {{"k", Chave(linha)}, {"v", valores}}
        End Function

        Private ReadOnly Property NomeCliente As String
            Get
                Return If(String.IsNullOrEmpty(ClientInstanceName), ClientID, ClientInstanceName)
            End Get
        End Property

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            Page.ClientScript.GetPostBackEventReference(Me, "")
            Dim dbl As String = If(String.IsNullOrEmpty(ClientSideEvents.RowDblClick), "null", "(" & ClientSideEvents.RowDblClick & ")")
            ' The client GetSelectedFieldValues here takes one field and returns the array at
            ' once, while the DevExpress client method takes field names and a callback and
            ' delivers the values asynchronously. The RowDblClick handler also receives an empty e
            ' here, where DevExpress passes event arguments carrying the row's visibleIndex.
            RegistraScript(Me, "(function(){var id=" & Js(ClientID) & ",uid=" & Js(UniqueID) & ",dbl=" & dbl & ",g={};" &
                "window[" & Js(NomeCliente) & "]=g;" &
                "function el(){return document.getElementById(id);}" &
                "function sel(){var e=el();return e?JSON.parse(e.getAttribute('data-sel')||'[]'):[];}" &
                "g.GetSelectedRowCount=function(){return sel().length;};" &
                "g.GetSelectedFieldValues=function(f){var s=sel(),r=[];for(var i=0;i<s.length;i++)r.push(s[i].v[f]);return r;};" &
                "g._click=function(tr){if(/\bsgs\b/.test(tr.className))return;var rs=el().getElementsByTagName('tr');" &
                "for(var i=0;i<rs.length;i++)rs[i].className=rs[i].className.replace(/ ?\bsgs\b/,'');tr.className+=' sgs';" &
                "var d=JSON.parse(tr.getAttribute('data-row'));el().setAttribute('data-sel',JSON.stringify([d]));__doPostBack(uid,'SELECT:'+d.k);};" &
                "g._dblclick=function(tr){if(dbl)dbl(g,{});};})();")
        End Sub

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            Dim selecionadas As New List(Of Object)
            For Each linha As DataRow In LinhasSelecionadas()
                selecionadas.Add(DadosLinha(linha))
            Next
            writer.AddAttribute("data-sel", Json.Serialize(selecionadas), True)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Dim linhas As DataRow() = LinhasFiltradas()
            Dim tamanho As Integer = If(SettingsPager.PageSize > 0, SettingsPager.PageSize, Math.Max(1, linhas.Length))
            Dim paginas As Integer = CInt(Math.Ceiling(linhas.Length / tamanho))
            If _pagina > paginas - 1 Then _pagina = Math.Max(0, paginas - 1)
            Dim colunas As List(Of GridViewDataColumn) = Columns.Where(Function(c) c.Visible AndAlso c.VisibleIndex >= 0).OrderBy(Function(c) c.VisibleIndex).ToList()
            Dim id As String = "#" & ClientID
            Dim clique As Boolean = SettingsBehavior.AllowSelectByRowClick
            Dim chamada As String = "window[" & Js(NomeCliente) & "]."
            Dim borda As String = "1px solid #CFCFCF"
            Dim bordaCelula As String = ""
            Select Case Settings.GridLines
                Case GridLines.Both : bordaCelula = "border:" & borda & ";"
                Case GridLines.Vertical : bordaCelula = "border-left:" & borda & ";border-right:" & borda & ";"
                Case GridLines.Horizontal : bordaCelula = "border-bottom:" & borda & ";"
            End Select
            Dim semQuebra As Boolean = Styles.Table.Wrap = DefaultBoolean.False OrElse Styles.Row.Wrap = DefaultBoolean.False OrElse Styles.Cell.Wrap = DefaultBoolean.False
            Dim h As New StringBuilder()

            h.Append("<style type=""text/css"">")
            h.Append(id).Append(" th,").Append(id).Append(" td.sgc{padding:3px;").Append(bordaCelula).Append("}")
            h.Append(id).Append(" th{text-align:left;").Append(If(Styles.Table.Wrap = DefaultBoolean.False, "white-space:nowrap;overflow:hidden;", "")).Append(Css(Styles.Header)).Append("}")
            h.Append(id).Append(" td.sgc{").Append(If(semQuebra, "white-space:nowrap;overflow:hidden;text-overflow:ellipsis;", "")).Append(Css(Styles.Cell)).Append("}")
            h.Append(id).Append(" tr.sgr{").Append(If(clique, "cursor:pointer;", "")).Append(Css(Styles.Row)).Append("}")
            h.Append(id).Append(" tr.sga{").Append(Css(Styles.AlternatingRow)).Append("}")
            If SettingsBehavior.EnableRowHotTrack Then h.Append(id).Append(" tr.sgr:hover{").Append(Css(Styles.RowHotTrack)).Append("}")
            h.Append(id).Append(" tr.sgs,").Append(id).Append(" tr.sgs:hover{").Append(Css(Styles.SelectedRow)).Append("}")
            h.Append("</style>")

            h.Append("<table cellspacing=""0"" style=""width:100%;border-collapse:collapse;")
            h.Append(If(Settings.UseFixedTableLayout, "table-layout:fixed;", "")).Append(Css(Styles.Table)).Append(""">")
            h.Append("<tr>")
            ' Headers in this stub are plain text with no click-to-sort, and the grid draws no
            ' filter row or footer; the DevExpress grid sorts on header click by default and draws
            ' those rows when ShowFilterRow and ShowFooter are set.
            For Each c As GridViewDataColumn In colunas
                h.Append("<th").Append(Classe(Styles.Header.CssClass)).Append(" style=""").Append(UnitCss("width", c.Width))
                h.Append(Css(c.HeaderStyle, c.HeaderStyle.HorizontalAlign)).Append(""">")
                h.Append(Enc(If(String.IsNullOrEmpty(c.Caption), c.FieldName, c.Caption))).Append("</th>")
            Next
            h.Append("</tr>")

            If linhas.Length = 0 Then
                h.Append("<tr><td class=""sgc"" colspan=""").Append(Math.Max(1, colunas.Count)).Append(""">")
                h.Append(Enc(SettingsText.EmptyDataRow)).Append("</td></tr>")
            End If
            For i As Integer = _pagina * tamanho To Math.Min(linhas.Length, (_pagina + 1) * tamanho) - 1
                Dim linha As DataRow = linhas(i)
                h.Append("<tr class=""sgr").Append(If((i - _pagina * tamanho) Mod 2 = 1, " sga", ""))
                h.Append(If(ChavesSelecionadas.Contains(Chave(linha)), " sgs", ""))
                h.Append(""" data-row=""").Append(Enc(Json.Serialize(DadosLinha(linha)))).Append("""")
                If clique Then h.Append(" onclick=""").Append(Enc(chamada & "_click(this)")).Append("""")
                If ClientSideEvents.RowDblClick <> "" Then h.Append(" ondblclick=""").Append(Enc(chamada & "_dblclick(this)")).Append("""")
                h.Append(">")
                For Each c As GridViewDataColumn In colunas
                    Dim valor As Object = If(linha.Table.Columns.Contains(c.FieldName), linha(c.FieldName), Nothing)
                    h.Append("<td class=""sgc"" style=""").Append(Css(c.CellStyle, c.CellStyle.HorizontalAlign)).Append(""">")
                    h.Append(Enc(TextoCelula(valor))).Append("</td>")
                Next
                h.Append("</tr>")
            Next
            h.Append("</table>")

            If SettingsPager.AlwaysShowPager OrElse paginas > 1 Then
                h.Append("<div style=""padding:3px;overflow:hidden;"">")
                h.Append("<span").Append(Classe(StylesPager.Summary.CssClass)).Append(">")
                h.Append(Enc(String.Format(SettingsPager.Summary.Text, If(paginas = 0, 0, _pagina + 1), paginas, linhas.Length))).Append("</span>")
                ' The pager here draws only first, previous, next and last buttons, never numbered
                ' page buttons, whereas the DevExpress pager shows numbered buttons when
                ' ShowNumericButtons is true.
                h.Append("<span style=""float:right;"">")
                If SettingsPager.FirstPageButton.Visible Then h.Append(BotaoPagina("&laquo;", "Primeira página", 0, _pagina > 0))
                h.Append(BotaoPagina("&lsaquo;", "Página anterior", _pagina - 1, _pagina > 0))
                h.Append(BotaoPagina("&rsaquo;", "Próxima página", _pagina + 1, _pagina < paginas - 1))
                If SettingsPager.LastPageButton.Visible Then h.Append(BotaoPagina("&raquo;", "Última página", paginas - 1, _pagina < paginas - 1))
                h.Append("</span></div>")
            End If
            writer.Write(h.ToString())
        End Sub

        Private Function BotaoPagina(rotulo As String, titulo As String, pagina As Integer, ativo As Boolean) As String
            Dim postBack As String = Page.ClientScript.GetPostBackEventReference(Me, "PAGE:" & pagina.ToString(CultureInfo.InvariantCulture))
            Return "<button type=""button"" title=""" & Enc(titulo) & """" & If(ativo, " onclick=""" & Enc(postBack & ";return false;") & """", " disabled=""disabled""") &
                ">" & rotulo & "</button>"
        End Function

        Private Shared Function Classe(cssClass As String) As String
            Return If(String.IsNullOrEmpty(cssClass), "", " class=""" & Enc(cssClass) & """")
        End Function

    End Class

End Namespace
