Imports System.Collections.Generic
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Web
Imports System.Web.Hosting
Imports Mono.Data.Sqlite

''' <summary>
''' The site as the tests host it: a copy of web.config and the built assemblies in a folder of its
''' own, with a database made from Hospital.sql, served by the real ASP.NET pipeline in its own
''' application domain. The tests' own domain reads the same database through App.config.
''' </summary>
Friend Module Site
    Friend ReadOnly Host As Host = Start()

    Private Function Start() As Host
        Dim dir As String = Path.Combine(Path.GetTempPath(), "ward-patient-search-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "bin"))
        Directory.CreateDirectory(Path.Combine(dir, "App_Data"))
        For Each dll As String In Directory.GetFiles(AppContext.BaseDirectory, "*.dll")
            File.Copy(dll, Path.Combine(dir, "bin", Path.GetFileName(dll)))
        Next
        File.Copy(Path.Combine(AppContext.BaseDirectory, "web.config"), Path.Combine(dir, "web.config"))
        AppDomain.CurrentDomain.SetData("DataDirectory", Path.Combine(dir, "App_Data"))
        Execute(File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "Hospital.sql")))
        Return CType(ApplicationHost.CreateApplicationHost(GetType(Host), "/", dir), Host)
    End Function

    ''' <summary>Runs SQL on the site's database.</summary>
    Friend Sub Execute(ByVal sql As String)
        Using con As New SqliteConnection("Data Source=|DataDirectory|Hospital.db")
            con.Open()
            Call New SqliteCommand(sql, con).ExecuteNonQuery()
        End Using
    End Sub
End Module

''' <summary>
''' Lives in the site's domain and runs one request there: returns the status, the Location and
''' Set-Cookie headers, and the body.
''' </summary>
Public Class Host
    Inherits MarshalByRefObject

    Public Function Process(ByVal page As String, ByVal query As String, ByVal cookie As String, ByVal body As String, ByVal async As Boolean) As String()
        Dim output As New StringWriter
        Dim request As New Request(page, query, cookie, body, async, output)
        HttpRuntime.ProcessRequest(request)
        request.Done.WaitOne()
        Return New String() {request.Status, request.Header("Location"), request.Header("Set-Cookie"), output.ToString}
    End Function

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function
End Class

Friend Class Request
    Inherits SimpleWorkerRequest

    Public ReadOnly Done As New ManualResetEvent(False)
    Public Status As String
    Private ReadOnly _headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly _page, _cookie As String
    Private ReadOnly _body As Byte()
    Private ReadOnly _async As Boolean

    Public Sub New(ByVal page As String, ByVal query As String, ByVal cookie As String, ByVal body As String, ByVal async As Boolean, ByVal output As TextWriter)
        MyBase.New(page, query, output)
        _page = page
        _cookie = cookie
        _body = If(body Is Nothing, Nothing, Encoding.UTF8.GetBytes(body))
        _async = async
    End Sub

    Public Function Header(ByVal name As String) As String
        Return If(_headers.ContainsKey(name), _headers(name), "")
    End Function

    Public Overrides Function GetFilePath() As String
        Return "/" & _page
    End Function

    Public Overrides Function GetUriPath() As String
        Return "/" & _page
    End Function

    Public Overrides Function GetPathInfo() As String
        Return ""
    End Function

    Public Overrides Function GetHttpVerbName() As String
        Return If(_body Is Nothing, "GET", "POST")
    End Function

    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
        Select Case index
            Case HeaderCookie : Return _cookie
            Case HeaderContentType : Return If(_body Is Nothing, Nothing, "application/x-www-form-urlencoded; charset=utf-8")
            Case HeaderContentLength : Return If(_body Is Nothing, Nothing, _body.Length.ToString)
        End Select
        Return MyBase.GetKnownRequestHeader(index)
    End Function

    Public Overrides Function GetUnknownRequestHeader(ByVal name As String) As String
        Return If(_async AndAlso name = "X-MicrosoftAjax", "Delta=true", MyBase.GetUnknownRequestHeader(name))
    End Function

    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return _body
    End Function

    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function

    Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
        Status = statusCode.ToString
    End Sub

    Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
        SendUnknownResponseHeader(GetKnownResponseHeaderName(index), value)
    End Sub

    Public Overrides Sub SendUnknownResponseHeader(ByVal name As String, ByVal value As String)
        _headers(name) = value
    End Sub

    Public Overrides Sub EndOfRequest()
        MyBase.EndOfRequest()
        Done.Set()
    End Sub
End Class

''' <summary>
''' A user's browser on the search page: keeps the session cookie and the page's state fields, and
''' posts back through UpdatePanel2 as the page's script does.
''' </summary>
Friend Class Browser
    Public Status, Location, Body As String
    Private _cookie As String = ""

    ''' <summary>Signs in through the stand-in; an empty nsCode leaves the session without a station.</summary>
    Public Shared Function SignedIn(Optional ByVal nsCode As String = "NS01,NS02") As Browser
        Dim browser As New Browser
        browser.Open("SignIn.aspx", "UserCode=NURSE1&HoCode=H01&NSCode=" & nsCode)
        browser.Open("NS/NSPatientSearch.aspx")
        Return browser
    End Function

    Public Function Open(ByVal page As String, Optional ByVal query As String = "") As String
        Return Send(page, query, Nothing, False)
    End Function

    ''' <summary>
    ''' Posts the form with the given fields, raising target's event (btnSearch, btnClear, grdPatients).
    ''' Admitted Patients and the preset doctor code are posted unless the fields say otherwise.
    ''' </summary>
    Public Function PostBack(ByVal target As String, ByVal fields As String, Optional ByVal argument As String = "") As String
        Dim form As New Dictionary(Of String, String) From {
            {"ScriptManager1", "UpdatePanel2|" & target}, {"__EVENTTARGET", target}, {"__EVENTARGUMENT", argument},
            {"__VIEWSTATE", StateField("__VIEWSTATE")}, {"__EVENTVALIDATION", StateField("__EVENTVALIDATION")},
            {"__ASYNCPOST", "true"}, {"optPetient", "selIP"}, {"hdnDoCode", "D002"}}
        For Each pair As String In fields.Split({"&"c}, StringSplitOptions.RemoveEmptyEntries)
            form(pair.Split("="c)(0)) = pair.Substring(pair.IndexOf("="c) + 1)
        Next
        Dim body As New List(Of String)
        For Each field As KeyValuePair(Of String, String) In form
            body.Add(HttpUtility.UrlEncode(field.Key) & "=" & HttpUtility.UrlEncode(field.Value))
        Next
        Return Send("NS/NSPatientSearch.aspx", "", String.Join("&", body), True)
    End Function

    ''' <summary>The patient numbers of the grid's rows, in order.</summary>
    Public Function Patients() As String()
        Dim numbers As New List(Of String)
        For Each m As Match In Regex.Matches(Body, "data-ptno='([^']*)'")
            numbers.Add(m.Groups(1).Value)
        Next
        Return numbers.ToArray
    End Function

    Private Function StateField(ByVal name As String) As String
        Return Regex.Match(Body, name & "(?:"" value=""|\|)([^""|]*)").Groups(1).Value
    End Function

    Private Function Send(ByVal page As String, ByVal query As String, ByVal data As String, ByVal async As Boolean) As String
        Dim result As String() = Site.Host.Process(page, query, _cookie, data, async)
        Status = result(0)
        Location = result(1)
        If result(2) <> "" Then _cookie = result(2).Split(";"c)(0)
        Body = result(3)
        Return Body
    End Function
End Class
