Imports System.IO
Imports System.Text

''' <summary>
''' Writes the pages' native string resource (type 0xEBB, name 101, language 0), which
''' ReadStringResource reads, from its text source: each "@@ offset size" line starts the markup
''' of the slice at that offset, padded with spaces to its size; bytes no slice covers are spaces.
''' Usage: MontaStringResource source.txt destination.res
''' </summary>
Module MontaStringResource

    Function Main(args As String()) As Integer
        Dim dados As New List(Of Byte)
        Dim inicio As Integer = -1, tamanho As Integer = 0
        Dim texto As New StringBuilder()
        Dim linhas As New List(Of String)(File.ReadAllLines(args(0), Encoding.UTF8))
        Dim erro As Integer = 0

        linhas.Add("@@ 0 0")
        For Each linha As String In linhas
            If linha.StartsWith("@@ ") Then
                If inicio >= 0 Then
                    Dim bytes As Byte() = Encoding.UTF8.GetBytes(texto.ToString().TrimEnd(ControlChars.Lf))
                    If bytes.Length > tamanho Then
                        Console.Error.WriteLine(args(0) & ": error: slice " & inicio & " has " & bytes.Length & " bytes, more than its " & tamanho)
                        erro = 1
                    End If
                    While dados.Count < inicio + tamanho : dados.Add(32) : End While
                    For i As Integer = 0 To Math.Min(bytes.Length, tamanho) - 1 : dados(inicio + i) = bytes(i) : Next
                End If
                Dim campos As String() = linha.Split(" "c)
                inicio = CInt(campos(1)) : tamanho = CInt(campos(2)) : texto.Clear()
            Else
                texto.Append(linha).Append(ControlChars.Lf)
            End If
        Next

        Using saida As New BinaryWriter(File.Create(args(1)))
            ' An empty entry first, then the resource; each header is 32 bytes and the data is
            ' padded to a multiple of 4.
            For Each cabecalho As Integer() In {New Integer() {0, 0, 0}, New Integer() {dados.Count, &HEBB, 101}}
                saida.Write(cabecalho(0)) : saida.Write(32)
                saida.Write(CUShort(&HFFFF)) : saida.Write(CUShort(cabecalho(1)))
                saida.Write(CUShort(&HFFFF)) : saida.Write(CUShort(cabecalho(2)))
                saida.Write(0) : saida.Write(CUShort(&H30)) : saida.Write(CUShort(0)) : saida.Write(0) : saida.Write(0)
            Next
            saida.Write(dados.ToArray())
            While saida.BaseStream.Length Mod 4 <> 0 : saida.Write(CByte(0)) : End While
        End Using
        Return erro
    End Function

End Module
