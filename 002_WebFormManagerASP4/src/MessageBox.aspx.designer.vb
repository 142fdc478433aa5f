Option Strict On
Option Explicit On


Partial Public Class MessageBox
End Class
