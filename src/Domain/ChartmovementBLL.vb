Imports System.Collections.Generic
Imports System.Data
Imports Cylaza.Mediware.CAS.Core
Imports Mono.Data.Sqlite

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Reads and writes chart requests and movements through DataAccess. Each read opens its own
    ''' connection, while a save writes its whole list in one transaction.
    ''' </summary>
    Public Class ChartmovementBLL
        ' A movement's type name and where it went (doctor, help desk, pharmacy or outlet), over MovementJoins.
        Private Const TypeName As String = "CASE m.cmc_type WHEN 'A' THEN 'Admission' WHEN 'C' THEN 'Casualty' WHEN 'D' THEN 'Doctor' WHEN 'H' THEN 'Help Desk' " &
            "WHEN 'M' THEN 'MRD' WHEN 'B' THEN 'Billing' WHEN 'G' THEN 'General' WHEN 'P' THEN 'Pharmacy' ELSE '' END"
        ''' <summary>
        ''' Gives the doctor name for D, the help desk via ou_code for H, and the pharmacy via
        ''' req_oucode for P. A and C give a blank, and every other type gives the req_oucode
        ''' outlet. A missing row gives ''.
        ''' </summary>
        Private Const MovedTo As String = "IFNULL(CASE m.cmc_type WHEN 'D' THEN d.doc_name WHEN 'H' THEN h.ouc_desc WHEN 'P' THEN ph.phc_name " &
            "WHEN 'A' THEN '' WHEN 'C' THEN '' ELSE r.ouc_desc END, '')"
        ''' <summary>
        ''' req_oucode is joined twice, once as a pharmacy and once as an outlet, and MovedTo picks
        ''' between them by type. Every join is LEFT, so a movement with no match still appears.
        ''' </summary>
        Private Const MovementJoins As String = " LEFT JOIN doctor d ON d.do_code = m.do_code LEFT JOIN outlet h ON h.ou_code = m.ou_code" &
            " LEFT JOIN pharmacy ph ON ph.ph_code = m.req_oucode LEFT JOIN outlet r ON r.ou_code = m.req_oucode"

        ''' <summary>
        ''' Date.MinValue, which is what a Date parameter receives from Nothing, becomes a null
        ''' parameter; that switches off the date test in the queries.
        ''' </summary>
        Private Shared Function DateOrNull(ByVal value As Date) As Object
            If value = Date.MinValue Then Return Nothing
            Return value
        End Function

        ' Chart requests; no date filter when the dates are Nothing, no patient / doctor filter when those are empty.
        Public Function ChartoutList(ByVal fromdate As Date, ByVal todate As Date, ByVal ptno As String, ByVal docode As String) As DataTable
            ' CMC_CHECKINSLNO is the trail number of the visit's latest movement, or '0' as text
            ' when there is none. Only @from decides whether the date window applies.
            Return DataAccess.GetDataTable("SELECT c.reqdate AS REQDATE, c.ptno AS PTNO, p.ptc_name AS PTNAME, p.ptc_type AS PTTYPE, v.emergency AS emergency," &
                " v.bk_slno AS BK_SLNO, v.chc_type AS CHC_TYPE, p.ptc_scanned AS PTC_SCANNED, v.vsc_session AS SESION," &
                " CAST(IFNULL((SELECT cmc_checkinslno FROM chartmovement WHERE ptno = c.ptno AND vsc_slno = c.vsc_slno ORDER BY cmc_slno DESC LIMIT 1), 0) AS TEXT) AS CMC_CHECKINSLNO," &
                " c.slno AS SLNO, c.do_code AS docode, c.vsc_slno AS vsc_slno, v.vsd_date AS VSD_DATE" &
                " FROM chartrequest c JOIN patient p ON p.ptno = c.ptno JOIN visit v ON v.vsc_slno = c.vsc_slno" &
                " WHERE (@from IS NULL OR c.reqdate BETWEEN @from AND @to) AND (IFNULL(@ptno, '') = '' OR c.ptno = @ptno)" &
                " AND (IFNULL(@docode, '') = '' OR c.do_code = @docode) ORDER BY c.reqdate",
                "@from", DateOrNull(fromdate), "@to", DateOrNull(todate), "@ptno", ptno, "@docode", docode)
        End Function

        ' Charts whose latest movement is type ("IN" or "OUT"), by movement date.
        Public Function LodCheckinList(ByVal type As String, ByVal fromdate As Date, ByVal todate As Date, ByVal ptno As String) As DataTable
            ' The latest movement is taken per patient across all visits, not per visit. A patient
            ' is listed only when that movement has the requested inorout. Missing visit fields
            ' fall back to 'N' and ''.
            Return DataAccess.GetDataTable("SELECT m.cmd_date AS INOUTDATE, m.ptno AS PTNO, p.ptc_name AS PatientName, p.ptc_type AS PTTYPE," &
                " IFNULL(v.emergency, 'N') AS emergency, IFNULL(v.chc_type, '') AS CHC_TYPE, m.cmc_slno AS CMC_SLNO, IFNULL(m.do_code, '') AS do_code," &
                " m.vsc_slno AS vsc_slno, m.cmc_checkinslno AS CMC_CHECKINSLNO, m.cmc_type AS CMC_TYPE, " & TypeName & " AS CHECKOUTTYPE, " & MovedTo & " AS docoutlet" &
                " FROM chartmovement m JOIN patient p ON p.ptno = m.ptno LEFT JOIN visit v ON v.vsc_slno = m.vsc_slno" & MovementJoins &
                " WHERE m.cmc_slno = (SELECT MAX(cmc_slno) FROM chartmovement WHERE ptno = m.ptno) AND m.inorout = @type" &
                " AND (@from IS NULL OR m.cmd_date BETWEEN @from AND @to) AND (IFNULL(@ptno, '') = '' OR m.ptno = @ptno) ORDER BY m.cmd_date",
                "@type", type, "@from", DateOrNull(fromdate), "@to", DateOrNull(todate), "@ptno", ptno)
        End Function

        ' The movements of one chart's trail, oldest first.
        Public Function GetChartTrack(ByVal refno As String, ByVal ptno As String) As DataTable
            ' refno is matched against cmc_checkinslno. Rows are ordered by cmc_slno, not by date.
            Return DataAccess.GetDataTable("SELECT m.cmd_date AS MOVEDATE, " & TypeName & " AS MOVETYPE, " & MovedTo & " AS MOVEDTO, m.inorout AS INOROUT," &
                " IFNULL(m.cmc_remark, '') AS REMARK, IFNULL(m.us_code, '') AS USERCODE FROM chartmovement m" & MovementJoins &
                " WHERE m.cmc_checkinslno = @refno AND m.ptno = @ptno ORDER BY m.cmc_slno", "@refno", refno, "@ptno", ptno)
        End Function

        ''' <summary>
        ''' Returns only doctors with doc_status 'Y', ordered by name.
        ''' </summary>
        Public Function FillDoctor() As DataTable
            Return DataAccess.GetDataTable("SELECT doc_name AS Doc_Name, do_code AS Do_Code FROM doctor WHERE doc_status = 'Y' ORDER BY doc_name")
        End Function

        ' The doctors the patient visited that day, those of this records outlet first.
        Public Function LoadDoctor(ByVal ptno As String, ByVal visitDate As Date, ByVal mrdOutlet As String) As DataTable
            ' GROUP BY lists each doctor once even when the patient had several visits that day.
            ' The comparison 'd.ou_code = @mrd' is 1 on a match, so DESC puts this outlet's
            ' doctors first. date() compares calendar days, so the time part of visitDate does not
            ' matter.
            Return DataAccess.GetDataTable("SELECT d.doc_name AS Doc_Name, d.do_code AS Do_Code, d.ou_code AS ou_code FROM visit v JOIN doctor d ON d.do_code = v.do_code" &
                " WHERE v.ptno = @ptno AND date(v.vsd_date) = date(@visitdate) GROUP BY d.do_code ORDER BY d.ou_code = @mrd DESC, d.doc_name",
                "@ptno", ptno, "@visitdate", visitDate, "@mrd", mrdOutlet)
        End Function

        ' The help desks (of this records outlet) of the doctors the patient visited that day; dooucode is "doctor|outlet".
        Public Function Loadhelpdesk(ByVal ptno As String, ByVal visitDate As Date, ByVal mrdOutlet As String) As DataTable
            ' Only maps under this records outlet count. Grouping by dooucode merges rows from
            ' repeated visits; for example, two visits to one doctor give one row per help desk.
            Return DataAccess.GetDataTable("SELECT h.ouc_desc || ' - ' || d.doc_name AS Doc_Name, d.do_code || '|' || h.ou_code AS dooucode" &
                " FROM visit v JOIN doctor d ON d.do_code = v.do_code JOIN outletmap om ON om.om_docode = d.do_code JOIN outlet h ON h.ou_code = om.om_oucode" &
                " WHERE v.ptno = @ptno AND date(v.vsd_date) = date(@visitdate) AND om.om_mrdoucode = @mrd GROUP BY dooucode ORDER BY Doc_Name",
                "@ptno", ptno, "@visitdate", visitDate, "@mrd", mrdOutlet)
        End Function

        ' How many maps tie the doctor to a help desk of this records outlet.
        Public Function CheckOutletmap(ByVal docode As String, ByVal mrdOutlet As String) As Integer
            ' A result of 0 means the doctor has no help desk under this outlet.
            Return CInt(DataAccess.ExecuteScalar("SELECT count(*) FROM outletmap WHERE om_docode = @docode AND om_mrdoucode = @mrd", "@docode", docode, "@mrd", mrdOutlet))
        End Function

        Public Function GetGeneralOutLets(ByVal condition As String) As DataTable
            ' The caller supplies the whole filter text after WHERE, including any ORDER BY, as
            ' the tests do.
            Return DataAccess.GetDataTable("SELECT ouc_desc, ou_code FROM outlet WHERE " & condition)
        End Function

        ' Whether the chart's latest movement for that visit already went to that type (and doctor).
        Public Function GetLastCheckin(ByVal ptno As String, ByVal vscslno As String, ByVal cmctype As String, ByVal docode As String) As Boolean
            ' Only the visit's single latest movement is checked. An empty or Nothing docode skips
            ' the doctor test, and a visit with no movements gives False.
            Return CLng(DataAccess.ExecuteScalar("SELECT count(*) FROM chartmovement WHERE cmc_slno =" &
                " (SELECT MAX(cmc_slno) FROM chartmovement WHERE ptno = @ptno AND vsc_slno = @vscslno)" &
                " AND cmc_type = @cmctype AND (IFNULL(@docode, '') = '' OR do_code = @docode)",
                "@ptno", ptno, "@vscslno", vscslno, "@cmctype", cmctype, "@docode", docode)) > 0
        End Function

        ' Checks the charts in at their destinations; each starts a new trail.
        Public Sub SaveCheckIn(ByVal list As List(Of ChartmovementDto), ByVal user As String, ByVal hospital As String)
            ' Passing Nothing as inorout makes each row take its DTO's IN/OUT value and start a
            ' new trail.
            SaveMovements(list, user, Nothing, hospital)
        End Sub

        ' Moves the charts IN or OUT (inorout), each continuing the trail of its DTO's checkinslno.
        Public Sub SaveCheckOut(ByVal list As List(Of ChartmovementDto), ByVal user As String, ByVal inorout As String, ByVal hospital As String)
            ' inorout overrides each DTO's own value, and the DTO's checkinslno keeps the row on
            ' its existing trail.
            SaveMovements(list, user, inorout, hospital)
        End Sub

        ' With inorout Nothing, a new trail and each DTO's own IN/OUT; a movement without a type takes its outlet's.
        Private Sub SaveMovements(ByVal list As List(Of ChartmovementDto), ByVal user As String, ByVal inorout As String, ByVal hospital As String)
            ' An empty @cmctype falls back to the ouc_type of the reqoucode outlet, or '' if there
            ' is none. A null @checkinslno becomes max(cmc_slno)+1; for example, if the highest is
            ' 7, the new trail is 8.
            Using con As SqliteConnection = DataAccess.OpenConnection(), tran As SqliteTransaction = con.BeginTransaction(),
                  cmd As New SqliteCommand("INSERT INTO chartmovement (ptno, vsc_slno, cmc_type, do_code, ou_code, inorout, cmc_checkinslno, cmd_date," &
                    " cmc_remark, us_code, mh_code, req_oucode, current_oucode) VALUES (@ptno, @vscslno," &
                    " COALESCE(NULLIF(@cmctype, ''), (SELECT ouc_type FROM outlet WHERE ou_code = @reqoucode), ''), @docode, @oucode, @inorout," &
                    " IFNULL(@checkinslno, (SELECT IFNULL(MAX(cmc_slno), 0) + 1 FROM chartmovement)), @date, @remark, @user, @hospital, @reqoucode, @currentoucode)", con, tran)
                ' All rows share one command and one transaction. A failing insert throws before
                ' Commit, and disposing the uncommitted transaction rolls back this list's earlier
                ' rows.
                For Each dto As ChartmovementDto In list
                    ' For check-in, @checkinslno is forced to Nothing even when the DTO carries a
                    ' value. Each row reads Date.Now separately.
                    DataAccess.AddParameters(cmd, {"@ptno", dto.Ptno, "@vscslno", dto.vscslno, "@cmctype", dto.cmctype, "@docode", dto.docode,
                        "@oucode", dto.Movetooucode, "@inorout", If(inorout, dto.inorout), "@checkinslno", If(inorout Is Nothing, Nothing, dto.checkinslno),
                        "@date", Date.Now, "@remark", dto.cmcremark, "@user", user, "@hospital", hospital, "@reqoucode", dto.reqoucode, "@currentoucode", dto.currentoucode})
                    cmd.ExecuteNonQuery()
                Next
                tran.Commit()
            End Using
        End Sub
    End Class
End Namespace
