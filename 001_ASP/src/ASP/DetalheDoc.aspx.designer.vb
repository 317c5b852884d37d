Namespace ASP
Partial Public Class detalhedoc_aspx

    '''<summary>
    '''Controle head1.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead

    '''<summary>
    '''Controle ScriptManager1.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''Controle TipoJanela.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents TipoJanela As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''Controle EstadoJanela.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents EstadoJanela As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''Controle LocalArquivos.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents LocalArquivos As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''Controle divTabVisualizar.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents divTabVisualizar As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Controle btnOK.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents btnOK As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Controle btnSair.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents btnSair As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Controle UpdatePanel1.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Controle form1.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
End Namespace
