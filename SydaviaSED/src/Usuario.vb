' Holds the identity of a user and fills it in by checking a login and password against the
' se_sse_usuario table. UsuarioLoginValido looks up the row by login and compares the encoded
' password with the stored one. On a match it copies the user fields into the properties and loads
' the company data through Empresa.recuperar. The properties stay unset until that call succeeds,
' so callers should check the returned message before reading them.
Imports System.Text
Imports Sydavia.Criptografa

Public Class Usuario
    Private _Codigo As String
    Private _Nome As String
    Private _Login As String
    Private _CodigoEmpresa As String
    ''' <summary>
    ''' Holds whatever Empresa.recuperar returns for the user's company; it stays Nothing until a
    ''' login succeeds.
    ''' </summary>
    Private _DadosEmpresa As IDictionary(Of String, Object)

    Public Property Codigo() As String
        Get
            Return _Codigo
        End Get
        Set(ByVal value As String)
            _Codigo = value
        End Set
    End Property

    Public Property Nome() As String
        Get
            Return _Nome
        End Get
        Set(ByVal value As String)
            _Nome = value
        End Set
    End Property

    Public Property Login() As String
        Get
            Return _Login
        End Get
        Set(ByVal value As String)
            _Login = value
        End Set
    End Property

    Public Property CodigoEmpresa() As String
        Get
            Return _CodigoEmpresa
        End Get
        Set(ByVal value As String)
            _CodigoEmpresa = value
        End Set
    End Property

    Public Property DadosEmpresa() As IDictionary(Of String, Object)
        Get
            Return _DadosEmpresa
        End Get
        Set(ByVal value As IDictionary(Of String, Object))
            _DadosEmpresa = value
        End Set
    End Property


    Public Sub New()
    End Sub

    ''' <summary>
    ''' Returns an empty string on success, or a message beginning with "*" when the login is
    ''' unknown or the password is wrong; both failures give the same text. Database or conversion
    ''' errors are rethrown wrapped with the class and method name.
    ''' </summary>
    Public Function UsuarioLoginValido(ByVal connectionString As String, ByVal strLogin As String, ByVal strSenha As String) As String
        Dim sql As StringBuilder = New StringBuilder
        Dim dtUsuario As DataTable = New DataTable
        Dim strMsgReturn As String = String.Empty
        Dim objCriptografa As Criptografa.Criptografa = New Criptografa.Criptografa

        Try
            sql.Clear()
            sql.Append("select cod_usr, cod_emp_usr, nome_usr, senha_usr, login_usr    ")
            sql.Append("from se_sse_usuario                                                ")
            ' The login is matched case-insensitively: it is trimmed, uppercased and single quotes
            ' are doubled, so " o'neil " becomes 'O''NEIL'. A Nothing login throws here and is
            ' wrapped by the Catch.
            sql.Append("where upper(login_usr) = '" & strLogin.Trim.ToUpper.Replace("'", "''") & "'")

            dtUsuario = UsoGeral.ExecutaQueryAsDataTable(sql.ToString, connectionString, "USUARIO")

            If dtUsuario.Rows.Count > 0 Then
                objCriptografa.Texto = strSenha

                ' The typed password is encoded by Criptografa, and its CriptoHex text must equal
                ' SENHA_USR exactly. Only the first returned row is checked.
                If (objCriptografa.CriptoHex = dtUsuario.Rows(0)("SENHA_USR").ToString) Then
                    Me.Codigo = dtUsuario.Rows(0)("COD_USR").ToString.Trim
                    Me.Nome = dtUsuario.Rows(0)("NOME_USR").ToString.Trim
                    Me.Login = dtUsuario.Rows(0)("LOGIN_USR").ToString.Trim
                    Me.CodigoEmpresa = dtUsuario.Rows(0)("COD_EMP_USR").ToString.Trim

                    ' CInt needs COD_EMP_USR to be numeric; a null or non-numeric value throws
                    ' after the other properties were already set.
                    Me.DadosEmpresa = Empresa.recuperar(connectionString, CInt(dtUsuario.Rows(0)("COD_EMP_USR")))

                    strMsgReturn = String.Empty
                Else
                    strMsgReturn = "*Dados de Login inválidos. Verifique o usuário e a senha informados..."
                End If
            Else
                strMsgReturn = "*Dados de Login inválidos. Verifique o usuário e a senha informados..."
            End If

        Catch ex As Exception
            Throw New Exception("Classe Usuario Método UsuarioLoginValido", ex)
        Finally
            ' dtUsuario is created at declaration, so it is never Nothing here and is disposed on
            ' both success and failure.
            dtUsuario.Dispose()
            sql = Nothing
        End Try

        Return strMsgReturn
    End Function


End Class
