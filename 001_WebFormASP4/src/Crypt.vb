' Encrypts and decrypts ASCII strings with TripleDES and makes random hex key strings. Both cipher
' methods build the key the same way, by MD5-hashing the key string, so text from EncryptTripleDES
' comes back only through DecryptTripleDES given the identical key string. CreateKey yields such a
' key string through BytesToHexString.
Imports System.Security.Cryptography
Imports System.Text

Public Class Crypt

    ''' <summary>
    ''' DESアルゴリズムを使い暗号化する
    ''' </summary>
    ''' <param name="sKey">暗号化キーの文字列</param>
    ''' <param name="sIn">暗号化する文字列</param>
    ''' <returns>BASE64の文字列</returns>
    Public Shared Function EncryptTripleDES(ByVal sKey As String, ByVal sIn As String) As String
        ' DESオブジェクトを作成
        Dim desp As New TripleDESCryptoServiceProvider
        Dim md5 As New MD5CryptoServiceProvider
        ' MD5 gives 16 bytes, a valid two-key TripleDES key length; ASCII encoding turns each
        ' non-ASCII key character into '?', so keys differing only in such characters give the
        ' same key.
        desp.Key = md5.ComputeHash(Encoding.ASCII.GetBytes(sKey))
        ' ECB encrypts each 8-byte block on its own, so no IV is needed; with the default padding
        ' the ciphertext grows to the next multiple of 8 above the input, e.g. 5 bytes become 8
        ' and 8 become 16, before Base64.
        desp.Mode = CipherMode.ECB

        '暗号器を作成
        Dim ict As ICryptoTransform = desp.CreateEncryptor()
        '文字列をバイト型配列にする
        Dim byt As Byte() = Encoding.ASCII.GetBytes(sIn)

        ' BASE64文字列として結果を返す
        Return Convert.ToBase64String(ict.TransformFinalBlock(byt, 0, byt.Length))
    End Function


    ''' <summary>
    ''' DESアルゴリズムを使い復号化する
    ''' </summary>
    ''' <param name="sKey">復号化キーの文字列</param>
    ''' <param name="sOut">BASE64の文字列</param>
    ''' <returns>復号化した文字列</returns>
    Public Shared Function DecryptTripleDES(ByVal sKey As String, ByVal sOut As String) As String

        'DTripleESオブジェクトを作成
        Dim desp As New TripleDESCryptoServiceProvider
        Dim md5 As New MD5CryptoServiceProvider
        desp.Key = md5.ComputeHash(Encoding.ASCII.GetBytes(sKey))
        ' Mode and key derivation must match the encryptor; input that is not valid Base64 throws
        ' in FromBase64String below.
        desp.Mode = CipherMode.ECB

        '復号器を作成
        Dim ict As ICryptoTransform = desp.CreateDecryptor()
        'BASE64文字列をバイト型配列に戻す
        Dim byt As Byte() = Convert.FromBase64String(sOut)

        '文字列に変換して結果を返す
        Return Encoding.ASCII.GetString(ict.TransformFinalBlock(byt, 0, byt.Length))

    End Function

    ''' <summary>
    ''' 暗号化/復号化に使うキーを生成する
    ''' </summary>
    ''' <param name="bytes">キーのバイト数</param>
    ''' <returns>16進数表現のキー</returns>
    Public Shared Function CreateKey(ByVal bytes As Integer) As String
        'ランダムな16進数文字列を返す
        Dim csp As New RNGCryptoServiceProvider
        ' VB array bounds are upper indexes, so bytes - 1 gives exactly bytes elements;
        ' CreateKey(8) returns 16 hex characters.
        Dim bp As Byte() = New Byte(bytes - 1) {}
        csp.GetBytes(bp)
        Return BytesToHexString(bp)
    End Function

    '兼用メンバ
    Private Shared Function BytesToHexString(ByVal bytes As Byte()) As String
        'byte型配列を16進数表現の文字列にする
        Dim sb As New StringBuilder(64)
        For i As Integer = 0 To bytes.Length - 1 Step 1
            ' X2 gives two uppercase digits per byte, e.g. 10 becomes "0A", so the result is twice
            ' the array length; 64 is only the starting capacity.
            sb.Append(String.Format("{0:X2}", bytes(i)))
        Next
        Return sb.ToString()
    End Function
End Class
