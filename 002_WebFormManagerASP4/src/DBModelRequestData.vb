''' <summary>
''' CSV一覧表示用のDBモデルで保持するクラス
''' </summary>
Public Class DBModelRequestData
    ''' <summary>
    ''' Disposing the source DataContext before this is enumerated makes enumeration fail.
    ''' </summary>
    Public Property RequestData As IQueryable(Of RequestData)
End Class
