Imports System
Imports System.Data.SqlClient
Imports System.Data
Imports System.Web.UI.WebControls
Imports System.Web.HttpContext
Imports System.Collections.Generic
Imports System.Web.UI
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Partial Class MRD_CheckInOutList
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Lists patient charts in one of three modes picked by radio buttons (optChartout, optChkin,
    ''' optChkout), binds the matching rows from ChartmovementBLL into one of three repeaters, and
    ''' saves the ticked rows back as movement records. Page_Load, the save handler and btnClear
    ''' seed a date window into txtReqFrom/txtReqTo as "dd/MM/yyyy hh:mm tt", which fillchartoutlist
    ''' and fillcheckinlist parse back with the same pattern; each of those binds one repeater and
    ''' empties the other two. Per-row dropdowns are refilled on postback by btnload and
    ''' btnchkoutlet, which take the row index from hdnchkouttype, so that field must hold a valid
    ''' row index before those buttons post. Save turns checked rows into ChartmovementDto objects,
    ''' stops at the first row that fails a check, and passes the whole list to a single BLL save
    ''' call. All messages to the user go out through RunScript, and the shared _genFun does date
    ''' parsing and error logging.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Only the first request sets the date window and binds the list; postbacks keep the entered
    ''' values and rely on the button handlers to rebind.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim gen As GenFunction
            Dim fromdate As DateTime
            Dim todate As DateTime
            If Not String.IsNullOrEmpty(Request("DateRange")) Then
                ' Convert.ToInt32 raises FormatException for a non-numeric DateRange, and a
                ' negative value moves the from-date forward instead of back.
                Dim DaysPast As Integer = Convert.ToInt32(Request("DateRange"))
                ' Concatenating a Date with a time string yields a string that VB converts back to
                ' DateTime under the current culture; e.g. DateRange=3 gives a window from three
                ' days ago at 2:00 PM to today at 9:00 PM.
                fromdate = DateTime.Now.Date.AddDays(-DaysPast) & " 02:00 PM"
                todate = DateTime.Now.Date & " 09:00 PM"
                txtReqTo.Value = todate.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
                txtReqFrom.Value = fromdate.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
            ElseIf DateTime.Now.Hour >= 14 Then
                ' From 14:00 onward the default window is today 2:00 PM to 9:00 PM.
                Dim fromdateDefault As DateTime = DateTime.Now.Date & " 02:00 PM"
                Dim todateDefault As DateTime = DateTime.Now.Date & " 09:00 PM"
                txtReqTo.Value = todateDefault.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
                txtReqFrom.Value = fromdateDefault.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
            Else
                ' Before 14:00 the default window is today 7:00 AM to 2:00 PM, e.g. at 10:30 the
                ' fields read 07:00 AM and 02:00 PM.
                Dim frmDate As DateTime = DateTime.Now.Date & " 07:00 AM"
                Dim tDate As DateTime = DateTime.Now.Date & " 02:00 PM"
                txtReqTo.Value = tDate.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
                txtReqFrom.Value = frmDate.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
            End If
            gen = New GenFunction
            gen.CheckSession()
            txtptno.Focus()
            ' Chart-out mode is checked before fillchartoutlist runs, so the first list shown is
            ' always the chart-out list.
            optChartout.Checked = True
            fillchartoutlist()
            ' ddldoctor is only filled on the first load, so later postbacks depend on the
            ' dropdown keeping its items across requests.
            Loaddoctorsearch()
        End If
        ' Registered on every request, postbacks included, so the table scrolling and the date
        ' pickers are set up again after each render.
        RunScript("scrolltbl(); ")
        RunScript("SetDateTimePicker(); ")
    End Sub

    '*********** Load Chart Out List ****************

    Public Function fillchartoutlist() As Boolean

        ' Binds the chart-out list into Rptrpatientlist. With ChkDate checked it searches the date
        ' window plus the optional patient and doctor; without it, it searches by patient alone.
        ' Returns False when a search finds no rows or an exception is logged, and True otherwise,
        ' including the "Invalid Patient ID" path, where all three repeaters end up empty.
        Dim dtchartoutlist As New DataTable
        Dim ChartmovementBLL As ChartmovementBLL
        ChartmovementBLL = New ChartmovementBLL()
        Dim fromdate, todate As Date
        Dim PatientBLL As New PatientBLL
        Dim patno As New DataTable
        Dim docode As String
        Dim tempptid As String = ""
        Try
            If txtptno.Value <> "" Then
                ' The typed patient number is normalised by PatientNumberConvert and written back
                ' to the box, so the user sees the form that was actually queried.
                tempptid = PatientBLL.PatientNumberConvert(txtptno.Value)
                txtptno.Value = tempptid
            End If
            ' "0" is the value of the "--Select--" item that Loaddoctorsearch inserts, so it and
            ' an empty value both mean no doctor filter, and an empty code is passed.
            If ddldoctor.Value <> "0" And ddldoctor.Value <> "" Then
                docode = ddldoctor.Value
            Else
                docode = ""
            End If
            If ChkDate.Checked Then
                ' The pattern must match the one Page_Load and btnClear use when they write these
                ' fields; todate and fromdate are filled by reference.
                _genFun.ConvertToDate(txtReqTo.Value, todate, "dd/MM/yyyy hh:mm tt")
                _genFun.ConvertToDate(txtReqFrom.Value, fromdate, "dd/MM/yyyy hh:mm tt")
                dtchartoutlist = ChartmovementBLL.ChartoutList(fromdate, todate, tempptid, docode)
                If dtchartoutlist.Rows.Count > 0 Then
                Else
                    RunScript("ShowError('Warning','No data found')")
                    clearrepeater()
                    Return False
                End If
            Else
                If tempptid <> "" Then
                    ' Without the date filter, Nothing is passed for both dates and the doctor
                    ' choice is ignored.
                    dtchartoutlist = ChartmovementBLL.ChartoutList(Nothing, Nothing, tempptid, "")
                    If dtchartoutlist.Rows.Count > 0 Then
                    Else
                        RunScript("ShowError('Warning','No data found for this Patient')")
                        clearrepeater()
                        Return False
                    End If
                Else
                    ' With neither a date filter nor a patient number, dtchartoutlist is still the
                    ' empty table created above, so the branch below clears every repeater.
                    RunScript("ShowError('Warning','Invalid Patient ID')")
                    txtptno.Focus()
                End If
            End If
            If dtchartoutlist.Rows.Count > 0 Then
                ' Keeps only the first row for each PTNO, so a patient with several matching rows
                ' is listed once; which row survives depends on the order ChartoutList returns.
                dtchartoutlist = DeleteDuplicateFromDataTable(dtchartoutlist, "PTNO")

                Rptrpatientlist.DataSource = dtchartoutlist
                Rptrpatientlist.DataBind()

                ' The other repeaters are emptied so that Save and the dropdown loaders, which
                ' choose a repeater by the checked mode, never see rows left from an earlier mode.
                Repeaterchkinlist.DataSource = Nothing
                Repeaterchkinlist.DataBind()
                Rptrcheckout.DataSource = Nothing
                Rptrcheckout.DataBind()
            Else
                Repeaterchkinlist.DataSource = Nothing
                Repeaterchkinlist.DataBind()
                Rptrcheckout.DataSource = Nothing
                Rptrcheckout.DataBind()
                Rptrpatientlist.DataSource = Nothing
                Rptrpatientlist.DataBind()
            End If
            RunScript("scrolltbl();")
            Return True
        Catch ex As Exception
            ' Errors are logged and returned as False; Page_Load and the button handlers ignore
            ' this return value.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try

    End Function
    '************* Load help Desk **********************
    Public Function loadhelpdesk() As Boolean
        ' Fills every row's optcheckinto and the header's optcheckinhead with outlets of ouc_type
        ' 'M' (text ouc_desc, value ou_code), in whichever repeater matches the checked mode. It
        ' must run after that repeater is bound, because it walks the repeater's existing Items;
        ' fillcheckinlist calls it right after binding Rptrcheckout.
        Try
            Dim InPatientBLL As New InPatientBLL
            Dim PharmacyBLL As New PharmacyBLL
            Dim checkIndt As New DataTable
            Dim optcheckinto As New HtmlControls.HtmlSelect
            Dim headoptcheckinto As New HtmlControls.HtmlSelect
            Dim ChartmovementBLL As New ChartmovementBLL()
            ' The filter text is passed as it stands, including its ORDER BY, so the outlets come
            ' back sorted by description.
            checkIndt = ChartmovementBLL.GetGeneralOutLets("ouc_type='M' order by ouc_desc asc")
            ' When no outlets come back, the row dropdowns keep whatever they held and no
            ' placeholder is added.
            If checkIndt.Rows.Count > 0 Then
                If optChkout.Checked = True Then
                    For i As Integer = 0 To Rptrcheckout.Items.Count - 1
                        optcheckinto = DirectCast(Rptrcheckout.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect)
                        optcheckinto.DataSource = checkIndt
                        optcheckinto.DataTextField = "ouc_desc"
                        optcheckinto.DataValueField = "ou_code"
                        optcheckinto.DataBind()
                    Next
                    ' Controls(0).Controls(0) is the first child of the repeater's first item,
                    ' which is the header when a header template exists; if TryCast finds no such
                    ' select it yields Nothing and the next line raises, which the Catch logs and
                    ' turns into False.
                    headoptcheckinto = TryCast(Rptrcheckout.Controls(0).Controls(0).FindControl("optcheckinhead"), HtmlControls.HtmlSelect)
                    headoptcheckinto.DataSource = checkIndt
                    headoptcheckinto.DataTextField = "ouc_desc"
                    headoptcheckinto.DataValueField = "ou_code"
                    headoptcheckinto.DataBind()
                ElseIf optChartout.Checked = True Then
                    For i As Integer = 0 To Rptrpatientlist.Items.Count - 1
                        optcheckinto = DirectCast(Rptrpatientlist.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect)
                        optcheckinto.DataSource = checkIndt
                        optcheckinto.DataTextField = "ouc_desc"
                        optcheckinto.DataValueField = "ou_code"
                        optcheckinto.DataBind()
                    Next
                    headoptcheckinto = TryCast(Rptrpatientlist.Controls(0).Controls(0).FindControl("optcheckinhead"), HtmlControls.HtmlSelect)
                    headoptcheckinto.DataSource = checkIndt
                    headoptcheckinto.DataTextField = "ouc_desc"
                    headoptcheckinto.DataValueField = "ou_code"
                    headoptcheckinto.DataBind()

                End If
            End If

            Return True
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Refills optcheckinto in the Repeaterchkinlist row whose index is in hdnchkouttype, according
    ''' to that row's Opttype: "P" binds pharmacies, "D" doctors with doc_status 'Y', "B" bill
    ''' outlets and "G" outlets of ouc_type 'O'. Each filled list gets "--Select--" with value "0"
    ''' at the top, which Save rejects as "Select where to check Out". A type value of "0" resets
    ''' the list to that placeholder alone.
    ''' </summary>
    Public Function FillRpt_pharmacy() As Boolean
        Try
            Dim InPatientBLL As New InPatientBLL
            Dim PharmacyBLL As New PharmacyBLL
            Dim dt As New DataTable


            ' Integer.Parse raises on an empty or non-numeric hidden value, and an index past the
            ' last row raises too; both are logged below and give False.
            Dim opttype As HtmlControls.HtmlSelect = CType(Repeaterchkinlist.Items(Integer.Parse(hdnchkouttype.Value)).FindControl("Opttype"), HtmlControls.HtmlSelect)
            Dim optcheckinto As HtmlControls.HtmlSelect = CType(Repeaterchkinlist.Items(Integer.Parse(hdnchkouttype.Value)).FindControl("optcheckinto"), HtmlControls.HtmlSelect)

            If opttype.Value <> "0" Then
                ' A type other than "0" that sits at index 0 leaves the destination list
                ' unchanged, since only later options reach the branches below.
                If opttype.SelectedIndex > 0 Then
                    If opttype.Value = "P" Then
                        dt = InPatientBLL.GetAllPharmacies()
                        ' When the source returns no rows the list is not rebound, so it keeps its
                        ' previous items.
                        If dt.Rows.Count > 0 Then
                            optcheckinto.DataSource = dt
                            optcheckinto.DataTextField = "PHC_NAME"
                            optcheckinto.DataValueField = "PH_CODE"
                            optcheckinto.DataBind()
                            optcheckinto.Items.Insert(0, New System.Web.UI.WebControls.ListItem("--Select--", "0"))
                        End If
                    ElseIf opttype.Value = "D" Then
                        Dim DoctorBLL As New DoctorBLL
                        dt = DoctorBLL.GetDatatable("A.doc_status='Y'", "", "", "")
                        If dt.Rows.Count > 0 Then
                            optcheckinto.DataSource = dt
                            optcheckinto.DataTextField = "DocName"
                            optcheckinto.DataValueField = "DoCode"
                            optcheckinto.DataBind()
                            optcheckinto.Items.Insert(0, New System.Web.UI.WebControls.ListItem("--Select--", "0"))
                        End If
                    ElseIf opttype.Value = "B" Then
                        Dim NurseStationBLL As New NurseStationBLL
                        dt = NurseStationBLL.GetBillOutLets("")
                        If dt.Rows.Count > 0 Then
                            optcheckinto.DataSource = dt
                            optcheckinto.DataTextField = "ouc_desc"
                            optcheckinto.DataValueField = "ou_code"
                            optcheckinto.DataBind()
                            optcheckinto.Items.Insert(0, New System.Web.UI.WebControls.ListItem("--Select--", "0"))
                        End If
                    ElseIf opttype.Value = "G" Then
                        Dim chartmovementsbll As New ChartmovementBLL()
                        dt = chartmovementsbll.GetGeneralOutLets("ouc_type='O'  order by ouc_desc asc")
                        If dt.Rows.Count > 0 Then
                            optcheckinto.DataSource = dt
                            optcheckinto.DataTextField = "ouc_desc"
                            optcheckinto.DataValueField = "ou_code"
                            optcheckinto.DataBind()
                            optcheckinto.Items.Insert(0, New System.Web.UI.WebControls.ListItem("--Select--", "0"))
                        End If
                    End If

                End If
            Else
                ' Binding Nothing and then clearing leaves exactly one item, "--Select--" with
                ' value "0".
                optcheckinto.DataSource = Nothing
                optcheckinto.DataBind()
                optcheckinto.DataTextField = ""
                optcheckinto.DataValueField = ""
                optcheckinto.Items.Clear()
                optcheckinto.Items.Insert(0, New System.Web.UI.WebControls.ListItem("--Select--", "0"))
            End If

            Return True
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    '************* Load Checkin List **********************
    Public Function fillcheckinlist(ByVal type As String) As Boolean
        ' Binds the check-in list ("IN") or the check-out list ("OUT") with the same search rules
        ' as fillchartoutlist, but with no doctor filter and no removal of duplicate patients. Any
        ' type other than "OUT" goes to Repeaterchkinlist; "OUT" goes to Rptrcheckout, whose
        ' outlet dropdowns loadhelpdesk then fills.
        Dim dtpatient As New DataTable
        Dim ChartmovementBLL As ChartmovementBLL
        Dim fromdate, todate As Date
        Dim PatientBLL As New PatientBLL
        Dim patno As New DataTable
        Dim tempptid As String = ""
        ChartmovementBLL = New ChartmovementBLL()
        Try
            If txtptno.Value <> "" Then
                tempptid = PatientBLL.PatientNumberConvert(txtptno.Value)
                txtptno.Value = tempptid
            End If
            If ChkDate.Checked Then
                _genFun.ConvertToDate(txtReqTo.Value, todate, "dd/MM/yyyy hh:mm tt")
                _genFun.ConvertToDate(txtReqFrom.Value, fromdate, "dd/MM/yyyy hh:mm tt")
                ' The type is passed through unchanged, so a single LodCheckinList call serves
                ' both lists.
                dtpatient = ChartmovementBLL.LodCheckinList(type, fromdate, todate, tempptid)
                If dtpatient.Rows.Count > 0 Then

                Else
                    RunScript("ShowError('Warning','No data found')")
                    clearrepeater()
                    Return False
                End If
            Else
                If tempptid <> "" Then

                    dtpatient = ChartmovementBLL.LodCheckinList(type, Nothing, Nothing, tempptid)
                    If dtpatient.Rows.Count > 0 Then

                    Else
                        RunScript("ShowError('Warning','No data found for this Patient')")
                        clearrepeater()
                        Return False
                    End If
                Else
                    ' As in fillchartoutlist, this path leaves dtpatient empty, so every repeater
                    ' is cleared below and True is returned.
                    RunScript("ShowError('Warning','Invalid Patient ID')")
                    txtptno.Focus()
                End If
            End If
            ' The comparison is exact and case-sensitive, so only "OUT" selects the check-out
            ' repeater.
            If type <> "OUT" Then
                If dtpatient.Rows.Count > 0 Then
                    Repeaterchkinlist.DataSource = dtpatient
                    Repeaterchkinlist.DataBind()

                    Rptrpatientlist.DataSource = Nothing
                    Rptrpatientlist.DataBind()
                    Rptrcheckout.DataSource = Nothing
                    Rptrcheckout.DataBind()
                Else
                    Repeaterchkinlist.DataSource = Nothing
                    Repeaterchkinlist.DataBind()
                    Rptrcheckout.DataSource = Nothing
                    Rptrcheckout.DataBind()
                    Rptrpatientlist.DataSource = Nothing
                    Rptrpatientlist.DataBind()
                End If
            Else
                If dtpatient.Rows.Count > 0 Then

                    Rptrcheckout.DataSource = dtpatient
                    Rptrcheckout.DataBind()
                    ' loadhelpdesk fills Rptrcheckout only while optChkout is checked; callers
                    ' pass "OUT" only in that mode, so the row dropdowns get their outlets here.
                    loadhelpdesk()
                    Repeaterchkinlist.DataSource = Nothing
                    Repeaterchkinlist.DataBind()
                    Rptrpatientlist.DataSource = Nothing
                    Rptrpatientlist.DataBind()

                Else

                    Repeaterchkinlist.DataSource = Nothing
                    Repeaterchkinlist.DataBind()
                    Rptrcheckout.DataSource = Nothing
                    Rptrcheckout.DataBind()
                    Rptrpatientlist.DataSource = Nothing
                    Rptrpatientlist.DataBind()

                End If
            End If

            RunScript("scrolltbl();")
            Return True
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Called before each "no data" or validation warning so that no old result table stays on
    ''' screen under the message; the result is set through the function name and is always True.
    ''' </summary>
    Public Function clearrepeater() As Boolean
        ' This function is used to clear the repeater section while doing search
        Repeaterchkinlist.DataSource = Nothing
        Repeaterchkinlist.DataBind()
        Rptrcheckout.DataSource = Nothing
        Rptrcheckout.DataBind()
        Rptrpatientlist.DataSource = Nothing
        Rptrpatientlist.DataBind()
        clearrepeater = True
    End Function
    '************************************************************************************************
    '            Name:       Loaddoctorsearch
    '            Function:   This function is used to Load the all doctor  Drop Down List
    '**************************************************************************************************
    Public Function Loaddoctorsearch() As Boolean
        Dim ChartmovementBLL As New ChartmovementBLL()
        Dim doc As New DataTable
        Try
            ' Rows bind as Doc_Name/Do_Code with "--Select--"/"0" at index 0, which
            ' fillchartoutlist reads as no filter; when no rows come back the list stays empty,
            ' and its empty value also means no filter.
            doc = ChartmovementBLL.FillDoctor()
            If doc.Rows.Count > 0 Then
                ddldoctor.DataSource = doc
                ddldoctor.DataTextField = "Doc_Name"
                ddldoctor.DataValueField = "Do_Code"
                ddldoctor.DataBind()
                ddldoctor.Items.Insert(0, New System.Web.UI.WebControls.ListItem("--Select--", "0"))

            End If
            Return True
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Refills optcheckinto in the Rptrpatientlist row whose index is in hdnchkouttype, according
    ''' to that row's Optto. "D" binds LoadDoctor and "H" binds Loadhelpdesk, both for the row's
    ''' patient and visit date and the session's MRDOutletCode; any other choice binds an empty
    ''' table.
    ''' </summary>
    Public Function FillDoctor() As Boolean
        Try
            Dim InPatientBLL As New InPatientBLL()
            Dim chartmovementsbll As New ChartmovementBLL()
            Dim chkOutDt As New DataTable
            Dim opttoRpt As HtmlControls.HtmlSelect = CType(Rptrpatientlist.Items(Integer.Parse(hdnchkouttype.Value)).FindControl("Optto"), HtmlControls.HtmlSelect)
            Dim optcheckinto As HtmlControls.HtmlSelect = CType(Rptrpatientlist.Items(Integer.Parse(hdnchkouttype.Value)).FindControl("optcheckinto"), HtmlControls.HtmlSelect)
            Dim ptno As HtmlControls.HtmlInputHidden = CType(Rptrpatientlist.Items(Integer.Parse(hdnchkouttype.Value)).FindControl("hdnptno"), HtmlControls.HtmlInputHidden)
            Dim hdnvisitdate As HtmlControls.HtmlInputHidden = CType(Rptrpatientlist.Items(Integer.Parse(hdnchkouttype.Value)).FindControl("hdnvisitdate"), HtmlControls.HtmlInputHidden)
            Dim visitDate As Date
            If hdnvisitdate.Value <> "" Then
                ' The hidden visit date is parsed by CDate under the current culture, rewritten as
                ' invariant dd/MM/yyyy and parsed back, which drops the time part; an empty value
                ' leaves visitDate at the Date default of 1 January of year 1.
                _genFun.ConvertToDate(CDate(hdnvisitdate.Value).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture), visitDate, "dd/MM/yyyy")
            End If
            If opttoRpt.Value <> "0" Then

                If opttoRpt.Value = "D" Then
                    chkOutDt = chartmovementsbll.LoadDoctor(ptno.Value, visitDate, CStr(Session("MRDOutletCode")))
                    If chkOutDt.Rows.Count > 0 Then
                        optcheckinto.DataSource = chkOutDt
                        optcheckinto.DataTextField = "Doc_Name"
                        optcheckinto.DataValueField = "Do_Code"
                        optcheckinto.DataBind()
                        ' When the first doctor returned belongs to the session's MRD outlet,
                        ' "--Select--" goes at the end (index = row count) so that doctor stays
                        ' the first, default option; e.g. three doctors give doctor1, doctor2,
                        ' doctor3, "--Select--". Otherwise the placeholder goes first and the user
                        ' must choose.
                        If chkOutDt.Rows(0)("ou_code").ToString = Session("MRDOutletCode") Then
                            optcheckinto.Items.Insert(chkOutDt.Rows.Count, New System.Web.UI.WebControls.ListItem("--Select--", "0"))
                        Else
                            optcheckinto.Items.Insert(0, New System.Web.UI.WebControls.ListItem("--Select--", "0"))
                        End If

                    Else
                        RunScript("ShowError('Warning','No doctor found')")
                        ' Binding the empty table clears the old doctors, so only the placeholder
                        ' remains.
                        optcheckinto.DataSource = chkOutDt
                        optcheckinto.DataBind()
                        optcheckinto.Items.Insert(0, New System.Web.UI.WebControls.ListItem("--Select--", "0"))

                    End If
                ElseIf opttoRpt.Value = "H" Then
                    chkOutDt = chartmovementsbll.Loadhelpdesk(ptno.Value, visitDate, CStr(Session("MRDOutletCode")))
                    If chkOutDt.Rows.Count > 0 Then
                        optcheckinto.DataSource = chkOutDt
                        optcheckinto.DataTextField = "Doc_Name"
                        ' The value field dooucode is what Save splits on '|' into a doctor code
                        ' and an outlet code, so it must hold both parts in that order.
                        optcheckinto.DataValueField = "dooucode"
                        optcheckinto.DataBind()
                        optcheckinto.Items.Insert(0, New System.Web.UI.WebControls.ListItem("--Select--", "0"))
                    Else
                        optcheckinto.DataSource = chkOutDt
                        optcheckinto.DataBind()
                        RunScript("ShowError('Warning','No doctor found for this help desk')")
                        optcheckinto.Items.Insert(0, New System.Web.UI.WebControls.ListItem("--Select--", "0"))
                    End If
                Else
                    ' Binding the empty chkOutDt removes the row's previous choices for any Optto
                    ' other than "D" or "H".
                    optcheckinto.DataSource = chkOutDt
                    optcheckinto.DataBind()
                End If
            Else
                optcheckinto.DataSource = chkOutDt
                optcheckinto.DataBind()
            End If
            Return True
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    Protected Sub btnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShow.Click
        ' Hides the .frame panels before the list is rebuilt.
        RunScript("$('.frame').hide();")
        ' With the date filter on, both dates are required; with it off, a patient number is
        ' required, matching what the fill methods need to run a search.
        If ChkDate.Checked Then
            If txtReqFrom.Value = "" Then
                clearrepeater()
                RunScript("ShowError('Warning','From date cannot be blank')")
                Exit Sub
            ElseIf txtReqTo.Value = "" Then
                clearrepeater()
                RunScript("ShowError('Warning','To date cannot be blank')")
                Exit Sub
            End If
        Else
            If txtptno.Value = "" Then
                clearrepeater()
                RunScript("ShowError('Warning','Enter a valid Patient ID ')")
                If ChkDate.Checked = False Then
                    RunScript("datehide();")
                End If
                Exit Sub
            End If
        End If
        If optChartout.Checked Then
            fillchartoutlist()
        ElseIf optChkin.Checked Then
            fillcheckinlist("IN")
            ' Runs only after the check-in list is bound.
            RunScript("hideselect();")
        ElseIf optChkout.Checked Then
            fillcheckinlist("OUT")
        End If
        RunScript("scrolltbl();")
        ' The date fields are hidden again after each postback while the date filter is off.
        If ChkDate.Checked = False Then
            RunScript("datehide();")
        End If
    End Sub

    '******************Save*************
    Protected Sub btSave_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        ' On success the list is refreshed by a scripted click on #btnShow in the browser, and the
        ' date window is reset to the same defaults Page_Load uses, so that click posts the
        ' default window. The same "Checked IN" message is shown whichever mode was saved; when
        ' Save fails the fields keep the user's values.
        If Save() Then
            RunScript("ShowSuccess('Info','Successfully Checked IN')")
            RunScript("$('#btnShow').click();")
            Dim fromdate As DateTime
            Dim todate As DateTime
            If Not String.IsNullOrEmpty(Request("DateRange")) Then
                Dim DaysPast As Integer = Convert.ToInt32(Request("DateRange"))
                fromdate = DateTime.Now.Date.AddDays(-DaysPast) & " 02:00 PM"
                todate = DateTime.Now.Date & " 09:00 PM"
                txtReqTo.Value = todate.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
                txtReqFrom.Value = fromdate.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
            ElseIf DateTime.Now.Hour >= 14 Then
                Dim fromdateDefault As DateTime = DateTime.Now.Date & " 02:00 PM"
                Dim todateDefault As DateTime = DateTime.Now.Date & " 09:00 PM"
                txtReqTo.Value = todateDefault.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
                txtReqFrom.Value = fromdateDefault.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
            Else
                Dim frmDate As DateTime = DateTime.Now.Date & " 07:00 AM"
                Dim tDate As DateTime = DateTime.Now.Date & " 02:00 PM"
                txtReqTo.Value = tDate.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
                txtReqFrom.Value = frmDate.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
            End If
        End If
        ' addScriptTag wraps the call in a document-ready handler, so the save button is enabled
        ' again after both success and failure.
        RunScript("$('#btnSave').removeAttr('disabled');", True)
        If ChkDate.Checked = False Then
            RunScript("datehide();")
        End If
    End Sub
    ''' <summary>
    ''' Chart-out rows carry Optto and go through FillDoctor; the other modes go through
    ''' FillRpt_pharmacy, which reads rows of Repeaterchkinlist.
    ''' </summary>
    Protected Sub btnload_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnload.ServerClick
        If optChartout.Checked = True Then
            FillDoctor()
        Else
            FillRpt_pharmacy()
        End If
        If ChkDate.Checked = False Then
            RunScript("datehide();")
        End If

    End Sub
    ''' <summary>
    ''' Checks the destination chosen in a chart-out row against the session's MRD outlet with
    ''' CheckOutletmap. When the map count is 0 and the row's Optto is not "H", it warns and calls
    ''' FillDoctor, which rebinds the row's list and so drops the choice.
    ''' </summary>
    Protected Sub btnchkoutlet_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnchkoutlet.ServerClick
        Dim ChartmovementBLL As New ChartmovementBLL
        Dim count As Integer = 0
        Dim OptcheckOutlet As HtmlControls.HtmlSelect = CType(Rptrpatientlist.Items(Integer.Parse(hdnchkouttype.Value)).FindControl("optcheckinto"), HtmlControls.HtmlSelect)
        ' "0" is the placeholder value, so no check is made and datehide is not re-run while
        ' nothing is chosen.
        If OptcheckOutlet.Value.Trim <> "0" And OptcheckOutlet.Value.Trim <> "" Then
            count = ChartmovementBLL.CheckOutletmap(OptcheckOutlet.Value, CStr(Session("MRDOutletCode")))
            If count > 0 Then
            Else
                Dim opttoRpt As HtmlControls.HtmlSelect = CType(Rptrpatientlist.Items(Integer.Parse(hdnchkouttype.Value)).FindControl("Optto"), HtmlControls.HtmlSelect)
                If opttoRpt.Value <> "H" Then
                    RunScript("ShowError('Warning','Selected doctor does not belong to this helpdesk ')")
                    FillDoctor()
                End If
            End If
            If ChkDate.Checked = False Then
                RunScript("datehide();")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Wraps the script in a document-ready handler when addScriptTag is True. The key joins the
    ''' time to the second with Rnd(1500), which with a positive argument returns the next number in
    ''' the sequence, so several blocks registered in one request get different keys and are all
    ''' emitted rather than collapsed into one.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If (addScriptTag = True) Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.[GetType](), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub
    '********************Save*****************
    Public Function Save() As Boolean
        ' Builds one ChartmovementDto per ticked row of the repeater for the checked mode, checks
        ' each row as it goes, and on the first failure shows a warning and returns False without
        ' saving anything. Chart-out rows are saved with SaveCheckIn; check-in rows go to
        ' SaveCheckOut with "OUT" and check-out rows to SaveCheckOut with "IN". Returns True only
        ' when a save call completed without raising.
        Dim checoutdtolist As New List(Of ChartmovementDto)

        Dim chartoutdto As ChartmovementDto
        Dim ChartmovementBLL As New ChartmovementBLL()
        Dim count As Integer
        Dim OptcheckinIn As String = "0"
        count = 0
        Try

            If optChartout.Checked Then
                count = 0
                For i As Integer = 0 To Rptrpatientlist.Items.Count - 1
                    Dim getstatus As HtmlControls.HtmlInputCheckBox = CType(Rptrpatientlist.Items(i).FindControl("ChkMark"), HtmlControls.HtmlInputCheckBox)
                    If getstatus.Checked = True Then
                        count = count + 1

                        chartoutdto = New ChartmovementDto
                        ' For "D" the selected doctor code goes to docode; for types other than
                        ' "D" and "H", docode is left unset.
                        If CType(Rptrpatientlist.Items(i).FindControl("Optto"), HtmlControls.HtmlSelect).Value = "D" Then
                            chartoutdto.docode = CType(Rptrpatientlist.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect).Value
                        End If
                        If CType(Rptrpatientlist.Items(i).FindControl("Optto"), HtmlControls.HtmlSelect).Value = "H" Then
                            ' for helpdesk

                            If CType(Rptrpatientlist.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect).Value <> "0" Then
                                ' also for helpdesk
                                Dim values As String() = CType(Rptrpatientlist.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect).Value.Split(New Char() {"|"c})
                                Dim doctorId As String = values(0)
                                Dim outletId As String = values(1)
                                chartoutdto.Movetooucode = outletId
                                chartoutdto.docode = doctorId
                            Else

                                ' The "0" placeholder is kept as Movetooucode, so the "H" check
                                ' below stops the save.
                                chartoutdto.Movetooucode = CType(Rptrpatientlist.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect).Value
                            End If
                        End If
                        chartoutdto.Ptno = CType(Rptrpatientlist.Items(i).FindControl("hdnptno"), HtmlControls.HtmlInputHidden).Value
                        chartoutdto.chartouttype = CType(Rptrpatientlist.Items(i).FindControl("hdnchctype"), HtmlControls.HtmlInputHidden).Value
                        chartoutdto.vscslno = CType(Rptrpatientlist.Items(i).FindControl("hdnvisitno"), HtmlControls.HtmlInputHidden).Value
                        chartoutdto.checkinslno = CType(Rptrpatientlist.Items(i).FindControl("hdnrefno"), HtmlControls.HtmlInputHidden).Value
                        chartoutdto.chartoutdoc = CType(Rptrpatientlist.Items(i).FindControl("hdndocode"), HtmlControls.HtmlInputHidden).Value
                        ' An empty visit number is replaced by "0000000000", so the BLL always
                        ' receives a non-empty value; both other branches do the same.
                        If chartoutdto.vscslno = "" Then
                            chartoutdto.vscslno = "0000000000"
                        End If
                        ' CDate parses the hidden date under the current culture, and an empty or
                        ' unreadable value raises into the Catch.
                        chartoutdto.chdoutdate = CDate(CType(Rptrpatientlist.Items(i).FindControl("hdnchdoutdate"), HtmlControls.HtmlInputHidden).Value)
                        chartoutdto.uscode = CStr(Session("UserCode"))
                        chartoutdto.mhcode = CStr(Session("Hocode"))
                        chartoutdto.reqoucode = CStr(Session("MRDOutletCode"))
                        chartoutdto.ipno = ""
                        chartoutdto.cmctype = CType(Rptrpatientlist.Items(i).FindControl("Optto"), HtmlControls.HtmlSelect).Value
                        ' Every type except "M" is saved as "IN", including "0", which the next
                        ' check then rejects.
                        If chartoutdto.cmctype <> "M" Then
                            chartoutdto.inorout = "IN"
                        Else
                            chartoutdto.inorout = "OUT"
                        End If
                        ' These checks run after the DTO is filled but before it is added, and
                        ' returning False abandons the whole batch, so rows ticked earlier in the
                        ' loop are not saved either.
                        If chartoutdto.cmctype = "0" Then
                            RunScript("ShowError('Warning','Select Move To')")
                            CType(Rptrpatientlist.Items(i).FindControl("Optto"), HtmlControls.HtmlSelect).Focus()
                            Return False
                        End If
                        If chartoutdto.cmctype = "D" And chartoutdto.docode = "0" Then
                            ' A list holding a single item has only the placeholder, so the
                            ' message says no doctor exists rather than asking for a choice.
                            If CType(Rptrpatientlist.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect).Items.Count = 1 Then
                                RunScript("ShowError('Warning','No doctor found')")
                            Else
                                RunScript("ShowError('Warning','Select Doctor')")
                            End If
                            CType(Rptrpatientlist.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect).Focus()
                            Return False
                        End If
                        If chartoutdto.cmctype = "H" And chartoutdto.Movetooucode = "0" Then
                            RunScript("ShowError('Warning','Select Outlet')")
                            CType(Rptrpatientlist.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect).Focus()
                            Return False
                        End If
                        ' checking last chart out same destination
                        If ChartmovementBLL.GetLastCheckin(chartoutdto.Ptno, chartoutdto.vscslno, chartoutdto.cmctype, chartoutdto.docode) Then
                            Dim drname As String = ""
                            If CType(Rptrpatientlist.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect).SelectedIndex > 0 Then
                                drname = CType(Rptrpatientlist.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect).Items(CType(Rptrpatientlist.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect).SelectedIndex).Text
                            End If
                            RunScript("ShowError('Warning','Chart is already in " & System.Web.HttpUtility.JavaScriptStringEncode(CType(Rptrpatientlist.Items(i).FindControl("Optto"), HtmlControls.HtmlSelect).Items(CType(Rptrpatientlist.Items(i).FindControl("Optto"), HtmlControls.HtmlSelect).SelectedIndex).Text & CStr(IIf(drname <> "", "(" & drname & ")", ""))) & "')")
                            CType(Rptrpatientlist.Items(i).FindControl("Optto"), HtmlControls.HtmlSelect).Focus()
                            Return False
                        End If
                        chartoutdto.cmcremark = CType(Rptrpatientlist.Items(i).FindControl("txtchartoutremark"), HtmlControls.HtmlInputText).Value
                        checoutdtolist.Add(chartoutdto)
                    End If
                Next
                ' All rows are sent in one call only after every ticked row has passed; with none
                ' ticked the user is asked to select a chart.
                If count > 0 Then
                    ChartmovementBLL.SaveCheckIn(checoutdtolist, CStr(Session("UserCode")), CStr(Session("Hocode")))
                Else

                    RunScript("ShowError('Warning','Select Chart')")
                    RunScript("$('#btnSave').removeAttr('disabled');")
                    btnSave.Enabled = True
                    Return False
                End If
            ElseIf optChkin.Checked Then
                count = 0
                Dim chkoutdto As ChartmovementDto
                For i As Integer = 0 To Repeaterchkinlist.Items.Count - 1
                    Dim getstatus As HtmlControls.HtmlInputCheckBox = CType(Repeaterchkinlist.Items(i).FindControl("ChkMark"), HtmlControls.HtmlInputCheckBox)

                    If getstatus.Checked = True Then
                        count = count + 1
                        chkoutdto = New ChartmovementDto
                        chkoutdto.Ptno = CType(Repeaterchkinlist.Items(i).FindControl("hdnptno"), HtmlControls.HtmlInputHidden).Value
                        chkoutdto.cmctype = CType(Repeaterchkinlist.Items(i).FindControl("Opttype"), HtmlControls.HtmlSelect).Value
                        If chkoutdto.cmctype = "" Then
                            RunScript("ShowError('Warning','Select Check Out type')")
                            btnSave.Enabled = True
                            Return False
                        Else
                        End If
                        OptcheckinIn = CType(Repeaterchkinlist.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect).Value
                        If (OptcheckinIn = "0") Then
                            RunScript("ShowError('Warning','Select where to check Out')")
                            btnSave.Enabled = True
                            Return False
                        End If
                        chkoutdto.vscslno = CType(Repeaterchkinlist.Items(i).FindControl("hdnvisitno"), HtmlControls.HtmlInputHidden).Value
                        If chkoutdto.vscslno = "" Then
                            chkoutdto.vscslno = "0000000000"
                        End If
                        chkoutdto.checkinslno = CType(Repeaterchkinlist.Items(i).FindControl("hdnrefno"), HtmlControls.HtmlInputHidden).Value
                        chkoutdto.uscode = CStr(Session("UserCode"))
                        chkoutdto.mhcode = CStr(Session("Hocode"))
                        ' This branch takes currentoucode from Session("oucode"), not from the
                        ' MRDOutletCode key the chart-out branch uses.
                        chkoutdto.currentoucode = CStr(Session("oucode"))

                        chkoutdto.ipno = ""

                        chkoutdto.cmcremark = CType(Repeaterchkinlist.Items(i).FindControl("txtchartoutremark"), HtmlControls.HtmlInputText).Value
                        ' For "D" the selected value is a doctor code and goes to docode; every
                        ' other type treats it as an outlet code in reqoucode.
                        If Not (chkoutdto.cmctype = "D") Then
                            chkoutdto.reqoucode = CType(Repeaterchkinlist.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect).Value
                        Else
                            chkoutdto.docode = CType(Repeaterchkinlist.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect).Value
                        End If

                        checoutdtolist.Add(chkoutdto)
                    End If
                Next
                If count > 0 Then
                    ChartmovementBLL.SaveCheckOut(checoutdtolist, CStr(Session("UserCode")), "OUT", CStr(Session("Hocode")))
                Else
                    RunScript("ShowError('Warning','Select chart')")
                    btnSave.Enabled = True
                    Return False
                End If
            ElseIf optChkout.Checked Then
                count = 0
                Dim chkoutdto As ChartmovementDto
                For i As Integer = 0 To Rptrcheckout.Items.Count - 1
                    Dim getstatus As HtmlControls.HtmlInputCheckBox = CType(Rptrcheckout.Items(i).FindControl("ChkMark"), HtmlControls.HtmlInputCheckBox)

                    If getstatus.Checked = True Then
                        count = count + 1
                        chkoutdto = New ChartmovementDto


                        chkoutdto.Ptno = CType(Rptrcheckout.Items(i).FindControl("hdnptno"), HtmlControls.HtmlInputHidden).Value
                        ' Rptrcheckout rows are filled by loadhelpdesk without a placeholder, so
                        ' the value is empty only when that row's list has no items.
                        chkoutdto.reqoucode = CType(Rptrcheckout.Items(i).FindControl("optcheckinto"), HtmlControls.HtmlSelect).Value
                        If chkoutdto.reqoucode = "" Then
                            RunScript("ShowError('Warning','Select Check In outlet')")

                            Return False
                        Else

                        End If


                        chkoutdto.vscslno = CType(Rptrcheckout.Items(i).FindControl("hdnvisitno"), HtmlControls.HtmlInputHidden).Value
                        If chkoutdto.vscslno = "" Then
                            chkoutdto.vscslno = "0000000000"
                        End If

                        chkoutdto.checkinslno = CType(Rptrcheckout.Items(i).FindControl("hdnrefno"), HtmlControls.HtmlInputHidden).Value
                        chkoutdto.uscode = CStr(Session("UserCode"))
                        chkoutdto.mhcode = CStr(Session("Hocode"))
                        chkoutdto.currentoucode = CStr(Session("oucode"))

                        chkoutdto.ipno = ""

                        chkoutdto.cmcremark = CType(Rptrcheckout.Items(i).FindControl("txtchartoutremark"), HtmlControls.HtmlInputText).Value

                        checoutdtolist.Add(chkoutdto)
                    End If

                Next


                If count > 0 Then
                    ChartmovementBLL.SaveCheckOut(checoutdtolist, CStr(Session("UserCode")), "IN", CStr(Session("Hocode")))
                Else
                    RunScript("ShowError('Warning','Select chart')")
                    btnSave.Enabled = True
                    Return False
                End If
            End If
            RunScript("$('#btnSave').removeAttr('disabled');", True)
            Return True
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    Public Sub DrawTrackingDiagram()
        ' Points the frame at TrackChart.aspx with hdnslno as refno and hdnptid as ptno, so it
        ' loads the tracking page for that chart and patient.
        iFrameGraphPage.Attributes.Add("src", "../MRD/TrackChart.aspx?refno=" & hdnslno.Value & "&ptno=" & hdnptid.Value)
    End Sub
    ''' <summary>
    ''' The frame source is set before #divchartmove is shown, so the panel opens on the new page.
    ''' </summary>
    Protected Sub btngrph_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btngrph.ServerClick
        DrawTrackingDiagram()
        RunScript("$('#divchartmove').show();")
    End Sub

    ''' <summary>
    ''' Removes in place every row whose columnName value was already seen, keeping the first
    ''' occurrence, and returns the same table. Duplicates are collected first and removed after the
    ''' scan, because removing rows while enumerating Rows would break the loop. Example: PTNO
    ''' values A, B, A, C, B leave A, B, C. DBNull is a single value, so a second null row is
    ''' removed as well.
    ''' </summary>
    Protected Function DeleteDuplicateFromDataTable(ByVal dtDuplicate As DataTable, ByVal columnName As String) As DataTable
        Dim hashTable As New Hashtable()
        Dim duplicateList As New ArrayList()
        For Each drow As DataRow In dtDuplicate.Rows
            If hashTable.Contains(drow(columnName)) Then
                duplicateList.Add(drow)
            Else
                hashTable.Add(drow(columnName), String.Empty)
            End If
        Next
        For Each dupRow As DataRow In duplicateList
            dtDuplicate.Rows.Remove(dupRow)
        Next
        Return dtDuplicate
    End Function
    ''' <summary>
    ''' Resets the date window by the same rules as Page_Load, empties the patient box, turns the
    ''' date filter on, and reloads the list for the checked mode, giving the default search.
    ''' Exceptions are logged and go no further.
    ''' </summary>
    Protected Sub btnClear_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.ServerClick
        Try
            Dim fromdate As DateTime
            Dim todate As DateTime
            If Not String.IsNullOrEmpty(Request("DateRange")) Then
                Dim DaysPast As Integer = Convert.ToInt32(Request("DateRange"))
                fromdate = DateTime.Now.Date.AddDays(-DaysPast) & " 02:00 PM"
                todate = DateTime.Now.Date & " 09:00 PM"
                txtReqTo.Value = todate.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
                txtReqFrom.Value = fromdate.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
            ElseIf DateTime.Now.Hour >= 14 Then
                Dim fromdateDefault As DateTime = DateTime.Now.Date & " 02:00 PM"
                Dim todateDefault As DateTime = DateTime.Now.Date & " 09:00 PM"
                txtReqTo.Value = todateDefault.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
                txtReqFrom.Value = fromdateDefault.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
            Else
                Dim frmDate As DateTime = DateTime.Now.Date & " 07:00 AM"
                Dim tDate As DateTime = DateTime.Now.Date & " 02:00 PM"
                txtReqTo.Value = tDate.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
                txtReqFrom.Value = frmDate.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
            End If
            txtptno.Value = ""
            ' Clears the patient field's Mandatory styling and ticks the box in the browser so the
            ' page matches the server state set next.
            RunScript(" $('#txtptno').removeClass('Mandatory');$('#ChkDate').attr('checked','checked');")
            ' Set on the server as well because the fill methods below read ChkDate.Checked during
            ' this same request; the script alone only changes the browser.
            ChkDate.Checked = True

            If optChartout.Checked Then
                fillchartoutlist()
            ElseIf optChkin.Checked Then
                fillcheckinlist("IN")
                RunScript("hideselect();")

            ElseIf optChkout.Checked Then
                fillcheckinlist("OUT")
            End If
            RunScript("scrolltbl();")
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub
End Class
