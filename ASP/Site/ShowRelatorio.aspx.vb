' Shows a report that an earlier request stored in session under "ObjPrint", and keeps the
' viewer's built document in session between requests.
Imports DevExpress.XtraReports.Web
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Public Class ShowRelatorio
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing entry leaves the viewer without a report, while a non-report object throws.
        ReportViewer1.Report = CType(Session("ObjPrint"), XtraReport)
    End Sub

    Protected Sub ReportViewer1_CacheReportDocument(ByVal sender As Object, ByVal e As CacheReportDocumentEventArgs) Handles ReportViewer1.CacheReportDocument
        ' A new key per cache call gives each document its own session entry; the viewer passes it
        ' back on restore.
        e.Key = Guid.NewGuid().ToString()
        Page.Session(e.Key) = e.SaveDocumentToMemoryStream()
    End Sub

    Protected Sub ReportViewer1_RestoreReportDocumentFromCache(ByVal sender As Object, ByVal e As RestoreReportDocumentFromCacheEventArgs) Handles ReportViewer1.RestoreReportDocumentFromCache
        Dim stream As System.IO.Stream = CType(Page.Session(e.Key), System.IO.Stream)
        ' If the session entry is gone, the restore is skipped.
        If stream IsNot Nothing Then
            e.RestoreDocumentFromStream(stream)
        End If
    End Sub


End Class
