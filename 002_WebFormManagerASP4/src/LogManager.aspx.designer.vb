Option Strict On
Option Explicit On


Partial Public Class LogManager

End Class
