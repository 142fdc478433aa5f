' Reads per-environment settings, registry values and a lookup XML file, caching each result in
' the user's session, and offers string checks and HTML encoding helpers. GetEnvironment reads the
' environment label from the registry, defaulting to PROD; GetAppSetting uses it to pick a
' diffConfig section; GetDataXML finds its file through GetAppSetting and feeds AddListItem and
' GetDataName; GetConnectionString joins registry values with Crypt.DecryptTripleDES. Every cached
' getter needs HttpContext.Current and an enabled session, and cached values stay until the
' session is cleared or ends.
Imports System.Xml.Linq
Imports System.Configuration
Imports System.Web
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions

Public Class Util
    '設定ファイルより値を取得
    Public Shared Function GetAppSetting(ByVal Key As String) As String
        '先にセッションをチェックする
        If HttpContext.Current.Session("Label" & Key) IsNot Nothing Then
            ' Once cached under "Label" & Key, later calls skip both config lookups, so web.config
            ' edits are not seen until the session is cleared or replaced.
            Return HttpContext.Current.Session("Label" & Key)
        End If

        'Label取得
        Dim Environment As String = GetEnvironment()
        '設定クラスより値を取得する
        Dim AppStting As String = ConfigurationManager.AppSettings(Key) '旧取得

        Dim NewStting As String = ""
        'Hashtable定義
        Dim ht As Hashtable = Nothing

        'web.config
        ht = TryCast(ConfigurationManager.GetSection("diffConfig/" & Environment), Hashtable)
        ' Requires a diffConfig/<environment> section that yields a Hashtable.
        NewStting = ht.Item(Key)

        ' A missing key yields Nothing, which VB's <> treats like "", so the value falls back to
        ' appSettings; e.g. environment TEST lacking Key returns appSettings(Key).
        If NewStting <> "" Then
            HttpContext.Current.Session("Label" & Key) = NewStting
            Return NewStting
        Else
            ' If appSettings also lacks the key, Nothing is stored, the session check above keeps
            ' failing, and the lookup repeats on every call.
            HttpContext.Current.Session("Label" & Key) = AppStting
            Return AppStting
        End If
    End Function

    'サイトラベルを取得
    Public Shared Function GetSiteLabel() As String
        'セッション存在チェック
        If HttpContext.Current.Session("SiteLabel") IsNot Nothing Then
            Return HttpContext.Current.Session("SiteLabel")
        End If

        '環境取得取得
        Dim SiteLabel As String = GetEnvironment()
        ' PROD yields "", while any other label, e.g. TEST, passes through unchanged; the result
        ' is cached under its own SiteLabel entry.
        If SiteLabel = "PROD" Then
            SiteLabel = ""
        End If
        'セッション保存
        HttpContext.Current.Session("SiteLabel") = SiteLabel
        '返却
        Return SiteLabel
    End Function

    '環境ラベルを取得
    Public Shared Function GetEnvironment() As String
        'セッション存在チェック
        If HttpContext.Current.Session("Environment") IsNot Nothing Then
            Return HttpContext.Current.Session("Environment")
        End If

        '環境取得取得
        Dim Environment As String = GetRegValue("SOFTWARE\priralin.jp\ENV", "Label")

        ' GetRegValue returns "" for a missing key or value, so an unconfigured server is treated
        ' as production.
        If Environment = "" Then
            Environment = "PROD" '未設定なら本番環境
        End If

        'セッション保存
        HttpContext.Current.Session("Environment") = Environment
        '返却
        Return Environment
    End Function

    'レジストリ値を取得
    Public Shared Function GetRegValue(ByVal RegKeyPath As String, ByVal Value As String) As String
        Dim regkey As Microsoft.Win32.RegistryKey
        ' Opens the key read-only under HKEY_LOCAL_MACHINE; a missing key returns "" instead of
        ' throwing.
        regkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(RegKeyPath, False)
        If regkey Is Nothing Then
            Return ""
        End If
        ' Using closes the key handle even though Return runs inside the block.
        Using regkey
            ' The "" default covers a missing value, and ToString turns non-string registry types
            ' into text.
            Return regkey.GetValue(Value, "").ToString
        End Using
    End Function

    'ドロップダウンの選択項目を追加する
    Public Shared Sub AddListItem(ByRef ctrl As System.Web.UI.WebControls.ListControl, ByVal KeyNo As Integer)

        '対象ノードの取得
        Dim DataElement As XElement = GetDataXML()
        ' Each WebFormData element needs numeric Value1 and SortNo attributes; items come out in
        ' SortNo order, not document order, and the query only runs when the loop enumerates it.
        Dim WebFormDataESList As IEnumerable(Of XElement) = _
                (From desc In DataElement.Descendants("WebFormData") _
                           Where CDbl(desc.Attribute("Value1").Value) = KeyNo _
                           Order By Integer.Parse(desc.Attribute("SortNo").Value)
                )

        For Each WebFormDataES As XElement In WebFormDataESList

            '値とデータ取得
            Dim DivName As String = WebFormDataES.Attribute("Value2")
            Dim JPname As String = WebFormDataES.Attribute("JPNAME")

            ' ListItem shows JPNAME as its text and posts Value2 as its value; a missing attribute
            ' converts to Nothing.
            Dim ControlItems As System.Web.UI.WebControls.ListItem
            'データの追加
            ControlItems = New System.Web.UI.WebControls.ListItem(JPname, DivName)
            ' Items are appended without clearing, so two calls on one control list every entry
            ' twice.
            ctrl.Items.Add(ControlItems)
        Next

    End Sub

    'ドロップダウンに設定されている名称の取得
    Public Shared Function GetDataName(ByVal keyNo As String, ByVal Code As String) As String
        Dim JPname As String = ""

        '対象ノードの取得
        Dim DataElement As XElement = GetDataXML()
        Dim WebFormDataESList As IEnumerable(Of XElement)
        ' Value1 is compared here as text, unlike AddListItem's numeric test, so "01" does not
        ' match "1".
        WebFormDataESList = _
                      (From desc In DataElement.Descendants("WebFormData") _
                                 Where desc.Attribute("Value1").Value = keyNo _
                                       AndAlso desc.Attribute("Value2").Value = Code
                      )

        For Each WebFormDataES As XElement In WebFormDataESList

            ' If several elements match, the last one wins; with no match the initial "" is
            ' returned.
            JPname = WebFormDataES.Attribute("JPNAME")

        Next

        Return JPname
    End Function

    'DataXMLの取得
    Public Shared Function GetDataXML() As XElement
        '既に取得されている場合はそれをそのまま返す
        If HttpContext.Current.Session("SessionDataXmlPath") IsNot Nothing Then
            ' The session entry holds the parsed XElement itself, so the file is loaded once per
            ' session and each session keeps its own copy.
            Return CType(HttpContext.Current.Session("SessionDataXmlPath"), XElement)
        End If

        'パス取得
        Dim DataXmlPath As String = GetAppSetting("DataXmlPath")
        'パスの取得
        Dim MapPath As String = HttpContext.Current.Server.MapPath(DataXmlPath)
        'Data.xmlの取得
        Dim DataElement As XElement = XElement.Load(MapPath)

        '取得できたデータをセッション保持
        HttpContext.Current.Session("SessionDataXmlPath") = DataElement

        Return DataElement
    End Function

    'データベース接続文字列を設定より取得する
    Public Shared Function GetConnectionString() As String
        If HttpContext.Current.Session("SessionDBConnectionString") IsNot Nothing Then
            ' The cached value is the full connection string, password included, so registry reads
            ' and decryption run once per session.
            Return CType(HttpContext.Current.Session("SessionDBConnectionString"), String)
        End If

        'レジストリパス取得
        Dim DBConnRegStr As String = GetAppSetting("DBConnectionRegKey")

        'レジストリから値を読み込み
        Dim DBServer As String = GetRegValue(DBConnRegStr, "DBServer")
        Dim DBPort As String = GetRegValue(DBConnRegStr, "DBPort")
        Dim DBName As String = GetRegValue(DBConnRegStr, "DBName")
        Dim DBUser As String = GetRegValue(DBConnRegStr, "DBUser")
        ' The seed key string becomes the DecryptTripleDES key; the stored password must be Base64
        ' made by EncryptTripleDES with that same string.
        Dim EncryptedSeedKey As String = GetRegValue(DBConnRegStr, "DBEncryptedSeedKey")
        Dim EncryptedPassword As String = GetRegValue(DBConnRegStr, "DBEncryptedPassword")

        'パスワードの復号化
        Dim DBPass As String = Crypt.DecryptTripleDES(EncryptedSeedKey, EncryptedPassword)

        '接続文字列を作成してセッション設定
        HttpContext.Current.Session("SessionDBConnectionString") = "Data Source=" & DBServer & IIf(DBPort = "", "", "," & DBPort) & ";Initial Catalog=" & DBName & ";User ID=" & DBUser & ";Password=" & DBPass & ";"

        ' An empty DBPort omits the port, otherwise a comma joins it, e.g. DB01 and 1433 give
        ' "Data Source=DB01,1433;"; this repeats the string stored in session above, so both must
        ' change together.
        Return "Data Source=" & DBServer & IIf(DBPort = "", "", "," & DBPort) & ";Initial Catalog=" & DBName & ";User ID=" & DBUser & ";Password=" & DBPass & ";"
    End Function

    '数字判定
    Public Shared Function IsNumeric(ByVal value As String) As Boolean
        ' The * quantifier lets "" count as numeric; only ASCII digits pass, so full-width "１２"
        ' fails.
        Dim Regex As New Regex("^[0-9]*$")
        Return Regex.IsMatch(value)
    End Function
    'メール判定
    Public Shared Function IsMail(ByVal value As String) As Boolean
        Dim Regex As New Regex("^[a-zA-Z_0-9]+([-+.][a-zA-Z_0-9]+)*@[a-zA-Z_0-9]+([-.][a-zA-Z_0-9]+)*\.[a-zA-Z_0-9]+([-.][a-zA-Z_0-9]+)*$")
        Return Regex.IsMatch(value)
    End Function
    'カタカナ判定
    Public Shared Function IsKatakana(ByVal value As String) As Boolean
        ' The whole string must be katakana from ァ to ヶ or the long-vowel mark ー; "" fails because
        ' of +, and spaces or half-width kana fail too.
        Dim Regex As New Regex("^[ァ-ヶー]+$")
        Return Regex.IsMatch(value)
    End Function
    '機種依存
    Public Shared Function IncludeSpecialCharacter(ByVal value As String) As Boolean
        ' The pattern is unanchored, so a single listed symbol anywhere in the text returns True.
        Dim Regex As New Regex("[①②③④⑤⑥⑦⑧⑨⑩⑪⑫⑬⑭⑮⑯⑰⑱⑲⑳ⅠⅡⅢⅣⅤ≡∑∫∮√⊥∠∟⊿∵∩∪№㏍℡㊤㊥㊦㊧㊨㈱㈲㈹㍾㍽㍼㍻㍉㎜㎝㎞㎎㎏㏄㍉㌔㌢㍍㌘㌧㌃㌶㍑㍗㌍㌦㌣㌫㍊㌻ⅠⅡⅢⅣⅤⅥⅦⅧⅨⅩ]+")
        Return Regex.IsMatch(value)
    End Function
    '半角記号
    Public Shared Function IncludeHarfCharacter(ByVal value As String) As Boolean
        ' Space through tilde covers all printable ASCII and ｡ through ﾟ covers half-width
        ' katakana, so any one such character, even a plain digit, returns True.
        Dim Regex As New Regex("[ -~｡-ﾟ]+")
        Return Regex.IsMatch(value)
    End Function
    '全角英字
    Public Shared Function IncludeZenAlphabet(ByVal value As String) As Boolean
        Dim Regex As New Regex("[ａ-ｚＡ-Ｚ]+")
        Return Regex.IsMatch(value)
    End Function
    '全角数字
    Public Shared Function IncludeZenNumeric(ByVal value As String) As Boolean
        ' Like IncludeZenAlphabet, a single full-width character anywhere is enough to return
        ' True.
        Dim Regex As New Regex("[０-９]+")
        Return Regex.IsMatch(value)
    End Function
    'HTMLエンコード
    Public Shared Function GetHtmlEncode(ByVal value As String) As String
        Return HttpUtility.HtmlEncode(value)
    End Function
    'HTMLデコード
    Public Shared Function GetHtmlDecode(ByVal value As String) As String
        Return HttpUtility.HtmlDecode(value)
    End Function

End Class
