' Looks up the query-string id as a postal code in an XML address file, located by an app setting,
' and shows the first match's three address lines.
Imports System.Web
Imports System.Data.SqlClient

Public Partial Class Postal
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim postal As String = Request.QueryString("id")

        ' An absent or empty id blanks the labels without reading the file.
        If postal Is Nothing OrElse postal = "" Then
            PostalAddress1.Text = ""
            PostalAddress2.Text = ""
            PostalAddress3.Text = ""
        Else
            Dim relativeFilePath As String
            relativeFilePath = Util.GetAppSetting("DataPostalXML")
            Dim path As String = HttpContext.Current.Server.MapPath(relativeFilePath)
            Dim custList = _
            From el In XElement.Load(path).Descendants("address") _
            Where el.Element("postalcode").Value = postal

            ' With no matching address, Value is Nothing and the label shows empty.
            PostalAddress1.Text = custList.<address1>.Value
            PostalAddress2.Text = custList.<address2>.Value
            PostalAddress3.Text = custList.<address3>.Value
        End If
    End Sub
End Class
