''' <summary>
''' Byte, text and hex helpers shared by the module classes and the forms. Multi-byte numbers are
''' high byte first, as the modules send them. Text fields are ASCII, padded with zero bytes.
''' CheckSum is the sum of the character codes of the text, modulo 256, as two upper-case hex
''' digits; it closes the text frames of clsUsbMduV1_2 in both directions.
''' </summary>
Public Module Func

    Public Function BytToHex(ByVal value As Byte) As String
        Return value.ToString("X2")
    End Function

    ''' <summary>Hex of count bytes from start; with spaced, a space between bytes.</summary>
    Public Function BytArrToHex(ByVal bytArr() As Byte, ByVal start As Integer, ByVal count As Integer, ByVal spaced As Boolean) As String
        Dim parts(count - 1) As String
        For i As Integer = 0 To count - 1
            parts(i) = BytToHex(bytArr(start + i))
        Next
        Return String.Join(If(spaced, " ", ""), parts)
    End Function

    Public Function BytArrToHex(ByVal bytArr() As Byte, ByVal spaced As Boolean) As String
        Return BytArrToHex(bytArr, 0, bytArr.Length, spaced)
    End Function

    Public Function GetBytes(ByVal value As UInt16) As Byte()
        Return New Byte() {CByte(value >> 8), CByte(value And &HFF)}
    End Function

    ''' <summary>The ASCII bytes of text in exactly length bytes: cut, or padded with zeros.</summary>
    Public Function GetBytes(ByVal text As String, ByVal length As Integer) As Byte()
        Dim result(length - 1) As Byte
        Dim ascii() As Byte = System.Text.Encoding.ASCII.GetBytes(If(text, ""))
        Array.Copy(ascii, result, Math.Min(ascii.Length, length))
        Return result
    End Function

    Public Function ToUInt16(ByVal bytArr() As Byte, ByVal start As Integer) As UInt16
        Return CUShort(bytArr(start)) << 8 Or bytArr(start + 1)
    End Function

    ''' <summary>A text field of length bytes, read up to its first zero byte.</summary>
    Public Function ToStr(ByVal bytArr() As Byte, ByVal start As Integer, ByVal length As Integer) As String
        Dim count As Integer = Array.IndexOf(bytArr, CByte(0), start, length) - start
        If count < 0 Then count = length
        Return System.Text.Encoding.ASCII.GetString(bytArr, start, count)
    End Function

    Public Function GetBytesIP(ByVal ip As String) As Byte()
        Return Array.ConvertAll(ip.Split("."c), Function(part) Byte.Parse(part))
    End Function

    Public Function StrToHex(ByVal text As String, ByVal length As Integer) As String
        Return BytArrToHex(GetBytes(text, length), False)
    End Function

    Public Function HexToBytArr(ByVal hex As String) As Byte()
        Dim result(hex.Length \ 2 - 1) As Byte
        For i As Integer = 0 To result.Length - 1
            result(i) = Convert.ToByte(hex.Substring(i * 2, 2), 16)
        Next
        Return result
    End Function

    Public Function HexToInt(ByVal hex As String) As Integer
        Return Convert.ToInt32(hex, 16)
    End Function

    ''' <summary>The bytes at byte offset start of a hex text.</summary>
    Public Function HexSubBytArr(ByVal hex As String, ByVal start As Integer, ByVal length As Integer) As Byte()
        Return HexToBytArr(hex.Substring(start * 2, length * 2))
    End Function

    Public Function HexSubStr(ByVal hex As String, ByVal start As Integer, ByVal length As Integer) As String
        Return ToStr(HexSubBytArr(hex, start, length), 0, length)
    End Function

    Public Function HexSubByte(ByVal hex As String, ByVal start As Integer, ByVal length As Integer) As Byte
        Return HexSubBytArr(hex, start, length)(0)
    End Function

    Public Function HexSubUShort(ByVal hex As String, ByVal start As Integer, ByVal length As Integer) As UInt16
        Return ToUInt16(HexSubBytArr(hex, start, length), 0)
    End Function

    Public Function UShortToHex(ByVal value As UInt16) As String
        Return BytArrToHex(GetBytes(value), False)
    End Function

    Public Function CheckSum(ByVal text As String) As String
        Dim sum As Integer = 0
        For Each c As Char In text
            sum += AscW(c)
        Next
        Return BytToHex(CByte(sum Mod 256))
    End Function

    ''' <summary>True when the last two characters are the CheckSum of the text before them.</summary>
    Public Function TestCheckSum(ByVal text As String) As Boolean
        If text.Length < 2 Then Return False
        Return CheckSum(text.Substring(0, text.Length - 2)) = text.Substring(text.Length - 2).ToUpper
    End Function

    ''' <summary>True while some socket on this machine holds that UDP port.</summary>
    Public Function IsOpenUDPPort(ByVal port As String) As Boolean
        For Each listener As Net.IPEndPoint In Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties.GetActiveUdpListeners
            If listener.Port = CInt(port) Then Return True
        Next
        Return False
    End Function

    ''' <summary>A dotted quad: four numbers from 0 to 255.</summary>
    Public Function isIPAddress(ByVal text As String) As Boolean
        Dim parts() As String = text.Split("."c)
        If parts.Length <> 4 Then Return False
        For Each part As String In parts
            Dim n As Integer
            If part.Length = 0 OrElse part.Length > 3 OrElse Not Integer.TryParse(part, Globalization.NumberStyles.None, Nothing, n) OrElse n > 255 Then Return False
        Next
        Return True
    End Function

End Module
