Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web.Script.Serialization

''' <summary>
''' Uma sessão no site servido (SED_URL, padrão http://127.0.0.1:8080/): páginas, postbacks com os
''' campos da própria página e métodos de página em JSON, como o navegador os faz.
''' </summary>
Public Class Navegador

    Private ReadOnly _cliente As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {
        .BaseAddress = New Uri(If(Environment.GetEnvironmentVariable("SED_URL"), "http://127.0.0.1:8080/"))}

    ''' <summary>Última página recebida, o seu endereço e o charset que a resposta nomeia.</summary>
    Public Property Html As String
    Public Property Pagina As String
    Public Property Charset As String

    Public Function Abrir(strPagina As String) As String
        Return Recebe(_cliente.GetAsync(strPagina).Result)
    End Function

    Private Function Recebe(resposta As HttpResponseMessage) As String
        Pagina = resposta.RequestMessage.RequestUri.AbsolutePath.TrimStart("/"c)
        Html = resposta.Content.ReadAsStringAsync().Result
        Charset = resposta.Content.Headers.ContentType?.CharSet
        Return Html
    End Function

    ''' <summary>Nome (UniqueID) do controle cujo nome termina em strId.</summary>
    Public Function Nome(strId As String) As String
        Return Regex.Match(Html, "name=""([^""]*" & Regex.Escape(strId) & ")""").Groups(1).Value
    End Function

    ''' <summary>
    ''' Envia o formulário da última página com os seus campos (ocultos, texto, opções marcadas),
    ''' trocados pelos valores dados (pelo fim do nome), e o evento: um botão (strBotao) ou um
    ''' alvo de __doPostBack (strAlvo e strArgumento).
    ''' </summary>
    Public Function PostBack(Optional strBotao As String = Nothing, Optional strAlvo As String = "", Optional strArgumento As String = "",
                             Optional valores As Dictionary(Of String, String) = Nothing) As String
        Dim campos As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input([^>]*)>|<textarea[^>]*name=""([^""]*)""[^>]*>([^<]*)</textarea>")
            If m.Groups(2).Success Then
                campos(m.Groups(2).Value) = WebUtility.HtmlDecode(m.Groups(3).Value)
                Continue For
            End If
            Dim strTipo As String = Atributo(m.Groups(1).Value, "type")
            Dim strNome As String = Atributo(m.Groups(1).Value, "name")
            If strNome = "" OrElse strTipo = "submit" OrElse strTipo = "image" Then Continue For
            If (strTipo = "radio" OrElse strTipo = "checkbox") AndAlso Not m.Groups(1).Value.Contains("checked") Then Continue For
            campos(strNome) = WebUtility.HtmlDecode(Atributo(m.Groups(1).Value, "value"))
        Next
        If valores IsNot Nothing Then
            For Each par As KeyValuePair(Of String, String) In valores
                campos(Nome(par.Key)) = par.Value
            Next
        End If
        If strBotao IsNot Nothing Then campos(Nome(strBotao)) = "x"
        campos("__EVENTTARGET") = If(strAlvo = "" OrElse Nome(strAlvo) = "", strAlvo, Nome(strAlvo))
        campos("__EVENTARGUMENT") = strArgumento

        Return Recebe(_cliente.PostAsync(Pagina, New FormUrlEncodedContent(campos)).Result)
    End Function

    ''' <summary>Chama o método de página; devolve o valor "d" da resposta, ou falha com o status.</summary>
    Public Function Metodo(strPagina As String, strMetodo As String, parametros As Object) As Object
        Dim json As New JavaScriptSerializer()
        Dim resposta As HttpResponseMessage = _cliente.PostAsync(strPagina & "/" & strMetodo, New StringContent(json.Serialize(parametros), Encoding.UTF8, "application/json")).Result
        If Not resposta.IsSuccessStatusCode Then Throw New HttpRequestException(CInt(resposta.StatusCode).ToString())
        Return json.Deserialize(Of Dictionary(Of String, Object))(resposta.Content.ReadAsStringAsync().Result)("d")
    End Function

    Public Function Status(strPagina As String) As HttpStatusCode
        Return _cliente.GetAsync(strPagina).Result.StatusCode
    End Function

    ''' <summary>Linhas da grade mostradas na última página: chave ("k") e valores ("v").</summary>
    Private Function Linhas() As List(Of Dictionary(Of String, Object))
        Dim lstLinhas As New List(Of Dictionary(Of String, Object))
        For Each m As Match In Regex.Matches(Html, "data-row=""([^""]*)""")
            lstLinhas.Add(New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, Object))(WebUtility.HtmlDecode(m.Groups(1).Value)))
        Next
        Return lstLinhas
    End Function

    ''' <summary>Valores da coluna nas linhas da grade mostradas na última página.</summary>
    Public Function Coluna(strCampo As String) As String
        Return String.Join(",", Linhas().Select(Function(linha) CStr(CType(linha("v"), Dictionary(Of String, Object))(strCampo))))
    End Function

    ''' <summary>Escolhe a linha da grade cujo campo tem o valor (postback da grade com a chave da linha).</summary>
    Public Function Seleciona(strCampo As String, strValor As String) As String
        For Each linha As Dictionary(Of String, Object) In Linhas()
            If CStr(CType(linha("v"), Dictionary(Of String, Object))(strCampo)) = strValor Then Return PostBack(strAlvo:="grdVisualiza", strArgumento:="SELECT:" & CStr(linha("k")))
        Next
        Throw New InvalidOperationException(strCampo & " = " & strValor & " não está na grade")
    End Function

    Private Shared Function Atributo(strTag As String, strNome As String) As String
        Return Regex.Match(strTag, "\b" & strNome & "=""([^""]*)""").Groups(1).Value
    End Function

End Class
