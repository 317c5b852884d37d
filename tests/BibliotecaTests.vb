Imports System.IO
Imports FirebirdSql.Data.FirebirdClient
Imports Sydavia.Criptografa
Imports Sydavia.SED

Public Class BibliotecaTests

    <Fact>
    Public Sub Criptografa_CifraEmHexEDecifraComAMesmaChave()
        Dim objCifra As New Criptografa()
        objCifra.Texto = "SENHA123"
        ' The expected value pins the default key's output: eight characters come back as sixteen
        ' hex digits, two per byte.
        Assert.Equal("171419056064691B", objCifra.CriptoHex)

        Dim objDecifra As New Criptografa()
        objDecifra.CriptoHex = objCifra.CriptoHex
        Assert.Equal("SENHA123", objDecifra.Texto)

        Dim objOutraChave As New Criptografa("chave")
        objOutraChave.Texto = "SENHA123"
        ' A key passed to the constructor must change the cipher for the same text.
        Assert.NotEqual(objCifra.CriptoHex, objOutraChave.CriptoHex)

        Dim objLongo As New Criptografa()
        objLongo.Texto = New String("A"c, 300)
        ' Reusing objDecifra with a 300-character text checks that long input round-trips and that
        ' setting CriptoHex again replaces the earlier result.
        objDecifra.CriptoHex = objLongo.CriptoHex
        Assert.Equal(objLongo.Texto, objDecifra.Texto)
    End Sub

    <Fact>
    Public Sub XMLParametros_LeArquivoEMontaConexao()
        Dim objParametros As AppParametros = New XMLParametros(Path.Combine(Raiz, "ASP", "Site")).AppWebParametros
        Dim objConexao As New FbConnectionStringBuilder(objParametros.ConnectionString)

        Assert.Equal("PDF", objParametros.LocalPDF)
        Assert.Equal("Default.aspx", objParametros.LinkBotaoSair)
        ' Database must be the host and port prefix followed by PastaBase, so the folder read from
        ' the file ends up in the connection string.
        Assert.Equal("localhost/3050:" & objParametros.PastaBase, objConexao.Database)
        Assert.Equal("WIN1252", objConexao.Charset)
    End Sub

    <Fact>
    Public Sub XMLParametros_UsuarioESenhaDoBancoVemDoArquivo()
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(strPasta, "AppParametros"))
        ' Copies the site's parameter file into a temporary folder with the user and the escaped
        ' password placeholder swapped, so the test shows both values come from the file.
        File.WriteAllText(Path.Combine(strPasta, "AppParametros", "SED Parametros.XML"),
                          File.ReadAllText(Path.Combine(Raiz, "ASP", "Site", "AppParametros", "SED Parametros.XML")).Replace("SYSDBA", "LEITOR").Replace("&lt;FIREBIRD_PASSWORD&gt;", "outra"))
        Dim objConexao As New FbConnectionStringBuilder(New XMLParametros(strPasta).AppWebParametros.ConnectionString)

        Assert.Equal("LEITOR", objConexao.UserID)
        Assert.Equal("outra", objConexao.Password)
        Directory.Delete(strPasta, True)
    End Sub

    <Fact>
    Public Sub XMLParametros_SemArquivoDaErroDaClasse()
        ' A missing folder must raise a plain Exception whose message names the class and its
        ' constructor.
        Dim ex As Exception = Assert.Throws(Of Exception)(Function() New XMLParametros(Path.Combine(Raiz, "nao-existe")))
        Assert.Equal("ParametrosXML Método New()", ex.Message)
    End Sub

End Class
