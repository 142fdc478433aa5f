''' <summary>
''' ステータス変更履歴のDBモデルで保持するクラス
''' </summary>
Public Class DBModelStatusHistory
    ''' <summary>
    ''' Holds an IQueryable, so more filtering can be composed onto it before enumeration runs it.
    ''' </summary>
    Public Property StatusHistory As IQueryable(Of StatusHistory)
End Class
