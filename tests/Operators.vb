Imports System.Security.Cryptography
Imports System.Text
Imports WebFormManagerASP4

''' <summary>
''' Makes operators for the manager-site tests through 003's own data context, as an administrator's
''' new-operator and password pages store them, and logs them in through Login.aspx.
''' </summary>
Public Module Operators
    Public Const Password As String = "Passw0rd1"

    Public Function Db() As WebFormDBDataContext
        Return New WebFormDBDataContext(Environment.GetEnvironmentVariable("WEBFORM_DB"))
    End Function

    Public Function Hash(text As String) As String
        Return Convert.ToBase64String(SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(text)))
    End Function

    ''' <summary>A new operator with these roles ("1,3") and a password already changed; returns its ID.</summary>
    Public Function Create(roles As String, Optional initial As Boolean = False) As String
        Dim id = "t" & Guid.NewGuid().ToString("N").Substring(0, 9)
        Using context = Db()
            context.insertUserMst(id, Hash(Password), "試験" & id, roles, roles)
            If Not initial Then context.updatePassword(id, False, Hash(Password))
        End Using
        Return id
    End Function

    ''' <summary>A browser on the manager site, logged in as a new operator with these roles.</summary>
    Public Function LogIn(roles As String) As Browser
        Dim b As New Browser(Browser.Manager & "Login.aspx")
        b.Click("login", "operatorId", Create(roles), "password", Password)
        Return b
    End Function
End Module
