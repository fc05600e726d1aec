Imports Xunit

''' <summary>The page through its real host: opening a bill's reimbursement form.</summary>
<Collection("site")>
Public Class PageTests
    Public Sub New()
        ' Each test starts on a freshly built database.
        TestSite.FreshDatabase()
    End Sub

    <Fact>
    Public Sub OpensTheBillsReimbursementForm()
        ' Signs in and opens the request page for bill 1001; each labelled div shows one field of
        ' the bill, the admission or today's request date.
        Dim browser As Browser = Browser.SignedIn()
        browser.Open(Browser.PageUrl("REQR"))
        Assert.Equal({"PT26000001 /IP", "Mr. John Mathew", "IPB/26/0001", "05/12/2026", "Dr. Suresh Kumar", "Star Health Insurance", "01/12/2026", Date.Today.ToString("dd/MM/yyyy")},
                     {"divLbl_pId", "divLbl_PatientName", "divLbl_Billno", "divLbl_Billdate", "divLbl_DoctorName", "divLbl_Customer", "divLbl_admitteddate", "divLbl_ReqDate"}.Select(AddressOf browser.Text))
        ' No reimbursement exists yet, so the suggested number is "000001".
        Assert.Equal("000001", browser.Value("txt_reimbursmentno"))
        Assert.Contains("<td align=""center"" style=""width:5px;"">4</td><td style=""width:40%;"">INVESTIGATION REPORTS</td>", browser.Page)
        ' The four active checklist rows can be ticked as received but not yet as processed, and
        ' there is no fifth row.
        For row As Integer = 0 To 3
            Assert.DoesNotContain("disabled", browser.Input(Browser.Box("chk_received", row)))
            Assert.Contains("disabled", browser.Input(Browser.Box("chk_checked", row)))
        Next
        Assert.Empty(browser.Input(Browser.Box("chk_received", 4)))
        ' With the alias cleared, the name is shown without it.
        Cylaza.Mediware.CAS.Core.Database.Table("UPDATE patient SET sac_alias = NULL WHERE pt_no = 'PT26000001'")
        browser.Open(Browser.PageUrl("REQR"))
        Assert.Equal("John Mathew", browser.Text("divLbl_PatientName"))
    End Sub

    <Fact>
    Public Sub SendsAVisitorWithoutSessionToSignInAndRejectsABadDate()
        Dim browser As New Browser
        ' Without a session the page answers 302 and sends the visitor to sign-in, with its own
        ' URL encoded as ReturnUrl.
        Dim response As Net.Http.HttpResponseMessage = browser.Open(Browser.PageUrl("REQR"))
        Assert.Equal(Net.HttpStatusCode.Found, response.StatusCode)
        Assert.StartsWith("/Login.aspx?ReturnUrl=%2fInsurance%2fReimbursmentRequest.aspx%3fBillSlno%3d1001", response.Headers.Location.OriginalString)
        browser = Browser.SignedIn()
        ' An impossible from date puts an error message on the page and leaves the bill's labels
        ' empty.
        browser.Open(Browser.PageUrl("REQR", fdte:="31/02/2026"))
        Assert.Contains("$('#divMessage').html('Error in From Date');", browser.Page)
        Assert.Equal("", browser.Text("divLbl_pId"))
    End Sub
End Class
