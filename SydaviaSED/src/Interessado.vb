Imports FirebirdSql.Data.FirebirdClient

Public Class Interessado

    Private Property ConnectionString As String

    Sub New(strConn As String)
        ConnectionString = strConn
    End Sub

    ''' <summary>
    ''' Recupera o nome (coluna NOME) do interessado pelo código.
    ''' </summary>
    Public Function RecuperaInteressado(ByVal strCodigo As String) As DataTable
        Try
            ' The result is a table named INTERESSADO with the single column NOME, and it is empty
            ' when no contributor has the code.
            Return UsoGeral.ExecutaQueryAsDataTable("SELECT NOME_CNT AS NOME FROM GR_CONTRIBUINTES WHERE COD_CNT = @COD_CNT", ConnectionString, "INTERESSADO", New FbParameter("@COD_CNT", strCodigo))

        Catch ex As Exception
            Throw New Exception("Classe Interessado Método RecuperaInteressado", ex)
        End Try
    End Function

End Class
