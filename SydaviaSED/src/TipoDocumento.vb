Imports System.Text
Public Class TipoDocumento

    Private Property ConnectionString As String

    Sub New(strConn As String)
        ConnectionString = strConn
    End Sub

    Private Shared Function SqlTexto(ByVal strValor As String) As String
        If strValor Is Nothing Then Return strValor
        Return strValor.Replace("'", "''")
    End Function

#Region "Tipo de Documento"

    ''' <summary>
    ''' Lista o tipo do documento.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ListaTipoDocumento() As DataTable

        Dim sbQuery As New StringBuilder()

        sbQuery.Append("SELECT EMPRESA_TPO, CODIGO_TPO, NOME_TPO FROM DIG_TIPODOC ")

        Try

            Return UsoGeral.ExecutaQueryAsDataTable(sbQuery.ToString, ConnectionString, "TIPODOCUMENTO")

        Catch ex As Exception
            Throw New Exception("Classe TipoDocumento -> Método ListaTipoDocumento", ex)

        Finally
            sbQuery = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Recupera o tipo de documento pelo código.
    ''' </summary>
    ''' <param name="strCodigo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RecuperaTipoDocumento(ByVal strCodigo As String) As DataTable
        Dim sbQuery As New StringBuilder

        sbQuery.Append("SELECT EMPRESA_TPO, CODIGO_TPO, NOME_TPO FROM DIG_TIPODOC ")
        sbQuery.Append("WHERE CODIGO_TPO = '")
        sbQuery.Append(SqlTexto(strCodigo))
        sbQuery.Append("' ")

        '14/09/2011 - Removido o Finally que desinicializa o objeto SbQuery. O Garbage Collector faz a remoção automaticamente.

        Try
            Return UsoGeral.ExecutaQueryAsDataTable(sbQuery.ToString, ConnectionString, Nothing)

        Catch ex As Exception
            Throw New Exception("Classe Banco Método RecuperaTipoDocumento", ex)

        End Try
    End Function

#End Region

End Class
