' Serves the site's home page: on first load it caches application parameters in session, shows
' either the logged-in user's name with a logout button or a restricted-area button, fills the
' footer labels, and points an embedded frame at a page chosen from session. The logout handler
' clears the session user and restores the logged-out controls. Any error during first load is
' stored in session and the browser is sent to an error page.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Sydavia.SED

Partial Public Class _Default
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Private ReadOnly Property AppWebParametros() As AppParametros
        Get
            Return DirectCast(Session("AppParametros"), AppParametros)
        End Get
    End Property


    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' Runs only on the first request; on postbacks, control state comes from view state and
        ' the click handlers.
        If IsPostBack = False Then

            Dim objParametros As XMLParametros = Nothing
            Try
                If Session("AppParametros") Is Nothing Then
                    objParametros = New XMLParametros(Server.MapPath("."))
                    Session("AppParametros") = objParametros.AppWebParametros
                End If

                lblUsuario.Visible = False
                btnSair.Visible = False

                If Session("objUsuario") IsNot Nothing Then
                    btnAreaRestrita.Visible = False
                    lblUsuario.Text = DirectCast(Session("objUsuario"), Usuario).Nome
                    lblUsuario.Visible = True
                    btnSair.Visible = True
                    imgLogin.ImageUrl = "./AppImagens/Cadeado-Login.png"
                Else
                    lblUsuario.Text = String.Empty
                    lblUsuario.Visible = False
                    btnAreaRestrita.Visible = True
                    btnSair.Visible = False
                    imgLogin.ImageUrl = "./AppImagens/Cadeado-SemLogin.png"

                End If

                lblResolucao.Text = "Resolução mínima 1024 X 768"
                lblVersao.Text = "Versão " + AppWebParametros.VersaoDll
                lblCR1.Text = "Sydavia Software S/C Ltda"
                lblCR3.Text = "2005-" + Today.Year.ToString()

                ' VB's = treats a missing (Nothing) session value as equal to String.Empty, so an
                ' absent key also loads the default search page.
                If Session("strNomePagina") = String.Empty Then
                    frmPaginaAspx.Attributes.Add("src", "PesquisaSED.aspx".ToUpper())
                Else
                    frmPaginaAspx.Attributes.Add("src", CStr(Session("strNomePagina")).ToUpper())
                End If

            Catch ex As Exception
                ' The exception is kept in session for the error page to read after the redirect.
                Session("objErro") = ex
                Response.Redirect("Erro.aspx", True)
            Finally
                objParametros = Nothing
            End Try

        End If
    End Sub

    Protected Sub btnSair_Click(sender As Object, e As System.EventArgs) Handles btnSair.Click
        Session("objUsuario") = Nothing
        lblUsuario.Text = String.Empty
        lblUsuario.Visible = False
        btnAreaRestrita.Visible = True
        btnSair.Visible = False
        imgLogin.ImageUrl = "./AppImagens/Cadeado-SemLogin.png"
        ' Replaced with an empty table rather than removed, so later reads of this key still get a
        ' DataTable.
        Session("dtbCadastrosBasicos") = New DataTable()
    End Sub

    Protected Sub btnAreaRestrita_Click(sender As Object, e As System.EventArgs) Handles btnAreaRestrita.Click
        Response.Redirect("LoginSED.aspx")

    End Sub


End Class
