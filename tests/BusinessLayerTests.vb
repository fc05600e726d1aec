Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The business layer's rules, each on a fresh database made from schema.sql.</summary>
Public Class BusinessLayerTests
    Private ReadOnly _bll As New InsuranceBLL
    ''' <summary>
    ''' Bounds of every bill-date filter below; DateText makes them yyyy-MM-dd text, so BETWEEN
    ''' compares them in order and includes both ends.
    ''' </summary>
    Private ReadOnly _from As New Date(2026, 12, 1)
    Private ReadOnly _to As New Date(2026, 12, 31)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts on a rebuilt database; the
    ''' assembly attribute runs tests one at a time because they all share one database file.
    ''' </summary>
    Public Sub New()
        TestSite.FreshDatabase()
    End Sub

    ''' <summary>
    ''' Saves a "REQ" stage for bill 1001 of type IPC with status "R", received today and due in
    ''' seven days; it is False when the number is taken, because the insert is INSERT OR IGNORE.
    ''' </summary>
    Private Function Receive(number As String, ParamArray items() As String) As Boolean
        Dim head As New ReimbursmentDto With {.rei_no = number, .rei_moduleslno = "1001", .rei_billtype = "IPC", .rei_ptno = "PT26000001",
            .mhcode = "H001", .rei_Date = Date.Today, .rei_Recvdate = Date.Today, .rei_Recvuscode = "U01", .rei_duedate = Date.Today.AddDays(7),
            .rei_status = "R", .rei_remarks = "received at the desk"}
        Return _bll.InsertReimbursmentDetl(head, New ReimbursmentdetlDto With {.itemcode = items.ToList}, "REQ")
    End Function

    ''' <summary>
    ''' Sets every stage date to today, so whichever one the mode reads is filled; it asserts the
    ''' save and returns det so that ACK's refilled flag lists can be checked.
    ''' </summary>
    Private Function Stage(mode As String, status As String, number As String, ParamArray items() As String) As ReimbursmentdetlDto
        Dim det As New ReimbursmentdetlDto With {.itemcode = items.ToList}
        Dim head As New ReimbursmentDto With {.rei_no = number, .rei_status = status, .rei_remarks = mode & " remarks", .rei_chkdate = Date.Today,
            .rei_ackdate = Date.Today, .rei_returdate = Date.Today, .rei_payment = "Y", .rei_payedamt = 1250.5D}
        Assert.True(_bll.InsertReimbursmentDetl(head, det, mode))
        Return det
    End Function

    ''' <summary>
    ''' The documents of bill 1001's reimbursement for that patient whose status dis_mode names.
    ''' </summary>
    Private Function Documents(dis_mode As String) As DataTable
        Return _bll.GetBillDetailsIndmode(_from, _to, "PT26000001", "", "1001", "IPC", dis_mode, "D", "REQ", "Y")
    End Function

    <Fact>
    Public Sub NumbersFollowTheLastIssued()
        ' With no reimbursement, MAX is NULL and the answer is "0"; after 000001 it is 1 + 1,
        ' formatted "000002".
        Assert.Equal("0", _bll.GetReimbursmentNo())
        Assert.True(Receive("000001", "D001"))
        Assert.Equal("000002", _bll.GetReimbursmentNo())
    End Sub

    <Fact>
    Public Sub BillLookUpKeepsToItsDatesTypeAndFlag()
        ' Flag "All" skips the EXISTS test, so the bill is found before any reimbursement.
        Dim bill As DataRow = _bll.GetBillDetailsInd(_from, _to, "", "", "", "1001", "IPC", "All").Rows(0)
        Assert.Equal({"Mr.", "John Mathew", "IPB/26/0001", "Star Health Insurance", "Dr. Suresh Kumar", "PT26000001"},
                     {bill("SAC_ALIAS"), bill("ptc_ptname"), bill("Billno"), bill("cuc_name"), bill("doc_name"), bill("pt_no")})
        Assert.Equal(New Date(2026, 12, 5), bill("Billdate"))
        ' A wrong bill type, or a range that ends the day before the bill, finds nothing, while a
        ' range that ends on the bill's own day includes it.
        Assert.Empty(_bll.GetBillDetailsInd(_from, _to, "", "", "", "1001", "OPC", "All").Rows)
        Assert.Empty(_bll.GetBillDetailsInd(_from, New Date(2026, 12, 4), "", "", "", "1001", "IPC", "All").Rows)
        Assert.Equal(1, _bll.GetBillDetailsInd(_from, New Date(2026, 12, 5), "", "", "", "1001", "IPC", "All").Rows.Count)
        ' With flag "Y", the bill appears only once a reimbursement points at its serial number
        ' and type.
        Assert.Empty(_bll.GetBillDetailsInd(_from, _to, "", "", "", "1001", "IPC", "Y").Rows)
        Receive("000001", "D001")
        Assert.Equal(1, _bll.GetBillDetailsInd(_from, _to, "", "", "", "1001", "IPC", "Y").Rows.Count)
        ' strftime rewrites the admission date as dd/MM/yyyy; a serial number without a matching
        ' IPC bill gives an empty table.
        Assert.Equal("01/12/2026", _bll.GetIpnoFromDisbillmastSlno("1001").Tables(0).Rows(0)("ipd_date"))
        Assert.Empty(_bll.GetIpnoFromDisbillmastSlno("2001").Tables(0).Rows)
    End Sub

    <Fact>
    Public Sub CheckListHoldsTheActiveItemsOfItsType()
        ' Database.Table runs any statement; cancelling D004 shows that only items with cancel
        ' flag "N" come back, in item-code order.
        Database.Table("UPDATE checklist SET inscl_cancel = 'Y' WHERE inscl_itemcode = 'D004'")
        Dim items As DataTable = _bll.GetCheckList("DOC", "", "", "N")
        Assert.Equal({"D001", "D002", "D003"}, items.Rows.Cast(Of DataRow).Select(Function(r) r("INSCL_ITEMCODE").ToString))
        Assert.Empty(_bll.GetCheckList("LAB", "", "", "N").Rows)
    End Sub

    <Fact>
    Public Sub EachStageMarksItsDocumentsAndMovesTheStatus()
        ' Three documents are received, and since "SEL" maps to status "R", all three list in
        ' item-code order.
        Assert.True(Receive("000001", "D001", "D002", "D003"))
        Dim received As DataTable = Documents("SEL")
        Assert.Equal({"D001", "D002", "D003"}, received.Rows.Cast(Of DataRow).Select(Function(r) r("INSCL_ITEMCODE").ToString))
        Dim first As DataRow = received.Rows(0)
        Assert.Equal({"000001", "Y", "N", "received at the desk", Date.Today.ToString("dd/MM/yyyy"), Date.Today.AddDays(7).ToString("dd/MM/yyyy")},
                     {first("ri_no"), first("recv"), first("chk"), first("ric_Remarks"), first("RID_RECVDDATE"), first("RID_DUEDATE")})
        ' credit comes from the bill, joined by serial number and type.
        Assert.Equal({"Dr. Suresh Kumar", "John Mathew", "45000"}, {first("doc_name"), first("ptc_ptname"), first("credit").ToString})

        ' Processing D001 and D002 moves the status to "C", so "SEL" finds nothing, and only those
        ' two rows get chk = 'Y'.
        Stage("CHK", "C", "000001", "D001", "D002")
        Assert.Empty(Documents("SEL").Rows)
        Assert.Equal({"Y", "Y", "N"}, Documents("C").Rows.Cast(Of DataRow).Select(Function(r) r("chk").ToString))
        Assert.Equal("CHK remarks", Documents("C").Rows(0)("ric_checkremarks"))

        ' After ACK the lists are refilled from every received document in item-code order, so all
        ' recv flags are "Y" while D003's ack stays "N".
        Dim acknowledged As ReimbursmentdetlDto = Stage("ACK", "A", "000001", "D001", "D002")
        Assert.Equal({"Y", "Y", "Y"}, acknowledged.rei_recvd)
        Assert.Equal({"Y", "Y", "N"}, acknowledged.rei_ackd)
        Assert.Equal("ACK remarks", Documents("A").Rows(0)("ric_ackremarks"))

        ' RET marks only D001 and also stores the payment flag and amount, read back from the
        ' table.
        Stage("RET", "Y", "000001", "D001")
        Dim returned As DataTable = Documents("Y")
        Assert.Equal({"Y", "N", "N"}, returned.Rows.Cast(Of DataRow).Select(Function(r) r("ret").ToString))
        Assert.Equal("RET remarks", returned.Rows(0)("ric_returnremarks"))
        Dim payment As DataRow = Database.Table("SELECT rei_payment, rei_payedamt FROM reimbursment WHERE rei_no = '000001'").Rows(0)
        Assert.Equal({"Y", "1250.5"}, {payment(0).ToString, payment(1).ToString})
    End Sub

    <Fact>
    Public Sub NothingSavedOrFoundIsFalse()
        Assert.True(Receive("000001", "D001"))
        ' A second REQ under a taken number inserts nothing, so it is False and adds no document.
        Assert.False(Receive("000001", "D002"))
        Dim det As New ReimbursmentdetlDto With {.itemcode = {"D001"}.ToList}
        ' CHK on a number never issued updates no row, and an unknown mode returns False before
        ' any write.
        Assert.False(_bll.InsertReimbursmentDetl(New ReimbursmentDto With {.rei_no = "000002", .rei_status = "C"}, det, "CHK"))
        Assert.False(_bll.InsertReimbursmentDetl(New ReimbursmentDto With {.rei_no = "000001", .rei_status = "X"}, det, "XYZ"))
        ' The first reimbursement keeps its single document, still unprocessed.
        Assert.Equal({"D001"}, Documents("SEL").Rows.Cast(Of DataRow).Select(Function(r) r("INSCL_ITEMCODE").ToString))
        Assert.Equal("N", Documents("SEL").Rows(0)("chk"))
    End Sub

    <Fact>
    Public Sub HospitalsMatchTheSignedInCode()
        ' Only one hospital has code H001; its port and ssl flag come back converted to the DTO's
        ' types.
        Dim hospital As HospitalDto = Assert.Single(New HospitalBLL().Retrieve(New Criteria With {.mhcode = "H001"}))
        Assert.Equal({"City General Hospital", "127.0.0.1", "0"}, {hospital.HospitalName, hospital.mailserverip, hospital.sslenable})
        Assert.Equal(2525, hospital.smtpport)
        ' An empty code matches every hospital, of which this database has one; an unknown code
        ' matches none.
        Assert.Single(New HospitalBLL().Retrieve(New Criteria))
        Assert.Empty(New HospitalBLL().Retrieve(New Criteria With {.mhcode = "H999"}))
    End Sub

    <Fact>
    Public Sub DatesParseInExactlyTheirFormat()
        Dim value As Date
        ' The exact parse accepts a leap day only in a leap year, and it rejects both an
        ' impossible day and text in another format.
        Assert.True(New GenFunction().ConvertToDate("29/02/2028", value, "dd/MM/yyyy"))
        Assert.Equal(New Date(2028, 2, 29), value)
        Assert.False(New GenFunction().ConvertToDate("31/02/2026", value, "dd/MM/yyyy"))
        Assert.False(New GenFunction().ConvertToDate("2026-12-01", value, "dd/MM/yyyy"))
    End Sub
End Class
