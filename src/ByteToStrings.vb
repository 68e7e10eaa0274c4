Module ByteToStrings

    ''' <summary>
    ''' Base64 の文字列をバイト配列に戻す
    ''' </summary>
    ''' <param name="str">Base64 の文字列</param>
    ''' <returns>バイト配列</returns>
    ''' <remarks>Base64 でない文字列は FormatException になる</remarks>
    Public Function StringToBytes(ByVal str As String) As Byte()

        Return Convert.FromBase64String(str)

    End Function

End Module
