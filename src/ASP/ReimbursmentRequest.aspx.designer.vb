Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Partial Public Class Insurance_ReimbursmentRequest

    '''<summary>
    '''ScriptManager1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''UpdateProgress1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdateProgress1 As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''vvv control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vvv As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''divLbl_pId control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_pId As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_PatientName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_PatientName As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_Billno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_Billno As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_Billdate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_Billdate As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_DoctorName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_DoctorName As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_Customer control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_Customer As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_ReqDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_ReqDate As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_admitteddate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_admitteddate As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txt_reimbursmentno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_reimbursmentno As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtRecvDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRecvDate As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtExtndDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtExtndDate As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''chk_payment control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chk_payment As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtpayment control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtpayment As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''grdlist control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdlist As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''txtRemarks control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRemarks As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_chkremarks control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_chkremarks As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_ackremarks control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_ackremarks As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Returnremarks control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_Returnremarks As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''divDetails control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divDetails As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''vvv0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vvv0 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''hdnPreReqNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnPreReqNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''divGrid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divGrid As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''DivNocontent control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DivNocontent As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''hdnInsSlNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnInsSlNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''divViewVisitDates control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divViewVisitDates As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''UpdatePanel2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel2 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''divLoadMessage control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''UpdatePanel1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''VisitListHolder control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents VisitListHolder As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''MsgButton control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MsgButton As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btSave control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnPrint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPrint As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''hdprint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdprint As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''hdn_banner control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdn_banner As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdn_value control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdn_value As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdn_mail control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdn_mail As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdndecimal control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdndecimal As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdn_serialno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdn_serialno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnPrint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnPrint As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnfdte control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnfdte As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdntdte control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdntdte As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnptno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnptno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''bltype control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents bltype As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''UpdatePanel3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel3 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''DailyVisitEntry control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DailyVisitEntry As Global.System.Web.UI.HtmlControls.HtmlForm

