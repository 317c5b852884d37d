Option Strict On
Option Explicit On

Partial Public Class _Default

    '''<summary>
    '''Controle ScriptManager1.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''Controle btnAreaRestrita.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents btnAreaRestrita As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Controle lblUsuario.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblUsuario As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle btnSair.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents btnSair As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Controle imgLogin.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents imgLogin As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Controle divSuperiorPagina.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents divSuperiorPagina As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Controle frmPaginaAspx.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents frmPaginaAspx As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Controle divConteudo.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents divConteudo As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Controle lblLoginNome.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblLoginNome As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblExercicio.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblExercicio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblPrefeitura.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblPrefeitura As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblVersao.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblVersao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblResolucao.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblResolucao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblCR1.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCR1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblCR2.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCR2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblCR3.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCR3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle form1.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
