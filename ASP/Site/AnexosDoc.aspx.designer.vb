Option Strict On
Option Explicit On


Partial Public Class AnexosDoc

    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents TipoJanela As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents EstadoJanela As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents grdVisualiza As Global.DevExpress.Web.ASPxGridView.ASPxGridView
    Protected WithEvents divTabVisualizar As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents ContentControl2 As Global.DevExpress.Web.ASPxClasses.ContentControl
    Protected WithEvents ASPxPageControl1 As Global.DevExpress.Web.ASPxTabControl.ASPxPageControl
    Protected WithEvents btnOK As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnSair As Global.System.Web.UI.WebControls.Button
    Protected WithEvents PanelContent1 As Global.DevExpress.Web.ASPxPanel.PanelContent
    Protected WithEvents pnCallBack As Global.DevExpress.Web.ASPxCallbackPanel.ASPxCallbackPanel
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
