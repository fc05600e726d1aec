Imports Cylaza.Mediware.CAS.Domain
Imports Mono.Data.Sqlite

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>The insurance desk's reimbursements: the bills, the document checklist and each stage's save.</summary>
    Public Class InsuranceBLL

        ''' <summary>The signed-in hospital's number of decimal places for amounts.</summary>
        Public Function FormatDecimal() As String
            Dim cr As New Criteria
            cr.GetCriteria()
            Return Table("SELECT decimals FROM hospital WHERE @mhcode = '' OR mhcode = @mhcode ORDER BY mhcode LIMIT 1", "@mhcode", cr.mhcode).Rows(0)(0).ToString
        End Function

        ''' <summary>The next reimbursement number, six digits; "0" while none has been issued.</summary>
        Public Function GetReimbursmentNo() As String
            Dim last As Object = Table("SELECT MAX(CAST(rei_no AS INTEGER)) FROM reimbursment").Rows(0)(0)
            If IsDBNull(last) Then Return "0"
            Return Format(CLng(last) + 1, "000000")
        End Function

        ''' <summary>The bill of that serial number and type dated from fdte to tdte; flag "Y": only when it has a reimbursement, "All": any.</summary>
        Public Function GetBillDetailsInd(fdte As Date, tdte As Date, ptno As String, billno As String, cucode As String, billslno As String, billtype As String, flag As String) As DataTable
            Return Table("SELECT p.sac_alias AS SAC_ALIAS, p.ptc_ptname, b.billno AS Billno, c.cuc_name, d.doc_name, b.pt_no, b.billdate AS Billdate, b.billslno AS Billslno, b.bltype" &
                " FROM bill b JOIN patient p ON p.pt_no = b.pt_no LEFT JOIN doctor d ON d.doc_code = b.doc_code LEFT JOIN customer c ON c.cuc_code = b.cuc_code" &
                " WHERE b.billdate BETWEEN @fdte AND @tdte AND b.billslno = @billslno AND b.bltype = @billtype" &
                " AND (@ptno = '' OR b.pt_no = @ptno) AND (@billno = '' OR b.billno = @billno) AND (@cucode = '' OR b.cuc_code = @cucode)" &
                " AND (@flag <> 'Y' OR EXISTS (SELECT 1 FROM reimbursment r WHERE r.rei_moduleslno = b.billslno AND r.rei_billtype = b.bltype))",
                "@fdte", DateText(fdte), "@tdte", DateText(tdte), "@billslno", billslno, "@billtype", billtype,
                "@ptno", ptno, "@billno", billno, "@cucode", cucode, "@flag", flag)
        End Function

        ''' <summary>The IP admission of a discharge bill, its date as dd/MM/yyyy.</summary>
        Public Function GetIpnoFromDisbillmastSlno(billslno As String) As DataSet
            Dim ds As New DataSet
            ds.Tables.Add(Table("SELECT a.ipd_no, strftime('%d/%m/%Y', a.ipd_date) AS ipd_date FROM bill b JOIN admission a ON a.ipd_no = b.ipd_no" &
                " WHERE b.billslno = @billslno AND b.bltype = 'IPC'", "@billslno", billslno))
            Return ds
        End Function

        ''' <summary>The checklist items of that type whose cancelled flag is the one given ("N": the active ones).</summary>
        Public Function GetCheckList(type As String, itemcode As String, itemname As String, cancelled As String) As DataTable
            Return Table("SELECT inscl_itemcode AS INSCL_ITEMCODE, inscl_itemname AS INSCL_ITEMNAME FROM checklist" &
                " WHERE inscl_type = @type AND inscl_cancel = @cancelled AND (@itemcode = '' OR inscl_itemcode = @itemcode)" &
                " AND (@itemname = '' OR inscl_itemname = @itemname) ORDER BY inscl_itemcode",
                "@type", type, "@cancelled", cancelled, "@itemcode", itemcode, "@itemname", itemname)
        End Function

        ''' <summary>
        ''' One row per document of the bill's reimbursement whose status dis_mode names (SEL: received, C: processed,
        ''' A: acknowledged, Y: returned), with its flags, the reimbursement's remarks and dates (dd/MM/yyyy), the doctor,
        ''' the bill's amount and the patient. The page asks for documents ("D") of requests ("REQ") only.
        ''' </summary>
        Public Function GetBillDetailsIndmode(fdte As Date, tdte As Date, ptno As String, billno As String, billslno As String, billtype As String,
                                              dis_mode As String, listtype As String, moduletype As String, flag As String) As DataTable
            Return Table("SELECT r.rei_no AS ri_no, r.ric_remarks AS ric_Remarks, r.ric_checkremarks, r.ric_ackremarks, r.ric_returnremarks," &
                " c.inscl_itemcode AS INSCL_ITEMCODE, c.inscl_itemname AS INSCL_ITEMNAME, t.recv, t.chk, t.ack, t.ret," &
                " strftime('%d/%m/%Y', r.rei_recvdate) AS RID_RECVDDATE, strftime('%d/%m/%Y', r.rei_duedate) AS RID_DUEDATE, d.doc_name, b.credit, p.ptc_ptname" &
                " FROM reimbursment r JOIN reimbursmentdetl t ON t.rei_no = r.rei_no JOIN checklist c ON c.inscl_itemcode = t.itemcode" &
                " JOIN bill b ON b.billslno = r.rei_moduleslno AND b.bltype = r.rei_billtype JOIN patient p ON p.pt_no = b.pt_no" &
                " LEFT JOIN doctor d ON d.doc_code = b.doc_code" &
                " WHERE b.billdate BETWEEN @fdte AND @tdte AND r.rei_moduleslno = @billslno AND r.rei_billtype = @billtype AND r.rei_status = @status" &
                " AND (@ptno = '' OR r.rei_ptno = @ptno) AND (@billno = '' OR b.billno = @billno) ORDER BY c.inscl_itemcode",
                "@fdte", DateText(fdte), "@tdte", DateText(tdte), "@billslno", billslno, "@billtype", billtype,
                "@status", If(dis_mode = "SEL", "R", dis_mode), "@ptno", ptno, "@billno", billno)
        End Function

        ''' <summary>The patient's name, address, phone and e-mail address.</summary>
        Public Function GetMailDetailsForReimbursement(ptno As String) As DataTable
            Return Table("SELECT ptc_ptname AS PTC_PTNAME, add1 AS ADD1, add2 AS ADD2, ptc_prphone AS PTC_PRPHONE, email AS EMAIL FROM patient WHERE pt_no = @ptno", "@ptno", ptno)
        End Function

        ''' <summary>
        ''' Saves a stage: "REQ" receives a new reimbursement numbered head.rei_no with det.itemcode's documents;
        ''' "CHK", "ACK" and "RET" mark det.itemcode processed, acknowledged or returned in the reimbursement numbered
        ''' head.rei_no. After "ACK", det.rei_recvd and det.rei_ackd hold the flags of every document it received.
        ''' False when no reimbursement was saved or found.
        ''' </summary>
        Public Function InsertReimbursmentDetl(head As ReimbursmentDto, det As ReimbursmentdetlDto, mode As String) As Boolean
            Dim saved As Integer
            Dim documentStatement As String
            Using cn As SqliteConnection = Open(), tx As SqliteTransaction = cn.BeginTransaction()
                If mode = "REQ" Then
                    saved = Execute(cn, "INSERT OR IGNORE INTO reimbursment (rei_no, rei_moduleslno, rei_billtype, rei_ptno, mhcode, rei_date, rei_recvdate," &
                        " rei_recvuscode, rei_duedate, rei_status, ric_remarks) VALUES (@no, @slno, @type, @ptno, @mhcode, @date, @recvdate, @uscode, @duedate, @status, @remarks)",
                        "@no", head.rei_no, "@slno", head.rei_moduleslno, "@type", head.rei_billtype, "@ptno", head.rei_ptno, "@mhcode", head.mhcode,
                        "@date", DateText(head.rei_Date), "@recvdate", DateText(head.rei_Recvdate), "@uscode", head.rei_Recvuscode,
                        "@duedate", DateText(head.rei_duedate), "@status", head.rei_status, "@remarks", head.rei_remarks)
                    documentStatement = "INSERT INTO reimbursmentdetl (rei_no, itemcode, recv) VALUES (@no, @code, 'Y')"
                Else
                    Dim columns, uscode, flag As String, stageDate As Date
                    Select Case mode
                        Case "CHK"
                            columns = "rei_chkdate = @date, rei_chkuscode = @uscode, ric_checkremarks = @remarks"
                            stageDate = head.rei_chkdate : uscode = head.rei_chkuscode : flag = "chk"
                        Case "ACK"
                            columns = "rei_ackdate = @date, rei_ackuscode = @uscode, ric_ackremarks = @remarks"
                            stageDate = head.rei_ackdate : uscode = head.rei_ackuscode : flag = "ack"
                        Case "RET"
                            columns = "rei_returdate = @date, rei_returuscode = @uscode, ric_returnremarks = @remarks, rei_payment = @payment, rei_payedamt = @amount"
                            stageDate = head.rei_returdate : uscode = head.rei_returuscode : flag = "ret"
                        Case Else
                            Return False
                    End Select
                    saved = Execute(cn, "UPDATE reimbursment SET rei_status = @status, " & columns & " WHERE rei_no = @no",
                        "@status", head.rei_status, "@date", DateText(stageDate), "@uscode", uscode, "@remarks", head.rei_remarks,
                        "@payment", head.rei_payment, "@amount", head.rei_payedamt, "@no", head.rei_no)
                    documentStatement = "UPDATE reimbursmentdetl SET " & flag & " = 'Y' WHERE rei_no = @no AND itemcode = @code"
                End If
                If saved > 0 Then
                    For Each code As String In det.itemcode
                        Execute(cn, documentStatement, "@no", head.rei_no, "@code", code)
                    Next
                End If
                If saved > 0 AndAlso mode = "ACK" Then
                    det.rei_recvd.Clear()
                    det.rei_ackd.Clear()
                    For Each row As DataRow In Table(cn, "SELECT recv, ack FROM reimbursmentdetl WHERE rei_no = @no AND recv = 'Y' ORDER BY itemcode", "@no", head.rei_no).Rows
                        det.rei_recvd.Add(row("recv"))
                        det.rei_ackd.Add(row("ack"))
                    Next
                End If
                tx.Commit()
            End Using
            Return saved > 0
        End Function

    End Class
End Namespace
