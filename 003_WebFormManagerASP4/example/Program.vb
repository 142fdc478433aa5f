' Writes a login-log row through 003's WebFormDBDataContext and prints the LoginLog rows.
' Usage: mono Example.exe "<connection string>" [operator id]
Imports WebFormManagerASP4

Module Program
    Sub Main(args As String())
        Dim db As New WebFormDBDataContext(args(0))
        Dim operatorId As String = If(args.Length > 1, args(1), "example")
        db.insertLoginLog(operatorId, True, "127.0.0.1", "example")
        For Each row In From t In db.LoginLog Order By t.LOGIN_DATE
            Console.WriteLine("{0:yyyy/MM/dd HH:mm:ss} {1} {2} {3} {4}", row.LOGIN_DATE, row.OPERATOR_ID, row.LOGIN_SUCCESSFUL, row.IP_ADDRESS, row.SESSION_ID)
        Next
    End Sub
End Module
