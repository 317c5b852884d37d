Imports Sydavia.Criptografa

''' <summary>
''' Exemplo de uso de Criptografa: mostra o CriptoHex do texto informado e o decifra de volta.
''' O CriptoHex da senha em maiúsculas é o valor gravado em SE_SSE_USUARIO.SENHA_USR.
''' Uso: mono Exemplo.exe TEXTO
''' </summary>
Module Exemplo

    Sub Main(ByVal args As String())
        If args.Length = 0 Then
            Console.WriteLine("Uso: Exemplo.exe TEXTO")
            Return
        End If

        Dim objCifra As New Criptografa()
        objCifra.Texto = args(0)
        Console.WriteLine(objCifra.CriptoHex)

        Dim objDecifra As New Criptografa()
        objDecifra.CriptoHex = objCifra.CriptoHex
        Console.WriteLine(objDecifra.Texto)
    End Sub

End Module
