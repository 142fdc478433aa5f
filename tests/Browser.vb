Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>
''' Drives a site as a browser does: keeps the session cookie, follows redirects and posts a page's
''' form back with its current field values, as a Web Forms postback.
''' </summary>
Public Class Browser
    Public Const Entry As String = "http://127.0.0.1:8081/"
    Public Const Manager As String = "http://127.0.0.1:8082/"

    Private ReadOnly Cookies As New CookieContainer
    Public Property Url As String
    Public Property Html As String
    Public Property Body As Byte()
    Public Property ContentType As String
    Public Property Disposition As String

    Public Sub New(Optional start As String = Nothing)
        If start IsNot Nothing Then Open(start)
    End Sub

    Public Function Open(address As String) As String
        Return Send(address, Nothing)
    End Function

    ''' <summary>Posts the form of the current page: its fields as they stand, changed by the pairs given
    ''' (name, value, name, value…). The submit button that was pressed is one of the pairs.</summary>
    Public Function Submit(ParamArray pairs As String()) As String
        Dim fields = FormFields()
        For i = 0 To pairs.Length - 1 Step 2
            fields(FieldName(pairs(i))) = pairs(i + 1)
        Next
        Dim action = Regex.Match(Html, "<form[^>]*action=""([^""]*)""").Groups(1).Value
        Dim data = String.Join("&", fields.Select(Function(f) HttpUtility.UrlEncode(f.Key) & "=" & HttpUtility.UrlEncode(f.Value)))
        Return Send(New Uri(New Uri(Url), HttpUtility.HtmlDecode(action)).ToString(), data)
    End Function

    ''' <summary>Clicks a server button by its ID, with the other fields changed as in Submit.</summary>
    Public Function Click(button As String, ParamArray pairs As String()) As String
        Return Submit(pairs.Concat({button, Value(button)}).ToArray())
    End Function

    ''' <summary>Runs a __doPostBack link (LinkButton, grid pager) of the current page, with the other fields changed as in Submit.</summary>
    Public Function PostBack(target As String, argument As String, ParamArray pairs As String()) As String
        Return Submit({"__EVENTTARGET", target, "__EVENTARGUMENT", argument}.Concat(pairs).ToArray())
    End Function

    ''' <summary>The full form name of a control given by its ID (ctl00$MainContent$id) or by its full name.</summary>
    Public Function FieldName(id As String) As String
        Dim m = Regex.Match(Html, "name=""([^""]*\$" & Regex.Escape(id) & ")""")
        Return If(m.Success, m.Groups(1).Value, id)
    End Function

    ''' <summary>The value of an input, or the selected value of a list, by ID.</summary>
    Public Function Value(id As String) As String
        Dim name = FieldName(id)
        Dim fields = FormFields()
        Return If(fields.ContainsKey(name), fields(name), Nothing)
    End Function

    ''' <summary>The text of the element with this ID (ctl00_MainContent_id), tags removed.</summary>
    Public Function Text(id As String) As String
        Dim m = Regex.Match(Html, "<(\w+)[^>]*id=""(?:\w+_)?" & Regex.Escape(id) & """[^>]*>(.*?)</\1>", RegexOptions.Singleline)
        If Not m.Success Then Return Nothing
        Return HttpUtility.HtmlDecode(Regex.Replace(m.Groups(2).Value, "<[^>]*>", "")).Trim()
    End Function

    Private Function FormFields() As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input\s[^>]*>")
            Dim tag = m.Value
            Dim name = Attr(tag, "name")
            Dim type = Attr(tag, "type").ToLower()
            If name Is Nothing OrElse type = "submit" OrElse type = "image" OrElse type = "button" Then Continue For
            If (type = "checkbox" OrElse type = "radio") AndAlso Not tag.Contains("checked") Then Continue For
            fields(name) = If(Attr(tag, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each m As Match In Regex.Matches(Html, "<select[^>]*name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim options = Regex.Matches(m.Groups(2).Value, "<option[^>]*>")
            Dim chosen = options.Cast(Of Match).FirstOrDefault(Function(o) o.Value.Contains("selected"))
            If chosen Is Nothing AndAlso options.Count > 0 Then chosen = options(0)
            If chosen IsNot Nothing Then fields(HttpUtility.HtmlDecode(m.Groups(1).Value)) = Attr(chosen.Value, "value")
        Next
        For Each m As Match In Regex.Matches(Html, "<textarea[^>]*name=""([^""]*)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            fields(HttpUtility.HtmlDecode(m.Groups(1).Value)) = HttpUtility.HtmlDecode(m.Groups(2).Value).TrimStart(ControlChars.Lf, ControlChars.Cr)
        Next
        Return fields
    End Function

    Private Shared Function Attr(tag As String, name As String) As String
        Dim m = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(m.Success, HttpUtility.HtmlDecode(m.Groups(1).Value), If(name = "type", "text", Nothing))
    End Function

    Private Function Send(address As String, data As String) As String
        Dim request = CType(WebRequest.Create(address), HttpWebRequest)
        request.CookieContainer = Cookies
        If data IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Dim bytes = Encoding.UTF8.GetBytes(data)
            Using s = request.GetRequestStream()
                s.Write(bytes, 0, bytes.Length)
            End Using
        End If
        Dim response As HttpWebResponse
        Try
            response = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            response = CType(ex.Response, HttpWebResponse)
        End Try
        Using ms As New MemoryStream
            response.GetResponseStream().CopyTo(ms)
            Url = response.ResponseUri.ToString()
            Body = ms.ToArray()
            ContentType = response.ContentType
            Disposition = response.Headers("Content-Disposition")
            Html = Encoding.UTF8.GetString(Body)
        End Using
        response.Close()
        Return Html
    End Function
End Class
