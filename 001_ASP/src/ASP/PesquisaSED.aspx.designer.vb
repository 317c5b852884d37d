Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class pesquisased_aspx

    '''<summary>
    '''ScriptManager1 control.
    '''</summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''TipoJanela control.
    '''</summary>
    Protected WithEvents TipoJanela As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''EstadoJanela control.
    '''</summary>
    Protected WithEvents EstadoJanela As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''DescTipoDocumento control.
    '''</summary>
    Protected WithEvents DescTipoDocumento As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''DescClassificacaoDoc control.
    '''</summary>
    Protected WithEvents DescClassificacaoDoc As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''txtExercicio control.
    '''</summary>
    Protected WithEvents txtExercicio As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''pnlExercicio control.
    '''</summary>
    Protected WithEvents pnlExercicio As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lblDataAte control.
    '''</summary>
    Protected WithEvents lblDataAte As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''pnlDataDocumento control.
    '''</summary>
    Protected WithEvents pnlDataDocumento As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''txtNDocumento control.
    '''</summary>
    Protected WithEvents txtNDocumento As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''pnlNDocumento control.
    '''</summary>
    Protected WithEvents pnlNDocumento As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''txtTipoDocumento control.
    '''</summary>
    Protected WithEvents txtTipoDocumento As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnPesquisaTipoDoc control.
    '''</summary>
    Protected WithEvents btnPesquisaTipoDoc As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''lblDescTipoDocumento control.
    '''</summary>
    Protected WithEvents lblDescTipoDocumento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''pnlTipoDocumento control.
    '''</summary>
    Protected WithEvents pnlTipoDocumento As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''txtInteressado control.
    '''</summary>
    Protected WithEvents txtInteressado As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnPesquisaInteressado control.
    '''</summary>
    Protected WithEvents btnPesquisaInteressado As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''txtNomeInteressado control.
    '''</summary>
    Protected WithEvents txtNomeInteressado As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''pnlInteressado control.
    '''</summary>
    Protected WithEvents pnlInteressado As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''txtClassificacaoDoc control.
    '''</summary>
    Protected WithEvents txtClassificacaoDoc As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnPesquisaClassificacao control.
    '''</summary>
    Protected WithEvents btnPesquisaClassificacao As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''lblDescClassificacaoDoc control.
    '''</summary>
    Protected WithEvents lblDescClassificacaoDoc As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''pnlClassificacaoDoc control.
    '''</summary>
    Protected WithEvents pnlClassificacaoDoc As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''rbDescResumida control.
    '''</summary>
    Protected WithEvents rbDescResumida As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''rbCorpoDoc control.
    '''</summary>
    Protected WithEvents rbCorpoDoc As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''pnlOpcao1 control.
    '''</summary>
    Protected WithEvents pnlOpcao1 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''rbPalavrasSeparadas control.
    '''</summary>
    Protected WithEvents rbPalavrasSeparadas As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''rbPalavrasJuntas control.
    '''</summary>
    Protected WithEvents rbPalavrasJuntas As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''rbContemPalavras control.
    '''</summary>
    Protected WithEvents rbContemPalavras As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''pnlOpcao2 control.
    '''</summary>
    Protected WithEvents pnlOpcao2 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''txtBuscaPalavras control.
    '''</summary>
    Protected WithEvents txtBuscaPalavras As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''pnlBuscaPalavras control.
    '''</summary>
    Protected WithEvents pnlBuscaPalavras As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''btnPesqDoc control.
    '''</summary>
    Protected WithEvents btnPesqDoc As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnAbrirDoc control.
    '''</summary>
    Protected WithEvents btnAbrirDoc As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnVerDetalhe control.
    '''</summary>
    Protected WithEvents btnVerDetalhe As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnImprimirLista control.
    '''</summary>
    Protected WithEvents btnImprimirLista As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''divTabVisualizar control.
    '''</summary>
    Protected WithEvents divTabVisualizar As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblSumario control.
    '''</summary>
    Protected WithEvents lblSumario As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnSair control.
    '''</summary>
    Protected WithEvents btnSair As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''UpdatePanel1 control.
    '''</summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''form1 control.
    '''</summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
End Namespace
