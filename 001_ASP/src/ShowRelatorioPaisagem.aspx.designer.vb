Option Strict On
Option Explicit On


Partial Public Class ShowRelatorioPaisagem

    Protected WithEvents ReportToolbar1 As Global.DevExpress.XtraReports.Web.ReportToolbar
    Protected WithEvents ReportViewer1 As Global.DevExpress.XtraReports.Web.ReportViewer
End Class
