Imports FirebirdSql.Data.FirebirdClient

Public Class Empresa

    ''' <summary>
    ''' Recupera os dados da empresa: nome da coluna e valor. Empresa inexistente devolve um
    ''' dicionário vazio.
    ''' </summary>
    Public Shared Function recuperar(ByVal connectionString As String, ByVal codigo As Integer) As IDictionary(Of String, Object)
        Dim dicEmpresa As New Dictionary(Of String, Object)

        Try
            ' Because of SELECT *, the dictionary keys are whatever columns GR_EMPRESA has, and
            ' only the first matching row's values are copied.
            Dim dtbEmpresa As DataTable = UsoGeral.ExecutaQueryAsDataTable("SELECT * FROM GR_EMPRESA WHERE COD_EMP = @COD_EMP", connectionString, "EMPRESA", New FbParameter("@COD_EMP", codigo))
            If dtbEmpresa.Rows.Count > 0 Then
                For Each col As DataColumn In dtbEmpresa.Columns
                    dicEmpresa.Add(col.ColumnName, dtbEmpresa.Rows(0)(col))
                Next
            End If

        Catch ex As Exception
            ' Any query error is rethrown wrapped; the empty dictionary comes back only when no
            ' row matches the code.
            Throw New Exception("Classe Empresa Método recuperar", ex)
        End Try

        Return dicEmpresa
    End Function

End Class