End Class

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class insurance_reimbursmentrequest_aspx
    Inherits Global.Insurance_ReimbursmentRequest

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/Insurance/ReimbursmentRequest.aspx"
        If Not insurance_reimbursmentrequest_aspx.__initialized Then
            insurance_reimbursmentrequest_aspx.__stringResource = Me.ReadStringResource()
            Dim dependencies(1) As String
            dependencies(0) = "~/Insurance/ReimbursmentRequest.aspx"
            dependencies(1) = "~/Insurance/ReimbursmentRequest.aspx.vb"
            insurance_reimbursmentrequest_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            insurance_reimbursmentrequest_aspx.__initialized = True
        End If
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim __ctrl As ScriptManager = New ScriptManager()
        Me.ScriptManager1 = __ctrl
        __ctrl.ID = "ScriptManager1"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""divLoadStatus"">" & vbCrLf &
            "                            Processing.. Please Wait...</div>" & vbCrLf & "                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdateProgress1() As UpdateProgress
        Dim __ctrl As UpdateProgress = New UpdateProgress()
        Me.UpdateProgress1 = __ctrl
        __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        __ctrl.ID = "UpdateProgress1"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlvvv() As Button
        Dim __ctrl As Button = New Button()
        Me.vvv = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "float: right; background-image: url('../img/Left.png');" & vbCrLf &
            "                                    display: none; background-repeat: no-repeat; background-position: left; width: 67px;" & vbCrLf &
            "                                    top: 0px; left: 0px;")
        __ctrl.ID = "vvv"
        __ctrl.Text = "Back"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_pId() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divLbl_pId = __ctrl
        __ctrl.ID = "divLbl_pId"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_PatientName() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divLbl_PatientName = __ctrl
        __ctrl.ID = "divLbl_PatientName"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2 txtOverflow")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_Billno() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divLbl_Billno = __ctrl
        __ctrl.ID = "divLbl_Billno"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_Billdate() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divLbl_Billdate = __ctrl
        __ctrl.ID = "divLbl_Billdate"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_DoctorName() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divLbl_DoctorName = __ctrl
        __ctrl.ID = "divLbl_DoctorName"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2 txtOverflow")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_Customer() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divLbl_Customer = __ctrl
        __ctrl.ID = "divLbl_Customer"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2 txtOverflow")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_ReqDate() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divLbl_ReqDate = __ctrl
        __ctrl.ID = "divLbl_ReqDate"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_admitteddate() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divLbl_admitteddate = __ctrl
        __ctrl.ID = "divLbl_admitteddate"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxt_reimbursmentno() As HtmlInputText
        Dim __ctrl As HtmlInputText = New HtmlInputText()
        Me.txt_reimbursmentno = __ctrl
        __ctrl.ID = "txt_reimbursmentno"
        __ctrl.Name = "name0"
        CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "color: #076BAD; width: 73px")
        CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "8")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.Value = ""
        CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtRecvDate() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.txtRecvDate = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtRecvDate"
        __ctrl.Width = New Unit(80.0R, UnitType.Percentage)
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtExtndDate() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.txtExtndDate = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtExtndDate"
        __ctrl.Width = New Unit(80.0R, UnitType.Percentage)
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchk_payment() As CheckBox
        Dim __ctrl As CheckBox = New CheckBox()
        Me.chk_payment = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "chk_payment"
        __ctrl.Text = "  Payment"
        CType(__ctrl, IAttributeAccessor).SetAttribute("onClick", "paymentSelection(this);")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtpayment() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.txtpayment = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtpayment"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "text-align: right")
        __ctrl.Width = New Unit(100.0R, UnitType.Pixel)
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Enter Amount")
        __ctrl.Enabled = False
        __ctrl.MaxLength = 3
        CType(__ctrl, IAttributeAccessor).SetAttribute("onchange", "validateFloatKeyPress(this);")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As TableItemStyle)
        __ctrl.Height = New Unit(25.0R, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As TableItemStyle)
        __ctrl.Height = New Unit(25.0R, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As TableItemStyle)
        __ctrl.Height = New Unit(25.0R, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As PagerSettings)
        __ctrl.FirstPageText = "First"
        __ctrl.LastPageText = "Last"
        __ctrl.NextPageText = "Prev."
        __ctrl.PreviousPageText = "Last"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "pgr"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Center
        __ctrl.CssClass = "HDRCENTER"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Center
        __ctrl.CssClass = ""
        __ctrl.Width = New Unit(5.0R, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As BoundField
        Dim __ctrl As BoundField = New BoundField()
        __ctrl.DataField = "SLNO"
        __ctrl.HeaderText = "Sl#"
        Me.__BuildControl__control11(__ctrl.HeaderStyle)
        Me.__BuildControl__control12(__ctrl.ItemStyle)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As TableItemStyle)
        __ctrl.Width = New Unit(40.0R, UnitType.Percentage)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As BoundField
        Dim __ctrl As BoundField = New BoundField()
        __ctrl.DataField = "INSCL_ITEMNAME"
        __ctrl.HeaderText = "Documents"
        __ctrl.ItemStyle.Width = New Unit(40.0R, UnitType.Percentage)
        Me.__BuildControl__control14(__ctrl.ItemStyle)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As BoundField
        Dim __ctrl As BoundField = New BoundField()
        __ctrl.DataField = "INSCL_ITEMCODE"
        __ctrl.HeaderText = "CODE"
        __ctrl.Visible = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As Label
        Dim __ctrl As Label = New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbl_itemcode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control18
        Return __ctrl
    End Function

    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As Label = CType(sender, Label)
        target.Text = System.Convert.ToString(Me.Eval("INSCL_ITEMCODE"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        Dim __ctrl1 As Label = Me.__BuildControl__control18()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As TemplateField
        Dim __ctrl As TemplateField = New TemplateField()
        __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control17), Nothing)
        __ctrl.HeaderText = "Received"
        __ctrl.Visible = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As CheckBox
        Dim __ctrl As CheckBox = New CheckBox()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "chk_received"
        __ctrl.Enabled = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        Dim __ctrl1 As CheckBox = Me.__BuildControl__control21()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As TemplateField
        Dim __ctrl As TemplateField = New TemplateField()
        __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control20), Nothing)
        __ctrl.HeaderText = "Received"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As CheckBox
        Dim __ctrl As CheckBox = New CheckBox()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "chk_checked"
        __ctrl.Enabled = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        Dim __ctrl1 As CheckBox = Me.__BuildControl__control24()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As TemplateField
        Dim __ctrl As TemplateField = New TemplateField()
        __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control23), Nothing)
        __ctrl.HeaderText = "Processed"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As CheckBox
        Dim __ctrl As CheckBox = New CheckBox()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "chk_acknowledged"
        __ctrl.Enabled = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        Dim __ctrl1 As CheckBox = Me.__BuildControl__control27()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As TemplateField
        Dim __ctrl As TemplateField = New TemplateField()
        __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control26), Nothing)
        __ctrl.HeaderText = "Acknowledged"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As CheckBox
        Dim __ctrl As CheckBox = New CheckBox()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "chk_returned"
        __ctrl.Enabled = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        Dim __ctrl1 As CheckBox = Me.__BuildControl__control30()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As TemplateField
        Dim __ctrl As TemplateField = New TemplateField()
        __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control29), Nothing)
        __ctrl.HeaderText = "Returned"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As DataControlFieldCollection)
        Dim __ctrl1 As BoundField = Me.__BuildControl__control10()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As BoundField = Me.__BuildControl__control13()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As BoundField = Me.__BuildControl__control15()
        __ctrl.Add(__ctrl3)
        Dim __ctrl4 As TemplateField = Me.__BuildControl__control16()
        __ctrl.Add(__ctrl4)
        Dim __ctrl5 As TemplateField = Me.__BuildControl__control19()
        __ctrl.Add(__ctrl5)
        Dim __ctrl6 As TemplateField = Me.__BuildControl__control22()
        __ctrl.Add(__ctrl6)
        Dim __ctrl7 As TemplateField = Me.__BuildControl__control25()
        __ctrl.Add(__ctrl7)
        Dim __ctrl8 As TemplateField = Me.__BuildControl__control28()
        __ctrl.Add(__ctrl8)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgrdlist() As GridView
        Dim __ctrl As GridView = New GridView()
        Me.grdlist = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "grdlist"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "border-collapse: inherit;padding-left :0px")
        __ctrl.AutoGenerateColumns = False
        __ctrl.BorderStyle = BorderStyle.None
        __ctrl.CellPadding = 0
        __ctrl.CssClass = "CommonTable dataTable"
        __ctrl.GridLines = GridLines.None
        __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        Me.__BuildControl__control4(__ctrl.RowStyle)
        Me.__BuildControl__control5(__ctrl.AlternatingRowStyle)
        Me.__BuildControl__control6(__ctrl.HeaderStyle)
        Me.__BuildControl__control7(__ctrl.PagerSettings)
        Me.__BuildControl__control8(__ctrl.PagerStyle)
        Me.__BuildControl__control9(__ctrl.Columns)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtRemarks() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.txtRemarks = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "resize: none")
        __ctrl.ID = "txtRemarks"
        __ctrl.MaxLength = 250
        __ctrl.TextMode = TextBoxMode.MultiLine
        __ctrl.Width = New Unit(85.0R, UnitType.Percentage)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxt_chkremarks() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.txt_chkremarks = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "resize: none")
        __ctrl.ID = "txt_chkremarks"
        __ctrl.MaxLength = 250
        __ctrl.TextMode = TextBoxMode.MultiLine
        __ctrl.Width = New Unit(85.0R, UnitType.Percentage)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxt_ackremarks() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.txt_ackremarks = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "resize: none")
        __ctrl.ID = "txt_ackremarks"
        __ctrl.MaxLength = 250
        __ctrl.TextMode = TextBoxMode.MultiLine
        __ctrl.Width = New Unit(85.0R, UnitType.Percentage)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxt_Returnremarks() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.txt_Returnremarks = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "resize: none")
        __ctrl.ID = "txt_Returnremarks"
        __ctrl.MaxLength = 250
        __ctrl.TextMode = TextBoxMode.MultiLine
        __ctrl.Width = New Unit(85.0R, UnitType.Percentage)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivDetails() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divDetails = __ctrl
        __ctrl.ID = "divDetails"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "")
        Dim backButton As Button
        Dim reimbursmentNoInput As HtmlInputText
        Dim recvDateBox, extndDateBox As TextBox
        Dim paymentCheck As CheckBox
        Dim paymentBox As TextBox
        Dim documentGrid As GridView
        Dim remarksBox, chkRemarksBox, ackRemarksBox, returnRemarksBox As TextBox
        Dim pIdDiv, patientNameDiv, billNoDiv, billDateDiv, doctorNameDiv, customerDiv, reqDateDiv, admittedDateDiv As HtmlGenericControl
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div style=""width:100%;box-sizing:border-box;color:black;background-color:rgb(240, 240, 240);padding:5px;"" class=""LGBorder"">" & vbCrLf &
            "                                "))
        backButton = Me.__BuildControlvvv()
        __parser.AddParsedSubObject(backButton)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 401, True))
        pIdDiv = Me.__BuildControldivLbl_pId()
        __parser.AddParsedSubObject(pIdDiv)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(401, 314, True))
        patientNameDiv = Me.__BuildControldivLbl_PatientName()
        __parser.AddParsedSubObject(patientNameDiv)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(715, 309, True))
        billNoDiv = Me.__BuildControldivLbl_Billno()
        __parser.AddParsedSubObject(billNoDiv)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1024, 437, True))
        billDateDiv = Me.__BuildControldivLbl_Billdate()
        __parser.AddParsedSubObject(billDateDiv)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1461, 352, True))
        doctorNameDiv = Me.__BuildControldivLbl_DoctorName()
        __parser.AddParsedSubObject(doctorNameDiv)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1813, 312, True))
        customerDiv = Me.__BuildControldivLbl_Customer()
        __parser.AddParsedSubObject(customerDiv)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2125, 405, True))
        reqDateDiv = Me.__BuildControldivLbl_ReqDate()
        __parser.AddParsedSubObject(reqDateDiv)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2530, 314, True))
        admittedDateDiv = Me.__BuildControldivLbl_admitteddate()
        __parser.AddParsedSubObject(admittedDateDiv)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2844, 932, True))
        reimbursmentNoInput = Me.__BuildControltxt_reimbursmentno()
        __parser.AddParsedSubObject(reimbursmentNoInput)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3776, 378, True))
        recvDateBox = Me.__BuildControltxtRecvDate()
        __parser.AddParsedSubObject(recvDateBox)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4154, 331, True))
        extndDateBox = Me.__BuildControltxtExtndDate()
        __parser.AddParsedSubObject(extndDateBox)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf &
            "                                     <td class=""style1""  style=""width: 7%;"">" & vbCrLf &
            "                                       "))
        paymentCheck = Me.__BuildControlchk_payment()
        __parser.AddParsedSubObject(paymentCheck)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf &
            "                                   <td class=""style1"" style=""width: 10%;text-align:right;"">" & vbCrLf &
            "                                        "))
        paymentBox = Me.__BuildControltxtpayment()
        __parser.AddParsedSubObject(paymentBox)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4485, 604, True))
        documentGrid = Me.__BuildControlgrdlist()
        __parser.AddParsedSubObject(documentGrid)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5089, 2342, True))
        remarksBox = Me.__BuildControltxtRemarks()
        __parser.AddParsedSubObject(remarksBox)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7431, 354, True))
        chkRemarksBox = Me.__BuildControltxt_chkremarks()
        __parser.AddParsedSubObject(chkRemarksBox)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7785, 359, True))
        ackRemarksBox = Me.__BuildControltxt_ackremarks()
        __parser.AddParsedSubObject(ackRemarksBox)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8144, 353, True))
        returnRemarksBox = Me.__BuildControltxt_Returnremarks()
        __parser.AddParsedSubObject(returnRemarksBox)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8497, 1005, True))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlvvv0() As Button
        Dim __ctrl As Button = New Button()
        Me.vvv0 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "vvv0"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnPreReqNo() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnPreReqNo = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnPreReqNo"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivGrid() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divGrid = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "divGrid"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "/*height: 362px; overflow: auto; */ ")
        Dim detailsDiv As HtmlGenericControl
        Dim hiddenButton As Button
        Dim preReqNoHidden As HtmlInputHidden
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        detailsDiv = Me.__BuildControldivDetails()
        __parser.AddParsedSubObject(detailsDiv)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        hiddenButton = Me.__BuildControlvvv0()
        __parser.AddParsedSubObject(hiddenButton)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        preReqNoHidden = Me.__BuildControlhdnPreReqNo()
        __parser.AddParsedSubObject(preReqNoHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDivNocontent() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.DivNocontent = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "DivNocontent"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 300px")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnInsSlNo() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnInsSlNo = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnInsSlNo"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivViewVisitDates() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divViewVisitDates = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "divViewVisitDates"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -5px !important; left: 105px; max-height: 220px;" & vbCrLf &
            "                            width: auto; display: none")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As Control)
        Dim visitDatesDiv As HtmlGenericControl
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        visitDatesDiv = Me.__BuildControldivViewVisitDates()
        __parser.AddParsedSubObject(visitDatesDiv)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel2() As UpdatePanel
        Dim __ctrl As UpdatePanel = New UpdatePanel()
        Me.UpdatePanel2 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control31))
        __ctrl.ID = "UpdatePanel2"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf &
            "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        Dim __ctrl As UpdateProgress = New UpdateProgress()
        Me.divLoadMessage = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control32))
        __ctrl.ID = "divLoadMessage"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As Control)
        Dim gridDiv, noContentDiv As HtmlGenericControl
        Dim insSlNoHidden As HtmlInputHidden
        Dim visitDatesPanel As UpdatePanel
        Dim loadMessage As UpdateProgress
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9502, 617, True))
        gridDiv = Me.__BuildControldivGrid()
        __parser.AddParsedSubObject(gridDiv)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        noContentDiv = Me.__BuildControlDivNocontent()
        __parser.AddParsedSubObject(noContentDiv)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                "))
        insSlNoHidden = Me.__BuildControlhdnInsSlNo()
        __parser.AddParsedSubObject(insSlNoHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        visitDatesPanel = Me.__BuildControlUpdatePanel2()
        __parser.AddParsedSubObject(visitDatesPanel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        loadMessage = Me.__BuildControldivLoadMessage()
        __parser.AddParsedSubObject(loadMessage)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10119, 388, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim __ctrl As UpdatePanel = New UpdatePanel()
        Me.UpdatePanel1 = __ctrl
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
        __ctrl.ID = "UpdatePanel1"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlVisitListHolder() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.VisitListHolder = __ctrl
        __ctrl.ID = "VisitListHolder"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 176.5px; width: 99%; margin-top: -10px;" & vbCrLf &
            "        display: none;")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlMsgButton() As Button
        Dim __ctrl As Button = New Button()
        Me.MsgButton = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "MsgButton"
        __ctrl.Text = ""
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", " " & vbCrLf &
            "                    height: 30px; width: 100px; top: 0px; left: 0px; display: none")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtSave() As Button
        Dim __ctrl As Button = New Button()
        Me.btSave = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btSave"
        __ctrl.CssClass = "NewButton"
        __ctrl.AccessKey = "S"
        __ctrl.Text = "Save[Alt+S]"
        __ctrl.TabIndex = 10
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 5px; height: 30px; width: 100px; top: 0px; left: 2px;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnPrint() As Button
        Dim __ctrl As Button = New Button()
        Me.btnPrint = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnPrint"
        __ctrl.Text = "Print[Alt+P]"
        __ctrl.AccessKey = "P"
        __ctrl.CssClass = "NewButton"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdprint() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
        Me.hdprint = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hdprint"
        Dim printButton As Button
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        printButton = Me.__BuildControlbtnPrint()
        __parser.AddParsedSubObject(printButton)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdn_banner() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdn_banner = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hdn_banner"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ClientIDMode = ClientIDMode.Static
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdn_value() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdn_value = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hdn_value"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ClientIDMode = ClientIDMode.Static
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdn_mail() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdn_mail = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hdn_mail"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ClientIDMode = ClientIDMode.Static
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdndecimal() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdndecimal = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hdndecimal"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdn_serialno() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdn_serialno = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hdn_serialno"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnPrint() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnPrint = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnPrint"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnfdte() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnfdte = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnfdte"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdntdte() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdntdte = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdntdte"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnptno() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnptno = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnptno"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbltype() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.bltype = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "bltype"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As Control)
        Dim msgBtn As Button
        Dim fdteHidden, tdteHidden, ptnoHidden, bltypeHidden As HtmlInputHidden
        Dim saveButton As Button
        Dim printSpan As HtmlGenericControl
        Dim bannerHidden, valueHidden, mailHidden, decimalHidden, serialNoHidden, printHidden As HtmlInputHidden
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
        msgBtn = Me.__BuildControlMsgButton()
        __parser.AddParsedSubObject(msgBtn)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        saveButton = Me.__BuildControlbtSave()
        __parser.AddParsedSubObject(saveButton)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   "))
        printSpan = Me.__BuildControlhdprint()
        __parser.AddParsedSubObject(printSpan)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <input type=""button"" id=""CloseButton"" value=""Close[Alt+O]"" class=""NewButton"" style="" " & vbCrLf &
            "                    height: 30px; width: 100px;margin-right:18px;"" tabindex=""11"" />" & vbCrLf &
            "              " & vbCrLf &
            "                " & vbCrLf &
            "                "))
        bannerHidden = Me.__BuildControlhdn_banner()
        __parser.AddParsedSubObject(bannerHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        valueHidden = Me.__BuildControlhdn_value()
        __parser.AddParsedSubObject(valueHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        mailHidden = Me.__BuildControlhdn_mail()
        __parser.AddParsedSubObject(mailHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        decimalHidden = Me.__BuildControlhdndecimal()
        __parser.AddParsedSubObject(decimalHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        serialNoHidden = Me.__BuildControlhdn_serialno()
        __parser.AddParsedSubObject(serialNoHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 "))
        printHidden = Me.__BuildControlhdnPrint()
        __parser.AddParsedSubObject(printHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 "))
        fdteHidden = Me.__BuildControlhdnfdte()
        __parser.AddParsedSubObject(fdteHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        tdteHidden = Me.__BuildControlhdntdte()
        __parser.AddParsedSubObject(tdteHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ptnoHidden = Me.__BuildControlhdnptno()
        __parser.AddParsedSubObject(ptnoHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        bltypeHidden = Me.__BuildControlbltype()
        __parser.AddParsedSubObject(bltypeHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel3() As UpdatePanel
        Dim __ctrl As UpdatePanel = New UpdatePanel()
        Me.UpdatePanel3 = __ctrl
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control33))
        __ctrl.ID = "UpdatePanel3"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDailyVisitEntry() As HtmlForm
        Dim __ctrl As HtmlForm = New HtmlForm()
        Me.DailyVisitEntry = __ctrl
        __ctrl.ID = "DailyVisitEntry"
        Dim scriptManager As ScriptManager
        Dim progress As UpdateProgress
        Dim summaryPanel As UpdatePanel
        Dim visitListDiv As HtmlGenericControl
        Dim toolPanel As UpdatePanel
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        scriptManager = Me.__BuildControlScriptManager1()
        __parser.AddParsedSubObject(scriptManager)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           <div class=""ui-widget-overlay ui-front"" id=""divdialogoverlay"" style=""display:none ;z-index:1;""></div>" & vbCrLf &
            "          "))
        progress = Me.__BuildControlUpdateProgress1()
        __parser.AddParsedSubObject(progress)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf &
            "   <div id=""SummaryDiv"" style=""height: auto;width:auto; padding:3px;margin-top: 37px;box-sizing:border-box;"" >" & vbCrLf &
            "    "))
        summaryPanel = Me.__BuildControlUpdatePanel1()
        __parser.AddParsedSubObject(summaryPanel)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10507, 322, True))
        visitListDiv = Me.__BuildControlVisitListHolder()
        __parser.AddParsedSubObject(visitListDiv)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf &
            "    <div class=""ToolDiv"" style=""position: fixed; bottom: -4px; left: -5px;background-color:rgb(236, 236, 236); width: 100%;" & vbCrLf &
            "        padding: 10px;text-align:right;"">" & vbCrLf &
            "        "))
        toolPanel = Me.__BuildControlUpdatePanel3()
        __parser.AddParsedSubObject(toolPanel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    <!--SummaryDiv""-->" & vbCrLf & "    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As insurance_reimbursmentrequest_aspx)
        Me.InitializeCulture()
        Dim form As HtmlForm = Me.__BuildControlDailyVisitEntry()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(form)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.WriteUTF8ResourceString(__w, 10829, 28551, True)
        __w.Write(Me.MsgButton.ClientID)
        Me.WriteUTF8ResourceString(__w, 39380, 3782, True)
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(insurance_reimbursmentrequest_aspx.__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(insurance_reimbursmentrequest_aspx.__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1152492711
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
