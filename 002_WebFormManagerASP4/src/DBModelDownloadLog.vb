''' <summary>
''' 操作ログ表示用のDBモデルで保持するクラス
''' </summary>
Public Class DBModelDownloadLog
    ''' <summary>
    ''' Deferred query that runs on enumeration, so its DataContext must still be open.
    ''' </summary>
    Public Property DownloadLog As IQueryable(Of DownloadLog)
End Class
