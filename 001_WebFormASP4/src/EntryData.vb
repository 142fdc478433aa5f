''' <summary>
''' These are plain public fields with no checks, so nothing here validates input.
''' </summary>
Public Class EntryData
    Public SeqId As Integer 'シーケンスID
    Public SeiKanji As String '姓（漢字）
    Public MeiKanji As String '名（漢字）
    Public SeiKana As String '姓（かな）
    Public MeiKana As String '名（かな）
    Public BirthYear As String '生年月日（年）
    Public BirthMonth As String '生年月日（月）
    Public BirthDay As String '生年月日（日）
    ''' <summary>
    ''' Gender and Occupation hold the numeric code and the matching Text field holds its name. The
    ''' caller must keep each pair consistent.
    ''' </summary>
    Public Gender As Integer '性別
    Public GenderText As String '性別
    Public Zip1 As String '郵便番号（1）
    Public Zip2 As String '郵便番号（2）
    Public Address1 As String '住所
    Public Address2 As String '住所
    Public Address3 As String '住所
    Public Address4 As String '住所
    Public Tel1 As String '電話番号（1）
    Public Tel2 As String '電話番号（2）
    Public Tel3 As String '電話番号（3）
    Public Mtel1 As String '携帯電話番号（1）
    Public Mtel2 As String '携帯電話番号（2）
    Public Mtel3 As String '携帯電話番号（3）
    Public Email As String 'E-Mail
    Public Occupation As Integer '職業
    Public OccupationText As String '職業
    'システム項目
    Public IPAddress As String 'IPアドレス
    Public SessionId As String 'セッションID
End Class
