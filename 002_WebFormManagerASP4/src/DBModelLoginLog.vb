''' <summary>
''' ログインログ表示用のDBモデルで保持するクラス
''' </summary>
Public Class DBModelLoginLog
    ''' <summary>
    ''' Not yet executed. Each enumeration queries the database again.
    ''' </summary>
    Public Property LoginLog As IQueryable(Of LoginLog)
End Class
