''' <summary>
''' ユーザマスターのDBモデルで保持するクラス
''' </summary>
Public Class DBModelUserMst
    ''' <summary>
    ''' Holds a query, not loaded rows. Filters added later still run in SQL.
    ''' </summary>
    Public Property UserMst As IQueryable(Of MstUser)
End Class
