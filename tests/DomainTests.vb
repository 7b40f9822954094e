Imports System.IO
Imports Cylaza.Mediware.CAS.Domain

' The rules the jobs rest on, each test against a fresh database file made from the app's schema and seed.
Public Class DomainTests
    ''' <summary>
    ''' A single instance serves every assertion inside one test.
    ''' </summary>
    Private ReadOnly _bll As New ChartmovementBLL

    ''' <summary>
    ''' Copies the app's schema script into a new temp folder and points DataDirectory there, so
    ''' this test's connections build and use a fresh database.
    ''' </summary>
    Public Sub New()
        Dim dataDir As String = Path.Combine(Path.GetTempPath(), "chartdb-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dataDir)
        File.Copy(Path.Combine(SiteFixture.RepoRoot, "src/App_Data/ChartDb.sql"), Path.Combine(dataDir, "ChartDb.sql"))
        AppDomain.CurrentDomain.SetData("DataDirectory", dataDir)
    End Sub

    ''' <summary>
    ''' Joins one column's values in row order with commas, so each assertion checks both the
    ''' content and the order.
    ''' </summary>
    Private Shared Function Column(ByVal dt As DataTable, ByVal name As String) As String
        Return String.Join(",", dt.AsEnumerable().Select(Function(r) Convert.ToString(r(name))))
    End Function

    <Fact>
    Public Sub PatientNumberConvertPadsAfterThePrefix()
        Dim bll As New PatientBLL
        ' Surrounding spaces are trimmed and letters upper-cased before padding; an already full
        ' 10-character number passes through unchanged.
        Assert.Equal("OP00000101", bll.PatientNumberConvert(" op101 "))
        Assert.Equal("0000000101", bll.PatientNumberConvert("101"))
        Assert.Equal("OP00000101", bll.PatientNumberConvert("OP00000101"))
    End Sub

    <Fact>
    Public Sub ChartoutListFiltersAndMarksMovedCharts()
        ' Nothing for both dates and empty patient and doctor strings switch off every filter,
        ' returning all six seeded requests.
        Assert.Equal(6, _bll.ChartoutList(Nothing, Nothing, "", "").Rows.Count)
        Dim yesterday As Date = Date.Today.AddDays(-1)
        Assert.Equal("OP00000105", Column(_bll.ChartoutList(yesterday, yesterday.AddHours(23), "", ""), "PTNO"))
        Assert.Equal("0000000001,0000000006", Column(_bll.ChartoutList(Nothing, Nothing, "OP00000101", ""), "vsc_slno"))
        Assert.Equal("OP00000101,OP00000103", Column(_bll.ChartoutList(Nothing, Nothing, "", "D003"), "PTNO"))
        Dim all As DataTable = _bll.ChartoutList(Nothing, Nothing, "", "")
        ' Rows come in request-date order. Only the first and last have movements, with trail
        ' numbers 1 and 3; the rest show '0'.
        Assert.Equal("1,0,0,0,0,3", Column(all, "CMC_CHECKINSLNO"))
    End Sub

    <Fact>
    Public Sub SavesMoveAChartBetweenTheListsOnOneTrail()
        ' Check-in ignores the DTO's checkinslno '0' and starts a new trail.
        _bll.SaveCheckIn(New List(Of ChartmovementDto) From {New ChartmovementDto With {.Ptno = "OP00000103", .vscslno = "0000000003", .cmctype = "D", .docode = "D003", .inorout = "IN", .checkinslno = "0"}}, "U1", "HOSP1")
        Dim checkedIn As DataTable = _bll.LodCheckinList("IN", Nothing, Nothing, "OP00000103")
        Assert.Equal("Doctor Dr. Carl Mendes", checkedIn.Rows(0)("CHECKOUTTYPE") & " " & checkedIn.Rows(0)("docoutlet"))
        Dim trail As String = checkedIn.Rows(0)("CMC_CHECKINSLNO").ToString()
        ' The chart-out list reports the same trail for that visit.
        Assert.Equal(trail, _bll.ChartoutList(Nothing, Nothing, "OP00000103", "").Rows(0)("CMC_CHECKINSLNO"))

        ' Once OUT is the latest movement, the chart leaves the IN list. The window runs to a
        ' minute ahead so that the new row's Date.Now falls inside it.
        _bll.SaveCheckOut(New List(Of ChartmovementDto) From {New ChartmovementDto With {.Ptno = "OP00000103", .vscslno = "0000000003", .cmctype = "P", .reqoucode = "P01", .checkinslno = trail}}, "U1", "OUT", "HOSP1")
        Assert.Equal(0, _bll.LodCheckinList("IN", Nothing, Nothing, "OP00000103").Rows.Count)
        Dim checkedOut As DataTable = _bll.LodCheckinList("OUT", Date.Today.AddDays(-1), Date.Now.AddMinutes(1), "")
        Assert.Equal("OP00000105,OP00000103", Column(checkedOut, "PTNO"))
        Assert.Equal("Pharmacy Main Pharmacy " & trail, checkedOut.Rows(1)("CHECKOUTTYPE") & " " & checkedOut.Rows(1)("docoutlet") & " " & checkedOut.Rows(1)("CMC_CHECKINSLNO"))

        ' With no cmctype, the type comes from outlet M02's ouc_type and is listed as MRD.
        _bll.SaveCheckOut(New List(Of ChartmovementDto) From {New ChartmovementDto With {.Ptno = "OP00000103", .vscslno = "0000000003", .reqoucode = "M02", .checkinslno = trail}}, "U1", "IN", "HOSP1")
        Assert.Equal(0, _bll.LodCheckinList("OUT", Nothing, Nothing, "OP00000103").Rows.Count)
        checkedIn = _bll.LodCheckinList("IN", Nothing, Nothing, "OP00000103")
        Assert.Equal("MRD OP MRD " & trail, checkedIn.Rows(0)("CHECKOUTTYPE") & " " & checkedIn.Rows(0)("docoutlet") & " " & checkedIn.Rows(0)("CMC_CHECKINSLNO"))
        ' All three movements share one trail and are listed in order.
        Assert.Equal("IN,OUT,IN", Column(_bll.GetChartTrack(trail, "OP00000103"), "INOROUT"))
    End Sub

    <Fact>
    Public Sub GetLastCheckinComparesTheLatestMovementOfTheVisit()
        ' H with D001 matches the latest movement, while another doctor or another type does not.
        ' Nothing as the doctor accepts any doctor.
        Assert.True(_bll.GetLastCheckin("OP00000104", "0000000004", "H", "D001"))
        Assert.False(_bll.GetLastCheckin("OP00000104", "0000000004", "H", "D002"))
        Assert.False(_bll.GetLastCheckin("OP00000104", "0000000004", "D", ""))
        Assert.True(_bll.GetLastCheckin("OP00000105", "0000000005", "B", Nothing))
        Assert.False(_bll.GetLastCheckin("OP00000105", "0000000005", "D", "D002"))
        ' False, because this visit's latest movement is not type D to D003.
        Assert.False(_bll.GetLastCheckin("OP00000103", "0000000003", "D", "D003"))
    End Sub

    <Fact>
    Public Sub DoctorsAndHelpDesksFollowTheRecordsOutlet()
        ' D001 has one help desk map under records outlet M01; D002 has none.
        Assert.Equal(1, _bll.CheckOutletmap("D001", "M01"))
        Assert.Equal(0, _bll.CheckOutletmap("D002", "M01"))
        Dim doctors As DataTable = _bll.LoadDoctor("OP00000101", Date.Today, "M01")
        ' D003 comes first because its own outlet is M01; the rest follow by name.
        Assert.Equal("D003,D001", Column(doctors, "Do_Code"))
        Assert.Equal("M01", doctors.Rows(0)("ou_code"))
        ' Help desk values take the form 'doctor|outlet' and are sorted by display text.
        Assert.Equal("D001|H01,D003|H01", Column(_bll.Loadhelpdesk("OP00000101", Date.Today, "M01"), "dooucode"))
        Assert.Equal(0, _bll.Loadhelpdesk("OP00000102", Date.Today, "M01").Rows.Count)
        ' On yesterday's date this patient has no visits, so nothing is listed.
        Assert.Equal(0, _bll.LoadDoctor("OP00000101", Date.Today.AddDays(-1), "M01").Rows.Count)
    End Sub

    <Fact>
    Public Sub GivenConditionsReachTheirQueries()
        ' The condition carries its own ORDER BY; extra spaces in it do no harm.
        Assert.Equal("Main MRD,OP MRD", Column(_bll.GetGeneralOutLets("ouc_type='M' order by ouc_desc asc"), "ouc_desc"))
        Assert.Equal("Laboratory,Ward 1", Column(_bll.GetGeneralOutLets("ouc_type='O'  order by ouc_desc asc"), "ouc_desc"))
        Assert.Equal("D001,D002,D003", Column(New DoctorBLL().GetDatatable("A.doc_status='Y'", "", "", ""), "DoCode"))
        ' Billing outlets sort by description, so B02 comes before B01.
        Assert.Equal("B02,B01", Column(New NurseStationBLL().GetBillOutLets(""), "ou_code"))
        Assert.Equal("P01,P02", Column(New InPatientBLL().GetAllPharmacies(), "PH_CODE"))
    End Sub
End Class
