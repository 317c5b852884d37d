' Streams the PDF named by the Arq query parameter from the folder configured as LocalPDF. It
' answers 404 when the resolved full path falls outside that folder.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.IO

Imports DevExpress.Web.ASPxClasses
Imports DevExpress.Web.ASPxEditors
Imports DevExpress.Web.ASPxGridView
Imports DevExpress.XtraPrinting

Imports Sydavia.SED

Partial Public Class Visualiza_Pdf
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Private ReadOnly Property AppWebParametros() As AppParametros
        Get
            ' Parameters are loaded from the XML settings in the page's folder the first time a
            ' session needs them.
            If Session("AppParametros") Is Nothing Then Session("AppParametros") = New XMLParametros(Server.MapPath(".")).AppWebParametros
            Return DirectCast(Session("AppParametros"), AppParametros)
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim strCaminhoGerado As String
        Dim objArquivo As FileInfo

        strCaminhoGerado = AppWebParametros.LocalPDF
        strCaminhoGerado = Path.Combine(strCaminhoGerado, Request.QueryString("Arq").ToString())

        objArquivo = New FileInfo(strCaminhoGerado)

        If Not EstaDentroDaPasta(AppWebParametros.LocalPDF, objArquivo.FullName) Then
            Throw New HttpException(404, "Arquivo não encontrado.")
        End If

        Response.ContentType = "Application/pdf"

        Response.Flush()
        Response.WriteFile(objArquivo.FullName)

        Response.End()
    End Sub

    ''' <summary>
    ''' Full paths are compared as text, with a trailing separator added to the base. With LocalPDF
    ''' C:\pdf, C:\pdf\a.pdf passes, but C:\pdf2\a.pdf fails, and so does C:\pdf\..\x.pdf, which
    ''' FileInfo resolves to C:\x.pdf.
    ''' </summary>
    Private Shared Function EstaDentroDaPasta(ByVal strPasta As String, ByVal strArquivo As String) As Boolean
        Dim strBase As String = Path.GetFullPath(If(String.IsNullOrEmpty(strPasta), ".", strPasta))
        If Not strBase.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            strBase &= Path.DirectorySeparatorChar
        End If
        Return strArquivo.StartsWith(strBase, StringComparison.OrdinalIgnoreCase)
    End Function

End Class
