Imports Xunit

''' <summary>Each stage of a reimbursement, saved through the page as a user fills it and read back from the next stage.</summary>
<Collection("site")>
Public Class StageTests
    ''' <summary>
    ''' Dates go in the dd/MM/yyyy form that the page's date boxes are filled and compared in, and
    ''' the due date is a week after today, so it passes the due-date check.
    ''' </summary>
    Private ReadOnly _today As String = Date.Today.ToString("dd/MM/yyyy")
    Private ReadOnly _due As String = Date.Today.AddDays(7).ToString("dd/MM/yyyy")

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test starts from an empty database and
    ''' the reimbursement numbering starts again.
    ''' </summary>
    Public Sub New()
        TestSite.FreshDatabase()
    End Sub

    ''' <summary>
    ''' Receives the sample IPC bill 1001 at the REQR stage, ticking grid rows 0 to 2 of
    ''' chk_received. Several tests call it to bring the bill to the received status first.
    ''' </summary>
    Private Function Receive() As Browser
        Return Browser.Save("REQR", "chk_received", {0, 1, 2}, "txtRecvDate", _today, "txtExtndDate", _due, "txtRemarks", "three documents in")
    End Function

    <Fact>
    Public Sub ReceivesTheTickedDocuments()
        Assert.Contains("UserMsgBox1('Do you want to print ?','Print Confirmation')", Receive().Page)
        Dim process As Browser = Browser.SignedIn()
        ' The REQ stage must show what REQR stored. It is the first reimbursement since the
        ' database was deleted, so its number reads back as 000001.
        process.Open(Browser.PageUrl("REQ"))
        Assert.Equal({0, 1, 2}, Browser.Ticked(process, "chk_received"))
        Assert.Equal({"000001", _today, _due}, {process.Value("txt_reimbursmentno"), process.Value("txtRecvDate"), process.Value("txtExtndDate")})
        Assert.Equal("three documents in", process.Text("txtRemarks"))
    End Sub

    <Fact>
    Public Sub ReceivingChecksItsDatesAndDocuments()
        Dim yesterday As String = Date.Today.AddDays(-1).ToString("dd/MM/yyyy")
        ' Each post breaks one rule: a missing received date, a due date of yesterday, a received
        ' date a week ahead, and no ticked box.
        Assert.Contains("Please select received date.", Browser.Save("REQR", "chk_received", {0}, "txtExtndDate", _due).Page)
        Assert.Contains("Due date cannot be less than current date.", Browser.Save("REQR", "chk_received", {0}, "txtRecvDate", _today, "txtExtndDate", yesterday).Page)
        Assert.Contains("Received date cannot be greater than current date.", Browser.Save("REQR", "chk_received", {0}, "txtRecvDate", _due, "txtExtndDate", _due).Page)
        Assert.Contains("Select any status against the document.", Browser.Save("REQR", "chk_received", {}, "txtRecvDate", _today, "txtExtndDate", _due).Page)
        ' A count of 0 here shows that none of the four rejected posts stored a reimbursement.
        Assert.Equal("0", New Cylaza.Mediware.CAS.Core.InsuranceBLL().GetReimbursmentNo())
    End Sub
    <Fact>
    Public Sub ProcessesAcknowledgesAndReturns()
        Receive()
        ' Processing ticks only rows 0 and 1. The acknowledge stage must then show exactly those
        ' two, with the remarks.
        Assert.Contains("UserMsgBox1(", Browser.Save("REQ", "chk_checked", {0, 1}, "txt_chkremarks", "two checked").Page)

        Dim acknowledge As Browser = Browser.SignedIn()
        acknowledge.Open(Browser.PageUrl("CHK"))
        Assert.Equal("Acknowledge", acknowledge.Value("btSave"))
        Assert.Equal({0, 1}, Browser.Ticked(acknowledge, "chk_checked"))
        Assert.Equal("two checked", acknowledge.Text("txt_chkremarks"))
        acknowledge.Press("btSave", "txt_ackremarks", "two acknowledged")
        Assert.Contains("ShowSuccess();", acknowledge.Page)
        ' Rows 0 and 1 of bill 1001 are items D001 and D002. Only they may be marked ack = 'Y'.
        Assert.Equal({"D001", "D002"}, Cylaza.Mediware.CAS.Core.Database.Table("SELECT itemcode FROM reimbursmentdetl WHERE ack = 'Y'").Rows.Cast(Of DataRow).Select(Function(r) r(0)))

        ' The ACK stage returns row 0 and sends the payment flag and amount as extra fields.
        Dim giveBack As Browser = Browser.Save("ACK", "chk_returned", {0}, "txt_Returnremarks", "paid", "chk_payment", "on", "txtpayment", "1250.50")
        Assert.Contains("ShowSuccess();", giveBack.Page)
        Dim payment As DataRow = Cylaza.Mediware.CAS.Core.Database.Table("SELECT rei_status, rei_payment, rei_payedamt FROM reimbursment").Rows(0)
        ' The stored amount reads back as 1250.5, with the trailing zero of the posted 1250.50
        ' gone.
        Assert.Equal({"Y", "Y", "1250.5"}, {payment(0).ToString, payment(1).ToString, payment(2).ToString})

        Dim lookBack As Browser = Browser.SignedIn()
        lookBack.Open(Browser.PageUrl("RET"))
        Assert.Equal({0}, Browser.Ticked(lookBack, "chk_returned"))
        Assert.Equal({0, 1, 2}, Browser.Ticked(lookBack, "chk_received"))
        Assert.Equal("paid", lookBack.Text("txt_Returnremarks"))
    End Sub

    <Fact>
    Public Sub AsksBeforeAcknowledgingForAPatientWithoutEMail()
        ' Bill 2001 is an OPC bill. Save only opens the default bill 1001, so each stage here is
        ' opened and pressed by hand with BoxName fields.
        Dim receive As Browser = Browser.SignedIn()
        receive.Open(Browser.PageUrl("REQR", "2001", "OPC"))
        receive.Press("btSave", "txtRecvDate", _today, "txtExtndDate", _due, Browser.BoxName("chk_received", 0), "on", Browser.BoxName("chk_received", 1), "on")
        Dim process As Browser = Browser.SignedIn()
        process.Open(Browser.PageUrl("REQ", "2001", "OPC"))
        process.Press("btSave", Browser.BoxName("chk_checked", 0), "on")
        Dim acknowledge As Browser = Browser.SignedIn()
        acknowledge.Open(Browser.PageUrl("CHK", "2001", "OPC"))
        acknowledge.Press("btSave")
        ' This patient has no e-mail, so the first Acknowledge returns the Confirm() question and
        ' saves nothing.
        Assert.Contains("Confirm();", acknowledge.Page)
        Assert.DoesNotContain("ShowSuccess();", acknowledge.Page)
        ' Sending hdn_mail as Y answers the question, and the acknowledgement then succeeds.
        acknowledge.Press("btSave", "hdn_mail", "Y")
        Assert.Contains("ShowSuccess();", acknowledge.Page)
        Dim giveBack As Browser = Browser.SignedIn()
        giveBack.Open(Browser.PageUrl("ACK", "2001", "OPC"))
        Assert.Equal({0, 1}, Browser.Ticked(giveBack, "chk_received"))
    End Sub

    <Fact>
    Public Sub PrintsFromThePrintButtonAndTheQuestion()
        Receive()
        Dim process As Browser = Browser.SignedIn()
        process.Open(Browser.PageUrl("REQ"))
        ' The print section is on the REQ page before printing is asked for.
        Assert.Contains("<span id=""hdprint"">", process.Page)
        process.Press("btnPrint")
        Assert.Contains("$('#div_filteration').hide();", process.Page)
        Assert.Contains("window.print();", process.Page)
    End Sub

    <Fact>
    Public Sub AStageOfAnotherStatusShowsNoTicksAndDoesNotSave()
        Receive()
        ' The bill is still only received, so the ACK stage shows no ticks and refuses to save it.
        Dim giveBack As Browser = Browser.Save("ACK", "chk_returned", {0}, "txtRecvDate", _today, "txtExtndDate", _due)
        Assert.Contains("ShowError('Error','Failed to Save.');", giveBack.Page)
        Assert.Empty(Browser.Ticked(giveBack, "chk_received"))
        ' The refused save leaves the status at R, the value that receiving set.
        Assert.Equal("R", Cylaza.Mediware.CAS.Core.Database.Table("SELECT rei_status FROM reimbursment").Rows(0)(0))
    End Sub
End Class
