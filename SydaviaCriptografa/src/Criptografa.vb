''' <summary>
''' Keeps a text and two encoded forms of it, a character string and a hexadecimal string, and keeps
''' the three in step. Setting any one form runs it through the private helpers and refreshes the
''' other two, so a caller can set one form and read another. Encoding reverses the text, then XORs
''' each character with a byte taken from the key and its position. Decoding applies the same XOR
''' and then reverses back. Setting the key clears all three forms, so they must be set after the
''' key.
''' </summary>
Public Class Criptografa

    Private FCriptoBin As String
    Private FCriptoHex As String
    Private FText As String
    Private FKey As String

    Public Sub New()
        Me.Key = "@#$%"
    End Sub

    Public Sub New(strKey As String)
        Me.Key = strKey
    End Sub


    Public Property CriptoBin As String
        Set(ByVal value As String)
            ' Setting the same value again keeps the stored forms as they are. A new value is
            ' decoded to text, and the hex form is rebuilt from that text.
            If (FCriptoBin <> Value) Then
                FCriptoBin = Value
                FText = CriptoBinToText(FCriptoBin)
                FCriptoHex = TextToCriptoHex(FText)
            End If
        End Set
        Get
            Return FCriptoBin
        End Get
    End Property

    Public Property CriptoHex As String
        Set(ByVal value As String)
            If (FCriptoHex <> Value) Then
                FCriptoHex = Value
                FText = CriptoHexToText(FCriptoHex)
                FCriptoBin = TextToCriptoBin(FText)
            End If
        End Set
        Get
            Return FCriptoHex
        End Get
    End Property

    Public Property Texto As String
        Set(ByVal value As String)
            ' An empty string is ignored, which leaves the previous text and both encodings in
            ' place.
            If (Value <> "") Then
                FText = Value
                FCriptoBin = TextToCriptoBin(FText)
                FCriptoHex = TextToCriptoHex(FText)
            End If
        End Set
        Get
            Return FText
        End Get
    End Property


    Public Property Key As String
        Set(ByVal value As String)
            ' The stored forms were built with the old key, so they are cleared rather than left
            ' out of step with the new one.
            FKey = Value
            FText = String.Empty
            FCriptoBin = String.Empty
            FCriptoHex = String.Empty
        End Set
        Get
            Return FKey
        End Get
    End Property


    Private Function TextToCriptoBin(SText As String) As String
        Dim B As Byte
        Dim sNum, sChar As String
        Dim i As Integer
        Dim strCrip As String
        strCrip = String.Empty

        ' The text is reversed before the XOR here and after it in CriptoBinToText. XOR with the
        ' same position bytes undoes itself, so the two functions mirror each other.
        SText = Invert(SText)

        For i = 1 To SText.Length
            ' Key positions start at the second character and wrap around: with key "AB", i=1
            ' picks "B" and i=2 picks "A". The key must be non-empty because its length is the
            ' divisor.
            sNum = Mid(Me.FKey, (i Mod Me.FKey.Length) + 1, 1)
            ' Adding the position changes the byte even where key characters repeat. With "B" (66)
            ' at i=1, the byte is 67.
            B = (AscW(sNum) + i) Mod 256
            sChar = Mid(SText, i, 1)
            strCrip += ChrW(AscW(sChar) Xor B)
        Next
        Return strCrip
    End Function

    Private Function CriptoBinToText(SText As String) As String
        Dim B As Byte
        Dim sNum, sChar As String
        Dim i As Integer
        Dim strCrip As String
        strCrip = String.Empty

        For i = 1 To SText.Length
            sNum = Mid(Me.FKey, (i Mod Me.FKey.Length) + 1, 1)
            B = (AscW(sNum) + i) Mod 256
            sChar = Mid(SText, i, 1)
            strCrip += ChrW(AscW(sChar) Xor B)
        Next
        Return Invert(strCrip)
    End Function


    Private Function TextToCriptoHex(SText As String) As String
        Dim i As Integer
        Dim sChar As String
        Dim strCrip As String
        strCrip = String.Empty

        ' The hex string is built from the encoded string, not from the raw text.
        SText = TextToCriptoBin(SText)

        For i = 1 To SText.Length
            sChar = Mid(SText, i, 1)
            strCrip = strCrip + DecToHex(AscW(sChar))
        Next
        Return strCrip
    End Function

    Private Function CriptoHexToText(SText As String) As String
        Dim i As Integer
        Dim strCrip As String = String.Empty

        ' Reads two hex digits per character, so a trailing odd digit is dropped.
        For i = 1 To SText.Length \ 2
            strCrip = strCrip + ChrW(HexToDec(Mid(SText, i * 2 - 1, 2)))
        Next
        strCrip = CriptoBinToText(strCrip)

        Return strCrip
    End Function


    Private Function Invert(SText As String) As String
        Dim strOut As String
        Dim i As Integer
        strOut = String.Empty
        For i = SText.Length To 1 Step -1
            strOut += Mid(SText, i, 1)
        Next
        Return strOut
    End Function

    Private Function DecToHex(Number As Integer) As String
        Dim HexNumber As String
        Dim HexDigits As String
        HexNumber = ""
        HexDigits = "0123456789ABCDEF"
        ' Always gives exactly two digits, low digit first. For 171, 171 Mod 16 = 11 gives "B",
        ' then 171 \ 16 = 10 gives "A", so the result is "AB".
        HexNumber = Mid(HexDigits, (Number Mod 16) + 1, 1)
        Number = Number \ 16
        HexNumber = Mid(HexDigits, (Number Mod 16) + 1, 1) &
                    HexNumber
        Return HexNumber
    End Function


    Private Function HexToDec(Number As String) As Integer
        Dim HEXa As String = "0123456789ABCDEF"
        Number = Number.ToUpper
        ' Reverses DecToHex without regard to case: "ab" gives 10*16+11 = 171.
        Dim DecValue As Integer = HEXa.IndexOf(Mid(Number, 1, 1)) * 16
        DecValue += HEXa.IndexOf(Mid(Number, 2, 1))
        Return DecValue
    End Function

End Class
