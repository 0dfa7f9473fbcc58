''' <summary>
''' Shows the message that a page redirected with, e.g. ErrorForm.aspx?Message=Session Expired.
''' </summary>
Public Class ErrorForm
    Inherits System.Web.UI.Page

    Protected Overrides Sub Render(ByVal writer As System.Web.UI.HtmlTextWriter)
        writer.Write("<!DOCTYPE html>" & vbCrLf & "<html><head><title>Error</title></head><body><p id=""message"">" &
            Server.HtmlEncode(Request.QueryString("Message")) & "</p></body></html>")
    End Sub
End Class
