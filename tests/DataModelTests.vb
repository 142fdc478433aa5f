Imports WebFormManagerASP4

Public Class DataModelTests
    <Fact>
    Public Sub LoginLogRowWrittenByInsertLoginLogIsReadBack()
        Dim id = "dm" & Guid.NewGuid().ToString("N").Substring(0, 16)
        Using db As New WebFormDBDataContext(Environment.GetEnvironmentVariable("WEBFORM_DB"))
            Assert.Equal(0, db.insertLoginLog(id, True, "192.0.2.1", "データモデル"))
            Dim row = db.LoginLog.Where(Function(t) t.OPERATOR_ID = id).Single()
            Assert.True(row.LOGIN_SUCCESSFUL)
            Assert.Equal("192.0.2.1", row.IP_ADDRESS)
            Assert.Equal("データモデル", row.SESSION_ID)
            Assert.True(Math.Abs((row.LOGIN_DATE - DateTime.Now).TotalMinutes) < 5)
        End Using
    End Sub
End Class
