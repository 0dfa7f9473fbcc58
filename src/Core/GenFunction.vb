Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.Hosting
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Helpers shared by the pages: session check, error log, client scripts and date parsing.
    ''' </summary>
    Public Class GenFunction
        ''' <summary>
        ''' Sends a session without the signed-in user or hospital to the error page.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If Len(context.Session("UserCode")) <= 0 OrElse Len(context.Session("HoCode")) <= 0 Then
                context.Response.Redirect("../ErrorForm.aspx?Message=Session Expired.")
            End If
        End Sub

        ''' <summary>
        ''' Appends the message and the exception to App_Data/ErrorLog.txt.
        ''' </summary>
        Public Sub AddToLogFile(ByVal sMessage As String, ByVal ex As Exception, ByVal sUserCode As String, ByVal sPageName As String)
            File.AppendAllText(HostingEnvironment.MapPath("~/App_Data/ErrorLog.txt"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & sMessage & " " & sUserCode & " " & sPageName & vbCrLf & ex.ToString & vbCrLf)
        End Sub

        ''' <summary>
        ''' Registers the script on the page, wrapped in document ready when addScriptTag is set.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
            If addScriptTag Then
                Script = "$(document).ready(function() {   " + Script + "});"
            End If
            ScriptManager.RegisterClientScriptBlock(page, page.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
        End Sub

        ''' <summary>
        ''' Parses sDate in exactly sFormat, e.g. "dd/MM/yyyy"; False for any other text.
        ''' </summary>
        Public Function ConvertToDate(ByVal sDate As String, ByRef dtDate As Date, ByVal sFormat As String) As Boolean
            Return Date.TryParseExact(sDate, sFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, dtDate)
        End Function
    End Class
End Namespace
