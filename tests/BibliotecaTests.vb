Imports System.IO
Imports FirebirdSql.Data.FirebirdClient
Imports Sydavia.Criptografa
Imports Sydavia.SED

Public Class BibliotecaTests

    <Fact>
    Public Sub Criptografa_CifraEmHexEDecifraComAMesmaChave()
        Dim objCifra As New Criptografa()
        objCifra.Texto = "SENHA123"
        Assert.Equal("171419056064691B", objCifra.CriptoHex)

        Dim objDecifra As New Criptografa()
        objDecifra.CriptoHex = objCifra.CriptoHex
        Assert.Equal("SENHA123", objDecifra.Texto)

        Dim objOutraChave As New Criptografa("chave")
        objOutraChave.Texto = "SENHA123"
        Assert.NotEqual(objCifra.CriptoHex, objOutraChave.CriptoHex)
    End Sub

    <Fact>
    Public Sub XMLParametros_LeArquivoEMontaConexao()
        Dim objParametros As AppParametros = New XMLParametros(Path.Combine(Raiz, "001_ASP", "src")).AppWebParametros
        Dim objConexao As New FbConnectionStringBuilder(objParametros.ConnectionString)

        Assert.Equal("PDF", objParametros.LocalPDF)
        Assert.Equal("Default.aspx", objParametros.LinkBotaoSair)
        Assert.Equal("localhost/3050:" & objParametros.PastaBase, objConexao.Database)
        Assert.Equal("WIN1252", objConexao.Charset)
    End Sub

    <Fact>
    Public Sub XMLParametros_SemArquivoDaErroDaClasse()
        Dim ex As Exception = Assert.Throws(Of Exception)(Function() New XMLParametros(Path.Combine(Raiz, "nao-existe")))
        Assert.Equal("ParametrosXML Método New()", ex.Message)
    End Sub

End Class
