Imports System.Globalization

' The page's jobs, through HTTP against the running site. Patients: 101 warnings, 102 saves, 103 track, 104/105 read only.
<Collection("site")>
Public Class PageTests
    ''' <summary>
    ''' The page under test; it is also reopened with a query string.
    ''' </summary>
    Private Const PagePath As String = "/MRD/CheckInOutList.aspx"
    Private ReadOnly _site As SiteFixture
    Private ReadOnly _page As PageClient

    ''' <summary>
    ''' Each test receives a client that has already signed in, so _page.Html holds the opened page
    ''' from the start.
    ''' </summary>
    Public Sub New(ByVal site As SiteFixture)
        _site = site
        _page = New PageClient(site.BaseUrl).SignIn()
    End Sub

    ''' <summary>
    ''' Formats a time the way the page's date boxes show it: day/month/year with a 12-hour clock,
    ''' invariant culture, so 14:00 reads '02:00 PM'.
    ''' </summary>
    Private Shared Function Stamp(ByVal value As Date) As String
        Return value.ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture)
    End Function

    ' Show one list (optChartout, optChkin, optChkout) for one patient, Date wise off.
    Private Sub ShowPatient(ByVal list As String, ByVal ptno As String)
        ' Passing Nothing for ChkDate leaves the date box off, so only the patient ID filters; the
        ' ID goes in exactly as typed.
        _page.PostBack("btnShow", "optop", list, "ChkDate", Nothing, "txtptno", ptno)
    End Sub

    Private Sub ShowWindow(ByVal list As String, ByVal fromdate As Date, ByVal todate As Date, ByVal ParamArray changes() As String)
        ' The caller's field changes come first, followed by the list, the date box switched on, a
        ' blank patient ID and the window.
        _page.PostBack("btnShow", changes.Concat({"optop", list, "ChkDate", "on", "txtptno", "", "txtReqFrom", Stamp(fromdate), "txtReqTo", Stamp(todate)}).ToArray())
    End Sub

    Private Sub SaveRow(ByVal list As String, ByVal ParamArray changes() As String)
        ' Ticks ChkMark on the first row ($ctl01) of the given repeater, along with the caller's
        ' changes.
        _page.PostBack("btnSave", changes.Concat({list & "$ctl01$ChkMark", "on"}).ToArray())
    End Sub

    <Fact>
    Public Sub OpeningSignedInShowsTheDefaultWindowDoctorsAndChartOutList()
        ' The default window is 07:00–14:00 before 2 PM and 14:00–21:00 from then on, so the
        ' expected values depend on the current hour.
        Dim afternoon As Boolean = Date.Now.Hour >= 14
        Assert.Contains("<form", _page.Html)
        Assert.Equal(Stamp(Date.Today.AddHours(If(afternoon, 14, 7))), _page.Value("txtReqFrom"))
        Assert.Equal(Stamp(Date.Today.AddHours(If(afternoon, 21, 14))), _page.Value("txtReqTo"))
        ' Active doctors are listed by name, with '0' as the placeholder.
        Assert.Equal("0=--Select--,D001=Dr. Anand Rao,D002=Dr. Bina Shah,D003=Dr. Carl Mendes", _page.Options("ddldoctor"))
        Assert.Equal(If(afternoon, "OP00000103,OP00000104", "OP00000101,OP00000102"), _page.Patients("Rptrpatientlist"))

        ' DateRange=1 moves the window's start back to 14:00 the day before.
        _page.Send(PagePath & "?DateRange=1", Nothing)
        Assert.Equal(Stamp(Date.Today.AddDays(-1).AddHours(14)), _page.Value("txtReqFrom"))
        Assert.Equal(Stamp(Date.Today.AddHours(21)), _page.Value("txtReqTo"))
        Assert.StartsWith("OP00000105,", _page.Patients("Rptrpatientlist"))
    End Sub

    <Fact>
    Public Sub OpeningSignedOutGoesThroughSignInAndBack()
        ' A client with no session is sent to sign-in, and posting a user code brings it back to
        ' the page it first asked for.
        Dim visitor As New PageClient(_site.BaseUrl)
        visitor.Send(PagePath, Nothing)
        Assert.Equal("/Login.aspx", visitor.Url.AbsolutePath)
        visitor.Send(visitor.Url.PathAndQuery, "UserCode=U2")
        Assert.Equal(PagePath, visitor.Url.AbsolutePath)
        Assert.Contains("id=""Rptrpatientlist", visitor.Html)
    End Sub

    <Fact>
    Public Sub ShowFiltersEachList()
        ' The doctor filter D003 narrows the chart-out list within today's window.
        ShowWindow("optChartout", Date.Today, Date.Today.AddHours(23), "ddldoctor", "D003")
        Assert.Equal("OP00000101,OP00000103", _page.Patients("Rptrpatientlist"))
        ' A patient ID typed in lower case and without padding still finds the chart.
        ShowPatient("optChkin", "op104")
        Assert.Equal("OP00000104", _page.Patients("Repeaterchkinlist"))
        ShowWindow("optChkout", Date.Today.AddDays(-1), Date.Now.AddHours(1))
        Assert.StartsWith("OP00000105", _page.Patients("Rptrcheckout"))
        Assert.Contains("OP Billing", _page.Html)
        ' In the check-out list, a row's check-in destinations are the two records outlets.
        Assert.Equal("M01=Main MRD,M02=OP MRD", _page.Options("Rptrcheckout$ctl01$optcheckinto"))
    End Sub

    <Fact>
    Public Sub ClearResetsTheFiltersAndReloadsTheList()
        ' Saves the default list so the test can later confirm that Clear restores it.
        Dim expected As String = _page.Patients("Rptrpatientlist")
        ShowPatient("optChartout", "op105")
        Assert.Equal("OP00000105", _page.Patients("Rptrpatientlist"))
        _page.PostBack("btnClear")
        Assert.Equal("", _page.Value("txtptno"))
        ' Clear switches the date box back on and restores the default window.
        Assert.Equal("on", _page.Value("ChkDate"))
        Assert.Equal(Stamp(Date.Today.AddHours(If(Date.Now.Hour >= 14, 14, 7))), _page.Value("txtReqFrom"))
        Assert.Equal(expected, _page.Patients("Rptrpatientlist"))
    End Sub

    <Fact>
    Public Sub LoadingARowFillsItsDestinations()
        ShowPatient("optChartout", "op101")
        ' Loading row 1 with Move To D lists the visit's doctors with this outlet's doctors first
        ' and the placeholder last.
        _page.PostBack("btnload", "Rptrpatientlist$ctl01$Optto", "D", "hdnchkouttype", "0")
        Assert.Equal("D003=Dr. Carl Mendes,D001=Dr. Anand Rao,0=--Select--", _page.Options("Rptrpatientlist$ctl01$optcheckinto"))
        ' Choosing H lists help desks with 'doctor|outlet' values.
        _page.PostBack("btnload", "Rptrpatientlist$ctl01$Optto", "H", "hdnchkouttype", "0")
        Assert.Equal("0=--Select--,D001|H01=Help Desk East - Dr. Anand Rao,D003|H01=Help Desk East - Dr. Carl Mendes", _page.Options("Rptrpatientlist$ctl01$optcheckinto"))

        ShowPatient("optChkin", "op104")
        Dim expected As New Dictionary(Of String, String) From {
            {"P", "0=--Select--,P01=Main Pharmacy,P02=OP Pharmacy"}, {"D", "0=--Select--,D001=Dr. Anand Rao,D002=Dr. Bina Shah,D003=Dr. Carl Mendes"},
            {"B", "0=--Select--,B02=IP Billing,B01=OP Billing"}, {"G", "0=--Select--,O02=Laboratory,O01=Ward 1"}}
        ' Each check-out type fills row 1's destinations, and the chart-out rows are not rendered
        ' while the check-in list is shown.
        For Each type As KeyValuePair(Of String, String) In expected
            _page.PostBack("btnload", "Repeaterchkinlist$ctl01$Opttype", type.Key, "hdnchkouttype", "0")
            Assert.Equal(type.Value, _page.Options("Repeaterchkinlist$ctl01$optcheckinto"))
            Assert.DoesNotContain("Rptrpatientlist$ctl01", _page.Html)
        Next
    End Sub

    <Fact>
    Public Sub ChosenDoctorIsCheckedAgainstThisHelpDesk()
        Const Warning As String = "Selected doctor does not belong to this helpdesk"
        ShowPatient("optChartout", "op102")
        _page.PostBack("btnload", "Rptrpatientlist$ctl01$Optto", "D", "hdnchkouttype", "0")
        _page.PostBack("btnchkoutlet", "Rptrpatientlist$ctl01$optcheckinto", "D002", "hdnchkouttype", "0")
        Assert.Contains(Warning, _page.Html)
        ShowPatient("optChartout", "op101")
        _page.PostBack("btnload", "Rptrpatientlist$ctl01$Optto", "D", "hdnchkouttype", "0")
        _page.PostBack("btnchkoutlet", "Rptrpatientlist$ctl01$optcheckinto", "D001", "hdnchkouttype", "0")
        Assert.DoesNotContain(Warning, _page.Html)
    End Sub

    <Fact>
    Public Sub SavesMoveTheChartThroughTheLists()
        ' The name is expected HTML-encoded wherever the page shows it.
        Const Name As String = "Ravi Kumar &lt;Jr&gt;"
        ShowPatient("optChartout", "op102")
        Assert.Contains(Name, _page.Html)
        ' Move To A checks the chart in without choosing a destination.
        SaveRow("Rptrpatientlist", "Rptrpatientlist$ctl01$Optto", "A")
        Assert.Contains("ShowSuccess('Info','Successfully Checked IN')", _page.Html)
        ShowPatient("optChkin", "op102")
        Assert.Equal("OP00000102", _page.Patients("Repeaterchkinlist"))
        Assert.Contains(Name, _page.Html)

        _page.PostBack("btnload", "Repeaterchkinlist$ctl01$Opttype", "G", "hdnchkouttype", "0")
        ' Checks the chart out as type G to outlet O01.
        SaveRow("Repeaterchkinlist", "Repeaterchkinlist$ctl01$Opttype", "G", "Repeaterchkinlist$ctl01$optcheckinto", "O01")
        Assert.Contains("ShowSuccess(", _page.Html)
        ShowPatient("optChkout", "op102")
        Assert.Equal("OP00000102", _page.Patients("Rptrcheckout"))
        Assert.Contains("Ward 1", _page.Html)
        Assert.Contains(Name, _page.Html)

        ' Checking in to M02 from the check-out list puts the chart back in the check-in list.
        SaveRow("Rptrcheckout", "Rptrcheckout$ctl01$optcheckinto", "M02")
        Assert.Contains("ShowSuccess(", _page.Html)
        ShowPatient("optChkin", "op102")
        Assert.Equal("OP00000102", _page.Patients("Repeaterchkinlist"))
    End Sub

    <Fact>
    Public Sub TrackingAChartShowsItsTrailInOrder()
        ShowPatient("optChartout", "op103")
        SaveRow("Rptrpatientlist", "Rptrpatientlist$ctl01$Optto", "C", "Rptrpatientlist$ctl01$txtchartoutremark", "to casualty")
        ShowPatient("optChkin", "op103")
        _page.PostBack("btnload", "Repeaterchkinlist$ctl01$Opttype", "B", "hdnchkouttype", "0")
        SaveRow("Repeaterchkinlist", "Repeaterchkinlist$ctl01$Opttype", "B", "Repeaterchkinlist$ctl01$optcheckinto", "B01")
        ShowPatient("optChkout", "op103")
        ' hdnrefno carries the row's trail number, which the track view receives as refno.
        Dim refno As String = _page.Value("Rptrcheckout$ctl01$hdnrefno")
        _page.PostBack("btngrph", "hdnslno", refno, "hdnptid", "OP00000103")
        ' The overlay's src is HTML-encoded, which is why '&amp;' appears in it.
        Dim src As String = "../MRD/TrackChart.aspx?refno=" & refno & "&amp;ptno=OP00000103"
        Assert.Contains("src=""" & src & """", _page.Html)

        Dim track As String = _page.Send("/MRD/TrackChart.aspx?refno=" & refno & "&ptno=OP00000103", Nothing)
        ' The trail shows the first movement's remark and user before the billing check-out, in
        ' that order.
        Assert.Matches("Casualty</td><td>IN</td><td>to casualty</td><td>U1</td>.*Billing - OP Billing</td><td>OUT</td>", track)
        ' A trail number with no movements gets the no-movement message.
        Assert.Contains("No movement found", _page.Send("/MRD/TrackChart.aspx?refno=999&ptno=OP00000103", Nothing))
    End Sub

    <Fact>
    Public Sub WarningsStopShowAndSave()
        ' Each invalid input produces its own warning.
        _page.PostBack("btnShow", "txtReqFrom", "")
        Assert.Contains("ShowError('Warning','From date cannot be blank')", _page.Html)
        ' With the date box off and no patient ID, Show asks for a valid ID.
        _page.PostBack("btnShow", "ChkDate", Nothing, "txtptno", "")
        Assert.Contains("ShowError('Warning','Enter a valid Patient ID ')", _page.Html)
        ShowPatient("optChartout", "op999")
        Assert.Contains("ShowError('Warning','No data found for this Patient')", _page.Html)
        ' This window has no requests at all.
        ShowWindow("optChartout", New Date(2001, 1, 1, 7, 0, 0), New Date(2001, 1, 1, 14, 0, 0))
        Assert.Contains("ShowError('Warning','No data found')", _page.Html)

        ShowPatient("optChartout", "op101")
        ' Pressing Save with no row ticked.
        _page.PostBack("btnSave")
        Assert.Contains("ShowError('Warning','Select Chart')", _page.Html)
        SaveRow("Rptrpatientlist", "Rptrpatientlist$ctl01$Optto", "0")
        Assert.Contains("ShowError('Warning','Select Move To')", _page.Html)
        _page.PostBack("btnload", "Rptrpatientlist$ctl01$Optto", "D", "hdnchkouttype", "0")
        SaveRow("Rptrpatientlist", "Rptrpatientlist$ctl01$optcheckinto", "0")
        Assert.Contains("ShowError('Warning','Select Doctor')", _page.Html)
        ' The first save succeeds. Repeating it is refused because the visit's latest movement
        ' already went to that doctor, which is the rule GetLastCheckin checks.
        SaveRow("Rptrpatientlist", "Rptrpatientlist$ctl01$optcheckinto", "D001")
        Assert.Contains("ShowSuccess(", _page.Html)
        SaveRow("Rptrpatientlist", "Rptrpatientlist$ctl01$optcheckinto", "D001")
        Assert.Contains("ShowError('Warning','Chart is already in Doctor(Dr. Anand Rao)')", _page.Html)

        ShowPatient("optChkin", "op104")
        ' A row in the check-in list needs a type first and then a destination.
        SaveRow("Repeaterchkinlist", "Repeaterchkinlist$ctl01$Opttype", "")
        Assert.Contains("ShowError('Warning','Select Check Out type')", _page.Html)
        SaveRow("Repeaterchkinlist", "Repeaterchkinlist$ctl01$Opttype", "B")
        Assert.Contains("ShowError('Warning','Select where to check Out')", _page.Html)
    End Sub
End Class
