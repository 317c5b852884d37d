Imports System.Globalization
Imports System.Text
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Rotinas de uso geral das classes de dados: consulta ao Firebird e montagem de filtros.
''' </summary>
Public Class UsoGeral

    ''' <summary>
    ''' Executa a consulta no banco e devolve as linhas numa DataTable com o nome informado.
    ''' </summary>
    Public Shared Function ExecutaQueryAsDataTable(ByVal strQuery As String, ByVal strConnectionString As String, ByVal strNomeTabela As String, ByVal ParamArray parametros() As FbParameter) As DataTable
        Dim dtbRetorno As DataTable = If(String.IsNullOrEmpty(strNomeTabela), New DataTable(), New DataTable(strNomeTabela))

        Using conn As New FbConnection(strConnectionString)
            Using cmd As New FbCommand(strQuery, conn)
                cmd.Parameters.AddRange(DirectCast(parametros, IEnumerable(Of FbParameter)))
                Using da As New FbDataAdapter(cmd)
                    da.Fill(dtbRetorno)
                End Using
            End Using
        End Using

        Return dtbRetorno
    End Function

    ''' <summary>
    ''' Remove os acentos do texto (á -> a, Ç -> C).
    ''' </summary>
    Public Shared Function RemoveAcentos(ByVal strTexto As String) As String
        If String.IsNullOrEmpty(strTexto) Then Return strTexto

        Dim sbTexto As New StringBuilder()
        For Each c As Char In strTexto.Normalize(NormalizationForm.FormD)
            If CharUnicodeInfo.GetUnicodeCategory(c) <> UnicodeCategory.NonSpacingMark Then sbTexto.Append(c)
        Next
        Return sbTexto.ToString().Normalize(NormalizationForm.FormC)
    End Function

    ''' <summary>
    ''' Separa as palavras digitadas (espaços, vírgulas e quebras de linha).
    ''' </summary>
    Public Shared Function Palavras(ByVal strPalavras As String) As String()
        Return If(strPalavras, String.Empty).Split(New Char() {" "c, ","c, ";"c, ControlChars.Cr, ControlChars.Lf, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>
    ''' Monta "COLUNA LIKE '%PALAVRA%'" para cada palavra, unidas pelo operador (AND ou OR).
    ''' Sem palavras, devolve "COLUNA LIKE '%%'".
    ''' </summary>
    Public Shared Function PESQUISA_ENTRE(ByVal strPalavras As String, ByVal strColuna As String, ByVal strOperador As String) As String
        Dim lstTermos As New List(Of String)

        For Each strPalavra As String In Palavras(strPalavras)
            lstTermos.Add(strColuna & " LIKE '%" & strPalavra & "%'")
        Next
        If lstTermos.Count = 0 Then lstTermos.Add(strColuna & " LIKE '%%'")

        Return String.Join(" " & strOperador & " ", lstTermos)
    End Function

End Class
