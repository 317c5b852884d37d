Imports System.IO
Imports System.Reflection
Imports Sydavia.SED

''' <summary>
''' Raiz do repositório (tirada do local de tests/bin/Tests.dll) e a conexão montada como o site a
''' monta, pelo arquivo de parâmetros de ASP/Site.
''' </summary>
Public Module Ambiente

    Public ReadOnly Property Raiz As String
        Get
            Dim strDll As String = New Uri(Assembly.GetExecutingAssembly().CodeBase).LocalPath
            Return Path.GetFullPath(Path.Combine(Path.GetDirectoryName(strDll), "..", ".."))
        End Get
    End Property

    Public ReadOnly Property ConnectionString As String
        Get
            Return New XMLParametros(Path.Combine(Raiz, "ASP", "Site")).AppWebParametros.ConnectionString
        End Get
    End Property

End Module
