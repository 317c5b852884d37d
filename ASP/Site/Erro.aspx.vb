' Shows an error notice page: on its first load it fills fixed text labels and then lists the
' messages of an exception stored in session under "ObjErro", following its chain of inner
' exceptions. The image button sends the user to ComprasMenu.aspx.
Partial Class Erro
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Postbacks, such as the home button click, skip this setup.
        If Not IsPostBack Then
            lblTituloPagina.Text = "Aviso de Erro"
            lblAviso.Text = "Foi detectado um problema na execução da operação solicitada.<BR><BR>" _
                          & "Isso pode ser um problema temporário, ou algo que impede a solicitação de ser realizada até uma intervenção técnica na página do SCPIWeb Compras.<BR><BR>" _
                          & "Você pode retornar e tentar novamente. Se o problema persistir, você poderá tentar mais tarde, pois a instabilidade poderá já ter sido sanada.<BR><BR>" _
                          & "O Texto abaixo detalha o motivo técnico que impede esta operação de ser concluída. Essa informação será passada ao responsável pelo SCPIWeb Compras, a fim de restabelecer o mais breve possível a operação normal do site.<BR><BR>" _
                          & "Pedimos desculpas pelo inconveniente e agradeçemos a sua compreensão."
            lblResolucao.Text = "Resolução mínima 1024 X 768"
            lblCR1.Text = "Sydavia Software S/C Ltda"
            lblCR3.Text = "2005-" & Today.Year.ToString
            MontaMensagemErro()
        End If
    End Sub

    Private Sub MontaMensagemErro()
        ' The session value must be an Exception or Nothing, because CType throws for any other
        ' type; a missing key yields Nothing, so the loop never runs.
        Dim LocalException As Exception = CType(Session("ObjErro"), Exception)
        Dim LocalStr As String = String.Empty
        Do While Not LocalException Is Nothing
            ' Messages are HTML-encoded before joining with <br>, outermost first, innermost last.
            LocalStr = LocalStr & Server.HtmlEncode(LocalException.Message) & "<br>"
            LocalException = LocalException.InnerException
        Loop
        ' Every exception adds at least "<br>", so empty text only means no exception was found.
        If LocalStr = String.Empty Then
            TXTDescricaoFalha.Text = "Não há detalhes do erro..."
        Else
            TXTDescricaoFalha.Text = LocalStr
        End If
        Server.ClearError()
    End Sub

    Protected Sub btnHome_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnHome.Click
        Response.Redirect("ComprasMenu.aspx")
    End Sub

End Class
