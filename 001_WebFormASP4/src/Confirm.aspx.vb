''' <summary>
''' Shows a read-only summary of the entry form data kept in session, then saves it when the user
''' confirms. A session step marker gates each screen: Page_Load serves the page only when the
''' marker names this confirm step, and each button moves the marker before redirecting. The next
''' button passes the session's EntryData to the insertRequest call on a data context and submits
''' it. A failed save goes to the maintenance page instead of the thank-you page.
''' </summary>
Public Class Confirm
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        siteLabel.Text = Util.GetSiteLabel()

        Response.CacheControl = "no-cache"

        ' If the marker names any other step, the user is sent back to Entry.aspx; Redirect ends
        ' the response, so the fields below are not filled.
        If Session.Item(ScreenDef.sessionID_PID) <> ScreenDef.pageId_Confirm Then
            Response.Redirect("Entry.aspx")
        End If
        Dim data As EntryData = DirectCast(Session.Item("entryData"), EntryData)

        ' Every value is HTML-encoded before it is put into a label, because label text is written
        ' into the page as is.
        seiKanji.Text = Util.GetHtmlEncode(data.SeiKanji)
        meiKanji.Text = Util.GetHtmlEncode(data.MeiKanji)
        seiKana.Text = Util.GetHtmlEncode(data.SeiKana)
        meiKana.Text = Util.GetHtmlEncode(data.MeiKana)


        birthYear.Text = Util.GetHtmlEncode(data.BirthYear)
        birthMonth.Text = Util.GetHtmlEncode(data.BirthMonth)
        birthDay.Text = Util.GetHtmlEncode(data.BirthDay)
        gender.Text = Util.GetHtmlEncode(data.GenderText)
        zip1.Text = Util.GetHtmlEncode(data.Zip1)
        zip2.Text = Util.GetHtmlEncode(data.Zip2)
        address1.Text = Util.GetHtmlEncode(data.Address1)
        address2.Text = Util.GetHtmlEncode(data.Address2)
        address3.Text = Util.GetHtmlEncode(data.Address3)
        address4.Text = Util.GetHtmlEncode(data.Address4)
        ' A phone number is shown only when its first part is non-empty, with its three parts
        ' joined by hyphens.
        If data.Tel1 <> "" Then
            tel.Text = Util.GetHtmlEncode(data.Tel1) + "-" + Util.GetHtmlEncode(data.Tel2) + "-" + Util.GetHtmlEncode(data.Tel3)
        End If
        If data.Mtel1 <> "" Then
            mtel.Text = Util.GetHtmlEncode(data.Mtel1) + "-" + Util.GetHtmlEncode(data.Mtel2) + "-" + Util.GetHtmlEncode(data.Mtel3)
        End If
        email.Text = Util.GetHtmlEncode(data.Email)
        occupation.Text = Util.GetHtmlEncode(data.OccupationText)
    End Sub

    Protected Sub back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles back.Click
        Session.Item(ScreenDef.sessionID_PID) = ScreenDef.pageId_Entry
        Response.Redirect("Entry.aspx")
    End Sub

    Protected Sub next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles [next].Click
        Dim data As EntryData = DirectCast(Session.Item("entryData"), EntryData)

        Dim connectionString As String = Util.GetConnectionString()
        Dim dc As WebFormDBDataContext = New WebFormDBDataContext(connectionString)

        Try
            ' The birth date parts are joined with +; when they are strings, 1980, 05 and 07
            ' become 19800507.
            dc.insertRequest( _
                data.SeqId, _
                data.SeiKanji, _
                data.MeiKanji, _
                data.SeiKana, _
                data.MeiKana, _
                data.BirthYear + data.BirthMonth + data.BirthDay, _
                data.Gender, _
                data.GenderText, _
                data.Zip1, _
                data.Zip2, _
                data.Address1, _
                data.Address2, _
                data.Address3, _
                data.Address4, _
                data.Tel1, _
                data.Tel2, _
                data.Tel3, _
                data.Mtel1, _
                data.Mtel2, _
                data.Mtel3, _
                data.Email, _
                data.Occupation, _
                data.OccupationText, _
                data.IPAddress, _
                data.SessionId _
            )
            dc.SubmitChanges()

            Session.Item("entryData") = data
        Catch ex As Exception
            ' Any exception from the insert or the submit lands here, and the redirect ends the
            ' response. The marker therefore moves to the thank-you step only after a successful
            ' save.
            Response.Redirect("Maintenance.aspx")
        End Try
        Session.Item(ScreenDef.sessionID_PID) = ScreenDef.pageId_Thankyou
        Response.Redirect("Thankyou.aspx")
    End Sub

End Class
