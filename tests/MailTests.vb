Imports Cylaza.Mediware.CAS.Core
Imports Xunit

''' <summary>The acknowledgement e-mail, sent through the stand-in mail server (Debian's aiosmtpd) on a free loopback port.</summary>
<Collection("site")>
Public Class MailTests
    Implements IDisposable

    ''' <summary>
    ''' The mail server process, started for each test and killed in Dispose.
    ''' </summary>
    Private ReadOnly _server As Process
    ''' <summary>
    ''' Collects what the server prints; lines arrive on the output-reading thread, hence the lock.
    ''' </summary>
    Private ReadOnly _mail As New Text.StringBuilder
    Private ReadOnly _today As String = Date.Today.ToString("dd/MM/yyyy")

    Public Sub New()
        TestSite.FreshDatabase()
        Dim port As Integer = TestSite.FreePort()
        ' Every hospital is pointed at the chosen port, so the page's mail goes to this server.
        Database.Table("UPDATE hospital SET smtpport = @port", "@port", port)
        Dim start As New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & port) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        ' Unbuffered output makes the server print each line at once, so messages reach the
        ' handler without delay.
        start.EnvironmentVariables("PYTHONUNBUFFERED") = "1"
        _server = Process.Start(start)
        AddHandler _server.OutputDataReceived, Sub(sender, e)
                                                   SyncLock _mail
                                                       _mail.AppendLine(e.Data)
                                                   End SyncLock
                                               End Sub
        ' Reading starts only after the handler is attached, so no line is missed.
        _server.BeginOutputReadLine()
        ' Polls up to 50 times, 200 ms apart (about ten seconds), until the port accepts a
        ' connection; if it never does, the constructor ends anyway.
        For i As Integer = 1 To 50
            Try
                Using New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Return
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(200)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Waiting for the exit frees the port and process before the next test starts another.
        _server.Kill()
        _server.WaitForExit()
    End Sub

    ''' <summary>Receives the first three documents, processes those rows and acknowledges what comes ticked.</summary>
    Private Function Acknowledge(ParamArray processed() As Integer) As Browser
        ' Ticks rows 0 to 2 received with their dates, then ticks the given rows processed, then
        ' posts the acknowledgement as it comes.
        Browser.Save("REQR", "chk_received", {0, 1, 2}, "txtRecvDate", _today, "txtExtndDate", Date.Today.AddDays(7).ToString("dd/MM/yyyy"))
        Browser.Save("REQ", "chk_checked", processed)
        Return Browser.Save("CHK", "chk_acknowledged", {})
    End Function

    <Fact>
    Public Sub MailsThePatientOnceEveryReceivedDocumentIsAcknowledged()
        ' All three are processed and so acknowledged, so the page reports the mail; the loop
        ' waits up to about five seconds for the message's end.
        Assert.Contains("ShowError('Warning','Mail sent')", Acknowledge(0, 1, 2).Page)
        For i As Integer = 1 To 50
            If _mail.ToString.Contains("END MESSAGE") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Dim mail As String = _mail.ToString
        ' Exactly one message arrives, addressed to the patient and with the reimbursement number
        ' in its subject.
        Assert.Single(Text.RegularExpressions.Regex.Matches(mail, "MESSAGE FOLLOWS"))
        Assert.Contains("To: john.mathew@patients.example", mail)
        Assert.Contains("Subject: Reimbursement Acknowledgement of 000001", mail)
        For Each text As String In {"City General Hospital", "John Mathew", "Rose Villa, MG Road", "Discharge Summary", "Final Bill", "Claim Form"}
            Assert.Contains(text, mail)
        Next
    End Sub

    <Fact>
    Public Sub SendsNothingWhileSomeAreNotAcknowledged()
        ' With row 2 unprocessed the save succeeds but no mail goes out, and the half-second wait
        ' lets any stray message show.
        Dim page As String = Acknowledge(0, 1).Page
        Assert.Contains("ShowSuccess();", page)
        Assert.DoesNotContain("Mail sent", page)
        Threading.Thread.Sleep(500)
        Assert.Equal("", _mail.ToString.Trim)
    End Sub
End Class
