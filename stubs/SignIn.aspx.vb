''' <summary>
''' STAND-IN for the larger program's sign-in, which is not part of this project. It checks no
''' password: SignIn.aspx?UserCode=NURSE1&amp;HoCode=H01&amp;NSCode=NS01,NS02 puts the three values into the
''' session, as the real sign-in does, and opens the ward patient search.
''' </summary>
Public Class SignIn
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        For Each sKey As String In New String() {"UserCode", "HoCode", "NSCode"}
            Session(sKey) = Request.QueryString(sKey)
        Next
        Response.Redirect("NS/NSPatientSearch.aspx")
    End Sub
End Class
