''' <summary>
''' ログインアカウントの情報を保持するクラス
''' </summary>
Public Class AccountInfo

    Public Property operatorId As String
    Public Property operatorName As String
    ''' <summary>
    ''' The four role flags are independent; nothing here requires write access to imply read
    ''' access.
    ''' </summary>
    Public Property roleRead As Boolean
    Public Property roleWrite As Boolean
    Public Property roleCSVDownload As Boolean
    Public Property roleUserManager As Boolean

End Class
