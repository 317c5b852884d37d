Imports System.Net
Imports Sydavia.SED

''' <summary>
''' As páginas no site servido (bash scripts/test.sh o inicia), cada sessão aberta pela página
''' principal, como o usuário a abre.
''' </summary>
Public Class PaginasTests

    ''' <summary>
    ''' Every test gets a fresh Navegador, whose HttpClient has its own cookie container, and
    ''' opening Default.aspx first means the later page methods and postbacks share the session that
    ''' visit starts, as a user's would.
    ''' </summary>
    Private Shared Function Sessao() As Navegador
        Dim objNavegador As New Navegador()
        objNavegador.Abrir("Default.aspx")
        Return objNavegador
    End Function

    ''' <summary>
    ''' Logs in through the ValidarAcesso page method instead of posting the login form. An empty
    ''' "d" value is the accepted result. The same navigator is returned so calls chain, e.g.
    ''' Pesquisa(Entra(Sessao()), ...).
    ''' </summary>
    Private Shared Function Entra(objNavegador As Navegador, Optional strLogin As String = "ana") As Navegador
        Assert.Equal("", objNavegador.Metodo("LoginSED.aspx", "ValidarAcesso", New With {.strUsuarioLogin = strLogin, .strUsuarioSenha = "senha123"}))
        Return objNavegador
    End Function

    ''' <summary>
    ''' campos alternates a control-id suffix and its value, e.g. "txtTipoDocumento", "4",
    ''' "txtExercicio", "2022" gives two entries, so the count must be even or the last campos(i +
    ''' 1) reads past the end.
    ''' </summary>
    Private Shared Function Pesquisa(objNavegador As Navegador, ParamArray campos() As String) As Navegador
        Dim valores As New Dictionary(Of String, String)
        For i As Integer = 0 To campos.Length - 1 Step 2
            valores(campos(i)) = campos(i + 1)
        Next
        ' The search page is fetched again so the form fields PostBack sends come from
        ' PesquisaSED.aspx itself, not from whatever page the navigator showed last.
        objNavegador.Abrir("PesquisaSED.aspx")
        ' Each key is only a suffix: PostBack turns it into the full name found in the page's
        ' HTML, and sends btnPesqDoc with the value "x" as the pressed button.
        objNavegador.PostBack("btnPesqDoc", valores:=valores)
        Return objNavegador
    End Function

    <Fact>
    Public Sub Default_MostraCabecalhoVersaoEPesquisa()
        Dim strHtml As String = Sessao().Html

        Assert.Contains("Área Restrita", strHtml)
        ' Ties the version text on the page to the value AppParametros gives in this process.
        Assert.Contains("Versão " & New AppParametros().VersaoDll, strHtml)
        Assert.Contains("src=""PESQUISASED.ASPX""", strHtml)
    End Sub

    <Fact>
    Public Sub Login_CertoMostraONomeErradoDaAMensagem()
        Dim objNavegador As Navegador = Sessao()
        Assert.Contains("lblUsuarioEmpty", objNavegador.Abrir("LoginSED.aspx"))
        ' The rejected password comes first in the same session, so the later login shows that a
        ' failed attempt does not stop a correct one.
        Assert.StartsWith("*Dados de Login inválidos", CStr(objNavegador.Metodo("LoginSED.aspx", "ValidarAcesso", New With {.strUsuarioLogin = "ana", .strUsuarioSenha = "x"})))

        Entra(objNavegador)
        ' The full name appears on a later GET of Default.aspx, so the login is kept in the
        ' session cookie, not only in the page method's reply.
        Assert.Contains("Ana Lúcia Pereira", objNavegador.Abrir("Default.aspx"))
    End Sub

    <Fact>
    Public Sub Login_CancelarVoltaAoDefault()
        Dim objNavegador As Navegador = Sessao()
        objNavegador.Abrir("LoginSED.aspx")
        objNavegador.PostBack("btnCancelar")
        ' Pagina is taken from the final request URI after HttpClient follows redirects, so this
        ' checks that cancelling redirected back to Default.aspx.
        Assert.Equal("Default.aspx", objNavegador.Pagina)
    End Sub

    <Fact>
    Public Sub Sair_TiraOUsuario()
        Dim objNavegador As Navegador = Entra(Sessao())
        objNavegador.Abrir("Default.aspx")
        ' btnSair is sent as the __doPostBack target, not as a pressed button.
        objNavegador.PostBack(strAlvo:="btnSair")
        Assert.DoesNotContain("Ana Lúcia Pereira", objNavegador.Abrir("Default.aspx"))
        Assert.Contains("Área Restrita", objNavegador.Html)
    End Sub

    <Fact>
    Public Sub Pesquisa_FiltraEMostraNaoPublicaveisSoAoUsuario()
        ' Coluna joins CODIGO_DOC in grid order with commas and gives "" for no rows: type 4 of
        ' 2022 is hidden from an anonymous session and shows document 8 only after login.
        Assert.Equal("1,2,3,4", Pesquisa(Sessao(), "txtExercicio", "2021").Coluna("CODIGO_DOC"))
        Assert.Equal("", Pesquisa(Sessao(), "txtTipoDocumento", "4", "txtExercicio", "2022").Coluna("CODIGO_DOC"))
        Assert.Equal("8", Pesquisa(Entra(Sessao()), "txtTipoDocumento", "4", "txtExercicio", "2022").Coluna("CODIGO_DOC"))
        ' BRUNO is of company 2: he sees its documents, not company 1's.
        Assert.Equal("1", Pesquisa(Entra(Sessao(), "bruno"), "txtExercicio", "2021").Coluna("CODIGO_DOC"))
    End Sub

    <Fact>
    Public Sub Pesquisa_CorpoDoDocumentoHabilitaDetalhesEConta()
        Dim objNavegador As Navegador = Sessao()
        objNavegador.Abrir("PesquisaSED.aspx")
        ' The fetched page has the radio unchecked, so the body-text option is set through valores
        ' as well as being named as the event target.
        objNavegador.PostBack(strAlvo:="rbCorpoDoc", valores:=New Dictionary(Of String, String) From {{"Opcao1", "rbCorpoDoc"}})
        ' The pattern accepts disabled before or after the control's name, since either attribute
        ' order matches.
        Assert.Matches("<input[^>]*disabled=""disabled""[^>]*rbPalavrasJuntas|rbPalavrasJuntas""[^>]*disabled", objNavegador.Html)
        Assert.DoesNotMatch("btnVerDetalhe""[^>]*disabled", objNavegador.Html)

        ' This postback sends the page returned by the previous one, so the body-text option is
        ' still chosen; OCORRENCIAS gives one count per row in grid order.
        objNavegador.PostBack("btnPesqDoc", valores:=New Dictionary(Of String, String) From {{"txtBuscaPalavras", "pavimentação"}})
        Assert.Equal("3,1,1", objNavegador.Coluna("OCORRENCIAS"))
    End Sub

    <Fact>
    Public Sub ValidaCodigos_DevolvemONome()
        Dim objNavegador As Navegador = Sessao()
        Assert.Equal("LEI", objNavegador.Metodo("PesquisaSED.aspx", "ValidarTipoDocumento", New With {.strCodigo = "2"}))
        Assert.Equal("CONSTRUTORA HORIZONTE LTDA", objNavegador.Metodo("PesquisaSED.aspx", "ValidarInteressado", New With {.strCodigo = "3"}))
        Assert.Equal("OBRAS - PAVIMENTAÇÃO", objNavegador.Metodo("PesquisaSED.aspx", "ValidarClassificacaoDoc", New With {.strCodigo = "02.01"}))
        ' An unknown numeric code gives an empty name, while the non-numeric code in the error
        ' test makes the call fail.
        Assert.Equal("", objNavegador.Metodo("PesquisaSED.aspx", "ValidarTipoDocumento", New With {.strCodigo = "99"}))
    End Sub

    <Fact>
    Public Sub ConsultaTipo_FiltraEDepoisRestauraAPesquisa()
        ' A navigator that never opened Default.aspx reaches the type lookup directly and sees all
        ' four types.
        Dim objSessaoNova As New Navegador()
        objSessaoNova.Abrir("PesqTipoDocumento.aspx")
        Assert.Equal("1,2,3,4", objSessaoNova.Coluna("CODIGO_TPO"))

        Dim objNavegador As Navegador = Pesquisa(Sessao(), "txtExercicio", "2021")
        ' The method answers with the page name it was given. After it, the lookup lists all types
        ' although this session holds a 2021 search.
        Assert.Equal("PesqTipoDocumento.aspx", objNavegador.Metodo("PesquisaSED.aspx", "LimpaSessaoCadastrosBasicos", New With {.strPagina = "PesqTipoDocumento.aspx"}))

        objNavegador.Abrir("PesqTipoDocumento.aspx")
        Assert.Equal("1,2,3,4", objNavegador.Coluna("CODIGO_TPO"))
        objNavegador.PostBack("btnPesquisa", valores:=New Dictionary(Of String, String) From {{"txtPesquisa", "port"}})
        Assert.Equal("PORTARIA", objNavegador.Coluna("NOME_TPO"))

        ' JavaScriptSerializer writes the anonymous object's property names as JSON keys, nested
        ' under parametros. Reopening the search page then shows the 2021 results again.
        objNavegador.Metodo("PesquisaSED.aspx", "RestauraSessaoCadastrosBasicos", New With {.parametros = New With {
            .bolPesqResumo = True, .bolPesqPalavrasSeparadas = True, .bolPesqPalavrasJuntas = False, .bolPesqSemPalavra = False,
            .strBuscaPalavras = "", .strDataInicial = "", .strDataFinal = "", .strExercicio = "2021", .strNDocumento = "",
            .strTipoDocumento = "", .strInteressado = "", .strInteressadoNome = "", .strClassificacaoDoc = ""}})
        objNavegador.Abrir("PesquisaSED.aspx")
        Assert.Equal("1,2,3,4", objNavegador.Coluna("CODIGO_DOC"))
    End Sub

    <Fact>
    Public Sub AbrirDocumento_UmAnexoVariosOuNenhum()
        Dim objNavegador As Navegador = Pesquisa(Sessao(), "txtExercicio", "2021")
        ' The search leaves no row selected: the button does nothing.
        objNavegador.PostBack("btnAbrirDoc")
        ' The postback returns to PesquisaSED.aspx without any script.
        Assert.Equal("PesquisaSED.aspx", objNavegador.Pagina)

        ' Seleciona posts SELECT: plus the row key to grdVisualiza. Each following btnAbrirDoc
        ' postback sends the form of the page that selection returned, so one attachment opens
        ' directly, none raises an alert and several call the attachment lookup.
        objNavegador.Seleciona("CODIGO_DOC", "1")
        Assert.Contains("window.open('Visualiza_Pdf.aspx?Arq=DOC0001-1.pdf'", objNavegador.PostBack("btnAbrirDoc"))
        objNavegador.Seleciona("CODIGO_DOC", "2")
        Assert.Contains("alert('Não há documentos a serem mostrados')", objNavegador.PostBack("btnAbrirDoc"))
        objNavegador.Seleciona("CODIGO_DOC", "3")
        Assert.Contains("ConsultaAnexosDoc();", objNavegador.PostBack("btnAbrirDoc"))

        ' As with the type lookup, the session is prepared for AnexosDoc.aspx before opening it.
        ' Its grid lists the three attachments, and item 2 is then chosen and opened.
        objNavegador.Metodo("PesquisaSED.aspx", "LimpaSessaoCadastrosBasicos", New With {.strPagina = "AnexosDoc.aspx"})
        objNavegador.Abrir("AnexosDoc.aspx")
        Assert.Equal("DOC0003-1.pdf,DOC0003-2.pdf,DOC0003-3.pdf", objNavegador.Coluna("CHAVE_IND"))
        objNavegador.Seleciona("ITEM", "2")
        Assert.Contains("window.open('Visualiza_Pdf.aspx?Arq=DOC0003-2.pdf'", objNavegador.PostBack("btnOK"))
    End Sub

    <Fact>
    Public Sub Detalhe_PalavrasDoItemPorPagina()
        Dim objNavegador As Navegador = Pesquisa(Sessao(), "Opcao1", "rbCorpoDoc", "txtBuscaPalavras", "pavimentação")
        ' With no row selected, asking for details stays on the search page.
        objNavegador.PostBack("btnVerDetalhe")
        Assert.Equal("PesquisaSED.aspx", objNavegador.Pagina)
        ' Items 1 and 2 of document 3 share the grid's key: the second one is picked.
        objNavegador.Seleciona("CHAVE_IND", "DOC0003-2.pdf")
        Assert.Contains("ConsultaDetalheDoc();", objNavegador.PostBack("btnVerDetalhe"))

        objNavegador.Metodo("PesquisaSED.aspx", "LimpaSessaoCadastrosBasicos", New With {.strPagina = "DetalheDoc.aspx"})
        objNavegador.Abrir("DetalheDoc.aspx")
        ' Each Coluna joins with commas, so this single spaced string means exactly one row: word,
        ' page and count.
        Assert.Equal("PAVIMENTACAO 1 1", objNavegador.Coluna("PALAVRA") & " " & objNavegador.Coluna("PAG") & " " & objNavegador.Coluna("OCORRENCIAS"))
        Assert.Contains("window.open('Visualiza_Pdf.aspx?Arq=DOC0003-2.pdf'", objNavegador.PostBack("btnOK"))
    End Sub

    <Fact>
    Public Sub VisualizaPdf_MostraOArquivoSoDaPasta()
        Dim objNavegador As New Navegador()
        ' The response body starts with the PDF signature. Status reads only the status code and
        ' leaves Html and Pagina unchanged.
        Assert.StartsWith("%PDF", objNavegador.Abrir("Visualiza_Pdf.aspx?Arq=DOC0001-1.pdf"))
        Assert.Equal(HttpStatusCode.NotFound, objNavegador.Status("Visualiza_Pdf.aspx?Arq=../Web.config"))
    End Sub

    <Fact>
    Public Sub SairDaPesquisa_VaiParaOLinkDosParametros()
        Dim objNavegador As Navegador = Sessao()
        objNavegador.Abrir("PesquisaSED.aspx")
        ' Leaving the search answers with a script that calls the parent frame's redirecionar.
        Assert.Contains("self.parent.redirecionar('Default.aspx');", objNavegador.PostBack("btnSair"))
    End Sub

    <Fact>
    Public Sub Erro_MostraAsMensagensDaChamadaQueFalhou()
        Dim objNavegador As Navegador = Sessao()
        ' Metodo throws HttpRequestException carrying the numeric status. Erro.aspx then shows the
        ' class and method of the failed call, which appear in HTML-encoded form, hence the
        ' decoding.
        Assert.Throws(Of Net.Http.HttpRequestException)(Sub() objNavegador.Metodo("PesquisaSED.aspx", "ValidarTipoDocumento", New With {.strCodigo = "x"}))
        Assert.Contains("Classe Banco Método RecuperaTipoDocumento<br>", WebUtility.HtmlDecode(objNavegador.Abrir("Erro.aspx")))

        ' An impossible date, 31/02, sends the search postback to Erro.aspx, seen through the
        ' final request URI.
        Pesquisa(objNavegador, "datDocInicial", "31/02/2021", "datDocFinal", "10/03/2021")
        Assert.Equal("Erro.aspx", objNavegador.Pagina)
        Assert.Contains("Classe SED -> Método PesquisaDocumento<br>", WebUtility.HtmlDecode(objNavegador.Html))
    End Sub

    <Theory>
    <InlineData("ShowRelatorio.aspx")>
    <InlineData("ShowRelatorioPaisagem.aspx")>
    Public Sub Relatorios_AbremComABarra(strPagina As String)
        Dim objNavegador As Navegador = Sessao()
        Dim strHtml As String = objNavegador.Abrir(strPagina)
        Assert.Contains("id=""ReportToolbar1""", strHtml)
        Assert.Contains("id=""ReportViewer1""", strHtml)
        ' Charset comes from the Content-Type header of the response, compared in lowercase.
        Assert.Equal("utf-8", objNavegador.Charset)
    End Sub

End Class
