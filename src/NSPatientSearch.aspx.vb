' Searches patients by number, name, mobile, residence number, birth date, nationality,
' salutation, doctor, outlet and current nursing station, and shows the matches in a paged grid.
' Page_Load checks the session and, on the first request, presets the doctor code and shows or
' hides the current-station filter. The search button and grid paging both call SearchPatient,
' which builds a Criteria from the filled fields, queries in-patients or all patients, and binds
' the result. Client effects go through ShowMessage and RunScript, which register jQuery script
' blocks with the ScriptManager. The Clear button empties the fields and hides the list.
Imports System.Data
Imports System.Reflection
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Public Class NS_NSPatientSearch
    Inherits System.Web.UI.Page

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents lblPrecations As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lbVIP As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnwindowClose As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' SearchPatient parses this value with Val and uses it as the grid's page size when it is
    ''' above 1.
    ''' </summary>
    Protected WithEvents hidHeight As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents selIP As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton
    Protected WithEvents selALL As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton
    Protected WithEvents txtSearchPatientNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtSearchFullName As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtSearchSalutation As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtSearchDoctor As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents btnSearch As Global.System.Web.UI.HtmlControls.HtmlButton
    Protected WithEvents txtSearchMobile As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtSearchResidenceNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtSearchDOB As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtSearchNationality As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtoutlet As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hdnOutlet As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnClear As Global.System.Web.UI.HtmlControls.HtmlButton
    Protected WithEvents lblCurrentNS As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents chkCurrentNS As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents Tblpatient As Global.System.Web.UI.HtmlControls.HtmlTable
    Protected WithEvents AppSearch As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress
    Protected WithEvents grdPatients As Global.System.Web.UI.WebControls.GridView
    ''' <summary>
    ''' Preset on first load to the code of the user's first linked doctor; it only filters when the
    ''' doctor text box also has text.
    ''' </summary>
    Protected WithEvents hdnDoCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidSalutationCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents Hidden2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents SearchListDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents UpdatePanel2 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents FormPatientsearch As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Used for logging and the date picker script. Page_Load's first-request block declares a
    ''' local of the same name, so its catch block writes Me._genFun to reach this field.
    ''' </summary>
    Dim _genFun As GenFunction = New GenFunction

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Len of a missing session value is 0, so an absent user code also redirects;
        ' Response.Redirect with only a URL ends the response there.
        If Len(Session("UserCode")) <= 0 Then

            Response.Redirect("../ErrorForm.aspx?Message=Session Expired.")
        End If
        If Not IsPostBack Then

            Dim _genFun As New GenFunction
            _genFun.CheckSession()
            Dim DrBLL As New DoctorBLL
            Dim DrStaffBLL As New DoctorBLL
            Dim AppBLL As New AppointmentBLL
            Dim ScheduleBLL As New ScheduleBLL
            Dim dt As New DataTable
            Dim dtSch As New DataTable
            Dim SpeBLL As New SpecialityBLL
            Dim Cri As New Criteria
            Dim dtStaff As New DataTable
            Dim SalutationBLL As New SalutationBLL


            ' Only the first returned row matters: its DoCode becomes the default doctor filter.
            dtStaff = DrStaffBLL.GetUserWiseDoctors(Session("UserCode"), "", Session("HoCode"))
            If Not dtStaff Is Nothing Then
                If dtStaff.Rows.Count > 0 Then
                    hdnDoCode.Value = dtStaff.Rows(0).Item("DoCode").ToString
                End If
            End If

            Try
                ' In VB a missing session value compares equal to "", so the current-station
                ' filter is hidden when no station code is stored.
                If Session("NSCode") <> "" Then
                    chkCurrentNS.Visible = True
                    lblCurrentNS.Visible = True
                Else
                    chkCurrentNS.Visible = False
                    lblCurrentNS.Visible = False
                End If

                txtSearchPatientNo.Focus()
                AppSearch.Visible = True
                RunScript(" $('#DivPatInfo').fadeOut(1000);", False)
            Catch ex As Exception
                Me._genFun.AddToLogFile("Method : " & MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
                Response.Redirect("../ErrorForm.aspx?Message=Failed to Load Search Appointment Details.")
            Finally
                dt.Dispose()
                dtSch.Dispose()

            End Try

            ' In-patient is the default scope, so a search that changes nothing queries with
            ' status "IP".
            selIP.Checked = True
        End If

        ' Mono keeps the list's style as parsed when the control was built; reading in the style
        ' restored from view state lets the handlers below hide the list again.
        SearchListDiv.Style.Value = SearchListDiv.Attributes("style")

        ' Registered on every request, postbacks included, so the date picker is attached again
        ' each time.
        _genFun.RunScript(Me, "Datepicker()", False)
    End Sub


    Protected Sub btnSearch_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.ServerClick
        _genFun.RunScript(Me, " $('#divDictionary').hide();", True)
        ' An empty message clears and hides any message left from an earlier search.
        ShowMessage("", True)
        SearchPatient()
    End Sub


    Protected Sub btnClear_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.ServerClick
        txtSearchDOB.Value = ""
        txtSearchPatientNo.Value = ""
        chkCurrentNS.Checked = False
        txtSearchDoctor.Value = ""
        txtSearchFullName.Value = ""
        txtSearchNationality.Value = ""
        txtSearchMobile.Value = ""
        txtSearchResidenceNo.Value = ""
        txtSearchSalutation.Value = ""
        txtoutlet.Value = ""
        hdnOutlet.Value = ""
        ' Hides the list by style only; an empty search result in SearchPatient sets Visible to
        ' False instead.
        SearchListDiv.Style("Display") = "none"
        RunScript(" $('#DivPatInfo').fadeOut(1000);", False)
        txtSearchPatientNo.Focus()
    End Sub

    Protected Sub grdPatients_PageIndexChanging(sender As Object, e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles grdPatients.PageIndexChanging
        ' The new index must be set before SearchPatient rebinds, because it reruns the query with
        ' the current field values and binds the grid afresh.
        grdPatients.PageIndex = e.NewPageIndex
        SearchPatient()
    End Sub

    Protected Sub grdPatients_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles grdPatients.RowDataBound

    End Sub

    ''' <summary>
    ''' With an empty message the box is emptied and hidden; otherwise the text is inserted and
    ''' shown, and with bAutoHide it fades out after a 6000 ms delay. The message text goes into the
    ''' script unencoded.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        Dim sScript As String

        If sMessage = "" Then
            sScript = "$('#divMessage').html('').hide();"
        Else
            sScript = "$('#divMessage').html('" & sMessage & "');$('#divMessage').show();"
            If bAutoHide = True Then
                sScript = sScript & "$('#divMessage').delay(6000).fadeOut('slow');"
            End If
        End If

        ' A later block registered with the same type and key is ignored, so the key joins the
        ' current second with a Rnd value to keep calls made in the same second apart.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(500), sScript, True)
    End Sub

    Private Sub SearchPatient()
        Dim settingbll As New SettingsBLL
        Dim HospiSetting As New HospitalSettingsDto
        Dim cri As New Criteria
        Dim dtpatient As New DataTable
        Dim genfun As New GenFunction

        Dim dtFilter As New DataTable
        Dim NSPatientSearchBLL As NSPatientSearchBLL
        Dim NSPatientCountSearch As NSPatientSearchBLL

        Dim Status As String

        Dim PatDOB As Date

        Try
            HospiSetting = settingbll.GetHospitalSettings()

            cri.Clear()

            If txtSearchPatientNo.Value.Trim.Length > 0 Then
                Dim PatientBLL As New PatientBLL
                ' The typed number is normalised by PatientNumberConvert, written back to the box
                ' and copied, JavaScript-encoded, into the client field txtSearchPatientID.
                txtSearchPatientNo.Value = PatientBLL.PatientNumberConvert(txtSearchPatientNo.Value.Trim())
                RunScript("$('#txtSearchPatientID').val('" & System.Web.HttpUtility.JavaScriptStringEncode(txtSearchPatientNo.Value) & "')")
                cri.Add("PtNo", "=", txtSearchPatientNo.Value.Trim, "AND")
            End If
            If txtSearchFullName.Value.Trim.Length > 0 Then
                ' Apostrophes are removed from the free-text filters, and the trimmed values are
                ' passed as LIKE criteria.
                txtSearchFullName.Value = txtSearchFullName.Value.Replace("'", "")
                cri.Add("PtFullName", "LIKE", txtSearchFullName.Value.Trim, "AND")
            End If
            If txtSearchMobile.Value.Trim.Length > 0 Then
                txtSearchMobile.Value = txtSearchMobile.Value.Replace("'", "")
                cri.Add("PtMobile", "LIKE", txtSearchMobile.Value.Trim, "AND")
            End If
            If txtSearchResidenceNo.Value.Trim.Length > 0 Then
                txtSearchResidenceNo.Value = txtSearchResidenceNo.Value.Replace("'", "")
                cri.Add("PtResidenceNo", "LIKE", txtSearchResidenceNo.Value.Trim, "AND")
            End If
            If txtSearchDOB.Value.Trim.Length > 0 Then
                ' The birth date must parse as dd/MM/yyyy, so "05/03/1990" gives 5 March 1990. A
                ' value such as "1990-03-05" fails: the grid is emptied, the field gets focus, a
                ' message shows and no query runs.
                If genfun.ConvertToDate(txtSearchDOB.Value, PatDOB, "dd/MM/yyyy") = True Then
                    cri.Add("PtDOB", "=", PatDOB, "AND")
                Else
                    grdPatients.DataSource = Nothing
                    grdPatients.DataBind()
                    txtSearchDOB.Focus()
                    SearchListDiv.Style("Display") = "none"
                    ShowMessage("Invalid Date Format", True)
                    Exit Sub
                End If
            End If
            If txtSearchNationality.Value.Trim.Length > 0 Then
                txtSearchNationality.Value = txtSearchNationality.Value.Replace("'", "")
                cri.Add("PtNationality", "LIKE", txtSearchNationality.Value.Trim, "AND")
            End If

            ' Code filters need both the hidden code and its visible text box, so clearing the
            ' text drops the filter even if an old code stays in the hidden field.
            If hidSalutationCode.Value.Trim.Length > 0 And txtSearchSalutation.Value <> "" Then
                hidSalutationCode.Value = hidSalutationCode.Value.Replace("'", "")
                cri.Add("SalutationCode", "=", hidSalutationCode.Value.Trim, "AND")
            End If
            If hdnDoCode.Value.Trim.Length > 0 And txtSearchDoctor.Value <> "" Then
                hdnDoCode.Value = hdnDoCode.Value.Replace("'", "")
                cri.Add("DoCode", "=", hdnDoCode.Value.Trim, "AND")
            End If
            If hdnOutlet.Value.Trim.Length > 0 And txtoutlet.Value <> "" Then
                hdnOutlet.Value = hdnOutlet.Value.Replace("'", "")
                cri.Add("OU_CODE", "=", hdnOutlet.Value.Trim, "AND")
            End If

            If chkCurrentNS.Checked = True Then
                If Session("NSCode") <> "" Then
                    ' The stored station code is passed with IN, limiting results to the user's
                    ' current station.
                    cri.Add("NsCode", "IN", Session("NSCode"), "AND")
                End If
            End If


            Dim ListTypeCode As String = ""
            Status = ""
            NSPatientSearchBLL = New NSPatientSearchBLL

            NSPatientCountSearch = New NSPatientSearchBLL


            ' "IP" shows grid columns 8 and 9 and "ALL" hides them. If neither radio is checked,
            ' dtpatient stays the empty table created above and the "No patient found" branch
            ' runs.
            If selIP.Checked Then
                Status = "IP"
                dtpatient = NSPatientSearchBLL.GetPatientListasdt(cri, Session("UserCode").ToString().Trim, ListTypeCode, Status)
                grdPatients.Columns(9).Visible = True
                grdPatients.Columns(8).Visible = True
            ElseIf selALL.Checked Then
                Status = "ALL"
                dtpatient = NSPatientSearchBLL.GetPatientListasdt(cri, Session("UserCode").ToString().Trim, ListTypeCode, Status)
                grdPatients.Columns(9).Visible = False
                grdPatients.Columns(8).Visible = False
            End If

            ' When a column with a DefaultValue is added, each existing row takes that default. A
            ' WebImagePath of "images" therefore gives every row "images/PatientPhoto/" as its
            ' photo path.
            Dim dcPhoto As New DataColumn
            dcPhoto.ColumnName = "Photo"
            dcPhoto.DefaultValue = HospiSetting.WebImagePath & "/PatientPhoto/"
            dtpatient.Columns.Add(dcPhoto)

            ' Setting Visible to False means the list is not rendered at all until a later search
            ' with results makes it visible again.
            If dtpatient.Rows.Count = 0 Then
                grdPatients.DataSource = Nothing
                grdPatients.DataBind()
                SearchListDiv.Visible = False
                ShowMessage("No patient found in given criteria", True)
            Else

                ' A value such as "15" gives 15 rows per page; "1", empty or non-numeric text
                ' keeps the page size set on the grid.
                If Val(hidHeight.Value) > 1 Then
                    grdPatients.PageSize = Val(hidHeight.Value)
                End If

                grdPatients.DataSource = dtpatient
                grdPatients.DataBind()
                ' Display must be reset to block because Clear, or a failed date, leaves the list
                ' hidden by style.
                grdPatients.Style("Display") = "block"
                SearchListDiv.Visible = True
                SearchListDiv.Style("Display") = "block"
                RunScript(" $('#DivPatInfo').fadeOut(1000);", False)
                genfun.RunScript(Me, "Datepicker()", False)
            End If


        Catch ex As Exception
            ' On failure the error is logged with the method name and request URL, a message is
            ' shown, and the grid keeps whatever it was last bound to.
            Me._genFun.AddToLogFile("Method : " & MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            ShowMessage("Failed to Search Patient Details.", True)
            dtpatient.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' With addScriptTag set, the script is wrapped to run on document ready. Otherwise it is
    ''' registered as is, with the same timestamp-plus-Rnd key scheme as ShowMessage.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " + Script + "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

End Class
