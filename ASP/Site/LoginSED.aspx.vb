' Code-behind for the login page. Page_Load loads application parameters into Session once per
' session, and the ValidarAcesso page method checks credentials using the connection string from
' those parameters. The cancel handler resets the cached table and sends the user to Default.aspx.
' ValidarAcesso depends on Page_Load having stored AppParametros in the same session. On success
' it leaves a Usuario and an empty dtbCadastrosBasicos table in Session.
Imports Sydavia.SED

'==================================================================================================================
' Sistema: SEDWeb
'  Objeto: Tela de Acesso ao Sistema
'  Nome..: LoginSED
'==================================================================================================================

Partial Class LoginSED
    Inherits System.Web.UI.Page
    
    '******************************************************************************************************************
    ' Carregar a página
    '******************************************************************************************************************
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Only the first GET of a session reads the parameters; postbacks and sessions that
        ' already hold them skip the file read.
        If Not Page.IsPostBack AndAlso Session("AppParametros") Is Nothing Then

            Dim objXMLParametros As XMLParametros

            Try
                ' Parameters are read relative to the page's own physical folder, as returned by
                ' Server.MapPath(".").
                objXMLParametros = New XMLParametros(Server.MapPath("."))
                Session("AppParametros") = objXMLParametros.AppWebParametros

            Catch ex As Exception
                Session("objErro") = ex
                ' A load failure stores the exception for Erro.aspx and ends the response; the
                ' Finally block still runs.
                Response.Redirect("Erro.aspx", True)
            Finally
                objXMLParametros = Nothing
            End Try

        End If

    End Sub


    '******************************************************************************************************************
    ' Page Method - Validar Login do Usuário 
    '******************************************************************************************************************
    <System.Web.Services.WebMethod()>
    <System.Web.Script.Services.ScriptMethod()>
    Public Shared Function ValidarAcesso(ByVal strUsuarioLogin As String, ByVal strUsuarioSenha As String) As String

        ' This line runs outside the Try. If AppParametros is missing from the session, it throws
        ' and objErro is not set.
        Dim strConn As String = CType(System.Web.HttpContext.Current.Session("AppParametros"), AppParametros).ConnectionString
        Dim strValidarAcesso As String = String.Empty

        strUsuarioLogin = strUsuarioLogin.ToUpper
        strUsuarioSenha = strUsuarioSenha.ToUpper

        ' A fresh Usuario replaces any earlier one before the check. The With block calls it
        ' late-bound through the Object that Session returns.
        System.Web.HttpContext.Current.Session("objUsuario") = New Usuario

        Try

            With System.Web.HttpContext.Current.Session("objUsuario")
                strValidarAcesso = .UsuarioLoginValido(strConn, strUsuarioLogin.ToUpper, strUsuarioSenha.ToUpper)
            End With

            ' An empty result leads to the success setup below. Any other text clears the session
            ' user and is returned to the caller unchanged.
            If strValidarAcesso = String.Empty Then

                'Instanciando DataTable de CadastrosBasicos
                Dim dtbCadastrosBasicos As New DataTable()

                'Armazenando o DataTable dtbCadastrosBasicos no cache da Session do Usuário no Sistema.
                System.Web.HttpContext.Current.Session("dtbCadastrosBasicos") = dtbCadastrosBasicos

            Else
                System.Web.HttpContext.Current.Session("objUsuario") = Nothing
            End If


        Catch ex As Exception

            System.Web.HttpContext.Current.Session("objErro") = ex
            ' Wraps the exception and rethrows it, so the client-side call receives an error
            ' instead of a result string.
            Throw New Exception("Página loginSED PageMethod ValidarAcesso", ex)

        End Try

        Return strValidarAcesso

    End Function


    '******************************************************************************************************************
    ' Cancelar 
    '******************************************************************************************************************
    Protected Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click

        'Instanciando DataTable de CadastrosBasicos
        Dim dtbCadastrosBasicos As New DataTable()

        'Armazenando o DataTable dtbCadastrosBasicos no cache da Session do Usuário no Sistema.
        Session("dtbCadastrosBasicos") = dtbCadastrosBasicos

        ' Redirect ends the response here, after the cached table has been reset to an empty
        ' DataTable.
        Response.Redirect("Default.aspx")


    End Sub


End Class
