Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Reflection
Imports System.IO
Imports System.Data.SqlTypes
Imports System.Data
Imports System.Globalization
Imports System.Data.SqlClient
Imports System.Text

Partial Class LabResult_OutsideLabDeliveryMarking
    Inherits System.Web.UI.Page

    Dim _genFn As New GenFunction
    ''' <summary>
    ''' Runs only on the first request, so the filters and row selections a user enters survive
    ''' later postbacks. It sets a default seven-day window, loads rights, builds the
    ''' procedure-group picker and lists pending tests in list mode.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _genFn.CheckSession()
        If Not Page.IsPostBack Then
            Try
                ' The window runs from today minus seven days at 12:00 AM to today at 11:59 PM.
                ' Both strings match the "dd/MM/yyyy hh:mm tt" pattern that LoadRpeater and
                ' LoadRpeaterView parse, so the defaults always pass their date checks.
                Dim fromdate As String = _genFn.GetDateString(Date.Now.Date.AddDays(-7), "dd/MM/yyyy") + " 12:00 AM"
                Dim todate As String = _genFn.GetDateString(Date.Now.Date, "dd/MM/yyyy") + " 11:59 PM"
                txtFrmDate.Value = fromdate
                txtToDate.Value = todate
                LoadRights()
                ' The picker is built only when the hidden field holds no posted group selection.
                ' FillProcedures also stores the quoted group list in Session("PgCode"), which
                ' LoadRpeater falls back on when the hidden field is empty.
                If Len(hdnNSCode.Value) = 0 Then
                    FillProcedures()
                End If
                ' Starts in list mode, where the pending-test list is visible. The batch-number
                ' and patient-number cells and the Cancel button stay hidden until Save or Preview
                ' switches to view mode.
                DivContentList.Visible = True
                DivOutsideLabView.Visible = False
                Tdlblbatchno.Visible = False
                TdTxtbatchno.Visible = False
                TdlTxtptno.Visible = False
                TdTxtptno.Visible = False
                btnClose.Visible = True
                btnCancel.Visible = False
                ' "U" is the same type value that btnSearch and btnCancel pass, so all three
                ' refresh the list the same way.
                LoadRpeater("U")
            Catch ex As Exception
                ' Every handler on the page logs the method name, the message and the raw URL, and
                ' the user sees only a generic error box.
                _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " & ex.Message + " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex)
                _genFn.RunScript(Me, "ShowError('Error','Error');")
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Fetches the user's menu data for the "LR" module using the session's hospital, user code and
    ''' user name. It keeps the table in ViewState("Rights") so that it is carried across postbacks
    ''' without being fetched again.
    ''' </summary>
    Private Sub LoadRights()
        Dim mnuBll As New MenuBLL()
        Dim dt As New DataTable()
        Dim sb As New StringBuilder()
        Dim scrName As String = ""
        dt = mnuBll.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "LR", "S")
        ViewState("Rights") = dt
    End Sub
    ''' <summary>
    ''' Search reloads both repeaters with the same date window and patient number, though only one
    ''' of the two panels is visible at a time.
    ''' </summary>
    Protected Sub btnSearch_ServerClick(sender As Object, e As System.EventArgs) Handles btnSearch.ServerClick
        LoadRpeater("U")
        LoadRpeaterView("S")
    End Sub
    ''' <summary>
    ''' Empties the pending list and the bill and patient boxes, then restores the same default
    ''' seven-day window that Page_Load sets.
    ''' </summary>
    Private Sub Clear()
        RptOutsideList.DataSource = Nothing
        RptOutsideList.DataBind()
        txtBillNo.Value = ""
        txtPtNo.Value = ""
        Dim fromdate As String = _genFn.GetDateString(Date.Now.Date.AddDays(-7), "dd/MM/yyyy") + " 12:00 AM"
        Dim todate As String = _genFn.GetDateString(Date.Now.Date, "dd/MM/yyyy") + " 11:59 PM"
        txtFrmDate.Value = fromdate
        txtToDate.Value = todate
    End Sub

    ''' <summary>
    ''' Gives an empty string for DBNull. Any other value goes through CDate and is rendered with
    ''' the invariant culture, so a time of 14:05:09 appears as "02:05:09 PM". A value that is not
    ''' null and cannot convert to a date makes CDate throw.
    ''' </summary>
    Public Function NullCheck(ByVal myValue As Object) As String
        If IsDBNull(myValue) Then
            NullCheck = ""
        Else
            Dim test As String = CDate(myValue).ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
            NullCheck = test
        End If
    End Function
    ''' <summary>
    ''' Fills RptOutsideList with tests awaiting outside-lab delivery, fetched by date window,
    ''' patient number and bill number. It then filters them by procedure group in memory and
    ''' prepares a lab dropdown for each row.
    ''' </summary>
    Private Sub LoadRpeater(ByVal Type As Char)
        Try
            _genFn.CheckSession()
            Dim labresultBll As New LabResultBLL()
            Dim FromDate As Date
            Dim ToDate As Date
            Dim cond As String = ""
            Dim hosobj As HospitalDto = New HospitalDto()
            Dim hosBLL As HospitalBLL = New HospitalBLL()
            Dim hoscrit As Criteria = New Criteria()
            ' Only the first hospital record is read, and only for its decimal-places setting,
            ' which controls how net amounts are formatted further down.
            hosobj = hosBLL.Retrieve(hoscrit).ElementAtOrDefault(0)
            Dim _deci As Decimal = Convert.ToDecimal(hosobj.HospitalDecimal)
            ' An empty date box leaves the Date variable at its default value, and that default is
            ' passed to the query. A box that is filled but cannot be parsed aborts with a warning
            ' before any data is fetched.
            If txtFrmDate.Value.Trim.Length > 0 Then
                If _genFn.ConvertToDate(txtFrmDate.Value.Trim, FromDate, "dd/MM/yyyy hh:mm tt") = False Then
                    _genFn.RunScript(Me, "ShowError('Warning','Invalid From date ');")
                    Exit Sub
                End If
            End If

            If txtToDate.Value.Trim.Length > 0 Then
                If _genFn.ConvertToDate(txtToDate.Value.Trim, ToDate, "dd/MM/yyyy hh:mm tt") = False Then
                    _genFn.RunScript(Me, "ShowError('Warning','Invalid To date ');")
                    Exit Sub
                End If
            End If
            Dim dttestdelivery As New DataTable()
            dttestdelivery = labresultBll.GetOutSideTestDeliery(Session("LbCode"), FromDate, ToDate, Type, txtPtNo.Value.Trim(), txtBillNo.Value.Trim(), 0)
            If dttestdelivery.Rows.Count > 0 Then
                ' Turns the hidden field's comma list into a quoted IN list for DataTable.Select.
                ' For example, "A,B," is trimmed to "A,B", prefixed to "'A,B", expanded to
                ' "'A','B" and closed as "'A','B'".
                Dim PgCode As String = hdnNSCode.Value.Trim().TrimEnd(","c)
                Dim cnd As String = ""
                If PgCode <> "" Then
                    PgCode = PgCode.Replace("'", "")
                    PgCode = "'" + PgCode
                    PgCode = PgCode.Replace(",", "','")
                    Dim charsToTrim() = {"'"c}

                    ' Trimming any trailing quote before appending one leaves exactly one closing
                    ' quote on the list.
                    PgCode = PgCode.TrimEnd(charsToTrim)
                    PgCode = PgCode + "'"
                    If cnd.Trim.Length > 0 Then
                        cnd = "  [PG_CODE] IN (" + PgCode + ")"
                    Else
                        cnd = "  [PG_CODE] IN (" + PgCode + ")"
                    End If
                Else
                    ' With no group posted on the page, the filter uses Session("PgCode") as it
                    ' stands. FillProcedures and LoadRpeaterView store that value already quoted,
                    ' and the rebuild below runs only when the stored value contains no quote.
                    If Session("PgCode") <> Nothing Then
                        If Not Session("PgCode").ToString().Contains("'") Then
                            Dim charsToTrim() = {","c}
                            PgCode = PgCode.TrimEnd(charsToTrim)
                            Session("PgCode") = "'" + PgCode.Trim().Replace(",", "','").TrimEnd(charsToTrim) + "'"
                        End If
                    End If

                    If cnd.Trim.Length > 0 Then
                        cnd = "  [PG_CODE] IN (" & Session("PgCode") & ")"
                    Else
                        cnd = "  [PG_CODE] IN (" & Session("PgCode") & ")"
                    End If
                End If
                ' The condition uses DataColumn expression syntax, not SQL. Select returns an
                ' array of DataRow, which the repeater binds like any other list.
                RptOutsideList.DataSource = dttestdelivery.Select(cnd)
                RptOutsideList.DataBind()
                ' Each bound row gets three things: its amount reformatted to the hospital's
                ' decimal places, the full lab list, and, where one exists, the first lab mapped
                ' to the row's procedure code for the session hospital preselected.
                For rowcounter As Integer = 0 To RptOutsideList.Items.Count - 1
                    Dim Lab1 As DropDownList = New DropDownList()
                    Dim hidlab As String = ""
                    ' FormatNumber uses _deci as the number of digits after the decimal point.
                    ' With two decimals and comma grouping, for example, "1250.5" becomes
                    ' "1,250.50".
                    CType(RptOutsideList.Items(rowcounter).FindControl("bmn_netamt"), Label).Text = FormatNumber(CType(RptOutsideList.Items(rowcounter).FindControl("bmn_netamt"), Label).Text, Convert.ToInt32(_deci))
                    Lab1 = CType(RptOutsideList.Items(rowcounter).FindControl("ddlLab"), DropDownList)
                    hidlab = Trim(CType(RptOutsideList.Items(rowcounter).FindControl("hidLab"), HtmlInputHidden).Value)
                    Dim dtLabs As DataTable = labresultBll.GetLabs()
                    Lab1.DataSource = dtLabs
                    Lab1.DataTextField = "LBC_DESC"
                    Lab1.DataValueField = "LB_CODE"
                    Lab1.DataBind()
                    Dim PdCode As String = CType(RptOutsideList.Items(rowcounter).FindControl("hdnPdCode"), HtmlInputHidden).Value.ToString()
                    Dim dtLabsForTest As DataTable = labresultBll.GetLabsForTest(Session("HoCode"), PdCode)
                    If dtLabsForTest.Rows.Count > 0 Then
                        ' If no lab is mapped to the test, the dropdown keeps its first item. A
                        ' mapped code that is missing from GetLabs makes SelectedValue throw, and
                        ' the catch below reports it.
                        Lab1.SelectedValue = dtLabsForTest.Rows(0)("LB_CODE")
                    End If
                Next
            Else
                ' Binding the empty table still clears any rows left over from an earlier search.
                RptOutsideList.DataSource = dttestdelivery
                RptOutsideList.DataBind()
            End If
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " & ex.Message + " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex)
            _genFn.RunScript(Me, "ShowError('Error','Error');")
        End Try
    End Sub

    ''' <summary>
    ''' Fills RptOutLabView from the date window, the batch number and an SQL condition fragment
    ''' built here from the selected groups and the patient number.
    ''' </summary>
    Private Sub LoadRpeaterView(ByVal Type As Char)
        Try
            _genFn.CheckSession()
            Dim labresultBll As New LabResultBLL()
            Dim FromDate As Date
            Dim ToDate As Date
            If txtFrmDate.Value.Trim.Length > 0 Then
                If _genFn.ConvertToDate(txtFrmDate.Value.Trim, FromDate, "dd/MM/yyyy hh:mm tt") = False Then
                    _genFn.RunScript(Me, "ShowError('Warning','Invalid From date ');")
                    Exit Sub
                End If
            End If

            If txtToDate.Value.Trim.Length > 0 Then
                If _genFn.ConvertToDate(txtToDate.Value.Trim, ToDate, "dd/MM/yyyy hh:mm tt") = False Then
                    _genFn.RunScript(Me, "ShowError('Warning','Invalid To date ');")
                    Exit Sub
                End If
            End If


            Dim dttestdelivery As DataTable
            Dim ptno As String
            ptno = txtPtNo.Value
            ' Val returns 0 for blank or non-numeric text, so an empty batch box sends 0 as the
            ' item number.
            Dim itemno As Double = Val(txtbatchno.Value)
            Dim PgCode As String = hdnNSCode.Value.Trim().TrimEnd(","c)
            Dim cnd As String = ""
            If PgCode <> "" Then
                ' This overwrites Session("PgCode") with the quoted list, so "A,B" becomes
                ' "'A','B'". Both LoadRpeater's fallback and FillProcedures read that session
                ' value later.
                Session("PgCode") = "'" + PgCode.Replace("'", "").Replace(",", "','") + "'"
                cnd = " AND  a.PG_CODE IN (" & Session("PgCode") & ")"
            End If
            If ptno <> "" Then
                ' Single quotes in the patient number are doubled so the value stays inside its
                ' SQL literal. Both fragments begin with AND and refer to the alias "a".
                cnd = cnd + "AND a.pt_no='" + ptno.Replace("'", "''") + "'"
            End If
            dttestdelivery = New DataTable()
            dttestdelivery = labresultBll.GetOutSideTestDelieryList(FromDate, ToDate, itemno, cnd)
            If dttestdelivery.Rows.Count > 0 Then
                RptOutLabView.DataSource = dttestdelivery
                RptOutLabView.DataBind()
            Else
                RptOutLabView.DataSource = dttestdelivery
                RptOutLabView.DataBind()
                ' SetPagination is run on the client only when the result is empty.
                _genFn.RunScript(Me, "SetPagination();")
            End If
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " & ex.Message + " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex)
            _genFn.RunScript(Me, "ShowError('Error','Error');")
        End Try
    End Sub
    ''' <summary>
    ''' Save needs at least one checked row. For each checked row it builds a detail with the serial
    ''' number, procedure code, selected lab, sub-procedure code and a scheme rate, then passes all
    ''' of them to one SaveOutSideLab call and switches to view mode on success.
    ''' </summary>
    Protected Sub btnSave_Click(sender As Object, e As System.EventArgs) Handles btnSave.ServerClick
        Dim billingBLL As BillingBLL
        Dim dtScheme As DataTable
        Dim LabResBL As LabResultBLL
        Dim currentScheme As String
        Dim checkFlag As Boolean
        Dim chkfy As CheckBox = New CheckBox()
        Dim ExReason As String
        Dim Command As Object

        Dim item As OutSideTestDto = New OutSideTestDto()
        Dim actCode As String
        Dim lbCode As String
        Dim testitems As List(Of OutSideTestDetailsDto) = New List(Of OutSideTestDetailsDto)
        checkFlag = False
        LabResBL = New LabResultBLL()
        If (RptOutsideList.Items.Count <= 0) Then
            _genFn.RunScript(Me, "ShowError('Warning','No data to save.');")
        Else

            ' This first pass only checks whether any row is ticked, and it stops at the first
            ' ticked row it finds.
            For i As Integer = 0 To RptOutsideList.Items.Count - 1
                chkfy = RptOutsideList.Items(i).FindControl("chkSelect")
                If chkfy.Checked Then
                    checkFlag = True
                    Exit For
                End If
            Next
            billingBLL = New BillingBLL()
            dtScheme = New DataTable()
            If checkFlag = False Then
                _genFn.RunScript(Me, "ShowError('Warning','Please select test ');")
                Exit Sub
            Else
                For testCount As Integer = 0 To RptOutsideList.Items.Count - 1
                    If CType(RptOutsideList.Items(testCount).FindControl("chkSelect"), CheckBox).Checked Then
                        Dim Items1 As OutSideTestDetailsDto = New OutSideTestDetailsDto
                        Items1.BMCSlno = Trim(CType(RptOutsideList.Items(testCount).FindControl("hdnbmcSlno"), HtmlInputHidden).Value)
                        Items1.PDCode = Trim(CType(RptOutsideList.Items(testCount).FindControl("hdnPdCode"), HtmlInputHidden).Value)
                        Items1.LBCode = CType(RptOutsideList.Items(testCount).FindControl("ddlLab"), DropDownList).SelectedValue
                        Items1.SubPDCode = Trim(CType(RptOutsideList.Items(testCount).FindControl("hdnSubPdCode"), HtmlInputHidden).Value)
                        ' The scheme is taken from the lab chosen in the row's dropdown, so
                        ' picking a different lab can change the rate that is saved.
                        currentScheme = LabResBL.GetSchemeForLab(Items1.LBCode)
                        Dim ipop As String = Trim(CType(RptOutsideList.Items(testCount).FindControl("hidIpop"), HtmlInputHidden).Value)
                        Dim rccode As String = Trim(CType(RptOutsideList.Items(testCount).FindControl("hidRccode"), HtmlInputHidden).Value)
                        Dim bmccacr As String = Trim(CType(RptOutsideList.Items(testCount).FindControl("hidBmccacr"), HtmlInputHidden).Value)
                        bmccacr = ""
                        ' Only the first row's SCN_OPRATE is used. Val turns a blank or
                        ' non-numeric value into 0, and when no row is returned the detail's
                        ' Schemerate is left unset.
                        dtScheme = billingBLL.GetCopayWithScheme(currentScheme, bmccacr, rccode, Items1.PDCode, CStr(Session("HoCode")), "")

                        If dtScheme.Rows.Count > 0 Then
                            Items1.Schemerate = Val(dtScheme.Rows(0)("SCN_OPRATE").ToString())
                        End If

                        testitems.Add(Items1)
                    End If
                Next

                item.itemlist = testitems
                If RptOutsideList.Items.Count > 0 Then


                    ' Any non-Nothing result counts as success. When the result is a DataTable it
                    ' is bound straight into the view repeater; otherwise the view keeps whatever
                    ' it was bound to before.
                    Command = LabResBL.SaveOutSideLab(item)

                    If Not IsNothing(Command) Then
                        _genFn.RunScript(Me, "ShowError('Info','Data saved successfully');", False)
                        btnSave.Disabled = False
                        If TypeOf (Command) Is DataTable Then
                            Dim Dtblview As DataTable
                            Dtblview = DirectCast(Command, DataTable)
                            RptOutLabView.DataSource = Dtblview
                            RptOutLabView.DataBind()
                        End If
                        ' Switches to view mode using the same visibility changes as btnPreview.
                        ' btnCancel reverses them.
                        DivContentList.Visible = False
                        DivOutsideLabView.Visible = True
                        Tdlblbatchno.Visible = True
                        TdTxtbatchno.Visible = True
                        tblfilter.Visible = False
                        TdlTxtptno.Visible = True
                        TdTxtptno.Visible = True
                        btnSave.Visible = False
                        btnPreview.Visible = False
                        btnClose.Visible = False
                        btnCancel.Visible = True
                    Else
                        _genFn.RunScript(Me, "ShowError('Error','Data not saved')", False)
                    End If
                Else
                    Command = False
                    _genFn.RunScript(Me, "ShowError('Warning','No data to save.');")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the batch view for the current filters without saving anything, then switches to view
    ''' mode.
    ''' </summary>
    Protected Sub btnPreview_Click(sender As Object, e As System.EventArgs) Handles btnPreview.ServerClick
        LoadRpeaterView("S")
        DivContentList.Visible = False
        DivOutsideLabView.Visible = True
        Tdlblbatchno.Visible = True
        TdTxtbatchno.Visible = True
        tblfilter.Visible = False
        TdlTxtptno.Visible = True
        TdTxtptno.Visible = True
        btnSave.Visible = False
        btnPreview.Visible = False
        btnClose.Visible = False
        btnCancel.Visible = True

    End Sub
    Protected Sub btnClose_ServerClick(sender As Object, e As System.EventArgs) Handles btnClose.ServerClick
        ' Asks the parent window to destroy the jQuery UI dialog in #CallingPageDiv that hosts
        ' this page.
        _genFn.RunScript(Me, "window.parent.$('#CallingPageDiv').delay(3000).dialog('destroy');")
    End Sub
    ''' <summary>
    ''' Returns to list mode, clears the batch number and restores the default window before
    ''' reloading. The patient number box keeps its value, so it still filters the reload.
    ''' </summary>
    Protected Sub btnCancel_ServerClick(sender As Object, e As System.EventArgs) Handles btnCancel.ServerClick
        DivContentList.Visible = True
        DivOutsideLabView.Visible = False
        Tdlblbatchno.Visible = False
        TdTxtbatchno.Visible = False
        TdlTxtptno.Visible = False
        TdTxtptno.Visible = False
        tblfilter.Visible = True
        btnSave.Visible = True
        btnPreview.Visible = True
        btnClose.Visible = True
        btnCancel.Visible = False
        txtbatchno.Value = ""
        Dim fromdate As String = _genFn.GetDateString(Date.Now.Date.AddDays(-7), "dd/MM/yyyy") + " 12:00 AM"
        Dim todate As String = _genFn.GetDateString(Date.Now.Date, "dd/MM/yyyy") + " 11:59 PM"
        txtFrmDate.Value = fromdate
        txtToDate.Value = todate
        LoadRpeater("U")
    End Sub


    ''' <summary>
    ''' Builds the procedure-group picker's HTML from the groups returned for the requested module
    ''' and user, and checks the groups already selected. When CalFrm is "N", the default, it also
    ''' stores the checked codes as a quoted list in Session("PgCode").
    ''' </summary>
    Public Sub FillProcedures(Optional ByVal CalFrm As Char = "N"c)
        Dim dtProcedures As New DataTable()
        Dim srtTag As String = ""
        Dim iCount As Integer = 0
        Dim selVal As String = ""
        Dim prc As String = ""
        Dim divSrtTag As String = ""
        Dim searchVal As String = ""
        Dim clsTxt As String = ""
        Dim chkTxt As String = ""
        divSrtTag = ""
        searchVal = ""
        prc = ""
        srtTag = ""
        selVal = ""
        dtProcedures.Clear()
        iCount = 0
        Dim dtGrps As New DataTable()
        Dim Pgcode As String = ""
        Dim lbBL As New LabResultBLL()

        dtGrps = lbBL.GetProcedureGroups(Request("Module"), Session("UserCode"))

        If Not IsNothing(Session("PgCode")) Then
            ' The session list is copied into the hidden field first, so a selection stored
            ' earlier in the session pre-checks the matching groups.
            hdnNSCode.Value = Session("PgCode")
        End If

        If dtGrps.Rows.Count > 0 Then
            divSrtTag = "<ul style=""overflow-x: hidden;""><span style=""line-height: 10px;margin-top: -10px;"" class='DocSelTitle'><input type='checkbox' id='ChkAll' runat='server' style='float: left;margin-right: 19px;'/>Change Procedure Groups</span> <img id='imgNurseClose' src='../Img/whiteclose.png' title='Close' class='BoxClose' style='opacity: 1.4;background: rgb(239, 7, 7);width: 14px;height: 14px;margin-right: 6px;margin-top:-2px;'>"
            divSrtTag += "</ul>"
            divSrtTag += "<ul style=""margin-top: -20px;padding:0px;overflow-x: hidden;"">"
            ' Groups are listed in PGC_DESC order.
            For Each prcrow As DataRow In dtGrps.Select("", "PGC_DESC")
                If hdnNSCode.Value <> "" Then

                    ' A group is checked only when its code appears in the selection once quotes
                    ' are stripped, so "'A','B'" matches codes A and B. When there is no
                    ' selection, every group is checked, which means the default covers all
                    ' groups.
                    If hdnNSCode.Value.Replace("'", "").Split(","c).Contains(prcrow("PG_CODE").ToString) Then
                        clsTxt = " class='Active' "
                        chkTxt = " checked='checked' "
                        prc = prc & prcrow("PG_CODE") & ","
                    Else
                        clsTxt = ""
                        chkTxt = ""
                    End If
                Else
                    clsTxt = " class='Active' "
                    chkTxt = " checked='checked' "
                    prc = prc & prcrow("PG_CODE") & ","
                End If
                iCount = iCount + 1
                ' Each item carries its code in data-Nscode and gets a checkbox numbered by
                ' iCount, with the description trimmed and converted to proper case.
                divSrtTag = divSrtTag & "<li data-Nscode=" & prcrow("PG_CODE") & "><a href='#' " & clsTxt & "><input type='checkbox' " & chkTxt & " id=chkProcedure" & iCount.ToString() & " style='float: left;margin-right: 19px;top: 3px;'/>" & Trim(StrConv(Trim(prcrow("PGC_DESC")), vbProperCase)) & "</a></li>"
            Next
            divSrtTag += "</ul>"
            divSrtTag = divSrtTag + "<input type='button' class='NewButton' id='btnNurseOk' value='OK' runat='server' style='width: 55px;margin-left: 147px;margin-top: 5px;margin-bottom: 5px;'/>"
            divSrtTag = divSrtTag + "<input type='button' class='NewButton' id='btnNurseClose' value='Cancel' runat='server' style='width: 55px;margin-left: 4px' />"
            divNurseStationSel.InnerHtml = divSrtTag
        Else
            ' With no groups returned, the picker is emptied and hidden on the client, and prc
            ' stays empty.
            divNurseStationSel.InnerHtml = ""
            _genFn.RunScript(Me, "$('#divNurseStationSel').hide();")
        End If
        If CalFrm = "N" Then
            Dim charsToTrim() = {","c}
            ' For example, "A,B," becomes "'A','B'". If nothing was checked, prc is empty and the
            ' stored list becomes "''".
            prc = prc.TrimEnd(charsToTrim)
            Session("PgCode") = "'" + prc.Trim().Replace(",", "','").TrimEnd(charsToTrim) + "'"
        End If

    End Sub


End Class
