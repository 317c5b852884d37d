' Loads application settings from an XML file under the application path into an AppParametros
' object and builds a Firebird connection string from them. The constructor reads the first row of
' the SEDParametros table, copies each setting, and only then calls MontaConnectionString, which
' reads those settings back. A missing file, table, row or column makes construction fail with a
' wrapped exception.
Imports FirebirdSql.Data.FirebirdClient

Public Class XMLParametros

    Private _AppWebParametros As AppParametros

    Public Property AppWebParametros() As AppParametros
        Get
            Return _AppWebParametros
        End Get
        Set(ByVal value As AppParametros)
            _AppWebParametros = value
        End Set
    End Property

    Public Sub New(ByVal strPathApp As String)
        Dim ds As DataSet = New DataSet
        Me.AppWebParametros = New AppParametros
        Dim dr As DataRow
        Dim strMsgErro As String = String.Empty

        Try
            ' With strPathApp "C:\App" the file read is "C:\App\AppParametros\SED Parametros.XML".
            ds.ReadXml(strPathApp & "\AppParametros\SED Parametros.XML")
            dr = ds.Tables("SEDParametros").Rows(0)

            Me.AppWebParametros.PastaBase = dr("PastaBase").ToString.Trim
            Me.AppWebParametros.PortaFirebird = dr("PortaFirebird").ToString.Trim
            Me.AppWebParametros.DataSourceFirebird = dr("DataSourceFirebird").ToString.Trim
            Me.AppWebParametros.LocalPDF = dr("LocalPDF").ToString.Trim
            Me.AppWebParametros.LinkBotaoSair = dr("LinkBotaoSair").ToString.Trim
            Me.AppWebParametros.UsuarioFirebird = dr("UsuarioFirebird").ToString.Trim
            ' The password is the only value not trimmed, so surrounding spaces remain part of it.
            Me.AppWebParametros.SenhaFirebird = dr("SenhaFirebird").ToString
            ' This must run after all settings above are set, since the builder reads them from
            ' AppWebParametros.
            Me.AppWebParametros.ConnectionString = Me.MontaConnectionString

        Catch ex As Exception
            Throw New Exception("ParametrosXML Método New()", ex)
        Finally
            ds.Dispose()
            dr = Nothing
        End Try
    End Sub

    Private Function MontaConnectionString() As String
        Dim blnIsServidorRemoto As Boolean = AppWebParametros.PastaBase.Contains("/")
        Dim fbCSB As FbConnectionStringBuilder = New FbConnectionStringBuilder

        Try
            fbCSB.UserID = AppWebParametros.UsuarioFirebird
            fbCSB.Password = AppWebParametros.SenhaFirebird

            If blnIsServidorRemoto Then
                ' The Database value takes the form host/port:path, for example
                ' "srv/3050:/dados/base.fdb".
                fbCSB.Database = AppWebParametros.DataSourceFirebird & "/" & AppWebParametros.PortaFirebird & ":" & AppWebParametros.PastaBase
            Else
                fbCSB.Database = AppWebParametros.DataSourceFirebird & "/" & AppWebParametros.PortaFirebird & ":" & AppWebParametros.PastaBase
            End If

            fbCSB.DataSource = AppWebParametros.DataSourceFirebird
            ' PortaFirebird must be numeric text; an empty or non-numeric value throws here, is
            ' wrapped as "MontaConnectionString", and then wrapped again by the constructor.
            fbCSB.Port = Convert.ToInt32(AppWebParametros.PortaFirebird)
            ' Pooling allows up to 50 connections with no idle minimum and a connection lifetime
            ' of 60 seconds. Text is exchanged in the WIN1252 character set.
            fbCSB.ConnectionLifeTime = 60
            fbCSB.Pooling = True
            fbCSB.MinPoolSize = 0
            fbCSB.MaxPoolSize = 50
            fbCSB.Charset = "WIN1252"

        Catch ex As Exception
            Throw New Exception("MontaConnectionString", ex)
        End Try

        Return fbCSB.ConnectionString
    End Function

End Class
