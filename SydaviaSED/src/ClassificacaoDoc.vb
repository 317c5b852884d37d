Imports FirebirdSql.Data.FirebirdClient

Public Class ClassificacaoDoc

    Private Property ConnectionString As String

    Sub New(strConn As String)
        ConnectionString = strConn
    End Sub

    ''' <summary>
    ''' Recupera o assunto (coluna NOME) da classificação pelo número, o mesmo que a pesquisa filtra.
    ''' </summary>
    Public Function RecuperaClassificacaoDoc(ByVal strCodigo As String) As DataTable
        Try
            Return UsoGeral.ExecutaQueryAsDataTable("SELECT ASSUNTO_CLS AS NOME FROM DIG_CLASSIFICACAO WHERE NRO_CLS = @NRO_CLS", ConnectionString, "CLASSIFICACAO", New FbParameter("@NRO_CLS", strCodigo))

        Catch ex As Exception
            Throw New Exception("Classe ClassificacaoDoc Método RecuperaClassificacaoDoc", ex)
        End Try
    End Function

End Class
