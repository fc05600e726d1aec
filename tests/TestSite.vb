Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' The site under test: a copy of the built site in site/, served by the README's serve.sh (fastcgi-mono-server4
''' behind nginx) on free loopback ports for the tests of the "site" collection, and stopped after them.
''' The tests share its database.
''' </summary>
Public Class TestSite
    Implements IDisposable

    Private Shared ReadOnly Folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "site")
    Public Shared Property Address As String
    Private ReadOnly _server As Process

    ''' <summary>Deletes the database, so that the next call makes it anew from schema.sql.</summary>
    Public Shared Sub FreshDatabase()
        File.Delete(Cylaza.Mediware.CAS.Core.Database.FilePath())
    End Sub

    Public Shared Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    Public Sub New()
        Dim repo As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
        Dim src As String = Path.Combine(repo, "src")
        For Each file As String In Directory.GetFiles(src, "*", SearchOption.AllDirectories)
            Dim target As String = Path.Combine(Folder, file.Substring(src.Length + 1))
            If file.StartsWith(Path.Combine(src, "obj")) OrElse file.EndsWith(".db") Then Continue For
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            IO.File.Copy(file, target, True)
        Next
        Dim port As Integer = FreePort()
        Address = "http://127.0.0.1:" & port
        _server = Process.Start(New ProcessStartInfo("bash", String.Format("-c 'exec ""{0}/serve.sh"" ""{1}"" {2} {3} > ""{1}.log"" 2>&1'", repo, Folder, port, FreePort())) With {.UseShellExecute = False})
        Using client As New HttpClient
            For i As Integer = 1 To 120
                Try
                    If client.GetAsync(Address & "/Login.aspx").Result.IsSuccessStatusCode Then Return
                Catch ex As AggregateException
                End Try
                Threading.Thread.Sleep(500)
            Next
        End Using
        Dispose()
        Throw New Exception("The site did not start: see " & Folder & ".log")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Process.Start("kill", _server.Id.ToString).WaitForExit()
        _server.WaitForExit(10000)
    End Sub
End Class

<CollectionDefinition("site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of TestSite)
End Class

''' <summary>A visitor of the site: its session cookie, the last page it was sent, and the form on it.</summary>
Public Class Browser
    Private ReadOnly _client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False, .CookieContainer = New CookieContainer})
    Private _url As String
    Public Property Page As String

    ''' <summary>The page's address for a bill (the sample IPC bill 1001, the OPC bill 2001) at a stage.</summary>
    Public Shared Function PageUrl(formType As String, Optional billslno As String = "1001", Optional billtype As String = "IPC", Optional fdte As String = "01/12/2026") As String
        Return String.Format("/Insurance/ReimbursmentRequest.aspx?BillSlno={0}&Billtype={1}&Fdte={2}&Tdte=31/12/2026&FormType={3}", billslno, billtype, fdte, formType)
    End Function

    Public Shared Function SignedIn() As Browser
        Dim browser As New Browser
        browser.Open("/Login.aspx?UserCode=U01&UserName=Desk%20User&HoCode=H001")
        Return browser
    End Function

    Public Function Open(url As String) As HttpResponseMessage
        _url = url
        Open = _client.GetAsync(TestSite.Address & url).Result
        Page = Open.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>Posts the page's form back as a browser does when the button is pressed: its enabled fields, ticked boxes, and the changes given as name, value… (Nothing: not sent).</summary>
    Public Sub Press(button As String, ParamArray changes() As String)
        Dim fields As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Page, "<(input|textarea)\b([^>]*)>([^<]*)")
            Dim attributes As New Dictionary(Of String, String)
            For Each attribute As Match In Regex.Matches(tag.Groups(2).Value, "([\w$-]+)=""([^""]*)""")
                attributes(attribute.Groups(1).Value) = WebUtility.HtmlDecode(attribute.Groups(2).Value)
            Next
            If Not attributes.ContainsKey("name") OrElse attributes.ContainsKey("disabled") Then Continue For
            Dim type As String = If(attributes.ContainsKey("type"), attributes("type"), "")
            If type = "submit" OrElse (type = "checkbox" AndAlso Not attributes.ContainsKey("checked")) Then Continue For
            fields(attributes("name")) = If(tag.Groups(1).Value = "textarea", WebUtility.HtmlDecode(tag.Groups(3).Value.TrimStart(ChrW(13)).TrimStart(ChrW(10))),
                If(type = "checkbox", "on", If(attributes.ContainsKey("value"), attributes("value"), "")))
        Next
        fields(button) = Regex.Match(Page, "name=""" & Regex.Escape(button) & """ value=""([^""]*)""").Groups(1).Value
        For i As Integer = 0 To changes.Length - 1 Step 2
            fields.Remove(changes(i))
            If changes(i + 1) IsNot Nothing Then fields(changes(i)) = changes(i + 1)
        Next
        Page = _client.PostAsync(TestSite.Address & _url, New FormUrlEncodedContent(fields)).Result.Content.ReadAsStringAsync().Result
    End Sub

    ''' <summary>The text of the element with that id.</summary>
    Public Function Text(id As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(Page, "id=""" & id & """[^>]*>([^<]*)<").Groups(1).Value).Trim
    End Function

    ''' <summary>The tag of the input with that id.</summary>
    Public Function Input(id As String) As String
        Return Regex.Match(Page, "<input[^>]*\bid=""" & id & """[^>]*>").Value
    End Function

    Public Function Value(id As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(Input(id), "\bvalue=""([^""]*)""").Groups(1).Value)
    End Function

    ''' <summary>The grid's check box of that column (chk_received, chk_checked, chk_acknowledged, chk_returned) in row 0, 1, …: its id and its posted name.</summary>
    Public Shared Function Box(column As String, row As Integer) As String
        Return String.Format("grdlist_ctl{0:00}_{1}_{2}", row + 2, column, row)
    End Function

    Public Shared Function BoxName(column As String, row As Integer) As String
        Return String.Format("grdlist$ctl{0:00}${1}", row + 2, column)
    End Function
    ''' <summary>Signs in, opens the bill at that stage and presses Save with the boxes of that column ticked in the given rows.</summary>
    Public Shared Function Save(formType As String, column As String, rows() As Integer, ParamArray changes() As String) As Browser
        Dim browser As Browser = SignedIn()
        browser.Open(PageUrl(formType))
        browser.Press("btSave", changes.Concat(rows.SelectMany(Function(row) {BoxName(column, row), "on"})).ToArray)
        Return browser
    End Function

    ''' <summary>The rows whose box of that column is ticked.</summary>
    Public Shared Function Ticked(browser As Browser, column As String) As IEnumerable(Of Integer)
        Return Enumerable.Range(0, 4).Where(Function(row) browser.Input(Box(column, row)).Contains("checked=""checked"""))
    End Function
End Class
