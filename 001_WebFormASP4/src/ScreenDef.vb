''' <summary>
''' Public string constants naming the entry, confirm and thank-you page IDs and a "PID" key.
''' </summary>
Public Class ScreenDef

    Public Const pageId_Entry As String = "PIDEntry"
    Public Const pageId_Confirm As String = "PIDCofirm"
    Public Const pageId_Thankyou As String = "PIDThankyou"
    Public Const sessionID_PID As String = "PID"

End Class
