Imports System.Security.Cryptography

Module DES

    ' 暗号キー（8バイト）
    Public desKey() As Byte = System.Text.Encoding.ASCII.GetBytes("UMCmemck")

    ' 復号した文字列のエンコード
    Public enc As System.Text.Encoding = System.Text.Encoding.UTF8

    ''' <summary>
    ''' DES で復号する
    ''' </summary>
    ''' <param name="data">暗号化されたデータ</param>
    ''' <param name="key">暗号キー（初期化ベクタにも使う）</param>
    ''' <param name="mode">暗号モード（1:CBC）</param>
    ''' <returns>復号したデータ</returns>
    ''' <remarks></remarks>
    Public Function DES_Dec(ByVal data() As Byte, ByVal key() As Byte, ByVal mode As Integer) As Byte()

        ' Key and IV both come from the same array, which must be 8 bytes long or these setters
        ' throw.
        Using des As New DESCryptoServiceProvider()
            des.Key = key
            des.IV = key
            des.Mode = CType(mode, CipherMode)

            Using decryptor As ICryptoTransform = des.CreateDecryptor()
                ' The whole buffer is decrypted in one call and the default PKCS7 padding removed;
                ' a wrong key or corrupt data usually surfaces here as CryptographicException.
                Return decryptor.TransformFinalBlock(data, 0, data.Length)
            End Using
        End Using

    End Function

End Module
