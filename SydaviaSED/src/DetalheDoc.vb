Imports System.Text
Imports FirebirdSql.Data.FirebirdClient

Public Class DetalheDoc

    Private Property ConnectionString As String

    Sub New(strConn As String)
        ConnectionString = strConn
    End Sub

    ''' <summary>
    ''' Palavras pesquisadas encontradas no item do documento, por página, com o número de
    ''' ocorrências (DIG_DOCPALAVRA tem uma linha por ocorrência).
    ''' </summary>
    Public Function ListaDetalheDoc(ByVal strEmpresa As String, ByVal strCodigo As String, ByVal strItem As String, ByVal strBusca As String) As DataTable
        Dim sbQuery As New StringBuilder()
        Dim lstParametros As New List(Of FbParameter)
        Dim lstTermos As New List(Of String)

        lstParametros.Add(New FbParameter("@EMPRESA", strEmpresa))
        lstParametros.Add(New FbParameter("@CODIGO", strCodigo))
        lstParametros.Add(New FbParameter("@ITEM", strItem))
        ' Each search word becomes its own parameter, @P0, @P1 and so on, after accents are
        ' stripped and the text is uppercased. Words are split on spaces, commas, semicolons, tabs
        ' and line breaks, and each value is wrapped in %...%. For example, "ação, fiscal" yields
        ' @P0 = '%ACAO%' and @P1 = '%FISCAL%', and these are matched against PALAVRA_DPL with
        ' LIKE.
        For Each strPalavra As String In UsoGeral.Palavras(UsoGeral.RemoveAcentos(strBusca).ToUpper())
            Dim strParametro As String = "@P" & lstTermos.Count
            lstTermos.Add("Y.PALAVRA_DPL LIKE " & strParametro)
            lstParametros.Add(New FbParameter(strParametro, "%" & strPalavra & "%"))
        Next

        sbQuery.Append("SELECT Y.EMPRESA_DPL, Y.CODIGO_DOC_DPL, Y.ITEM_DPL, G.CHAVE_IND, Y.PALAVRA_DPL AS PALAVRA, Y.PAGINA_DPL AS PAG, COUNT(*) AS OCORRENCIAS ")
        sbQuery.Append("FROM DIG_DOCPALAVRA Y ")
        sbQuery.Append("JOIN DIG_DOCINDICE G ON G.EMPRESA_IND = Y.EMPRESA_DPL AND G.CODIGO_DOC_IND = Y.CODIGO_DOC_DPL AND G.ITEM_IND = Y.ITEM_DPL ")
        sbQuery.Append("WHERE Y.EMPRESA_DPL = @EMPRESA AND Y.CODIGO_DOC_DPL = @CODIGO AND Y.ITEM_DPL = @ITEM ")
        ' An empty search produces no terms, so the OR block is left out and every word recorded
        ' for the item is listed.
        If lstTermos.Count > 0 Then sbQuery.Append("AND (" & String.Join(" OR ", lstTermos) & ") ")
        ' Grouping by word and page collapses the one-row-per-occurrence table into one row per
        ' word and page, with COUNT(*) giving the number of occurrences.
        sbQuery.Append("GROUP BY Y.EMPRESA_DPL, Y.CODIGO_DOC_DPL, Y.ITEM_DPL, G.CHAVE_IND, Y.PALAVRA_DPL, Y.PAGINA_DPL ")
        sbQuery.Append("ORDER BY Y.PAGINA_DPL, Y.PALAVRA_DPL")

        Try
            Return UsoGeral.ExecutaQueryAsDataTable(sbQuery.ToString, ConnectionString, "DETALHES", lstParametros.ToArray())

        Catch ex As Exception
            ' The query error is kept as the inner exception under a message naming the class and
            ' method.
            Throw New Exception("Classe DetalheDoc Método ListaDetalheDoc", ex)
        End Try
    End Function

End Class
