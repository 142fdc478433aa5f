' Shows the site label and the entry's sequence number, then clears the session.
Imports System.Web.UI

Public Class Thankyou
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        siteLabel.Text = Util.GetSiteLabel()

        Response.CacheControl = "no-cache"
        ' Redirect ends the response, so only sessions marked for this page go on to read
        ' entryData.
        If (Session(ScreenDef.sessionID_PID) <> ScreenDef.pageId_Thankyou) Then
            Response.Redirect("Entry.aspx")
        End If

        Dim ed As EntryData = CType(Session("entryData"), EntryData)
        ' Ten-digit zero pad: SeqId 42 shows as 0000000042.
        requestNo.Text = String.Format("{0:0000000000}", ed.SeqId)

        Session.Clear()
    End Sub

End Class
