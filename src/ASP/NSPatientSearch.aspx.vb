' Builds the server control tree and markup for a patient search page and connects it to the page
' framework. The constructor loads a shared string resource and a file dependency list once for
' the type. FrameworkInitialize then points the page at that resource and calls
' __BuildControlTree, which assembles the head and the form. Each builder function creates one
' control, stores it in its page field and nests its children through AddParsedSubObject. The form
' holds a search table inside an UpdatePanel that the Search and Clear buttons trigger, plus a
' paged GridView whose template columns take their text from the bound row through Eval. Session
' values UserCode and HoCode are written into the head's script text while the head renders.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Extends the code-behind class NS_NSPatientSearch, which declares every field assigned here, such
''' as ScriptManager1, grdPatients and the search inputs; the code-behind can use them only after
''' the tree below has been built. IRequiresSessionState is needed because the head render reads
''' Session, which would otherwise be unavailable for this page.
''' </summary>
Public Class ns_nspatientsearch_aspx
    Inherits Global.NS_NSPatientSearch
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by all instances: the first constructor sets it to True, and later instances skip
    ''' reloading the resource and dependency objects.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the page's embedded UTF-8 text. Every WriteUTF8ResourceString and
    ''' CreateResourceBasedLiteralControl call below reads one slice of it, given by a start offset
    ''' and a length.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped form of the two file paths listed in the constructor; FrameworkInitialize adds it to
    ''' each page instance.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        ' Set before the first-instance check, so every instance knows its app-relative path, not
        ' only the first one.
        Me.AppRelativeVirtualPath = "~/NS/NSPatientSearch.aspx"
        ' Only the first construction fills the shared fields. Once __initialized is True, this
        ' block is skipped and the cached objects are reused.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' dependencies(1) declares indices 0 and 1, so the array holds exactly two paths: the
            ' markup file and its code file. A change to either file invalidates the page built
            ' from them.
            Dim dependencies(1) As String
            dependencies(0) = "~/NS/NSPatientSearch.aspx"
            dependencies(1) = "~/NS/NSPatientSearch.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' Set only after both shared fields have been assigned.
            __initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False turns off automatic wiring of page events by method name, such as Page_Load,
    ''' so the code-behind must attach its page handlers explicitly, for example with Handles
    ''' clauses.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        ' Creates an empty title element; no title text is assigned here.
        Dim ctrl As New HtmlTitle()
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../css/EMRStyle.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../css/EMRPatientRecord.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        ' Unlike the other three links, this one sets only rel and no type attribute.
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../CSS/jquery.datetimepicker.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        ' The head gets the title and four links in a fixed order, and __Render__control2 reads
        ' them back by index. Inserting or removing a child here changes which control each
        ' Controls(n) refers to.
        Dim ctrl As New HtmlHead("head")
        Dim headTitle As HtmlTitle = __BuildControl__control3()
        Dim link1, link2, link3, link4 As HtmlLink
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(headTitle)
        link1 = __BuildControl__control4()
        parser.AddParsedSubObject(link1)
        link2 = __BuildControl__control5()
        parser.AddParsedSubObject(link2)
        link3 = __BuildControl__control6()
        parser.AddParsedSubObject(link3)
        link4 = __BuildControl__control7()
        parser.AddParsedSubObject(link4)
        ' Replaces default child rendering with __Render__control2, which interleaves the children
        ' with resource text and session values.
        ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control2))
        Return ctrl
    End Function

    ''' <summary>
    ''' Renders the title and the first three links (indices 0 to 3), then a resource slice, the
    ''' fourth link (index 4), and the script text. The slices form one contiguous run: 0+599 = 599,
    ''' 599+8115 = 8714, 8714+2860 = 11574 and 11574+9312 = 20886, which is where the next slice,
    ''' used by __BuildControl__control12, begins.
    ''' </summary>
    Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        parameterContainer.Controls(0).RenderControl(__w)
        parameterContainer.Controls(1).RenderControl(__w)
        parameterContainer.Controls(2).RenderControl(__w)
        parameterContainer.Controls(3).RenderControl(__w)
        ' The last argument True marks the slice as literal text. It must stay between Controls(3)
        ' and Controls(4) to keep the head's output order.
        Me.WriteUTF8ResourceString(__w, 0, 599, True)
        parameterContainer.Controls(4).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 599, 8115, True)
        ' Writes the session value as it stands, directly before the literal "';", so the value
        ' ends up inside a quoted script string.
        __w.Write(Session("UserCode"))
        ' Closes the first script string and opens the MHCode assignment, which receives
        ' Session("HoCode") on the next line.
        __w.Write("';" & vbCrLf & vbCrLf & "                var MHCode = '")
        __w.Write(Session("HoCode"))
        Me.WriteUTF8ResourceString(__w, 8714, 2860, True)
        ' The UserCode/HoCode pair is written a second time after the 2860-length slice, so two
        ' places in the head script receive these values. If a session key is renamed, both places
        ' must change together.
        __w.Write(Session("UserCode"))
        __w.Write("';" & vbCrLf & vbCrLf & "                var MHCode = '")
        __w.Write(Session("HoCode"))
        ' The final head slice ends at 11574+9312 = 20886.
        Me.WriteUTF8ResourceString(__w, 11574, 9312, True)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        ' The ScriptManager must come before the UpdatePanel and UpdateProgress in the tree.
        ' __BuildControlFormPatientsearch ensures this by adding it before UpdatePanel2.
        Dim ctrl As New ScriptManager()
        ' The field is assigned before ID is set, so the code-behind sees the same instance that
        ' ends up in the form.
        ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblPrecations() As Label
        ' Each of the three legend labels applies the theme skin before ID and Text are set, so
        ' the values set here override any skin values.
        Dim ctrl As New Label()
        lblPrecations = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblPrecations"
        ' This fixed text appears next to the legend images written by the form builder. It is not
        ' data-bound.
        ctrl.Text = "Precaution Required"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllbVIP() As Label
        Dim ctrl As New Label()
        lbVIP = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbVIP"
        ctrl.Text = "VIP Patient"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel1() As Label
        Dim ctrl As New Label()
        Label1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1"
        ctrl.Text = "VVIP Patient"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnwindowClose() As Button
        ' UseSubmitBehavior False renders a plain button that posts back through script instead of
        ' submitting the form natively. AccessKey "o" matches the Alt+O shown in its caption.
        Dim ctrl As New Button()
        btnwindowClose = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnwindowClose"
        ctrl.CssClass = "NewButton"
        ctrl.Text = "Close [Alt+O]"
        ' The inline Style attribute fixes the button at 100 by 30 pixels, regardless of the
        ' NewButton class.
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width:100px;height:30px;")
        ctrl.UseSubmitBehavior = False
        ctrl.AccessKey = "o"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidHeight() As HtmlInputHidden
        ' Hidden input with no value assigned here; whatever fills it must do so after the tree is
        ' built.
        Dim ctrl As New HtmlInputHidden()
        hidHeight = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidHeight"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlselIP() As HtmlInputRadioButton
        ' Both radio buttons share the Name optPetient. For HtmlInputRadioButton that is the group
        ' name, so the browser lets only one of Admitted Patients and All Patients be checked.
        ' Neither button is checked here.
        Dim ctrl As New HtmlInputRadioButton()
        selIP = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.Name = "optPetient"
        ctrl.ID = "selIP"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlselALL() As HtmlInputRadioButton
        Dim ctrl As New HtmlInputRadioButton()
        selALL = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.Name = "optPetient"
        ctrl.ID = "selALL"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 10px;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As HtmlTableCell
        ' A single cell spanning four columns. Each label's for attribute matches a radio ID
        ' (selIP, selALL), so clicking the text toggles the button; renaming an ID without
        ' updating its label breaks that link.
        Dim ctrl As New HtmlTableCell("td")
        ctrl.ColSpan = 4
        Dim radioAdmitted, radioAll As HtmlInputRadioButton
        Dim parser As IParserAccessor = ctrl
        ' This slice starts at 20886, where the head's slices end, and runs for 280 positions, so
        ' the next slice starts at 20886+280 = 21166.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20886, 280, True))
        radioAdmitted = __BuildControlselIP()
        parser.AddParsedSubObject(radioAdmitted)
        ' Literal label markup sits between the two radios, so the tab and click order is: first
        ' radio, its label, second radio, its label.
        parser.AddParsedSubObject(New LiteralControl("<label for=""selIP"" style=""cursor: pointer;"">Admitted Patients</label>" & vbCrLf & "                                            "))
        radioAll = __BuildControlselALL()
        parser.AddParsedSubObject(radioAll)
        parser.AddParsedSubObject(New LiteralControl("<label for=""selALL"" style=""cursor: pointer;"">All Patients</label>                                       " & vbCrLf & "                                        </div>" & vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As HtmlTableCellCollection)
        ' Row helpers receive the row's Cells collection and add cells in call order, which is the
        ' order they appear on screen.
        Dim cell As HtmlTableCell = __BuildControl__control12()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As HtmlTableRow
        Dim ctrl As New HtmlTableRow()
        __BuildControl__control11(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchPatientNo() As HtmlInputText
        ' MaxLength 10 limits typing in the browser to ten characters. text-transform uppercase
        ' changes only how the text looks, so the posted value keeps whatever case the user typed.
        Dim ctrl As New HtmlInputText()
        txtSearchPatientNo = ctrl
        ctrl.Name = "txtPatientNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchPatientNo"
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient ID")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-transform: uppercase;")
        ' autocomplete off stops the browser from offering earlier entries, so they do not cover
        ' any suggestion list drawn by script.
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        Dim input As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        input = __BuildControltxtSearchPatientNo()
        parser.AddParsedSubObject(input)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchFullName() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchFullName = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchFullName"
        ' onkeypress calls alphabetOnly; in the DOM, returning false from this handler blocks the
        ' key. The name field allows up to 40 characters.
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return alphabetOnly(event);")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient Name")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; margin-top: 3px; text-transform: uppercase;")
        CType(ctrl, IAttributeAccessor).SetAttribute("tooltip", "Patient Name")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        Dim input As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        input = __BuildControltxtSearchFullName()
        parser.AddParsedSubObject(input)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchSalutation() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchSalutation = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchSalutation"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Salutation")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        ' The salutation field allows 30 characters and has no keypress filter, unlike the name
        ' and nationality fields.
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; margin-top: 3px; text-transform: uppercase;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        Dim input As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        input = __BuildControltxtSearchSalutation()
        parser.AddParsedSubObject(input)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchDoctor() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchDoctor = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchDoctor"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Doctor")
        ' Only the doctor input carries the extra class clsDictList, so client code selecting by
        ' that class reaches this field alone among the search inputs.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText clsDictList ")
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; margin-top: 3px; text-transform: uppercase;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        Dim input As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        input = __BuildControltxtSearchDoctor()
        parser.AddParsedSubObject(input)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSearch() As HtmlButton
        Dim ctrl As New HtmlButton()
        btnSearch = ctrl
        ' A submit-type button whose ServerClick is registered as an AsyncPostBackTrigger on
        ' UpdatePanel2, so a click refreshes the panel asynchronously instead of reloading the
        ' whole page. accesskey r matches the Alt+R caption.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "submit")
        ctrl.ID = "btnSearch"
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "r")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 5px; width: 100px; margin-left: 15px;float: left;")
        Dim parser As IParserAccessor = ctrl
        ' The caption is a literal child of the button, so the leading whitespace is part of the
        ' button's content.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                Search [Alt+R]"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        Dim btn As HtmlButton
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        btn = __BuildControlbtnSearch()
        parser.AddParsedSubObject(btn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As HtmlTableCellCollection)
        ' Adds the first search row's five cells in screen order: patient ID, name, salutation,
        ' doctor and the Search button. The second row also has five cells, so the columns line
        ' up.
        Dim cellPatientNo As HtmlTableCell = __BuildControl__control15()
        __ctrl.Add(cellPatientNo)
        Dim cellFullName As HtmlTableCell = __BuildControl__control16()
        __ctrl.Add(cellFullName)
        Dim cellSalutation As HtmlTableCell = __BuildControl__control17()
        __ctrl.Add(cellSalutation)
        Dim cellDoctor As HtmlTableCell = __BuildControl__control18()
        __ctrl.Add(cellDoctor)
        Dim cellSearch As HtmlTableCell = __BuildControl__control19()
        __ctrl.Add(cellSearch)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As HtmlTableRow
        Dim ctrl As New HtmlTableRow()
        __BuildControl__control14(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchMobile() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchMobile = ctrl
        ' Name and ID are both txtSearchMobile. numPlusOnly filters keystrokes in the browser, and
        ' MaxLength 25 matches the residence field.
        ctrl.Name = "txtSearchMobile"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchMobile"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numPlusOnly(event);")
        ctrl.MaxLength = 25
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Mobile No")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-transform: uppercase;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        Dim input As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        input = __BuildControltxtSearchMobile()
        parser.AddParsedSubObject(input)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchResidenceNo() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchResidenceNo = ctrl
        ctrl.Name = "txtSearchResidenceNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchResidenceNo"
        ' Uses the same numPlusOnly filter and 25-character limit as the mobile field.
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numPlusOnly(event);")
        ctrl.MaxLength = 25
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Residence No")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-transform: uppercase;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        Dim input As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        input = __BuildControltxtSearchResidenceNo()
        parser.AddParsedSubObject(input)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchDOB() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchDOB = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchDOB"
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DOB [DD/MM/YYYY]")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        ' display:none hides the date-of-birth input on load. It still exists in the page, still
        ' posts its value and can still be reached by ID txtSearchDOB.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; margin-top: 3px;display:none;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchNationality() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchNationality = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchNationality"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return alphabetOnly(event);")
        ctrl.MaxLength = 20
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Nationality")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; margin-top: 3px; text-transform: uppercase;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As HtmlTableCell
        ' DOB and nationality share one cell, which keeps the second row at five cells, matching
        ' the first.
        Dim ctrl As New HtmlTableCell("td")
        Dim inputDob, inputNationality As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        inputDob = __BuildControltxtSearchDOB()
        parser.AddParsedSubObject(inputDob)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        inputNationality = __BuildControltxtSearchNationality()
        parser.AddParsedSubObject(inputNationality)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtoutlet() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtoutlet = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtoutlet"
        ' The outlet field allows ten characters and has no uppercase styling, unlike most of the
        ' other search inputs.
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Outlet")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; margin-top: 3px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnOutlet() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' Hidden companion to the outlet text box in the same cell; no value is assigned here.
        hdnOutlet = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnOutlet"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        Dim input As HtmlInputText
        Dim hidden As HtmlInputHidden
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        input = __BuildControltxtoutlet()
        parser.AddParsedSubObject(input)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        hidden = __BuildControlhdnOutlet()
        parser.AddParsedSubObject(hidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnClear() As HtmlButton
        Dim ctrl As New HtmlButton()
        btnClear = ctrl
        ' type button stops the browser from submitting the form by itself; the server round trip
        ' for Clear comes through its ServerClick trigger on UpdatePanel2. accesskey c matches
        ' Alt+C.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnClear"
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "c")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ' Same size and float as Search, so the two buttons line up in the last column of their
        ' rows.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 5px; width: 100px; margin-left: 15px; font-size: 12px; font-weight: normal; float: left;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                Clear [Alt+C]"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        Dim btn As HtmlButton
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        btn = __BuildControlbtnClear()
        parser.AddParsedSubObject(btn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As HtmlTableCellCollection)
        Dim cellMobile As HtmlTableCell = __BuildControl__control22()
        __ctrl.Add(cellMobile)
        Dim cellResidence As HtmlTableCell = __BuildControl__control23()
        __ctrl.Add(cellResidence)
        Dim cellNationality As HtmlTableCell = __BuildControl__control24()
        __ctrl.Add(cellNationality)
        Dim cellOutlet As HtmlTableCell = __BuildControl__control25()
        __ctrl.Add(cellOutlet)
        Dim cellClear As HtmlTableCell = __BuildControl__control26()
        __ctrl.Add(cellClear)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As HtmlTableRow
        Dim ctrl As New HtmlTableRow()
        __BuildControl__control21(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblCurrentNS() As HtmlGenericControl
        ' A label element whose for attribute names chkCurrentNS, so clicking "Current NS Only"
        ' toggles the checkbox that follows it inside divcurrentNS.
        Dim ctrl As New HtmlGenericControl("label")
        lblCurrentNS = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("for", "chkCurrentNS")
        ctrl.ID = "lblCurrentNS"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold; font-size: 15px; margin-top: 17px")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    Current NS Only" & vbCrLf & "                                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlchkCurrentNS() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ' The checkbox is created unchecked; nothing here sets Checked.
        chkCurrentNS = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chkCurrentNS"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        Dim lbl As HtmlGenericControl
        Dim chk As HtmlInputCheckBox
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <div id=""divcurrentNS"">" & vbCrLf & "                                                "))
        lbl = __BuildControllblCurrentNS()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        chk = __BuildControlchkCurrentNS()
        parser.AddParsedSubObject(chk)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </div>" & vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As HtmlTableCellCollection)
        Dim cell As HtmlTableCell = __BuildControl__control29()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As HtmlTableRow
        Dim ctrl As New HtmlTableRow()
        __BuildControl__control28(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As HtmlTableRowCollection)
        ' Rows are added to Tblpatient in this order: radio options, first search row, second
        ' search row, then the Current NS Only row.
        Dim rowOptions As HtmlTableRow = __BuildControl__control10()
        __ctrl.Add(rowOptions)
        Dim rowFirst As HtmlTableRow = __BuildControl__control13()
        __ctrl.Add(rowFirst)
        Dim rowSecond As HtmlTableRow = __BuildControl__control20()
        __ctrl.Add(rowSecond)
        Dim rowCurrentNS As HtmlTableRow = __BuildControl__control27()
        __ctrl.Add(rowCurrentNS)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTblpatient() As HtmlTable
        Dim ctrl As New HtmlTable()
        ' The table is stored in Tblpatient before its rows are built, so the field refers to the
        ' complete table once the builder returns.
        Tblpatient = ctrl
        ctrl.ID = "Tblpatient"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; height: 32px")
        __BuildControl__control9(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlAppSearch() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        AppSearch = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "AppSearch"
        Dim table As HtmlTable
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div style=""width: 100%;"">" & vbCrLf & "                                "))
        ' The search table is wrapped in a full-width div inside AppSearch, which itself sits in
        ' the 104px header div added by __BuildControl__control8.
        table = __BuildControlTblpatient()
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl("                               " & vbCrLf & "                            </div>" & vbCrLf & "                           " & vbCrLf & "                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The progress content is static text; the UpdateProgress control decides when to show it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class=""divLoadStatus"">" & vbCrLf & "                                Processing.. Please Wait..." & vbCrLf & "                            </div>" & vbCrLf & "                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        Dim ctrl As New UpdateProgress()
        divLoadMessage = ctrl
        ctrl.TemplateControl = Me
        ' The template is built on demand from __BuildControl__control30. Because no
        ' AssociatedUpdatePanelID is set, it shows during any asynchronous postback on the page,
        ' including Search and Clear.
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control30))
        ctrl.ID = "divLoadMessage"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As TableItemStyle)
        ' The row and alternating-row styles both use griddet, so alternating rows look the same
        ' as ordinary rows unless a skin differs.
        __ctrl.CssClass = "griddet"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "griddet"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = ""
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control34(ByVal __ctrl As PagerSettings)
        ' Numbered page links with First and Last. With PageSize 5, for example, 23 matching rows
        ' make five pages, and the last page holds 3 rows.
        __ctrl.Mode = PagerButtons.NumericFirstLast
        __ctrl.FirstPageText = "First"
        __ctrl.NextPageText = "Next"
        __ctrl.PreviousPageText = "Prev."
        __ctrl.LastPageText = "Last"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(ByVal __ctrl As TableItemStyle)
        ' The pager row takes the pgr class, separate from the data rows.
        __ctrl.CssClass = "pgr"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As BoundField
        ' Plain bound column for PatientNo. BoundField HTML-encodes its value by default.
        Dim field As New BoundField()
        field.DataField = "PatientNo"
        field.HeaderText = "Patient ID"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As DataBoundLiteralControl
        ' 10 static and 9 bound strings alternate, starting with static 0: static 0 ends with
        ' src=', bound 0 fills the photo URL, static 1 closes it and opens data-ptno=', bound 1
        ' fills the patient number, and so on until static 9 closes the img tag. Adding an
        ' attribute means raising both counts by one and shifting every later index.
        Dim ctrl As New DataBoundLiteralControl(10, 9)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, "      " & vbCrLf & "                                           " & vbCrLf & "                                            <div style=""overflow: hidden; text-overflow: ellipsis; white-space: nowrap; width: 220px"">                                             " & vbCrLf & "                                                <img id=""imgPatient"" class=""PLink"" style=""width: 20px;"" src='")
        ctrl.SetStaticString(1, "'" & vbCrLf & "                                                    data-ptno='")
        ctrl.SetStaticString(2, "' data-docode='")
        ctrl.SetStaticString(3, "'" & vbCrLf & "                                                    data-bedno='")
        ctrl.SetStaticString(4, "' data-ward='")
        ctrl.SetStaticString(5, "' data-roomocpby='")
        ctrl.SetStaticString(6, "'" & vbCrLf & "                                                    data-ipno='")
        ctrl.SetStaticString(7, "' data-admitdate='")
        ctrl.SetStaticString(8, "' data-ipccurstatus='")
        ctrl.SetStaticString(9, "' />" & vbCrLf & "                                                ")
        ' The data-* values are filled only when DataBinding fires, that is, when the grid is
        ' data-bound. Until then the bound slots are empty.
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control40
        Return ctrl
    End Function

    ''' <summary>
    ''' Eval reads a column of the grid row currently being bound; every column named here must
    ''' exist in the row's data or the call fails during binding.
    ''' </summary>
    Public Sub __DataBind__control40(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As IDataItemContainer
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, IDataItemContainer)
        ' An empty PatientPhoto, including DBNull, whose ToString is empty, makes the src
        ' ../Img/nophoto.png; otherwise the src is Photo followed by PatientPhoto. IIf evaluates
        ' both branches, so the row must contain a Photo column even when PatientPhoto is empty.
        target.SetDataBoundString(0, Convert.ToString(IIf(Eval("PatientPhoto").ToString() = "", "../Img/nophoto.png", Eval("Photo") & Eval("PatientPhoto")), CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(Eval("PatientNo"), CultureInfo.CurrentCulture))
        ' A DBNull DO_CODE becomes a single space, not empty text, so data-docode has one
        ' character in that case.
        target.SetDataBoundString(2, Convert.ToString(IIf(IsDBNull(Eval("DO_CODE")), " ", Eval("DO_CODE").ToString()), CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, Convert.ToString(Eval("bdc_no"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(4, Convert.ToString(Eval("NSC_ALIAS"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(5, Convert.ToString(Eval("RMC_OCCUPBY").ToString(), CultureInfo.CurrentCulture))
        target.SetDataBoundString(6, Convert.ToString(Eval("IP_NO"), CultureInfo.CurrentCulture))
        ' Converted with the current culture, so the text of admitdate follows the culture set by
        ' InitializeCulture.
        target.SetDataBoundString(7, Convert.ToString(Eval("admitdate"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(8, Convert.ToString(Eval("ipccurstatus"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ' Every grid row gets its own lblPatientName; the row container keeps the IDs distinct on
        ' the page.
        ctrl.ID = "lblPatientName"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control41
        Return ctrl
    End Function

    Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As IDataItemContainer
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, IDataItemContainer)
        ' Removes every dot from Salutation and then appends ". ", so both "Dr." and "Dr" become
        ' "Dr. " before PTC_PTNAME. An empty salutation still puts ". " at the start of the name.
        target.Text = Convert.ToString(Eval("Salutation").ToString().Replace(".", "") & ". " & Eval("PTC_PTNAME"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control39(ByVal __ctrl As Control)
        ' The photo literal and the name label go into one template: the literal opens the 220px
        ' ellipsis div and the img tag, the label follows, and the final literal closes the div.
        Dim photoLiteral As DataBoundLiteralControl = __BuildControl__control40()
        Dim nameLabel As Label
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(photoLiteral)
        nameLabel = __BuildControl__control41()
        parser.AddParsedSubObject(nameLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </div>" & vbCrLf & "                                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control43(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
        __ctrl.CssClass = "PInfoTd"
        __ctrl.Font.Bold = True
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As TemplateField
        Dim field As New TemplateField()
        ' Each grid row calls __BuildControl__control39 to build its own copy of the name
        ' template.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control39), Nothing)
        field.HeaderText = "Name"
        __BuildControl__control42(field.HeaderStyle)
        ' The name column's cells are left-aligned, bold and carry the PInfoTd class, unlike the
        ' other columns, which only set alignment.
        __BuildControl__control43(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblAddress"
        ' The label takes ClsPad and a 50px inline width. The surrounding div also limits the cell
        ' to 220px with an ellipsis.
        ctrl.CssClass = "ClsPad"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 50px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("maximunsize", "50px")
        CType(ctrl, IAttributeAccessor).SetAttribute("autosize", "true")
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control46
        Return ctrl
    End Function

    Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As IDataItemContainer
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, IDataItemContainer)
        ' Text and ToolTip both receive the full address, so hovering shows the part the ellipsis
        ' wrapper hides.
        target.Text = Convert.ToString(Eval("Address"), CultureInfo.CurrentCulture)
        target.ToolTip = Convert.ToString(Eval("Address"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control45(ByVal __ctrl As Control)
        Dim addressLabel As Label
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <div style=""overflow: hidden; text-overflow: ellipsis; white-space: nowrap; width: 220px"">" & vbCrLf & "                                                "))
        addressLabel = __BuildControl__control46()
        parser.AddParsedSubObject(addressLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </div>" & vbCrLf & "                                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control48(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control45), Nothing)
        field.HeaderText = "Address"
        __BuildControl__control47(field.HeaderStyle)
        __BuildControl__control48(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblDOB"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control51
        Return ctrl
    End Function

    Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As IDataItemContainer
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, IDataItemContainer)
        ' The label is named lblDOB but shows the age column. The template writes age, then "/ ",
        ' then PTC_SEX, for example "34/ M".
        target.Text = Convert.ToString(Eval("age"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ' This label has no ID, unlike the other labels in these templates, so FindControl cannot
        ' locate it by name.
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control52
        Return ctrl
    End Function

    Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As IDataItemContainer
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, IDataItemContainer)
        target.Text = Convert.ToString(Eval("PTC_SEX"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control50(ByVal __ctrl As Control)
        Dim ageLabel, sexLabel As Label
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        ageLabel = __BuildControl__control51()
        parser.AddParsedSubObject(ageLabel)
        ' The separator "/ " is a fixed literal between the two labels and does not depend on the
        ' data.
        parser.AddParsedSubObject(New LiteralControl("/ "))
        sexLabel = __BuildControl__control52()
        parser.AddParsedSubObject(sexLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control53(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control54(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As TemplateField
        Dim field As New TemplateField()
        ' Header "Age/Gender" sits above the age and sex labels built by
        ' __BuildControl__control50.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control50), Nothing)
        field.HeaderText = "Age/Gender"
        __BuildControl__control53(field.HeaderStyle)
        __BuildControl__control54(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As BoundField
        Dim field As New BoundField()
        field.DataField = "PTC_MOBILE"
        field.HeaderText = "Mobile No"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As BoundField
        Dim field As New BoundField()
        field.DataField = "PTC_LOPHONE"
        field.HeaderText = "Residence No"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As BoundField
        Dim field As New BoundField()
        field.DataField = "ptc_nationality"
        field.HeaderText = "Nationality"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblAdmDate"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control60
        Return ctrl
    End Function

    Public Sub __DataBinding__control60(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As IDataItemContainer
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, IDataItemContainer)
        ' Format with dd/MM/yyyy hh:mm:ss tt puts the day first and uses a 12-hour clock with an
        ' AM/PM marker; under an English culture, a time of 14:07:09 becomes 02:07:09 PM.
        target.Text = Convert.ToString(Format(Eval("IPD_DATE"), "dd/MM/yyyy hh:mm:ss tt"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control59(ByVal __ctrl As Control)
        Dim admitLabel As Label
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        admitLabel = __BuildControl__control60()
        parser.AddParsedSubObject(admitLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control61(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control62(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As TemplateField
        Dim field As New TemplateField()
        ' Admit Date is a template column rather than a bound one so that IPD_DATE can be
        ' formatted in the data-binding handler.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control59), Nothing)
        field.HeaderText = "Admit Date"
        __BuildControl__control61(field.HeaderStyle)
        __BuildControl__control62(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control63() As BoundField
        Dim field As New BoundField()
        ' Bound directly to AdmitDoctorName, which the data must supply alongside the patient
        ' columns.
        field.DataField = "AdmitDoctorName"
        field.HeaderText = "Admit Doctor"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control66() As DataBoundLiteralControl
        ' 4 static and 3 bound strings alternate: whitespace, precaution image, whitespace, VIP
        ' image, whitespace, VVIP image, whitespace.
        Dim ctrl As New DataBoundLiteralControl(4, 3)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                               ")
        ctrl.SetStaticString(2, vbCrLf & "                                             ")
        ctrl.SetStaticString(3, "                                    " & vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control66
        Return ctrl
    End Function

    Public Sub __DataBind__control66(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As IDataItemContainer
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, IDataItemContainer)
        ' The precaution icon appears unless PTC_PRECAUTIONALERT equals "N", so any other value,
        ' including a blank one, shows it.
        target.SetDataBoundString(0, Convert.ToString(IIf(Eval("PTC_PRECAUTIONALERT") = "N", "", "<img src='../Img/PendResult.png' alt='' title='Precaution Required' class='' style='padding: 0px;cursor: default;'>"), CultureInfo.CurrentCulture))
        ' The VIP and VVIP icons require PTC_PTTYPE to be exactly "VI" or "VV". One value cannot
        ' match both, so a row shows at most one of the two.
        target.SetDataBoundString(1, Convert.ToString(IIf(Eval("PTC_PTTYPE") = "VI", "<img src='../Img/vip.png' alt='alert img' title='VIP Patient' style='padding: 0px;cursor: default;'>", ""), CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, Convert.ToString(IIf(Eval("PTC_PTTYPE") = "VV", "<img src='../Img/vvip.png' alt='alert img' title='VVIP Patient' style='padding: 0px;cursor: default;'>", ""), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control65(ByVal __ctrl As Control)
        Dim alertLiteral As DataBoundLiteralControl = __BuildControl__control66()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(alertLiteral)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control67(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control68(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control64() As TemplateField
        Dim field As New TemplateField()
        ' No HeaderText is set, so this column's header is empty above the alert icons.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control65), Nothing)
        __BuildControl__control67(field.HeaderStyle)
        __BuildControl__control68(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control36(ByVal __ctrl As DataControlFieldCollection)
        Dim patientNoField As BoundField = __BuildControl__control37()
        __ctrl.Add(patientNoField)
        Dim alertField As TemplateField
        Dim nameField As TemplateField = __BuildControl__control38()
        __ctrl.Add(nameField)
        Dim addressField As TemplateField = __BuildControl__control44()
        __ctrl.Add(addressField)
        Dim ageField As TemplateField = __BuildControl__control49()
        __ctrl.Add(ageField)
        Dim mobileField As BoundField = __BuildControl__control55()
        __ctrl.Add(mobileField)
        Dim residenceField As BoundField = __BuildControl__control56()
        __ctrl.Add(residenceField)
        Dim nationalityField As BoundField = __BuildControl__control57()
        __ctrl.Add(nationalityField)
        Dim admitDateField As TemplateField = __BuildControl__control58()
        __ctrl.Add(admitDateField)
        Dim admitDoctorField As BoundField = __BuildControl__control63()
        __ctrl.Add(admitDoctorField)
        alertField = __BuildControl__control64()
        __ctrl.Add(alertField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlgrdPatients() As GridView
        ' AutoGenerateColumns False means only the ten columns from __BuildControl__control36
        ' appear. With AllowPaging, the grid shows five rows per page, and without a data source
        ' control, moving between pages needs a PageIndexChanging handler that sets PageIndex and
        ' rebinds.
        Dim grid As New GridView()
        grdPatients = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "grdPatients"
        grid.CssClass = "CommonTable dataTable"
        grid.AllowSorting = True
        grid.AutoGenerateColumns = False
        grid.BorderStyle = BorderStyle.None
        grid.CellSpacing = 0
        grid.CellPadding = 4
        grid.AllowPaging = True
        grid.PageSize = 5
        grid.GridLines = GridLines.None
        ' The width is 98 percent of the container, not a fixed size, so the grid shrinks with the
        ' window.
        grid.Width = New Unit(98, UnitType.Percentage)
        __BuildControl__control31(grid.AlternatingRowStyle)
        __BuildControl__control32(grid.RowStyle)
        ' The header style clears CssClass to an empty string, so headers get no grid class of
        ' their own.
        __BuildControl__control33(grid.HeaderStyle)
        __BuildControl__control34(grid.PagerSettings)
        __BuildControl__control35(grid.PagerStyle)
        __BuildControl__control36(grid.Columns)
        Return grid
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnDoCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' Hidden inputs after the grid receive no value here; their contents come from whatever
        ' writes to them after the tree is built.
        hdnDoCode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDoCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidSalutationCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidSalutationCode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSalutationCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlHidden2() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Hidden2 = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "Hidden2"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSearchListDiv() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        SearchListDiv = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "SearchListDiv"
        ' The results div starts hidden with display:none. The grid and hidden fields inside it
        ' are still rendered, so the style must change before results become visible.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Dim grid As GridView
        Dim hiddenDoCode, hiddenSalutation, hiddenSecond As HtmlInputHidden
        Dim parser As IParserAccessor = ctrl
        ' Slice at 21166 with length 275 continues the contiguous run, so the next slice, in
        ' __BuildControl__control8, starts at 21166+275 = 21441.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21166, 275, True))
        grid = __BuildControlgrdPatients()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        "))
        hiddenDoCode = __BuildControlhdnDoCode()
        parser.AddParsedSubObject(hiddenDoCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        hiddenSalutation = __BuildControlhidSalutationCode()
        parser.AddParsedSubObject(hiddenSalutation)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        hiddenSecond = __BuildControlHidden2()
        parser.AddParsedSubObject(hiddenSecond)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As Control)
        Dim searchDiv As HtmlGenericControl
        Dim progress As UpdateProgress
        Dim listDiv As HtmlGenericControl
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""Header"" style=""height: 104px;"">" & vbCrLf & "                        "))
        searchDiv = __BuildControlAppSearch()
        parser.AddParsedSubObject(searchDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                    </div>" & vbCrLf & "                    "))
        progress = __BuildControldivLoadMessage()
        parser.AddParsedSubObject(progress)
        ' Ends at 21441+605 = 22046, where the form builder's slice starts.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21441, 605, True))
        listDiv = __BuildControlSearchListDiv()
        parser.AddParsedSubObject(listDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        ' Triggers locate controls by ID string. If btnSearch or btnClear is renamed without
        ' updating these strings, the panel fails when it resolves its triggers.
        trigger.ControlID = "btnSearch"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control71() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btnClear"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control69(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim searchTrigger As AsyncPostBackTrigger = __BuildControl__control70()
        ' Both triggers listen for ServerClick, which matches the HtmlButton event, not the Click
        ' event of a Web Forms Button.
        __ctrl.Add(searchTrigger)
        Dim clearTrigger As AsyncPostBackTrigger = __BuildControl__control71()
        __ctrl.Add(clearTrigger)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel2() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel2 = ctrl
        ' ContentTemplate is only a builder, so grdPatients, btnSearch and the other fields inside
        ' it are assigned when the panel instantiates its template, not at this line.
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control8))
        ctrl.ID = "UpdatePanel2"
        __BuildControl__control69(ctrl.Triggers)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFormPatientsearch() As HtmlForm
        ' Builds the form body in a fixed order: loading banner, ScriptManager, legend slice and
        ' labels, Close button, height field, then UpdatePanel2. The ScriptManager must stay ahead
        ' of the panel.
        Dim ctrl As New HtmlForm()
        FormPatientsearch = ctrl
        ctrl.ID = "FormPatientsearch"
        Dim manager As ScriptManager
        Dim precautionLabel, vipLabel, vvipLabel As Label
        Dim closeButton As Button
        Dim heightHidden As HtmlInputHidden
        Dim panel As UpdatePanel
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divLoadStatus1"" class=""divLoadStatus"" style=""display: none; top: 40px"">" & vbCrLf & "            Refreshing...." & vbCrLf & "        </div>" & vbCrLf & "        "))
        manager = __BuildControlScriptManager1()
        parser.AddParsedSubObject(manager)
        ' Slice at 22046 with length 334 continues the run that began in the head and precedes the
        ' legend labels.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22046, 334, True))
        precautionLabel = __BuildControllblPrecations()
        parser.AddParsedSubObject(precautionLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   <img src=""../img/vip.png"" alt=""""/>" & vbCrLf & "                "))
        vipLabel = __BuildControllbVIP()
        parser.AddParsedSubObject(vipLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 <img src=""../Img/vvip.png"" alt=""""/>" & vbCrLf & "                "))
        vvipLabel = __BuildControlLabel1()
        parser.AddParsedSubObject(vvipLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            "))
        closeButton = __BuildControlbtnwindowClose()
        parser.AddParsedSubObject(closeButton)
        ' The inline background color is written as given; PatientSearchDiv wraps the hidden
        ' height field and the update panel.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        <div id=""PatientSearchDiv"" class=""LGBorder"" style=""padding: 1px; background-color: rgb(255, 255, 256); color: rgb(36, 38, 39); margin: 5px;box-sizing:border-box;"">" & vbCrLf & "        "))
        heightHidden = __BuildControlhidHeight()
        parser.AddParsedSubObject(heightHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        panel = __BuildControlUpdatePanel2()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As ns_nspatientsearch_aspx)
        InitializeCulture()
        Dim pageHead As HtmlHead
        Dim pageForm As HtmlForm
        Dim parser As IParserAccessor = __ctrl
        ' Writes the doctype and html opening tag, then the head from __BuildControl__control2,
        ' the body tag, the form, and the closing tags.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        pageHead = __BuildControl__control2()
        parser.AddParsedSubObject(pageHead)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        pageForm = __BuildControlFormPatientsearch()
        parser.AddParsedSubObject(pageForm)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 359159141
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
