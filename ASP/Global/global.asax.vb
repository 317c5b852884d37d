Imports System.Web.HttpContext
Imports System.Web.SessionState
Imports System.Web.Profile

Namespace ASP
Public Class global_asax
    Inherits System.Web.HttpApplication

    Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
        ' Fires when the application is started
    End Sub

    Sub Application_End(ByVal sender As Object, ByVal e As EventArgs)
        ' Fires when the application ends
    End Sub

    Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)
        ' Fires when an error occurs
        ' Mono wraps an HttpException thrown by a page (Visualiza_Pdf's 404) in an
        ' HttpUnhandledException; the response keeps the page's own status code.
        Dim objUltimoErro As Exception = Server.GetLastError()
        Dim objErro As HttpException = TryCast(objUltimoErro.InnerException, HttpException)
        If TypeOf objUltimoErro Is HttpUnhandledException AndAlso objErro IsNot Nothing Then
            Server.ClearError()
            Response.StatusCode = objErro.GetHttpCode()
        End If
    End Sub

    ''' <summary>
    ''' Runs once for each new session. The keys are plain strings, so the compiler will not catch a
    ''' renamed or misspelled key.
    ''' </summary>
    Sub Session_Start(sender As Object, e As EventArgs)

        Session.Add("AppParametros", Nothing)
        Session.Add("ListaImagensBanner", "")
        ' An empty Exception rather than Nothing, so this value is never Nothing when the session
        ' starts.
        Session.Add("ObjErro", New Exception)


        Session.Add("dtbCadastrosBasicos", New DataTable)            'necesarios para el uploadFile

        Session.Add("strNomePagina", "")
        Session.Add("strTitulopagina", "")
        Session.Add("strTipoJanela", "M")
        Session.Add("strServidorWeb", "")
        Session.Add("strBuscaPalavras", "")
        ' A new dictionary for each session, so one visitor's parameters are not shared with
        ' another.
        Session.Add("colParametrosDetalhes", New Dictionary(Of String, String))
        Session.Add("colParametrosAnexos", New Dictionary(Of String, String))
        Session.Add("objUsuario", Nothing)

    End Sub

    Sub Session_End(ByVal sender As Object, ByVal e As EventArgs)
        ' Fires when the session ends
    End Sub

End Class
End Namespace
