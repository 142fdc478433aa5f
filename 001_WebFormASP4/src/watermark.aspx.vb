' Draws the session's WaterMarkNo in orange bold on a white 100 by 20 bitmap and sends it as a
' JPEG.
Imports System.Web
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Public Class watermark
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim bmp As Bitmap = New Bitmap(100, 20)

        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim f As Font = New Font("MS UI Gothic", 16, FontStyle.Bold)
        g.Clear(Color.White)
        g.DrawString(CType(Session("WaterMarkNo"), String), f, Brushes.Orange, 0, 0)
        Response.ContentType = "image/jpeg"
        Dim ms As MemoryStream = New MemoryStream()
        ' Encoding into memory lets the drawing objects be disposed before the bytes are written.
        bmp.Save(ms, ImageFormat.Jpeg)
        f.Dispose()
        g.Dispose()
        bmp.Dispose()
        ms.Seek(0, SeekOrigin.Begin)
        Response.ContentType = "image/jpeg"
        Response.BinaryWrite(ms.ToArray())
        ' Ending the response keeps any page markup from following the image bytes.
        Response.End()
    End Sub

End Class
