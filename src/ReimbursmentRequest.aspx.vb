#Region "Imports"

Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.Page
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Text
Imports System.Net.Mail
Imports System.Net
Imports System.Web.HttpServerUtility
Imports System.IO

Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web.SessionState

#End Region

Partial Public Class Insurance_ReimbursmentRequest
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

#Region "Declarations"
    ''' <summary>
    ''' Bill serial number from the query string; it is only set on the first load, because every
    ''' postback builds a new page instance, so later handlers read hdn_serialno instead.
    ''' </summary>
    Dim Billslno As String
    Dim Billtype As String
    ''' <summary>
    ''' The From and To dates arrive as dd/MM/yyyy text in the query string, and _fdte and _tdte
    ''' hold their parsed values. GotoSendMail parses them again because instance fields do not
    ''' survive a postback.
    ''' </summary>
    Private strFdte As String
    Dim strTdte As String
    Dim _fdte As Date
    Dim _tdte As Date
    ''' <summary>
    ''' These two dates are parsed from the received-date and due-date text boxes in btSave_Click
    ''' and checked there before they are copied into the header record.
    ''' </summary>
    Dim duedate As Date
    Dim rcvdate As Date
    Dim strcondn As String
    ''' <summary>
    ''' ipset holds the admission lookup for IPC bills. chkset holds the document checklist bound to
    ''' grdlist. dsdata holds the bill header row that fills the labels.
    ''' </summary>
    Dim ipset As New DataSet
    Dim chkset As New DataTable
    Dim dsdata As New DataTable
    ''' <summary>
    ''' Stage code passed to GetBillDetailsIndmode: SEL for the REQR and REQ forms, C for CHK, A for
    ''' ACK and Y for RET. It stays Nothing when FormType matches none of these.
    ''' </summary>
    Dim dis_mode As String
    Private _genfn As New GenFunction
    Private _bll As New InsuranceBLL
#End Region

#Region "Functions"

    ''' <summary>
    ''' Returns the request's profile object typed as DefaultProfile, so markup and code can use it
    ''' without casting.
    ''' </summary>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return Context.Profile
        End Get
    End Property
    ''' <summary>
    ''' Returns the running application object cast to the site's global_asax type.
    ''' </summary>
    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return Context.ApplicationInstance
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The session check runs before anything else, on both the first load and every postback.
        Dim _genFun As New GenFunction
        _genFun.CheckSession()
        If Not IsPostBack Then
            hdndecimal.Value = _bll.FormatDecimal()
            Dim remno As String
            ' The next reimbursement number comes from the business layer. When it returns Nothing
            ' or "0", the page falls back to "000001", which may be replaced later by the ri_no of
            ' an existing detail row.
            remno = _bll.GetReimbursmentNo()
            If Not remno Is Nothing AndAlso remno <> "0" Then
                txt_reimbursmentno.Value = remno
            Else
                txt_reimbursmentno.Value = "000001"
            End If
            hdn_mail.Value = ""
            Billslno = Request("BillSlno")
            Billtype = Request("Billtype")
            ' ToString on a missing query value throws, so Fdte and Tdte must always be present in
            ' the URL that opens this page.
            strFdte = Request("Fdte").ToString
            strTdte = Request("Tdte").ToString
            hdntdte.Value = strTdte
            ' If either date fails to parse, Exit Sub leaves the whole handler, so nothing below
            ' it runs, including the DatePicker script registration at the end.
            If Not _genfn.ConvertToDate(strFdte, _fdte, "dd/MM/yyyy") Then
                ShowMessage("Error in From Date")
                Exit Sub
            End If
            If Not _genfn.ConvertToDate(strTdte, _tdte, "dd/MM/yyyy") Then
                ShowMessage("Error in To Date")
                Exit Sub
            End If
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim l As Decimal
            strcondn = " where Billslno='" & Billslno & "' and bltype='" & Billtype & "'"
            ' The REQR (receiving) form asks for bills with the "All" filter, and every other form
            ' asks with "Y". The same split is repeated for the detail query further down.
            If Request("FormType") = "REQR" Then
                dsdata = _bll.GetBillDetailsInd(_fdte, _tdte, "", "", "", Billslno, Billtype, "All")
            Else
                dsdata = _bll.GetBillDetailsInd(_fdte, _tdte, "", "", "", Billslno, Billtype, "Y")
            End If

            If Not dsdata Is Nothing Then
                If dsdata.Rows.Count > 0 Then
                    divLbl_PatientName.InnerText = dsdata.Rows(0).Item("SAC_ALIAS").ToString
                    ' Separator between the alias and the patient name. A blank alias, or one
                    ' ending in ".", gets only a space; any other alias gets ". ". For example,
                    ' "Mr" gives "Mr. NAME" and "Mr." gives "Mr. NAME". OrElse ensures Last() is
                    ' never called on an empty string.
                    If (dsdata.Rows(0).Item("SAC_ALIAS").ToString.Trim() = "" OrElse dsdata.Rows(0).Item("SAC_ALIAS").ToString.Trim().Last() = ".") Then
                        divLbl_PatientName.InnerText = divLbl_PatientName.InnerText & " " & (dsdata.Rows(0).Item("ptc_ptname"))
                    Else
                        divLbl_PatientName.InnerText = divLbl_PatientName.InnerText & ". " & (dsdata.Rows(0).Item("ptc_ptname"))
                    End If
                    divLbl_Billno.InnerText = IIf(IsDBNull(dsdata.Rows(0).Item("Billno")), "", dsdata.Rows(0).Item("Billno"))
                    divLbl_Customer.InnerText = IIf(IsDBNull(dsdata.Rows(0).Item("Cuc_name")), "", dsdata.Rows(0).Item("cuc_name"))
                    divLbl_DoctorName.InnerText = IIf(IsDBNull(dsdata.Rows(0).Item("doc_name")), "", dsdata.Rows(0).Item("doc_name"))
                    ' The label reads as the patient number, then " /", then IP for IPC bills or
                    ' OP for anything else. Later code takes its first ten characters as the
                    ' patient number, which matches only when pt_no is ten characters long, e.g.
                    ' "P000012345 /IP" becomes "P000012345".
                    divLbl_pId.InnerText = IIf(IsDBNull(dsdata.Rows(0).Item("pt_no")), "", dsdata.Rows(0).Item("pt_no")) & " /" & IIf(Billtype = "IPC", "IP", "OP")

                    ' The bill date is shown and stored in hdnfdte as dd/MM/yyyy only when the
                    ' column is not null; otherwise both keep their markup values.
                    If Not IsDBNull(dsdata.Rows(0).Item("Billdate")) Then
                        Dim billdate As DateTime
                        billdate = CType(dsdata.Rows(0).Item("Billdate"), DateTime)
                        divLbl_Billdate.InnerText = IIf(IsDBNull(dsdata.Rows(0).Item("Billdate")), "", Format(billdate, "dd/MM/yyyy"))
                        hdnfdte.Value = IIf(IsDBNull(dsdata.Rows(0).Item("Billdate")), "", Format(billdate, "dd/MM/yyyy"))
                    End If
                    ' These hidden fields carry the bill serial, the patient number and the bill
                    ' type across postbacks for the save and mail steps.
                    hdn_serialno.Value = IIf(IsDBNull(dsdata.Rows(0).Item("Billslno")), "", dsdata.Rows(0).Item("Billslno"))
                    hdnptno.Value = IIf(IsDBNull(dsdata.Rows(0).Item("pt_no")), "", dsdata.Rows(0).Item("pt_no"))
                    bltype.Value = IIf(IsDBNull(dsdata.Rows(0).Item("bltype")), "", dsdata.Rows(0).Item("bltype"))
                    ' The admission date is looked up only for IPC bills, by bill serial, and
                    ' shown as it comes from the first row.
                    If Billtype = "IPC" Then
                        ipset = _bll.GetIpnoFromDisbillmastSlno(hdn_serialno.Value)
                        If Not ipset Is Nothing Then
                            If ipset.Tables(0).Rows.Count > 0 Then
                                divLbl_admitteddate.InnerText = IIf(IsDBNull(ipset.Tables(0).Rows(0).Item("ipd_date")), "", ipset.Tables(0).Rows(0).Item("ipd_date"))
                            End If
                        End If
                    End If
                    ' The document checklist is the list of items the grid shows. If it is empty
                    ' or missing, the page shows the "No document type found." message and loads
                    ' no detail status.
                    chkset = _bll.GetCheckList("DOC", "", "", "N")
                    If Not chkset Is Nothing AndAlso chkset.Rows.Count > 0 Then
                        ' SLNO is added as a text column and then overwritten with row positions 1
                        ' to n. For example, three checklist rows get 1, 2 and 3, so the default
                        ' value is never what is displayed.
                        Dim dc As New DataColumn("SLNO", GetType(String))
                        dc.DefaultValue = "SLNO"
                        chkset.Columns.Add(dc)
                        For j = 0 To chkset.Rows.Count - 1
                            chkset.Rows(j).Item("SLNO") = j + 1
                        Next
                        grdlist.DataSource = chkset
                        grdlist.DataBind()
                        ' Every stage's remark box and payment controls start disabled, and the
                        ' payment controls hidden. The FormType loop below then re-enables only
                        ' the controls of the current stage.
                        chk_payment.Enabled = False
                        txtRemarks.Enabled = False
                        txt_chkremarks.Enabled = False
                        txt_ackremarks.Enabled = False
                        txt_Returnremarks.Enabled = False
                        chk_payment.Visible = False
                        txtpayment.Visible = False
                        ' For each grid row, the FormType picks which checkbox column becomes
                        ' editable: received for REQR, checked for REQ, acknowledged for CHK, and
                        ' returned for ACK and RET. The inner column loop repeats the same
                        ' settings once per checklist column.
                        For j = 0 To grdlist.Rows.Count - 1
                            For i = 0 To chkset.Columns.Count - 1
                                If Request("FormType") = "REQR" Then
                                    hdprint.Style("display") = "none"
                                    dis_mode = "SEL"
                                    txtRemarks.Enabled = True
                                    CType(grdlist.Rows(j).FindControl("chk_received"), CheckBox).Enabled = True
                                ElseIf Request("FormType") = "REQ" Then
                                    dis_mode = "SEL"
                                    txt_chkremarks.Enabled = True
                                    CType(grdlist.Rows(j).FindControl("chk_checked"), CheckBox).Enabled = True
                                ElseIf Request("FormType") = "CHK" Then
                                    dis_mode = "C"
                                    txt_ackremarks.Enabled = True
                                    btnPrint.Visible = False
                                    CType(grdlist.Rows(j).FindControl("chk_acknowledged"), CheckBox).Enabled = True
                                    btSave.Text = "Acknowledge"
                                ElseIf Request("FormType") = "ACK" Then
                                    dis_mode = "A"
                                    txt_Returnremarks.Enabled = True
                                    btnPrint.Visible = False
                                    CType(grdlist.Rows(j).FindControl("chk_returned"), CheckBox).Enabled = True
                                    chk_payment.Enabled = True
                                    chk_payment.Visible = True
                                    txtpayment.Visible = True
                                ElseIf Request("FormType") = "RET" Then
                                    dis_mode = "Y"
                                    txt_Returnremarks.Enabled = True
                                    btnPrint.Visible = False
                                    CType(grdlist.Rows(j).FindControl("chk_returned"), CheckBox).Enabled = True
                                End If
                            Next
                        Next
                        Dim det As New DataTable
                        ' The saved detail rows for this bill are fetched with the stage code
                        ' chosen above, so the grid shows the ticks already recorded for earlier
                        ' stages.
                        If Request("FormType") = "REQR" Then
                            det = _bll.GetBillDetailsIndmode(_fdte, _tdte, divLbl_pId.InnerText.Substring(0, 10).Trim, "", hdn_serialno.Value, Request("Billtype"), dis_mode, "D", "REQ", "All")
                        Else
                            det = _bll.GetBillDetailsIndmode(_fdte, _tdte, divLbl_pId.InnerText.Substring(0, 10).Trim, "", hdn_serialno.Value, Request("Billtype"), dis_mode, "D", "REQ", "Y")
                        End If
                        If Not det Is Nothing Then
                            If det.Rows.Count > 0 Then
                                ' The four stage remarks are always taken from the first detail
                                ' row, whichever stage is open.
                                txtRemarks.Text = IIf(IsDBNull(det.Rows(0).Item("ric_Remarks")), "", det.Rows(0).Item("ric_Remarks"))
                                txt_chkremarks.Text = IIf(IsDBNull(det.Rows(0).Item("ric_checkremarks")), "", det.Rows(0).Item("ric_checkremarks"))
                                txt_ackremarks.Text = IIf(IsDBNull(det.Rows(0).Item("ric_ackremarks")), "", det.Rows(0).Item("ric_ackremarks"))
                                txt_Returnremarks.Text = IIf(IsDBNull(det.Rows(0).Item("ric_returnremarks")), "", det.Rows(0).Item("ric_returnremarks"))
                                ' Each grid row is compared with every detail row by item code.
                                ' The reimbursement number is overwritten on each pass, so it ends
                                ' as the ri_no of the last detail row.
                                For j = 0 To grdlist.Rows.Count - 1
                                    For k = 0 To det.Rows.Count - 1
                                        txt_reimbursmentno.Value = det.Rows(k).Item("ri_no")
                                        If CType(grdlist.Rows(j).FindControl("lbl_itemcode"), Label).Text = det.Rows(k).Item("INSCL_ITEMCODE") Then
                                            ' A detail row's flags tick the matching boxes. A
                                            ' "chk" of Y ticks both checked and acknowledged. The
                                            ' received and due dates are always read from the
                                            ' first detail row, not the matched one.
                                            If det.Rows(k).Item("recv") = "Y" Then
                                                CType(grdlist.Rows(j).FindControl("chk_received"), CheckBox).Checked = True
                                                txtRecvDate.Text = IIf(IsDBNull(det.Rows(0).Item("RID_RECVDDATE")), "", det.Rows(0).Item("RID_RECVDDATE"))
                                                txtExtndDate.Text = IIf(IsDBNull(det.Rows(0).Item("RID_DUEDATE")), "", det.Rows(0).Item("RID_DUEDATE"))
                                            End If
                                            If det.Rows(k).Item("chk") = "Y" Then
                                                CType(grdlist.Rows(j).FindControl("chk_checked"), CheckBox).Checked = True
                                                txtRecvDate.Text = IIf(IsDBNull(det.Rows(0).Item("RID_RECVDDATE")), "", det.Rows(0).Item("RID_RECVDDATE"))
                                                txtExtndDate.Text = IIf(IsDBNull(det.Rows(0).Item("RID_DUEDATE")), "", det.Rows(0).Item("RID_DUEDATE"))
                                                CType(grdlist.Rows(j).FindControl("chk_acknowledged"), CheckBox).Checked = True
                                            End If
                                            If det.Rows(k).Item("ack") = "Y" Then
                                                CType(grdlist.Rows(j).FindControl("chk_acknowledged"), CheckBox).Checked = True
                                            End If
                                            ' "ret" is trimmed before the comparison, unlike the
                                            ' other flags, so padded values such as "Y " still
                                            ' count as returned.
                                            If det.Rows(k).Item("ret").ToString.Trim = "Y" Then
                                                CType(grdlist.Rows(j).FindControl("chk_returned"), CheckBox).Checked = True
                                            End If
                                        End If
                                    Next
                                Next
                            End If
                        End If
                    Else
                        ShowMessage("No document type found.", True)
                    End If
                End If
            End If
            ' The request date shown is today's date, formatted dd/MM/yyyy.
            divLbl_ReqDate.InnerText = Format(Date.Now.Date, "dd/MM/yyyy")
        End If
        ' The date picker is re-registered on every request, postbacks included, so partial-page
        ' refreshes keep their picker widgets.
        RunScript("DatePicker();", False)
    End Sub

    ''' <summary>
    ''' When addScriptTag is True, the script is wrapped in a jQuery document-ready handler so it
    ''' runs only after the DOM has loaded.
    ''' </summary>
    Private Sub RunScript(Script As String, Optional addScriptTag As Boolean = False)
        If (addScriptTag = True) Then Script = "$(document).ready(function() {   " & Script & "});"
        ' The key is the current time to the second plus a random fraction from Rnd. Two blocks
        ' registered in the same request therefore get different keys, and the second is not
        ' skipped as a duplicate of the first.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), Date.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    ''' <summary>
    ''' An empty message clears and hides the message box. Any other text is inserted as HTML inside
    ''' a single-quoted script string, then shown, and, when bAutoHide is True, faded out after 4000
    ''' ms.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional bAutoHide As Boolean = True)
        Dim sScript As String
        If sMessage = "" Then
            sScript = "$('#divMessage').html('').hide();"
        Else
            sScript = "$('#divMessage').html('" & sMessage & "');" & _
            "$('#divMessage').show();"
            If bAutoHide Then sScript = sScript & "$('#divMessage').delay(4000).fadeOut('slow');"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), Date.Now.ToString("yyyyMMddHHmmss") & Rnd(500), sScript, True)
    End Sub

    ''' <summary>
    ''' Saves the current stage for the ticked documents. It validates the dates, checks e-mail for
    ''' the CHK form, builds a header record and a detail record, saves both with
    ''' InsertReimbursmentDetl, and then offers printing or sends the acknowledgement mail.
    ''' </summary>
    Protected Sub btSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSave.Click
        Dim i As Integer
        Dim cnt As Integer = 0
        Dim j As Integer
        Dim k As Integer
        Dim grid_itemcode As New ArrayList
        Dim head_rm As New ReimbursmentDto
        Dim det_rm As New ReimbursmentdetlDto
        ' This local declaration hides the page-level _bll, so this handler works through its own
        ' InsuranceBLL instance.
        Dim _bll As New InsuranceBLL
        Dim mode As String
        Dim r As Integer

        RunScript("$('#div_filteration').hide();", False)
        ' Validation only checks that both date boxes are filled. The ConvertToDate calls below
        ' then reject text that is not in dd/MM/yyyy form.
        If Validation() = False Then Exit Sub

        If Not _genfn.ConvertToDate(txtRecvDate.Text.Trim(), rcvdate, "dd/MM/yyyy") Then
            RunScript("ShowError('Warning','Error in reveived date.')", False)
            txtRecvDate.Focus()
            Exit Sub
        End If
        If Not _genfn.ConvertToDate(txtExtndDate.Text.Trim(), duedate, "dd/MM/yyyy") Then
            RunScript("ShowError('Warning','Error in due date.')", False)
            txtExtndDate.Focus()
            Exit Sub
        End If
        ' The calendar limits apply only when receiving (REQR): the received date may not be later
        ' than today, and the due date may not be earlier than today. Other stages accept any
        ' parseable dates.
        If Request("FormType") = "REQR" Then
            If rcvdate > Date.Now.Date Then
                RunScript("ShowError('Warning','Received date cannot be greater than current date.')", False)
                txtRecvDate.Focus()
                Exit Sub
            End If
            If duedate < Date.Now.Date Then
                RunScript("ShowError('Warning','Due date cannot be less than current date.')", False)
                txtExtndDate.Focus()
                Exit Sub
            End If
        End If
        'Check Mail Address --Checklist
        If Request("FormType") = "CHK" Then
            ' For the CHK form, the save stops when the patient has no e-mail address, and the
            ' client-side Confirm() takes over. The check runs only while hdn_mail is empty, which
            ' is what Page_Load sets it to on first load.
            If hdn_mail.Value = "" Or hdn_mail Is Nothing = True Then
                Dim dt As DataTable
                If Not divLbl_pId.InnerText.Trim() = "" Then
                    dt = _bll.GetMailDetailsForReimbursement(divLbl_pId.InnerText.Substring(0, 10).Trim)
                    If dt.Rows.Count > 0 Then
                        If IsDBNull(dt.Rows(0).Item("EMAIL")) = True Or dt.Rows(0).Item("EMAIL").ToString = "" Then
                            _genfn.RunScript(Me, "Confirm();", False)
                            RunScript("$('#div_userMsg').hide();", False)
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        'End Checklist

        For i = 0 To grdlist.Rows.Count - 1
            ' This first pass counts the ticks in the current stage's checkbox column. The RET
            ' form has no branch here, so cnt stays 0 and it always ends at the "Select any
            ' status" warning.
            If Request("FormType") = "REQR" Then
                If CType(grdlist.Rows(i).FindControl("chk_received"), CheckBox).Checked = True Then
                    cnt = cnt + 1
                    grid_itemcode.Add(CType(grdlist.Rows(i).FindControl("lbl_itemcode"), Label).Text)
                End If
            ElseIf Request("FormType") = "REQ" Then
                If CType(grdlist.Rows(i).FindControl("chk_checked"), CheckBox).Checked = True Then
                    cnt = cnt + 1
                    grid_itemcode.Add(CType(grdlist.Rows(i).FindControl("lbl_itemcode"), Label).Text)
                End If
            ElseIf Request("FormType") = "CHK" Then
                If CType(grdlist.Rows(i).FindControl("chk_acknowledged"), CheckBox).Checked = True Then
                    cnt = cnt + 1
                    grid_itemcode.Add(CType(grdlist.Rows(i).FindControl("lbl_itemcode"), Label).Text)
                End If
            ElseIf Request("FormType") = "ACK" Then
                If CType(grdlist.Rows(i).FindControl("chk_returned"), CheckBox).Checked = True Then
                    cnt = cnt + 1
                    grid_itemcode.Add(CType(grdlist.Rows(i).FindControl("lbl_itemcode"), Label).Text)
                End If
            End If
        Next
        If cnt = 0 Then
            RunScript("ShowError('Warning','Select any status against the document.')", False)
            Exit Sub
        Else
            ' Header fields common to all stages are filled here. The branch below then sets the
            ' date, user code and status letter of the current stage: R for receiving, C for
            ' checking, A for acknowledgement and Y for return.
            head_rm.mhcode = Session("HoCode")
            If Request("FormType") = "REQR" Then 'Receiving
                head_rm.rei_Date = Date.Today.Date
                head_rm.rei_Recvdate = rcvdate
                head_rm.rei_Recvuscode = Session("UserCode")
                head_rm.rei_status = "R"
            ElseIf Request("FormType") = "REQ" Then 'Checking
                head_rm.rei_chkdate = Date.Today.Date
                head_rm.rei_chkuscode = Session("UserCode")
                head_rm.rei_status = "C"
            ElseIf Request("FormType") = "CHK" Then 'Acknowledgement
                head_rm.rei_ackdate = Date.Today.Date
                head_rm.rei_ackuscode = Session("UserCode")
                head_rm.rei_status = "A"
            ElseIf Request("FormType") = "ACK" Then
                head_rm.rei_returdate = Date.Today.Date
                head_rm.rei_returuscode = Session("UserCode")
                head_rm.rei_status = "Y"
            End If

            ' The remark saved is the one from the current stage's text box only. The other
            ' stages' remarks, loaded on first load, are not sent.
            If Request("FormType") = "REQR" Then
                head_rm.rei_remarks = txtRemarks.Text
            ElseIf Request("FormType") = "REQ" Then
                head_rm.rei_remarks = txt_chkremarks.Text
            ElseIf Request("FormType") = "CHK" Then
                head_rm.rei_remarks = txt_ackremarks.Text
            ElseIf Request("FormType") = "ACK" Then
                head_rm.rei_remarks = txt_Returnremarks.Text
            End If
            head_rm.rei_billtype = Request("Billtype")
            head_rm.rei_duedate = duedate
            head_rm.rei_moduleslno = hdn_serialno.Value
            head_rm.rei_no = txt_reimbursmentno.Value
            head_rm.Reimbursmentslno = Request("Ric_Slno")
            ' The patient number is the first ten characters of the patient label. This throws if
            ' the label is shorter, i.e. when pt_no has fewer than six characters.
            head_rm.rei_ptno = divLbl_pId.InnerText.ToString().Substring(0, 10)
            head_rm.rei_no = txt_reimbursmentno.Value
            ' cnt is reset because the second pass below counts the same ticks again while it
            ' builds the detail lists.
            cnt = 0

            ' The save mode tells InsertReimbursmentDetl which stage to write. REQR keeps "REQ",
            ' and REQ, CHK and ACK map to "CHK", "ACK" and "RET". The mapping is applied inside
            ' the loop, so it is set once any grid row exists.
            mode = "REQ"
            For j = 0 To grdlist.Rows.Count - 1
                If Request("FormType") = "REQR" Then 'Received
                    If CType(grdlist.Rows(j).FindControl("chk_received"), CheckBox).Checked = True Then
                        cnt = cnt + 1
                        grid_itemcode.Add(grdlist.Rows(j).Cells(2).Text)
                        ' For each ticked row, the item code and a "Y" go into parallel lists on
                        ' det_rm. Only the flag list of the current stage grows.
                        det_rm.itemcode.Add(CType(grdlist.Rows(j).FindControl("lbl_itemcode"), Label).Text)
                        det_rm.rei_recvd.Add("Y")
                    End If

                ElseIf Request("FormType") = "REQ" Then 'Checking
                    If CType(grdlist.Rows(j).FindControl("chk_checked"), CheckBox).Checked = True Then
                        cnt = cnt + 1
                        grid_itemcode.Add(grdlist.Rows(j).Cells(2).Text)
                        det_rm.itemcode.Add(CType(grdlist.Rows(j).FindControl("lbl_itemcode"), Label).Text)
                        det_rm.rei_chked.Add("Y")
                    End If
                    mode = "CHK"
                ElseIf Request("FormType") = "CHK" Then 'Acknowledgement
                    mode = "ACK"
                    If CType(grdlist.Rows(j).FindControl("chk_acknowledged"), CheckBox).Checked = True Then
                        cnt = cnt + 1
                        grid_itemcode.Add(grdlist.Rows(j).Cells(2).Text)
                        det_rm.itemcode.Add(CType(grdlist.Rows(j).FindControl("lbl_itemcode"), Label).Text)
                        det_rm.rei_ackd.Add("Y")
                    End If
                ElseIf Request("FormType") = "ACK" Then 'Return
                    If CType(grdlist.Rows(j).FindControl("chk_returned"), CheckBox).Checked = True Then
                        cnt = cnt + 1
                        grid_itemcode.Add(grdlist.Rows(j).Cells(2).Text)
                        det_rm.itemcode.Add(CType(grdlist.Rows(j).FindControl("lbl_itemcode"), Label).Text)
                        det_rm.rei_returned.Add("Y")
                    End If
                    mode = "RET"
                ElseIf Request("FormType") = "RET" Then
                End If

            Next
            head_rm.rei_payment = IIf(chk_payment.Checked, "Y", "N")
            ' Val reads the leading number and ignores the rest. For example, "150.50" gives
            ' 150.5, and "" or non-numeric text gives 0.
            head_rm.rei_payedamt = Val(txtpayment.Text)
            det_rm.Reimbursmentslno = Request("Ric_Slno")
            If _bll.InsertReimbursmentDetl(head_rm, det_rm, mode) = True Then
                RunScript("$('#div_filteration').hide();", False)
                ' After a successful save, the receiving and checking forms ask whether to print.
                ' All other forms go on to the mail check.
                If Request("FormType") = "REQ" Or Request("FormType") = "REQR" Then
                    _genfn.RunScript(Me, "UserMsgBox1('Do you want to print ?','Print Confirmation')", False)
                Else
                    RunScript("$('#div_userMsg').hide();", False)
                    ' Mail goes out only when the received and acknowledged lists have equal
                    ' length. r counts non-"N" acknowledgements, and GotoSendMail runs when r
                    ' reaches the received count. For example, three received and three "Y"
                    ' acknowledgements send once on the third; an "N" entry instead shows success
                    ' and closes the dialog.
                    If det_rm.rei_recvd.Count = det_rm.rei_ackd.Count Then
                        For k = 0 To det_rm.rei_ackd.Count - 1
                            If det_rm.rei_ackd(k).ToString <> "N" Then
                                Dim grid_item_code(det_rm.rei_ackd.Count) As String
                                r = r + 1
                                If r = det_rm.rei_recvd.Count Then
                                    GotoSendMail()
                                End If
                            Else
                                _genfn.RunScript(Me, "ShowSuccess();window.parent.$('#CallingPageDiv').dialog('close');", False)
                            End If
                        Next
                        RunScript("$('#div_userMsg').hide();", False)
                    End If
                    ' The success script and dialog close run after every successful non-print
                    ' save, whether or not mail was sent.
                    _genfn.RunScript(Me, "ShowSuccess();window.parent.$('#CallingPageDiv').dialog('close');", False)
                End If
            Else
                ' A failed insert shows an error and leaves the page open with its ticks, so the
                ' user can retry.
                RunScript("ShowError('Error','Failed to Save.');", False)
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' The received date is checked first, so when both boxes are empty only the received-date
    ''' warning is shown.
    ''' </summary>
    Function Validation() As Boolean

        If txtRecvDate.Text.Trim() = "" Then
            RunScript("ShowError('Warning','Please select received date.')", False)
            Return False
        ElseIf txtExtndDate.Text.Trim() = "" Then
            RunScript("ShowError('Warning','Please select due date.')", False)
            Return False
        Else
            Return True
        End If
    End Function

    Protected Sub grdlist_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdlist.RowDataBound
        ' The seventh cell is hidden for every row the grid binds, header and footer rows
        ' included.
        e.Row.Cells(6).Visible = False
    End Sub

    ''' <summary>
    ''' Builds the acknowledgement e-mail from an HTML template and sends it to the patient through
    ''' each hospital's mail settings. Any exception is shown on the page instead of being thrown.
    ''' </summary>
    Public Function GotoSendMail() As Boolean
        Try
            Dim j As Integer = 0
            ' The dates are parsed again here because this runs on a postback, where the fields
            ' set during the first load are empty.
            strFdte = Request("Fdte").ToString
            strTdte = Request("Tdte").ToString
            If Not _genfn.ConvertToDate(strFdte, _fdte, "dd/MM/yyyy") Then
                ShowMessage("Error in From Date")
                Exit Function
            End If
            If Not _genfn.ConvertToDate(strTdte, _tdte, "dd/MM/yyyy") Then
                ShowMessage("Error in To Date")
                Exit Function
            End If
            Dim docdett As New DataTable
            Dim docdet As DataTable
            Dim dtstr As Date = Date.Now
            Dim strdoc As StringBuilder
            Dim doc_dt As DataTable
            Dim i As Integer
            strdoc = New StringBuilder()
            Dim n As Integer = 0
            Dim cnt As Integer = 0
            Dim slno As Integer
            Dim chk As Integer
            Dim ack As Integer
            Dim ret As Integer
            Dim nos As Integer
            Dim sllno As Integer
            ' The first table is only the "Sl#" and "Document" heading row. The document rows
            ' follow in a second table so the two can be styled separately.
            strdoc.AppendLine("<table class='TableData' ' style='width:60%;'>")
            strdoc.AppendLine("<tr  style='vertical-align: middle;height:40px'>")
            strdoc.AppendLine("<td height='30'  style='width:2%;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'>")
            strdoc.AppendLine("<strong style='float:left'>")
            strdoc.AppendLine("Sl#</strong></td>")
            strdoc.AppendLine("<td style='width:10%;text-align:left;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'>")
            strdoc.AppendLine("<strong style='float:left'>Document</strong></td>")
            strdoc.AppendLine("</tr>")
            strdoc.AppendLine("</table>")
            Dim itemcode As New DataTable
            Dim address As String = ""
            Dim csub As Double = 0.0
            Dim c As Double = 0.0
            Dim dtIns As DataTable
            Dim dtunion As DataTable
            dtIns = New DataTable
            dtunion = New DataTable
            Dim m As Integer = 0

            Dim inserteditem As DataTable
            inserteditem = _bll.GetCheckList("DOC", "", "", "N")
            ' The documents listed are the detail rows fetched with stage code "A". Each one
            ' becomes a row numbered from 1, with its item name in proper case, for example "BILL
            ' COPY" becomes "Bill Copy".
            docdett = _bll.GetBillDetailsIndmode(_fdte, _tdte, divLbl_pId.InnerText.Substring(0, 10).Trim, "", hdn_serialno.Value, Request("Billtype"), "A", "D", "REQ", "Y")
            strdoc.AppendLine("<table class='TableData' style='width:60%;'>")
            For m = 0 To docdett.Rows.Count - 1
                strdoc.AppendLine("<tr>")
                strdoc.AppendLine("<td class='TableData' style='width:2%;text-align:left'>" & (m + 1) & "</td>")
                strdoc.AppendLine("<td class='TableData'style='width:10%;white-space:normal;padding-left:4%;' >" + StrConv(docdett.Rows(m).Item("INSCL_ITEMNAME").ToString(), vbProperCase) + "</td>")
                strdoc.AppendLine("</tr>")
            Next
            strdoc.AppendLine("</table>")
            ' The built HTML is wrapped in a Literal and rendered back to a string below. That
            ' yields the same markup, which is then placed in the template.
            Dim lit As New Literal
            lit.Text = strdoc.ToString()
            Dim cr As New Cylaza.Mediware.CAS.Core.Criteria()
            cr.GetCriteria()

            Dim li As New List(Of HospitalDto)
            Dim la As New HospitalBLL()

            ' One e-mail pass runs per hospital record returned for the criteria. The single
            ' message object is shared across those passes, so each further hospital adds another
            ' recipient and another logo attachment to it.
            li = la.Retrieve(cr)

            Dim msg As New MailMessage()

            For Each x As HospitalDto In li
                ' A blank server name or blank sender address is filled with a built-in default. A
                ' blank sender also gets a default password and SSL turned on.
                If x.mailserverip = "" Then
                    x.mailserverip = "smtp.gmail.com"
                End If

                If x.flashmail = "" Then
                    x.flashmail = "noreply@mailhost.example"
                    x.mailidpwd = "<mail-password>"
                    x.sslenable = 1
                End If
                Dim url As String
                url = Server.MapPath("~/Insurance/html/ReImbursementMailPattern.html")
                Dim fil As FileInfo = New FileInfo(url)
                Dim read As StreamReader = fil.OpenText()
                Dim html As String = ""
                ' The template is read in full and HTML-decoded before its bracketed placeholders
                ' are replaced with bill, hospital, patient and user values.
                html = Server.HtmlDecode(read.ReadToEnd())
                read.Close()

                Dim sb As StringBuilder = New StringBuilder()
                Dim str As StringWriter = New StringWriter(sb)
                Dim htw As HtmlTextWriter = New HtmlTextWriter(str)
                lit.RenderControl(htw)
                Dim data As String = sb.ToString()
                msg.IsBodyHtml = True
                ' The subject uses the ri_no of the first document row. With no rows, Rows(0)
                ' throws, the catch block runs and the error is shown.
                msg.Subject = "Reimbursement Acknowledgement of " & docdett.Rows(0).Item("ri_no") & ""
                html = Replace(html, "[Head]", msg.Subject)
                html = Replace(html, "[Hospital Name]", x.HospitalName)
                html = Replace(html, "[HospitalAddress]", x.HospitalAddress1 + ", " + x.HospitalAddress2 + x.HospitalAddress3 + ",</br> " + x.HospitalAddress4)
                html = Replace(html, "[Date]", Date.Today.Date.ToString("dd/MMM/yyyy"))
                html = html.Replace("[Documents]", data)
                html = html.Replace("[PrintDate]", Date.Today.Date.ToString("dd/MMM/yyyy"))
                html = html.Replace("[RemNo]", docdett.Rows(0).Item("ri_no"))
                html = html.Replace("[DocName]", docdett.Rows(0).Item("doc_name"))
                html = html.Replace("[ReImbrsmtAmt]", docdett.Rows(0).Item("credit"))
                html = html.Replace("[UsName]", Session("UserName"))
                ' The search strings for the patient name and for the default due date include a
                ' leading space, so those placeholders are replaced only where a space comes
                ' before them in the template.
                html = html.Replace(" [Patient Name]", docdett.Rows(0).Item("ptc_ptname"))
                ' A stored due date is inserted as it is. Without one, the due date shown is today
                ' plus two days in dd/MMM/yyyy form.
                If Not IsDBNull(docdett.Rows(0).Item("RID_DUEDATE")) Then
                    html = html.Replace("[DueDate]", docdett.Rows(0).Item("RID_DUEDATE"))
                Else
                    Dim dte As Date = Date.Today.Date
                    html = html.Replace(" [DueDate]", dte.AddDays(2).Date.ToString("dd/MMM/yyyy"))
                End If

                If divLbl_pId.InnerText.Trim() <> "" Then
                    docdet = _bll.GetMailDetailsForReimbursement(divLbl_pId.InnerText.Substring(0, 10).Trim)
                    If docdet.Rows.Count > 0 Then
                        'to email

                        Dim frmadd As String
                        ' The address block is the patient name and first address line. The second
                        ' line and the phone number are added, each after a line break, only when
                        ' they are non-empty.
                        frmadd = docdet.Rows(0).Item("PTC_PTNAME").ToString + "<br/>" + docdet.Rows(0).Item("ADD1").ToString
                        If docdet.Rows(0).Item("ADD2").ToString <> "" Then
                            frmadd = frmadd + "<br/>" + docdet.Rows(0).Item("ADD2").ToString
                        End If
                        If docdet.Rows(0).Item("PTC_PRPHONE").ToString <> "" Then
                            frmadd = frmadd + "<br/>" + docdet.Rows(0).Item("PTC_PRPHONE").ToString
                        End If
                        html = Replace(html, "[Address]", frmadd)

                        msg.Body = html
                        msg.From = New MailAddress(x.flashmail)

                        ' With no patient e-mail, the client Confirm() is raised and the function
                        ' returns before any mail is sent.
                        If IsDBNull(docdet.Rows(0).Item("EMAIL")) = True Or docdet.Rows(0).Item("EMAIL").ToString = "" Then
                            _genfn.RunScript(Me, "Confirm();", False)
                            RunScript("$('#div_userMsg').hide();", False)
                            Exit Function
                        End If
                        msg.To.Add(docdet.Rows(0).Item("EMAIL").ToString)

                        Dim strPath As String = Server.MapPath("~/img/HospitalLogo.png")
                        Dim inlineLogo = New Attachment(strPath)
                        ' The logo is attached with a ContentId so the HTML body can refer to it
                        ' inline by that id.
                        inlineLogo.ContentId = "HospitalLogo.png"

                        msg.Attachments.Add(inlineLogo)
                        Dim client As New SmtpClient(x.mailserverip)
                        ' Credentials are set only when a password exists. SSL is turned on when
                        ' the trimmed setting equals 1, and the port comes from the hospital
                        ' record.
                        If x.mailidpwd <> "" Then
                            Dim basicAuthenticationInfo As New System.Net.NetworkCredential(x.flashmail, x.mailidpwd)
                            client.Credentials = basicAuthenticationInfo
                        End If
                        If (x.sslenable.Trim = 1) Then
                            client.EnableSsl = True
                        Else
                            client.EnableSsl = False
                        End If
                        client.Port = x.smtpport
                        client.Send(msg)
                        client.Dispose()

                    End If
                End If

            Next
            msg.Dispose()
            If j <> 0 Then
                RunScript("ShowError('Warning','Mail sending paramater is not set.')", False)
            Else
                RunScript("ShowError('Warning','Mail sent')", False)
            End If
        Catch ex As Exception
            ' Apostrophes are removed because the message goes inside a single-quoted script
            ' string, where one would end the string early.
            Dim msg As String = ex.Message.Replace("'", "")
            RunScript("ShowError('Error','" + msg + "');", False)
        End Try
    End Function

    ''' <summary>
    ''' Printing needs only the filter panel hidden here; nothing else runs on the server.
    ''' </summary>
    Protected Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        RunScript("$('#div_filteration').hide();", False)
    End Sub

#End Region

End Class
