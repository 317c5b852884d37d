''' <summary>
''' Parameters of the site read by XMLParametros from the parameter file, kept in
''' Session("AppParametros").
''' </summary>
Public Class AppParametros

    Public Property PastaBase As String
    Public Property PortaFirebird As String
    Public Property DataSourceFirebird As String
    Public Property LocalPDF As String
    Public Property LinkBotaoSair As String
    Public Property UsuarioFirebird As String
    Public Property SenhaFirebird As String
    Public Property ConnectionString As String

    ''' <summary>
    ''' Version of the SydaviaSED assembly, shown in the footer of the main page.
    ''' </summary>
    Public ReadOnly Property VersaoDll As String
        Get
            Return GetType(AppParametros).Assembly.GetName().Version.ToString()
        End Get
    End Property

End Class
