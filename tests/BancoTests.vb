Imports Sydavia.SED

''' <summary>
''' Classes de dados contra o servidor Firebird com a base de database/ (bash scripts/firebird.sh --recreate).
''' </summary>
Public Class BancoTests

    ''' <summary>
    ''' Wraps SED.PesquisaDocumento with every filter empty by default, so each test sets only the
    ''' filters it checks; the first argument is always True and the last two are always empty
    ''' strings.
    ''' </summary>
    Private Shared Function Pesquisa(Optional bolSeparadas As Boolean = False,
                                     Optional bolJuntas As Boolean = False, Optional bolSem As Boolean = False,
                                     Optional strPalavras As String = "", Optional strDataInicial As String = "",
                                     Optional strDataFinal As String = "", Optional strExercicio As String = "",
                                     Optional strNumero As String = "", Optional strTipo As String = "",
                                     Optional strInteressado As String = "", Optional strNomeInteressado As String = "",
                                     Optional strClassificacao As String = "") As DataTable
        Return New SED(ConnectionString).PesquisaDocumento(True, bolSeparadas, bolJuntas, bolSem, strPalavras,
                                                           strDataInicial, strDataFinal, strExercicio, strNumero, strTipo,
                                                           strInteressado, strNomeInteressado, strClassificacao, "", "")
    End Function

    ' Códigos dos documentos encontrados, em ordem crescente.
    Private Shared Function Codigos(dtb As DataTable) As String
        ' A SortedSet both orders the codes and drops repeats, so rows 3, 1, 3 give "1,3"; this
        ' keeps the expected strings independent of row order and duplicate rows.
        Dim lstCodigos As New SortedSet(Of Integer)
        For Each dr As DataRow In dtb.Rows
            lstCodigos.Add(CInt(dr("CODIGO_DOC")))
        Next
        Return String.Join(",", lstCodigos)
    End Function

    Private Shared Function Linhas(dtb As DataTable, ParamArray colunas() As String) As String
        Dim lstLinhas As New List(Of String)
        For Each dr As DataRow In dtb.Rows
            ' Rows keep the table's order; within a row the chosen columns are joined by spaces
            ' and rows by "|", e.g. PAG 1, PALAVRA PAVIMENTACAO, OCORRENCIAS 2 give "1
            ' PAVIMENTACAO 2".
            lstLinhas.Add(String.Join(" ", Array.ConvertAll(colunas, Function(c) dr(c).ToString())))
        Next
        Return String.Join("|", lstLinhas)
    End Function

    <Theory>
    <InlineData("ANA", "SENHA124")>
    <InlineData("NINGUEM", "SENHA123")>
    Public Sub UsuarioLoginValido_SenhaErradaOuLoginDesconhecidoDaoAMesmaMensagem(strLogin As String, strSenha As String)
        Dim objUsuario As New Usuario()

        ' A wrong password and an unknown login must yield the same message, and Codigo must stay
        ' Nothing, so the message does not tell which of the two was wrong.
        Assert.Equal("*Dados de Login inválidos. Verifique o usuário e a senha informados...", objUsuario.UsuarioLoginValido(ConnectionString, strLogin, strSenha))
        Assert.Null(objUsuario.Codigo)
    End Sub

    <Fact>
    Public Sub UsuarioLoginValido_LoginEmMinusculasEntra()
        ' An empty result means success; the lowercase login must match the uppercase one used in
        ' the test above.
        Assert.Equal("", New Usuario().UsuarioLoginValido(ConnectionString, "ana", "SENHA123"))
    End Sub

    <Theory>
    <InlineData("2021", "", "", "", "", "", "", "", "1,2,3,4")>
    <InlineData("", "01/03/2021", "31/05/2021", "", "", "", "", "", "2,3")>
    <InlineData("", "", "", "*/2022", "", "", "", "", "5,6,7")>
    <InlineData("", "", "", "", "2", "", "", "", "3,6,10")>
    <InlineData("", "", "", "", "", "1", "", "", "1,5")>
    <InlineData("", "", "", "", "", "", "MORADORES", "", "7")>
    <InlineData("", "", "", "", "", "", "", "01", "1,2,5,9,14")>
    Public Sub PesquisaDocumento_CadaFiltro(strExercicio As String, strDataInicial As String, strDataFinal As String, strNumero As String,
                                            strTipo As String, strInteressado As String, strNomeInteressado As String,
                                            strClassificacao As String, strEsperado As String)
        ' Each row sets exactly one filter and leaves the others empty; dates are day/month/year,
        ' and the expected codes depend on the base in database/.
        Assert.Equal(strEsperado, Codigos(Pesquisa(strExercicio:=strExercicio, strDataInicial:=strDataInicial, strDataFinal:=strDataFinal,
                                                   strNumero:=strNumero, strTipo:=strTipo, strInteressado:=strInteressado,
                                                   strNomeInteressado:=strNomeInteressado, strClassificacao:=strClassificacao)))
    End Sub

    <Theory>
    <InlineData(True, False, False, "flores pavimentação", "3,4")>
    <InlineData(False, True, False, "DA RUA DAS FLORES", "3,4")>
    <InlineData(False, False, True, "SERVIDOR", "2,3,4,6,7,9,10,13")>
    Public Sub PesquisaDocumento_PalavrasDoResumo(bolSeparadas As Boolean, bolJuntas As Boolean, bolSem As Boolean, strPalavras As String, strEsperado As String)
        ' Each row turns on one of the three word modes alone; with the same data, separate words
        ' and the joined phrase both find documents 3 and 4.
        Assert.Equal(strEsperado, Codigos(Pesquisa(bolSeparadas:=bolSeparadas, bolJuntas:=bolJuntas, bolSem:=bolSem, strPalavras:=strPalavras)))
    End Sub

    <Fact>
    Public Sub ListaDetalheDoc_OcorrenciasDasPalavrasPorPaginaDoItem()
        ' The accented lowercase word comes back uppercase without its accent, one row per page
        ' with its count, and asfalto yields no row here.
        Assert.Equal("1 PAVIMENTACAO 2|2 PAVIMENTACAO 1",
                     Linhas(New DetalheDoc(ConnectionString).ListaDetalheDoc("1", "3", "1", "pavimentação asfalto"), "PAG", "PALAVRA", "OCORRENCIAS"))
    End Sub

End Class
