Imports System.IO
Imports Xunit

''' <summary>
''' The search page's features, each through the real page as the host runs it, on the demo data.
''' </summary>
Public Class PageTests
    <Fact>
    Public Sub OpensSignedInWithTheFormAndTheSessionCodes()
        Dim browser As Browser = Browser.SignedIn()
        Assert.Equal("200", browser.Status)
        Assert.Contains("id=""selIP"" type=""radio"" name=""optPetient"" checked=""checked""", browser.Body)
        Assert.Contains("id=""chkCurrentNS""", browser.Body)
        Assert.Contains("id=""hdnDoCode"" type=""hidden"" value=""D002""", browser.Body)
        Assert.Contains("var UserCode = 'NURSE1';", browser.Body)
        Assert.Contains("var MHCode = 'H01';", browser.Body)
        Assert.Contains("id=""divMessage""", browser.Body)
        Assert.Contains("id=""DivPatInfo""", browser.Body)
        Assert.Contains("Datepicker()", browser.Body)

        ' An empty station code leaves the session without one, and the current-station checkbox
        ' is then not rendered at all.
        Assert.DoesNotContain("chkCurrentNS", Browser.SignedIn("").Body)
    End Sub

    <Fact>
    Public Sub ExpiredSessionGoesToTheErrorPage()
        ' A new Browser sends no session cookie, so the session holds no UserCode and CheckSession
        ' redirects.
        Dim browser As New Browser
        browser.Open("NS/NSPatientSearch.aspx")
        Assert.Equal("302", browser.Status)
        ' CheckSession redirects to ../ErrorForm.aspx from /NS/, which reaches the client as the
        ' root path /ErrorForm.aspx.
        Assert.Equal("/ErrorForm.aspx?Message=Session Expired.", browser.Location)
        Assert.Contains(">Session Expired.<", browser.Open("ErrorForm.aspx", "Message=Session Expired."))

        ' CheckSession also wants the hospital.
        browser.Open("SignIn.aspx", "UserCode=NURSE1")
        browser.Open("NS/NSPatientSearch.aspx")
        Assert.Equal("/ErrorForm.aspx?Message=Session Expired.", browser.Location)
    End Sub

    <Fact>
    Public Sub SearchListsAdmittedPatientsWithTheirDetails()
        Dim browser As Browser = Browser.SignedIn()
        ' hidHeight=20 lets all seven admitted rows fit one page; without it the grid pages by
        ' five.
        browser.PostBack("btnSearch", "hidHeight=20")
        Assert.Equal({"P000001", "P000002", "P000003", "P000004", "P000005", "P000006", "P000007"}, browser.Patients)
        Dim body As String = browser.Body
        Assert.Contains("src='../Img/nophoto.png'", body)
        ' Patients without a photo get the placeholder; others load PatientPhoto/<PtNo>.png under
        ' the settings' WebImagePath.
        Assert.Contains("src='/Img/PatientPhoto/P000003.png'", body)
        Assert.Contains("data-ptno='P000001' data-docode='D001'", body)
        Assert.Contains("data-bedno='B101' data-ward='Ward 1 East' data-roomocpby='Patient'", body)
        ' The attribute's admit date, from strftime, has no seconds; the visible time below shows
        ' them, in 12-hour form.
        Assert.Contains("data-ipno='IP0001' data-admitdate='01/12/2026 14:05' data-ipccurstatus='Admitted'", body)
        Assert.Contains(">Mr. John Smith</span>", body)
        Assert.Contains(">12 Palm Street, Dubai</span>", body)
        Assert.Contains(">01/12/2026 02:05:09 PM</span>", body)
        Assert.Contains(">Dr. Anil Kumar</td>", body)
        Assert.Contains(">Admit Doctor</th>", body)
        Assert.Contains("title='Precaution Required'", body)
        Assert.Contains("title='VIP Patient'", body)
        Assert.Contains("title='VVIP Patient'", body)
    End Sub

    <Fact>
    Public Sub SearchAllPatientsAddsDischargedAndNeverAdmittedAndHidesTheAdmissionColumns()
        Dim browser As Browser = Browser.SignedIn()
        browser.PostBack("btnSearch", "optPetient=selALL&hidHeight=20")
        ' ALL adds two patients after the seven current admissions: the discharged and the never
        ' admitted.
        Assert.Equal({"P000001", "P000002", "P000003", "P000004", "P000005", "P000006", "P000007", "P000008", "P000009"}, browser.Patients)
        ' For ALL the admit doctor column and the patient-type icons are not shown.
        Assert.DoesNotContain("Admit Doctor", browser.Body)
        Assert.DoesNotContain("title='VIP Patient'", browser.Body)
    End Sub

    ''' <summary>
    ''' Each row signs in with station NS02 alone; without hidHeight only the first page of five
    ''' shows.
    ''' </summary>
    <Theory>
    <InlineData("txtSearchPatientNo=p000002", "P000002")>
    <InlineData("txtSearchFullName=SMI", "P000001")>
    <InlineData("txtSearchMobile=110005", "P000005")>
    <InlineData("txtSearchResidenceNo=065", "P000002,P000007")>
    <InlineData("optPetient=selALL&txtSearchNationality=Brit'", "P000006,P000008")>
    <InlineData("txtSearchDOB=05/03/1980", "P000001")>
    <InlineData("hidSalutationCode=MRS&txtSearchSalutation=MRS", "P000002,P000007")>
    <InlineData("hidSalutationCode=MRS&txtSearchSalutation=", "P000001,P000002,P000003,P000004,P000005")>
    <InlineData("hdnDoCode=D001&txtSearchDoctor=Anil", "P000001,P000003,P000007")>
    <InlineData("hdnOutlet=OU02&txtoutlet=OU02", "P000003,P000004,P000006")>
    <InlineData("chkCurrentNS=on", "P000003,P000004,P000006")>
    <InlineData("txtSearchFullName=a&hdnOutlet=OU01&txtoutlet=OU01", "P000002,P000005,P000007")>
    Public Sub FiltersNarrowTheSearch(ByVal fields As String, ByVal expected As String)
        ' With the salutation text empty, code MRS has no effect, giving the first five of seven
        ' admissions.
        Dim browser As Browser = Browser.SignedIn("NS02")
        browser.PostBack("btnSearch", fields)
        Assert.Equal(expected.Split(","c), browser.Patients)
    End Sub

    <Fact>
    Public Sub PatientNumberIsWrittenBackAsSearched()
        Dim browser As Browser = Browser.SignedIn()
        ' The leading space and lower case are normalized to P000002, which is written back to the
        ' box and to the txtSearchPatientID field.
        browser.PostBack("btnSearch", "txtSearchPatientNo= p000002")
        Assert.Matches("id=""txtSearchPatientNo""[^>]* value=""P000002""", browser.Body)
        Assert.Contains("$('#txtSearchPatientID').val('P000002')", browser.Body)
    End Sub

    <Fact>
    Public Sub BadDateOfBirthAndNoMatchShowTheirMessages()
        Dim browser As Browser = Browser.SignedIn()
        ' An ISO date fails the day/month/year parse, so the format message shows and no rows are
        ' listed.
        browser.PostBack("btnSearch", "txtSearchDOB=1980-03-05")
        Assert.Contains("$('#divMessage').html('Invalid Date Format')", browser.Body)
        Assert.Matches("(?i)id=""SearchListDiv"" style=""display: ?none;""", browser.Body)
        Assert.Empty(browser.Patients)

        ' A valid search with no match removes the list container entirely rather than hiding it.
        browser.PostBack("btnSearch", "txtSearchFullName=Nobody")
        Assert.Contains("$('#divMessage').html('No patient found in given criteria')", browser.Body)
        Assert.DoesNotContain("SearchListDiv", browser.Body)

        ' A search that fails, here for want of the hospital settings, is logged and says so.
        Execute("ALTER TABLE HospitalSettings RENAME TO HospitalSettingsOff")
        Try
            ' Without the settings table the search fails partway; Finally renames it back so
            ' later tests sharing this database still find it.
            browser.PostBack("btnSearch", "")
        Finally
            Execute("ALTER TABLE HospitalSettingsOff RENAME TO HospitalSettings")
        End Try
        Assert.Contains("$('#divMessage').html('Failed to Search Patient Details.')", browser.Body)
        ' The page logs under the site's App_Data, which Site also set as this domain's
        ' DataDirectory.
        Assert.Contains("Method : SearchPatient", File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.GetData("DataDirectory"), "ErrorLog.txt")))
    End Sub

    <Fact>
    Public Sub PagesByFiveRowsOrByTheClientsPageSize()
        Dim browser As Browser = Browser.SignedIn()
        browser.PostBack("btnSearch", "")
        Assert.Equal({"P000001", "P000002", "P000003", "P000004", "P000005"}, browser.Patients)
        ' Page$2 as the event argument of grdPatients asks for the second page, holding the last
        ' two of the seven.
        browser.PostBack("grdPatients", "", "Page$2")
        Assert.Equal({"P000006", "P000007"}, browser.Patients)

        browser = Browser.SignedIn()
        browser.PostBack("btnSearch", "hidHeight=3")
        Assert.Equal({"P000001", "P000002", "P000003"}, browser.Patients)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheFieldsAndHidesTheList()
        Dim browser As Browser = Browser.SignedIn()
        browser.PostBack("btnSearch", "txtSearchFullName=John&txtoutlet=OU01&hdnOutlet=OU01&txtSearchMobile=+9715")
        Assert.NotEmpty(browser.Patients)
        ' Clear is posted with the same values plus the checked station box, and must blank every
        ' one.
        browser.PostBack("btnClear", "txtSearchFullName=John&txtoutlet=OU01&hdnOutlet=OU01&txtSearchMobile=+9715&chkCurrentNS=on")
        Assert.DoesNotContain("value=""John""", browser.Body)
        Assert.DoesNotContain("value=""OU01""", browser.Body)
        Assert.DoesNotContain("value=""+9715""", browser.Body)
        ' Only markup from chkCurrentNS onward is searched, since the selIP radio earlier on the
        ' page stays checked.
        Assert.DoesNotContain("checked", browser.Body.Substring(browser.Body.IndexOf("chkCurrentNS")))
        Assert.Matches("(?i)id=""SearchListDiv"" style=""display: ?none;""", browser.Body)
    End Sub
End Class
