' Provides static helpers for reversible TripleDES encryption, hashing and random key generation.
' EncryptTripleDES and DecryptTripleDES are a matched pair: both turn the key string into an MD5
' digest used as the TripleDES key and both run in ECB mode, so text encrypted by one is read back
' by the other only with the same key string. CreateKey fills a byte array from a cryptographic
' random generator and renders it through BytesToHexString. The three digest functions hash the
' UTF-8 bytes of the text and return Base64, which for MD5's 16-byte digest is 24 characters.
Imports System.Security.Cryptography
Imports System.Text

Public Class Crypt


    ''' <summary>
    ''' 文字列をTripleDESで暗号化
    ''' </summary>
    ''' <param name="sKey">キー</param>
    ''' <param name="sIn">変換する文字列</param>
    ''' <returns>変換後文字列</returns>
    ''' <remarks></remarks>
    Public Shared Function EncryptTripleDES(ByVal sKey As String, ByVal sIn As String) As String
        Dim des As New TripleDESCryptoServiceProvider
        ' The MD5 digest is 16 bytes, a key size TripleDES accepts, which is why a key string of
        ' any length can be used as the key.
        Dim md5 As New MD5CryptoServiceProvider
        Dim encryptor As ICryptoTransform
        ' The plain text is encoded as ASCII, so characters outside that range become '?' before
        ' encryption and cannot be recovered by DecryptTripleDES.
        Dim strBytes() As Byte

        'キーをセット
        des.Key = md5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(sKey))
        'des.CreateEncryptor()を呼ぶ前にModeプロパティを設定する必要があります
        des.Mode = CipherMode.ECB
        ' ECB uses no IV, so the provider's random IV has no effect and the same text and key
        ' always give the same Base64. Padding fills the data to whole 8-byte blocks, so a 5-byte
        ' input gives 8 bytes, which is 12 Base64 characters.
        encryptor = des.CreateEncryptor()
        '暗号化する文字列をバイト配列に変換
        strBytes = Encoding.ASCII.GetBytes(sIn)
        '暗号化して返す
        Return Convert.ToBase64String(encryptor.TransformFinalBlock(strBytes, 0, strBytes.Length))
    End Function

    ''' <summary>
    ''' TripleDES暗号化された文字列を復号する
    ''' </summary>
    ''' <param name="sKey">キー</param>
    ''' <param name="sOut">復号したい文字列</param>
    ''' <returns>復号後文字列</returns>
    ''' <remarks></remarks>
    Public Shared Function DecryptTripleDES(ByVal sKey As String, ByVal sOut As String) As String
        ' Every setting must mirror EncryptTripleDES (MD5 key, ECB, ASCII). With a different key
        ' string the padding check at the end usually fails and TransformFinalBlock throws a
        ' CryptographicException.
        Dim des As New TripleDESCryptoServiceProvider
        Dim md5 As New MD5CryptoServiceProvider
        Dim encryptor As ICryptoTransform
        Dim strBytes() As Byte

        '復号するための設定
        des.Key = md5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(sKey))
        'des.CreateDecryptor()を呼ぶ前にModeプロパティを設定する必要がある
        des.Mode = CipherMode.ECB
        encryptor = des.CreateDecryptor()
        '復号したい文字列をバイト配列に変換
        strBytes = Convert.FromBase64String(sOut)
        '復号して返す
        Return ASCIIEncoding.ASCII.GetString(encryptor.TransformFinalBlock(strBytes, 0, strBytes.Length))
    End Function

    ''' <summary>
    ''' 加密Key生成
    ''' </summary>
    ''' <param name="bytes">バイト</param>
    ''' <returns>加密Key</returns>
    ''' <remarks></remarks>
    Public Shared Function CreateKey(ByVal bytes As Integer) As String
        Dim rcsp As New RNGCryptoServiceProvider()
        ' VB array bounds give the upper index, so bytes - 1 allocates exactly bytes elements; the
        ' hex result is twice as long, e.g. 24 bytes give 48 characters.
        Dim bKey As Byte() = New Byte(bytes - 1) {}

        ''Returns an array containing cryptographically strong random values.
        rcsp.GetBytes(bKey)

        Return BytesToHexString(bKey)
    End Function

    ''' <summary>
    ''' Byte型を16進数文字列に変換する
    ''' </summary>
    ''' <param name="bytes">暗号之后的byte配列</param>
    ''' <returns>16進数文字列</returns>
    ''' <remarks></remarks>
    Private Shared Function BytesToHexString(ByVal bytes As Byte()) As String
        ' 64 is only the starting capacity; the builder grows for longer arrays.
        Dim s As New StringBuilder(64)

        For i As Integer = 0 To bytes.Length - 1
            ' X2 writes each byte as two upper-case hex digits, e.g. 10 becomes "0A", so every
            ' byte takes a fixed width.
            s.Append(String.Format("{0:X2}", bytes(i)))
        Next

        Return s.ToString()
    End Function

    ''' <summary>
    ''' 文字列をMD5で暗号化
    ''' </summary>
    ''' <param name="PlainText">変換する文字列</param>
    ''' <returns>ダイジェスト</returns>
    ''' <remarks></remarks>
    Public Shared Function EncryptMD5(ByVal PlainText As String) As String
        '文字コードを指定して、文字列をバイト型配列にする
        Dim bin As Byte() = System.Text.Encoding.UTF8.GetBytes(PlainText)
        'おまじない
        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
        'ダイジェストを得る
        Dim Digest As Byte() = md5.ComputeHash(bin)
        '文字列に変換
        Return System.Convert.ToBase64String(Digest)
    End Function

    ''' <summary>
    ''' 文字列をSHA1で暗号化
    ''' </summary>
    ''' <param name="PlainText">変換する文字列</param>
    ''' <returns>ダイジェスト</returns>
    ''' <remarks></remarks>
    Public Shared Function EncryptSHA1(ByVal PlainText As String) As String
        '文字コードを指定して、文字列をバイト型配列にする
        Dim bin() As Byte = System.Text.Encoding.UTF8.GetBytes(PlainText)
        '変換する
        Dim sha1 As New SHA1CryptoServiceProvider
        ' SHA1 yields 20 bytes, which Base64 renders as 28 characters.
        Dim Hash() As Byte = sha1.ComputeHash(bin)
        '文字列に変換
        Return System.Convert.ToBase64String(Hash)
    End Function

    ''' <summary>
    ''' 文字列をSHA256で暗号化
    ''' </summary>
    ''' <param name="PlainText">変換する文字列</param>
    ''' <returns>ダイジェスト</returns>
    ''' <remarks></remarks>
    Public Shared Function EncryptSHA256(ByVal PlainText As String) As String
        '文字コードを指定して、文字列をバイト型配列にする
        Dim bin() As Byte = System.Text.Encoding.UTF8.GetBytes(PlainText)
        '変換する
        Dim sha256 As New SHA256CryptoServiceProvider
        ' SHA256 yields 32 bytes, which Base64 renders as 44 characters.
        Dim Hash() As Byte = sha256.ComputeHash(bin)
        '文字列に変換
        Return System.Convert.ToBase64String(Hash)
    End Function
End Class
