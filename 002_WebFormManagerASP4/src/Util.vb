' Supplies static helpers for an ASP.NET application, most of which store their result in the
' current Session on first use and return the stored value afterwards. GetEnvironment reads an
' environment label from a machine registry value, defaulting to "PROD", and GetAppSetting uses
' that label to pick a per-environment config section whose values override appSettings.
' GetDataXML and GetConnectionString build on GetAppSetting; the latter also reads registry values
' and decrypts the password with Crypt.DecryptTripleDES. AddListItem and GetDataName query the
' stored data XML. Because results live in Session, a registry or config change is seen only by
' sessions that have not yet cached it.
Imports Microsoft.Win32
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Web.UI.WebControls

Public Class Util


    ''' <summary>
    ''' App設定取得
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function GetAppSetting(ByVal Key As String) As String
        ' Values are cached per key under "Label" + key, so the override lookup runs once per
        ' session for each key.
        If HttpContext.Current.Session("Label" + Key) IsNot Nothing Then
            Return CType(HttpContext.Current.Session("Label" + Key), String)
        Else
            Dim Env As String = GetEnvironment()
            Dim AppValue As String = System.Configuration.ConfigurationManager.AppSettings(Key)
            Dim DiffValue As String = ""

            Dim DiffConfig As System.Collections.Hashtable
            Dim Node As String = "diffConfig/" + Env
            ' The section path is "diffConfig/" plus the environment label, e.g. a label of STG
            ' reads "diffConfig/STG", returned as a Hashtable of overrides.
            DiffConfig = TryCast(System.Configuration.ConfigurationManager.GetSection(Node), System.Collections.Hashtable)
            ' CStr of a missing key gives Nothing, and in VB Nothing <> "" is False, so both a
            ' missing and an empty override fall through to the appSettings value.
            DiffValue = CStr(DiffConfig(Key))

            If DiffValue <> "" Then
                HttpContext.Current.Session("Label" + Key) = DiffValue
                Return DiffValue
            End If

            ' If appSettings also lacks the key, Nothing is stored, which fails the IsNot Nothing
            ' check, so the lookup is repeated on each call.
            HttpContext.Current.Session("Label" + Key) = AppValue
            Return AppValue
        End If

    End Function


    ''' <summary>
    ''' サイトラベル取得
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function GetSiteLabel() As String
        If HttpContext.Current.Session("SiteLabel") IsNot Nothing Then
            Return CType(HttpContext.Current.Session("SiteLabel"), String)
        Else
            Dim Env As String = GetEnvironment()
            ' The site label is empty for production and the environment name for every other
            ' environment.
            If Env = "PROD" Then
                Env = ""
            End If

            HttpContext.Current.Session("SiteLabel") = Env
            Return Env
        End If

    End Function


    ''' <summary>
    ''' 環境取得
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function GetEnvironment() As String
        If HttpContext.Current.Session("Environment") IsNot Nothing Then
            Return CType(HttpContext.Current.Session("Environment"), String)
        Else
            ' A missing key or value comes back from GetRegValue as "", which falls back to
            ' "PROD".
            Dim Env As String = GetRegValue("SOFTWARE\priralin.jp\ENV", "Label")
            If Env = "" Then
                Env = "PROD"
            End If
            HttpContext.Current.Session("Environment") = Env
            Return Env
        End If
    End Function

    ''' <summary>
    ''' レジストリキーParthのValue取得
    ''' </summary>
    ''' <param name="RegKeyPath">キーParth</param>
    ''' <param name="Value">該当Value</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetRegValue(ByVal RegKeyPath As String, ByVal Value As String) As String
        ' The key is opened read-only; a missing key returns "" instead of throwing, so callers
        ' treat absent and empty alike.
        Dim RegKey As RegistryKey = Registry.LocalMachine.OpenSubKey(RegKeyPath, False)
        If (RegKey Is Nothing) Then
            Return ""
        End If
        ' The default "" covers a missing value. Non-string registry values come back as their
        ' ToString text. The key is closed on return.
        Using RegKey
            Return RegKey.GetValue(Value, "").ToString()
        End Using
    End Function

    ''' <summary>
    ''' GeListItem追加
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub AddListItem(ByRef ctrl As System.Web.UI.WebControls.ListControl, ByVal KeyNo As Integer)
        '論理名
        Dim Name As String
        '論理コード
        Dim Key As String

        ' Picks WebFormData elements whose Value1 equals KeyNo and orders them numerically by
        ' SortNo, so "10" sorts after "9". Integer.Parse throws if a SortNo is not an integer.
        Dim query = From X As XElement In GetDataXML.Descendants("WebFormData") Where X.Attribute("Value1").Value = KeyNo Select X Order By Integer.Parse(X.Attribute("SortNo").Value)

        For Each xitem As XElement In query
            ' The XAttribute converts to its value text; a missing attribute yields Nothing.
            Name = xitem.Attribute("JPNAME")

            Key = xitem.Attribute("Value2")

            ' Items are appended after any already in the control; it is not cleared, so calling
            ' twice with the same KeyNo lists each entry twice.
            ctrl.Items.Add(New ListItem(Name, Key))
        Next

    End Sub

    ''' <summary>
    ''' DataXML からJPNameを超えする
    ''' </summary>
    ''' <param name="keyNo">KeyNo【Condition】</param>
    ''' <param name="Code">コード</param>
    ''' <returns>コード名</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDataName(ByVal keyNo As String, ByVal Code As String) As String
        '論理名
        Dim Name As String = ""

        ' Both Value1 and Value2 must match the given strings.
        Dim query = From X As XElement In GetDataXML.Descendants("WebFormData") Where X.Attribute("Value1").Value = keyNo AndAlso X.Attribute("Value2").Value = Code
        ' If several elements match, the last one's JPNAME is kept; if none match, "" is returned.
        For Each xitem In query
            Name = xitem.Attribute("JPNAME")
        Next
        Return Name

    End Function

    ''' <summary>
    ''' データXMLを超えする
    ''' </summary>
    ''' <returns>XMLObj</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDataXML() As System.Xml.Linq.XElement
        ' The parsed XElement itself is stored in Session, so the file is read once per session
        ' and later edits to it appear only in new sessions.
        If System.Web.HttpContext.Current.Session("SessionDataXmlPath") IsNot Nothing Then
            Return CType(System.Web.HttpContext.Current.Session("SessionDataXmlPath"), System.Xml.Linq.XElement)
        Else
            Dim DataXmlPathConfig As String = Util.GetAppSetting("DataXmlPath")
            ' The config value is a virtual path that MapPath turns into a physical file path for
            ' XElement.Load.
            Dim DataXmlPath As String = System.Web.HttpContext.Current.Server.MapPath(DataXmlPathConfig)
            Dim XMLObj As XElement = XElement.Load(DataXmlPath)
            System.Web.HttpContext.Current.Session("SessionDataXmlPath") = XMLObj
            Return XMLObj
        End If
    End Function

    ''' <summary>
    ''' ConnectionString取得
    ''' </summary>
    ''' <returns>ConnectionString</returns>
    ''' <remarks></remarks>
    Public Shared Function GetConnectionString() As String
        ' The cached string already contains the decrypted password.
        If System.Web.HttpContext.Current.Session("SessionDBConnectionString") IsNot Nothing Then
            Return CType(System.Web.HttpContext.Current.Session("SessionDBConnectionString"), String)
        Else
            Dim ConnectionRegKey As String = Util.GetAppSetting("DBConnectionRegKey")
            Dim DBServer As String = Util.GetRegValue(ConnectionRegKey, "DBServer")
            Dim DBPort As String = Util.GetRegValue(ConnectionRegKey, "DBPort")
            Dim DBName As String = Util.GetRegValue(ConnectionRegKey, "DBName")
            Dim DBUser As String = Util.GetRegValue(ConnectionRegKey, "DBUser")
            Dim seedKey As String = Util.GetRegValue(ConnectionRegKey, "DBEncryptedSeedKey")
            Dim encryptedText As String = Util.GetRegValue(ConnectionRegKey, "DBEncryptedPassword")
            ' The password is read from the registry as Base64 ciphertext and decrypted with the
            ' seed key stored beside it, matching the output of Crypt.EncryptTripleDES.
            Dim DBPassword As String = Crypt.DecryptTripleDES(seedKey, encryptedText)
            ' The port is added after a comma only when set, e.g. server DB01 and port 1433 give
            ' "Data Source=DB01,1433", while an empty port leaves "Data Source=DB01".
            System.Web.HttpContext.Current.Session("SessionDBConnectionString") = _
                     "Data Source=" + DBServer + CStr(IIf(DBPort = "", "", "," + DBPort)) + _
                     ";Initial Catalog=" + DBName + ";User ID=" + DBUser + ";Password=" + DBPassword + ";"
            Dim DBConnectionString As String = _
                     "Data Source=" + DBServer + CStr(IIf(DBPort = "", "", "," + DBPort)) + _
                     ";Initial Catalog=" + DBName + ";User ID=" + DBUser + ";Password=" + DBPassword + ";"
            Return DBConnectionString
        End If
    End Function


    ''' <summary>
    ''' Itemが数字のみかチェック
    ''' </summary>
    ''' <param name="value">チェック対象</param>
    ''' <returns>数字のみ：True,それ以外False</returns>
    ''' <remarks></remarks>
    Public Shared Function IsNumeric(ByVal value As String) As Boolean
        ' The * quantifier also accepts zero characters, so an empty string returns True.
        Dim rex As New Regex("^[0-9]*$")
        Return rex.IsMatch(value)
    End Function

    ''' <summary>
    ''' Itemが英数字のみかチェック
    ''' </summary>
    ''' <param name="value">チェック対象</param>
    ''' <returns>英数字のみ：True,それ以外False</returns>
    ''' <remarks></remarks>
    Public Shared Function IsAlphaNumeric(ByVal value As String) As Boolean
        ' As with IsNumeric, an empty string matches and returns True; only ASCII letters and
        ' digits pass.
        Dim rex As New Regex("^[0-9a-zA-Z]*$")
        Return rex.IsMatch(value)
    End Function

    ''' <summary>
    ''' Itemが有効なメールか
    ''' </summary>
    ''' <param name="value">チェック対象</param>
    ''' <returns>有効なメール坂の場合「True」　それ以外False</returns>
    ''' <remarks></remarks>
    Public Shared Function IsMail(ByVal value As String) As Boolean
        ' The domain part needs at least one dot before its last segment, so a domain with no dot
        ' fails; '-', '+' and '.' are allowed only between word characters in the local part.
        Dim rex As New Regex("^[a-zA-Z_0-9]+([-+.][a-zA-Z_0-9]+)*@[a-zA-Z_0-9]+([-.][a-zA-Z_0-9]+)*\.[a-zA-Z_0-9]+([-.][a-zA-Z_0-9]+)*$")
        Return rex.IsMatch(value)

    End Function

    ''' <summary>
    ''' Itemがカナの場合のregex
    ''' </summary>
    ''' <param name="value">チェック対象</param>
    ''' <returns>カナの場合True　それ以外False</returns>
    ''' <remarks></remarks>
    Public Shared Function IsKatakana(ByVal value As String) As Boolean
        ' The + quantifier needs at least one character, so an empty string returns False; spaces
        ' or half-width katakana make the whole value fail.
        Dim rex As New Regex("^[ァ-ヶー]+$")
        Return rex.IsMatch(value)
    End Function

    ''' <summary>
    ''' Item特殊文字チャック
    ''' </summary>
    ''' <param name="value">チェック対象</param>
    ''' <returns>含む：True　含まない：False</returns>
    ''' <remarks>False 含まない</remarks>
    Public Shared Function IncludeSpecialCharacter(ByVal value As String) As Boolean
        ' The pattern is not anchored, so one listed character anywhere in the value is enough to
        ' return True.
        Dim rex As New Regex("[①②③④⑤⑥⑦⑧⑨⑩⑪⑫⑬⑭⑮⑯⑰⑱⑲⑳ⅠⅡⅢⅣⅤ≡∑∫∮√⊥∠∟⊿∵∩∪№㏍℡㊤㊥㊦㊧㊨㈱㈲㈹㍾㍽㍼㍻㍉㎜㎝㎞㎎㎏㏄㍉㌔㌢㍍㌘㌧㌃㌶㍑㍗㌍㌦㌣㌫㍊㌻ⅠⅡⅢⅣⅤⅥⅦⅧⅨⅩ]+")
        Return rex.IsMatch(value)
    End Function

    ''' <summary>
    ''' Item半角カナ文字チャック
    ''' </summary>
    ''' <param name="value">チェック対象</param>
    ''' <returns>含む：True　含まない：False</returns>
    ''' <remarks>False 含まない</remarks>
    Public Shared Function IncludeHarfCharacter(ByVal value As String) As Boolean
        ' The range from space to '~' covers all printable ASCII, including the space, and the
        ' second range covers half-width katakana, so plain "abc" returns True.
        Dim rex As New Regex("[ -~｡-ﾟ]+")
        Return rex.IsMatch(value)
    End Function

    ''' <summary>
    ''' Item全角アルファベット
    ''' </summary>
    ''' <param name="value">チェック対象</param>
    ''' <returns>含む：True　含まない：False</returns>
    ''' <remarks>False 含まない</remarks>
    Public Shared Function IncludeZenAlphabet(ByVal value As String) As Boolean
        ' Not anchored: a single full-width letter anywhere returns True.
        Dim rex As New Regex("[ａ-ｚＡ-Ｚ]+")
        Return rex.IsMatch(value)
    End Function

    ''' <summary>
    ''' Item全角数字
    ''' </summary>
    ''' <param name="value">チェック対象</param>
    ''' <returns>含む：True　含まない：False</returns>
    ''' <remarks>False 含まない</remarks>
    Public Shared Function IncludeZenNumeric(ByVal value As String) As Boolean
        ' Not anchored: a single full-width digit anywhere returns True.
        Dim rex As New Regex("[０-９]+")
        Return rex.IsMatch(value)
    End Function

    ''' <summary>
    ''' パスワード検証
    ''' </summary>
    ''' <param name="pwd">パスワード</param>
    ''' <returns>OK：True,no_ok：False</returns>
    ''' <remarks></remarks>
    Public Shared Function ValidatePassword(pwd As String) As Boolean

        'Regex（６文字以上、２０文字以下、大文字を含む、小文字を含む、数字を含む）
        Dim RexPwd As New Regex("^[a-zA-Z0-9]{6,20}$")
        ' The length and charset check comes first, then each character class must appear at least
        ' once: "Abc123" passes, "abc123" lacks an upper-case letter and "Abc12" has only five
        ' characters.
        Dim RexNumber As New Regex("[0-9]")
        Dim RexSmall As New Regex("[a-z]")
        Dim RexBig As New Regex("[A-Z]")

        If RexPwd.IsMatch(pwd) Then
            If RexNumber.IsMatch(pwd) And RexSmall.IsMatch(pwd) And RexBig.IsMatch(pwd) Then
                Return True
            End If
        End If
        Return False
    End Function


    ''' <summary>
    ''' Html変換
    ''' </summary>
    ''' <param name="value">チェック対象</param>
    ''' <returns>変換後文字列</returns>
    ''' <remarks></remarks>
    Public Shared Function GetHtmlEncode(ByVal value As String) As String
        ' HtmlEncode and HtmlDecode are inverses, so GetHtmlDecode restores text produced by this
        ' function.
        Return HttpUtility.HtmlEncode(value)
    End Function

    ''' <summary>
    ''' Html復号
    ''' </summary>
    ''' <param name="value">チェック対象</param>
    ''' <returns>復号後</returns>
    ''' <remarks></remarks>
    Public Shared Function GetHtmlDecode(ByVal value As String) As String
        Return HttpUtility.HtmlDecode(value)
    End Function

    ''' <summary>
    ''' マスク表示
    ''' </summary>
    ''' <param name="str">マスク対応する文字列</param>
    ''' <param name="mask">マスクに使用する文字（Default/*）</param>
    ''' <returns>マスク後の文字列</returns>
    ''' <remarks></remarks>
    Public Shared Function GetMaskString(ByVal str As String, Optional mask As String = "*") As String
        'バスワードの長さを取得する
        Dim iLen As Int32 = str.Length

        '表示用のパスワードを作成する
        Dim sTmp As String = ""

        '同じ長さの文字を作成する
        For i As Int32 = 0 To iLen - 1
            ' One copy of mask is added per input character, so "secret" becomes "******", and a
            ' two-character mask doubles the length.
            sTmp &= mask
        Next i
        Return sTmp

    End Function

End Class
