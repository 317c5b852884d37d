Imports DevExpress.XtraReports.Web
Imports DevExpress.XtraReports.UI


Partial Public Class ShowRelatorioPaisagem
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without an "ObjPrint" entry, the viewer gets no report.
        ReportViewer1.Report = CType(Session("ObjPrint"), XtraReport)
    End Sub

    Protected Sub ReportViewer1_CacheReportDocument(ByVal sender As Object, ByVal e As CacheReportDocumentEventArgs) Handles ReportViewer1.CacheReportDocument
        e.Key = Guid.NewGuid().ToString()
        Page.Session(e.Key) = e.SaveDocumentToMemoryStream()
    End Sub

    Protected Sub ReportViewer1_RestoreReportDocumentFromCache(ByVal sender As Object, ByVal e As RestoreReportDocumentFromCacheEventArgs) Handles ReportViewer1.RestoreReportDocumentFromCache
        Dim stream As System.IO.Stream = CType(Page.Session(e.Key), System.IO.Stream)
        If stream IsNot Nothing Then
            e.RestoreDocumentFromStream(stream)
        End If
    End Sub

End Class
