Option Strict On
Option Explicit On


Partial Public Class PesquisaSED

    '''<summary>
    '''ScriptManager1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''TipoJanela control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TipoJanela As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''EstadoJanela control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents EstadoJanela As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''DescTipoDocumento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DescTipoDocumento As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''DescClassificacaoDoc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DescClassificacaoDoc As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''txtExercicio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtExercicio As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''pnlExercicio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlExercicio As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''datDocInicial control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents datDocInicial As Global.DevExpress.Web.ASPxEditors.ASPxDateEdit

    '''<summary>
    '''lblDataAte control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDataAte As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''datDocFinal control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents datDocFinal As Global.DevExpress.Web.ASPxEditors.ASPxDateEdit

    '''<summary>
    '''pnlDataDocumento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlDataDocumento As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''txtNDocumento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtNDocumento As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''pnlNDocumento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNDocumento As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''txtTipoDocumento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTipoDocumento As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnPesquisaTipoDoc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPesquisaTipoDoc As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''lblDescTipoDocumento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDescTipoDocumento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''pnlTipoDocumento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlTipoDocumento As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''txtInteressado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtInteressado As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnPesquisaInteressado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPesquisaInteressado As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''txtNomeInteressado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtNomeInteressado As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''pnlInteressado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlInteressado As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''txtClassificacaoDoc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtClassificacaoDoc As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnPesquisaClassificacao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPesquisaClassificacao As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''lblDescClassificacaoDoc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDescClassificacaoDoc As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''pnlClassificacaoDoc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlClassificacaoDoc As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''rbDescResumida control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rbDescResumida As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''rbCorpoDoc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rbCorpoDoc As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''pnlOpcao1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlOpcao1 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''rbPalavrasSeparadas control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rbPalavrasSeparadas As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''rbPalavrasJuntas control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rbPalavrasJuntas As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''rbContemPalavras control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rbContemPalavras As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''pnlOpcao2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlOpcao2 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''txtBuscaPalavras control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtBuscaPalavras As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''pnlBuscaPalavras control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlBuscaPalavras As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''btnPesqDoc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPesqDoc As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnAbrirDoc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnAbrirDoc As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnVerDetalhe control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnVerDetalhe As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnImprimirLista control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnImprimirLista As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''grdVisualiza control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdVisualiza As Global.DevExpress.Web.ASPxGridView.ASPxGridView

    '''<summary>
    '''divTabVisualizar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divTabVisualizar As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''ASPxPageControl1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ASPxPageControl1 As Global.DevExpress.Web.ASPxTabControl.ASPxPageControl

    '''<summary>
    '''lblSumario control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblSumario As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnSair control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnSair As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''UpdatePanel1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''form1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

End Class
