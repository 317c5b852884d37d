Imports System.Data
Imports System.Text

''' <summary>
''' Every query goes through UsoGeral.ExecutaQueryAsDataTable with the connection string given to
''' the constructor, and each public method wraps any failure in a new Exception whose message names
''' the class and method, keeping the original as the inner exception.
''' </summary>
Public Class SED

    ''' <summary>
    ''' Set once by the constructor and passed unchanged to every query, so one SED instance always
    ''' works against the same database.
    ''' </summary>
    Private Property ConnectionString As String

    Sub New(strConn As String)
        ConnectionString = strConn
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a SQL string literal, e.g. O'Brien
    ''' becomes O''Brien; Nothing is returned as Nothing.
    ''' </summary>
    Private Shared Function SqlTexto(ByVal strValor As String) As String
        If strValor Is Nothing Then Return strValor
        Return strValor.Replace("'", "''")
    End Function

#Region "Pesquisa de Documentos"

    ''' <summary>
    ''' Lista todos os documentos ao abrir o módulo de pesquisa.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ListaDocumentos() As DataTable

        ' The column list matches what PesquisaDocumento selects when bolPesqResumo is False
        ' (ITEM, CHAVE_IND and OCORRENCIAS included), and the WHERE clause keeps only rows whose
        ' company is -1.
        Dim sbQuery As New StringBuilder()

        sbQuery.Append("SELECT D.EMPRESA_DOC, D.CODIGO_DOC, D.EXERCICIO_DOC, D.NUMERO_DOC, D.DATA_DOC, D.RESUMO_DOC, ")
        sbQuery.Append("D.CODIGO_CNT_DOC, C.NRO_CLS, C.ASSUNTO_CLS, T.NOME_TPO, I.NOME_CNT, L.NOME_LOC, A.NOME_ARM, ")
        sbQuery.Append("X.NOME_CAX, P.NOME_PST, G.ITEM_IND AS ITEM, G.CHAVE_IND, ")
        sbQuery.Append("(SELECT COUNT(*) ")
        sbQuery.Append("FROM DIG_DOCPALAVRA Y ")
        sbQuery.Append("WHERE ( ")
        sbQuery.Append("(Y.EMPRESA_DPL = G.EMPRESA_IND ")
        sbQuery.Append("AND Y.CODIGO_DOC_DPL = G.CODIGO_DOC_IND ")
        sbQuery.Append("AND Y.ITEM_DPL= G.ITEM_IND) ")
        sbQuery.Append("AND ( Y.PALAVRA_DPL LIKE '%%' OR Y.PALAVRA_DPL LIKE '%%') )) AS OCORRENCIAS ")
        sbQuery.Append("FROM DIG_DOC D ")
        sbQuery.Append("LEFT JOIN DIG_DOCINDICE G ON D.EMPRESA_DOC = G.EMPRESA_IND AND D.CODIGO_DOC = G.CODIGO_DOC_IND ")
        sbQuery.Append("LEFT JOIN DIG_CLASSIFICACAO C ON C.CODIGO_CLS = D.CODIGO_CLS_DOC AND C.EMPRESA_CLS = D.EMPRESA_DOC ")
        sbQuery.Append("LEFT JOIN DIG_TIPODOC ")
        sbQuery.Append("T ON T.CODIGO_TPO = D.CODIGO_TPO_DOC AND T.EMPRESA_TPO = D.EMPRESA_DOC ")
        sbQuery.Append("LEFT JOIN GR_CONTRIBUINTES I ON I.COD_CNT = D.CODIGO_CNT_DOC AND I.COD_EMP_CNT = D.EMPRESA_DOC ")
        sbQuery.Append("LEFT JOIN DIG_LOCAL ")
        sbQuery.Append("L ON L.CODIGO_LOC = D.CODIGO_LOC_DOC AND L.EMPRESA_LOC = D.EMPRESA_DOC ")
        sbQuery.Append("LEFT JOIN DIG_ARMARIO ")
        sbQuery.Append("A ON A.CODIGO_ARM = D.CODIGO_ARM_DOC AND A.EMPRESA_ARM = D.EMPRESA_DOC ")
        sbQuery.Append("LEFT JOIN DIG_CAIXA ")
        sbQuery.Append("X ON X.CODIGO_CAX = D.CODIGO_CAX_DOC AND X.EMPRESA_CAX = D.EMPRESA_DOC ")
        sbQuery.Append("LEFT JOIN DIG_PASTA ")
        sbQuery.Append("P ON P.CODIGO_PST = D.CODIGO_PST_DOC AND P.EMPRESA_PST = D.EMPRESA_DOC ")
        sbQuery.Append("WHERE (D.EMPRESA_DOC = -1) ")
        sbQuery.Append("ORDER BY T.NOME_TPO, D.EXERCICIO_DOC, D.NUMERO_DOC ")

        Try

            ' The third argument names the returned DataTable; the Finally below only drops the
            ' builder reference and runs whether the query succeeds or throws.
            Return UsoGeral.ExecutaQueryAsDataTable(sbQuery.ToString, ConnectionString, "DOCUMENTOS")

        Catch ex As Exception
            Throw New Exception("Classe SED -> Método ListaDocumentos", ex)

        Finally
            sbQuery = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Retorno a quantidade de palavras pesquisada no documento para que seja modificada a cor na pesquisa.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PesquisaDocumento(bolPesqResumo As Boolean, bolPesqPalavrasSeparadas As Boolean, bolPesqPalavrasJuntas As Boolean, bolPesqSemPalavra As Boolean, strBuscaPalavras As String,
                                      strDataInicial As String, strDataFinal As String, strExercicio As String, strNDocumento As String, strTipoDocumento As String,
                                      strInteressado As String, strInteressadoNome As String, strClassificacaoDoc As String,
                                      strCodEmpresa As String, strCodUsuario As String) As DataTable

        'PARÂMETROS

        'strBuscaPalavras
        'strDataInicial
        'strDataFinal
        'strExercicio
        'strNDocumento
        'strTipoDocumento
        'strInteressado
        'strInteressadoNome
        'strClassificacaoDoc
        'strCodEmpresa
        'strCodUsuario

        Dim sOcorrencia As String = String.Empty
        ' sOcorrenciaDados first holds the word filter for the count subquery and is later
        ' overwritten with the ITEM column, so the two assignments must stay in that order.
        Dim sOcorrenciaDados As String = String.Empty
        Dim sOrderBy As String = String.Empty
        Dim sOcorrenciaNome As String = String.Empty
        Dim sQuery As String = String.Empty

        ' Replaced by the query result on success; if anything fails the Catch rethrows, so this
        ' empty table is never what the caller receives.
        Dim Pesquisa As New DataTable("PESQUISA")

        'REMOVER OS ACENTOS ANTES DA PESQUISA
        strBuscaPalavras = UsoGeral.RemoveAcentos(strBuscaPalavras)

        ' RemoveAcentos runs before the Try, so an exception from it reaches the caller without
        ' the method-name wrapper.
        Try
            'QUERY DA PRIMEIRA PARTE
            'EXIBE OS DOCUMENTOS QUE POSSUI CADASTROS DE ACESSO NA TABELA 'SE_USER_TIPODOC'

            'PESQUISA POR RESUMO
            If bolPesqResumo Then
                ' Summary mode selects constant placeholders so the result keeps the same columns
                ' as index mode; since no G column is then selected, DISTINCT folds the per-item
                ' rows from the DIG_DOCINDICE join into one row per document.
                sOcorrencia = ", CAST(0 AS INTEGER) AS OCORRENCIAS "
                sOcorrenciaDados = ", CAST(0 AS INTEGER) AS ITEM "
                sOcorrenciaNome = ", CAST('' AS VARCHAR(40)) AS CHAVE_IND "

            Else
                '[VALORES DA TABELA TIPO VARCHAR2 É COLOCADO APÓS O ' ANTES DIREITO E 'UPPER' À ESQUERDA DO LIKE
                sOcorrenciaDados = " AND (" & UsoGeral.PESQUISA_ENTRE(SqlTexto(strBuscaPalavras.ToUpper.Trim()), "Y.PALAVRA_DPL", "OR") & ") "
                ' Correlated subquery: for each index item it counts the DIG_DOCPALAVRA rows of
                ' the same company, document and item that satisfy the OR condition
                ' UsoGeral.PESQUISA_ENTRE builds from the upper-cased, trimmed, quote-escaped
                ' search words over Y.PALAVRA_DPL.
                sOcorrencia = ", (SELECT COUNT(*) " & _
                    "FROM DIG_DOCPALAVRA Y " & _
                    "WHERE ((Y.EMPRESA_DPL    = G.EMPRESA_IND                                                 " & _
                    "AND Y.CODIGO_DOC_DPL = G.CODIGO_DOC_IND                                              " & _
                    "AND Y.ITEM_DPL       = G.ITEM_IND) " & sOcorrenciaDados & ")) AS OCORRENCIAS"

                ' From here on the variable holds the item column; the word filter is already
                ' embedded in sOcorrencia.
                sOcorrenciaDados = ", G.ITEM_IND AS ITEM "
                sOcorrenciaNome = ", G.CHAVE_IND "

            End If

            ' The three fragments land after P.NOME_PST in the order ITEM, CHAVE_IND, OCORRENCIAS,
            ' each starting with its own comma; the WHERE opens with the @EMPRESA condition, so
            ' every filter added later can simply start with AND.
            sQuery = " SELECT DISTINCT          D.EMPRESA_DOC,  D.CODIGO_DOC,  D.EXERCICIO_DOC, D.NUMERO_DOC,  D.DATA_DOC,  D.RESUMO_DOC,                      D.CODIGO_CNT_DOC, " & _
                     " C.NRO_CLS,  C.ASSUNTO_CLS,  T.NOME_TPO,  I.NOME_CNT, " & _
                     "  L.NOME_LOC,   A.NOME_ARM,            X.NOME_CAX,  P.NOME_PST                                                                               " & _
                     sOcorrenciaDados & sOcorrenciaNome & sOcorrencia & _
                     "    FROM DIG_DOC D                                                                                                          " & _
                     "LEFT JOIN DIG_DOCINDICE     G ON D.EMPRESA_DOC = G.EMPRESA_IND    AND D.CODIGO_DOC  = G.CODIGO_DOC_IND             " & _
                     "LEFT JOIN DIG_CLASSIFICACAO C ON C.CODIGO_CLS  = D.CODIGO_CLS_DOC AND C.EMPRESA_CLS = D.EMPRESA_DOC                " & _
                     "LEFT JOIN DIG_TIPODOC       T ON T.CODIGO_TPO  = D.CODIGO_TPO_DOC AND T.EMPRESA_TPO = D.EMPRESA_DOC                " & _
                     "LEFT JOIN GR_CONTRIBUINTES  I ON I.COD_CNT     = D.CODIGO_CNT_DOC AND I.COD_EMP_CNT = D.EMPRESA_DOC                " & _
                     "LEFT JOIN DIG_LOCAL         L ON L.CODIGO_LOC  = D.CODIGO_LOC_DOC AND L.EMPRESA_LOC = D.EMPRESA_DOC                " & _
                     "LEFT JOIN DIG_ARMARIO       A ON A.CODIGO_ARM  = D.CODIGO_ARM_DOC AND A.EMPRESA_ARM = D.EMPRESA_DOC                " & _
                     "LEFT JOIN DIG_CAIXA         X ON X.CODIGO_CAX  = D.CODIGO_CAX_DOC AND X.EMPRESA_CAX = D.EMPRESA_DOC                " & _
                     "LEFT JOIN DIG_PASTA         P ON P.CODIGO_PST  = D.CODIGO_PST_DOC AND P.EMPRESA_PST = D.EMPRESA_DOC               " & _
                     "WHERE                                                                                                                  " & _
                     "(D.EMPRESA_DOC = @EMPRESA)                                                                             "

            ' sQuery01 holds the base select, sQuery02 the date range and sQuery03 all other
            ' filters; they are concatenated in that order, followed by the ORDER BY, and @EMPRESA
            ' is bound as a parameter when the query runs.
            Dim sQuery01 As String = sQuery
            Dim sQuery02 As String = String.Empty
            Dim sQuery03 As String = String.Empty
            Dim sQueryFullText As String = String.Empty

            'EXIBE AS DATAS PESQUISADAS

            'PERÍODO DATA
            If Not strDataInicial = String.Empty And Not strDataFinal = String.Empty Then
                ' Only applied when both dates are given, because one date alone adds nothing;
                ' each slash becomes a dot, and both bounds are inclusive string literals compared
                ' with DATA_DOC.
                sQuery02 = " AND (D.DATA_DOC >= '" & SqlTexto(strDataInicial.Replace("/", ".")) & _
                    "' AND D.DATA_DOC <= '" & SqlTexto(strDataFinal.Replace("/", ".")) & "') "
            End If

            'EXERCICIO
            If Not strExercicio.Trim = String.Empty Then
                ' Each optional filter below is added only when its trimmed argument is not empty,
                ' and all of them are joined with AND.
                sQuery03 = sQuery03 & " AND (D.EXERCICIO_DOC = '" & SqlTexto(strExercicio.Trim) & "') "
            End If

            'NÚMERO DO DOCUMENTO
            If Not strNDocumento.Trim = String.Empty Then
                ' An asterisk acts as a wildcard, e.g. 12* becomes LIKE '12%'; without one, LIKE
                ' behaves as an exact match.
                sQuery03 = sQuery03 & " AND (D.NUMERO_DOC LIKE '" & SqlTexto(strNDocumento.Replace("*", "%")) & "') "
            End If

            'TIPO DE DOCUMENTO
            If Not strTipoDocumento.Trim = String.Empty Then
                sQuery03 = sQuery03 & " AND (D.CODIGO_TPO_DOC = '" & SqlTexto(strTipoDocumento.Trim) & "') "
            End If

            'INTERESSADO
            If Not strInteressado.Trim = String.Empty Then
                sQuery03 = sQuery03 & " AND (D.CODIGO_CNT_DOC = '" & SqlTexto(strInteressado.Trim) & "') "
            End If

            'INTERESSADO NOME
            If Not strInteressadoNome.Trim = String.Empty Then
                ' Substring match on the contributor name from the GR_CONTRIBUINTES join, e.g.
                ' SILVA becomes LIKE '%SILVA%'.
                sQuery03 = sQuery03 & " AND (I.NOME_CNT LIKE '%" & SqlTexto(strInteressadoNome.Trim) & "%')"
            End If

            'CLASSIFICAÇÃO
            If Not strClassificacaoDoc = String.Empty Then
                ' Prefix match on the classification number, e.g. 1.2 becomes LIKE '1.2%'.
                sQuery03 = sQuery03 & " AND (C.NRO_CLS LIKE '" & SqlTexto(strClassificacaoDoc.Trim) & "%') "
            End If


            'PROCURA AS PALAVRAS - BUSCAPALAVRAS UTILIZA O UPPER COMO INPLEMENTADO NO DIG_DOCINDICE
            If bolPesqResumo Then
                ' In summary mode the three flags are independent and may combine: the separate
                ' words are joined with AND over RESUMO_DOC, the whole phrase must appear as one
                ' substring, and the phrase may also be excluded.
                If Not strBuscaPalavras.ToUpper.Trim = String.Empty Then
                    '- ENTRE PALAVRAS (saa, anexo, hospital) - AND NO RESUMO
                    If bolPesqPalavrasSeparadas Then

                        'PESQUISA NO RESUMO
                        sQuery03 = sQuery03 & " AND (" & UsoGeral.PESQUISA_ENTRE(SqlTexto(strBuscaPalavras.ToUpper.Trim), "D.RESUMO_DOC", "AND") & ") "
                    End If

                    'SE INCLUIR NO RESUMO TUDO O QUE DIGITAR
                    If bolPesqPalavrasJuntas Then
                        ' Line feeds become spaces so a multi-line entry is searched as one
                        ' phrase, e.g. ANEXO, then a line feed, then HOSPITAL, gives LIKE '%ANEXO
                        ' HOSPITAL%'.
                        sQuery03 = sQuery03 & " AND (D.RESUMO_DOC LIKE '%" & SqlTexto(strBuscaPalavras.ToUpper.Trim.Replace(vbLf, " ")) & "%') "
                    End If

                    'S. CONTER (NOT)
                    If bolPesqSemPalavra Then
                        sQuery03 = sQuery03 & " AND (NOT D.RESUMO_DOC LIKE '%" & SqlTexto(strBuscaPalavras.ToUpper.Trim.Replace(vbLf, " ")) & "%') "
                    End If
                End If

            Else
                ' In index mode only the separate-words flag adds a filter, applied over the OCR
                ' text of the index items with AND; the phrase and exclusion flags have no effect
                ' here.
                If bolPesqPalavrasSeparadas Then
                    'FULL TEXT
                    sQuery03 = sQuery03 & " AND (" & UsoGeral.PESQUISA_ENTRE(SqlTexto(strBuscaPalavras.ToUpper.Trim), "G.TEXTO_OCR_IND", "AND") & ") "
                End If
            End If

            'RECEBE AS CONDIÇÕES SE HÁ PERMISSÃO ESPECIFICADO ANTERIORMENTE
            If (Not strCodEmpresa = String.Empty And Not strCodUsuario = String.Empty) Then
                ' With both company and user codes, a document passes if its type appears in that
                ' user's SE_USER_TIPODOC grants for the company, or if it is publishable
                ' (PUBLICAVEL_DOC null, empty or S).
                sQuery03 = sQuery03 & " AND ((D.CODIGO_TPO_DOC IN (SELECT SE_USER_TIPODOC.COD_TPO_UTP FROM SE_USER_TIPODOC                             WHERE                                    (SE_USER_TIPODOC.COD_EMP_UTP = '" & SqlTexto(strCodEmpresa.Trim) & "' )" & _
                    "                                AND (SE_USER_TIPODOC.COD_USR_UTP = '" & SqlTexto(strCodUsuario.Trim) & "' )))  " & _
                    "OR ((D.PUBLICAVEL_DOC IS NULL) OR (D.PUBLICAVEL_DOC = '') OR (D.PUBLICAVEL_DOC = 'S'))) "
            Else
                ' Without both codes, only publishable documents are returned.
                sQuery03 = sQuery03 & " AND ((D.PUBLICAVEL_DOC IS NULL) OR (D.PUBLICAVEL_DOC = '') OR (D.PUBLICAVEL_DOC = 'S')) "
            End If


            'JUNTA AS DUAS QUERY PARA EXIBIR A PESQUISA GERAL
            sQueryFullText = sQuery01 & sQuery02 & sQuery03 & " ORDER BY  T.NOME_TPO, D.EXERCICIO_DOC, D.NUMERO_DOC"

            ' Sem usuário (strCodEmpresa vazio) a pesquisa fica na empresa 1.
            Pesquisa = UsoGeral.ExecutaQueryAsDataTable(sQueryFullText, ConnectionString, "PESQUISA", New FbParameter("@EMPRESA", IIf(strCodEmpresa = String.Empty, "1", strCodEmpresa)))

        Catch ex As Exception
            ' The original error is kept as the inner exception, so callers see the method name
            ' along with the underlying cause.
            Throw New Exception("Classe SED -> Método PesquisaDocumento", ex)

        Finally
        End Try

        ' Reached only after the query succeeded.
        Return Pesquisa

    End Function

    ''' <summary>
    ''' Lista todos os documentos anexos conforme a seleção de um documento.
    ''' </summary>
    ''' <param name="strCodEmpresa"></param>
    ''' <param name="strCodDocIndice"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ListaAnexos(ByVal strCodEmpresa As String, ByVal strCodDocIndice As String) As DataTable

        ' Returns the index items of a single document with the name of each item's own document
        ' type, ordered by item number; the LEFT JOIN keeps items with no matching type, leaving
        ' NOME_TPO null.
        Dim sbQuery As New StringBuilder()

        sbQuery.Append(" SELECT ")
        sbQuery.Append(" DISTINCT ")
        sbQuery.Append(" DIG_DOCINDICE.EMPRESA_IND, ")
        sbQuery.Append(" DIG_DOCINDICE.CODIGO_DOC_IND, ")
        sbQuery.Append(" DIG_DOCINDICE.ITEM_IND AS ITEM, DIG_TIPODOC.NOME_TPO, DIG_DOCINDICE.CHAVE_IND ")
        sbQuery.Append(" FROM DIG_DOCINDICE ")
        sbQuery.Append(" LEFT JOIN DIG_TIPODOC ON DIG_TIPODOC.CODIGO_TPO  = DIG_DOCINDICE.CODIGO_TPO_IND AND DIG_TIPODOC.EMPRESA_TPO = DIG_DOCINDICE.EMPRESA_IND ")
        sbQuery.Append(" WHERE ")
        ' Both keys are quote-escaped with SqlTexto and compared as string literals, so each must
        ' match the stored value exactly.
        sbQuery.Append(" DIG_DOCINDICE.EMPRESA_IND = '" & SqlTexto(strCodEmpresa) & "' ")
        sbQuery.Append(" AND DIG_DOCINDICE.CODIGO_DOC_IND = '" & SqlTexto(strCodDocIndice) & "' ")
        sbQuery.Append(" ORDER BY DIG_DOCINDICE.ITEM_IND ")

        Try

            Return UsoGeral.ExecutaQueryAsDataTable(sbQuery.ToString, ConnectionString, "ANEXOS")

        Catch ex As Exception
            Throw New Exception("Classe SED -> Método ListaAnexos", ex)

        Finally
            sbQuery = Nothing

        End Try

    End Function
#End Region


End Class
