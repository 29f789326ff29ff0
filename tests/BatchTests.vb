Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports MimeKit
Imports ZenvaVex.cngCipher

''' <summary>
''' The batch job, run as the program runs it when started with an argument (under the test runner
''' Command() holds the runner's arguments), against a loopback POP3 and SMTP peer.
''' </summary>
Public Class BatchTests
    Implements IDisposable

    ''' <summary>
    ''' Each test-class instance gets its own peer with fresh ephemeral ports. Dispose stops both
    ''' listeners.
    ''' </summary>
    Private ReadOnly m_objPeer As New MailPeer

    ''' <summary>
    ''' The registry is cleared and then given an authenticating account that uses the POP
    ''' credentials for SMTP (Same). Every test starts from this state, and tests that need other
    ''' settings overwrite it afterwards.
    ''' </summary>
    Public Sub New()
        ClearRegistry()
        SetAccount(True, True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_objPeer.Dispose()
    End Sub

    Private Sub SetAccount(ByVal blnAuthenticate As Boolean, ByVal blnSame As Boolean)
        Dim objCipher As New clsCipher
        objRegistryD.gfnc_blnSetRegistry("sndScheduleMail", "MailAddress", "me@example.com", False)
        objRegistryD.gfnc_blnSetRegistry("sndScheduleMail", "RiverseAddess", "you@example.com", False)
        ' Both ports point at this instance's peer. The passwords are stored through clsCipher
        ' because entMailInfoD decrypts on read, so a plain value here would read as "".
        For Each objValue As String() In {({"MailName", "私"}), ({"Pop3Server", "127.0.0.1"}), ({"Pop3Port", CStr(m_objPeer.PopPort)}), _
                                         ({"Pop3UserID", MailPeer.PopUser}), ({"Pop3Password", objCipher.mfnc_strEncrypt(MailPeer.PopPassword)}), _
                                         ({"SmtpServer", "127.0.0.1"}), ({"SmtpPort", CStr(m_objPeer.SmtpPort)}), _
                                         ({"SmtpUserID", "smtpuser"}), ({"SmtpPassword", objCipher.mfnc_strEncrypt("smtppass")}), _
                                         ({"Authenticate", CStr(blnAuthenticate)}), ({"Same", CStr(blnSame)})}
            objRegistryD.gfnc_blnSetRegistry("MailInfo\me@example.com", objValue(0), objValue(1), False)
        Next
    End Sub

    ''' <summary>
    ''' A mail as Japanese mailers send it: subject and body in ISO-2022-JP.
    ''' </summary>
    Private Function Mail(ByVal strSubject As String, ByVal strBody As String) As String
        Dim objJis As Encoding = Encoding.GetEncoding("iso-2022-jp")
        ' The subject is an ISO-2022-JP encoded word. The body bytes of that encoding are 7-bit,
        ' so ASCII.GetString keeps them unchanged, and the message ends in CRLF as the peer
        ' expects.
        Return "From: a@example.com" & vbCrLf & _
               "Subject: =?ISO-2022-JP?B?" & Convert.ToBase64String(objJis.GetBytes(strSubject)) & "?=" & vbCrLf & _
               "MIME-Version: 1.0" & vbCrLf & "Content-Type: text/plain; charset=ISO-2022-JP" & vbCrLf & vbCrLf & _
               Encoding.ASCII.GetString(objJis.GetBytes(strBody)) & vbCrLf
    End Function

    Private Function RunBatch() As List(Of MimeMessage)
        Dim objForm As New frmSndScheduleMail
        ' Show runs the form's Load, which runs the batch because the runner passes arguments. The
        ' peer stored each DATA as ASCII text with CRLF line ends, and MimeKit parses that text
        ' back into messages.
        objForm.Show()
        Return m_objPeer.Sent.ConvertAll(Function(s) MimeMessage.Load(New MemoryStream(Encoding.ASCII.GetBytes(s))))
    End Function

    <Fact>
    Public Sub BatchStoresScheduleMailsAndMailsTheDueOnes()
        Dim strOther As String = Mail("hello world", "x")
        Dim strImpossible As String = Mail("101345 0900 x", "x")
        m_objPeer.Mailbox.AddRange({Mail("990102 0900 会議 の 準備", "資料を" & vbCrLf & "持参"), Mail("0101 0000 新年", "初詣"), _
                                    Mail("20990315 1830 x" & StrDup(16, "あ"), StrDup(26, "い")), strOther, strImpossible})
        ' The first mail is stored with its body line break removed. The 4-digit "0101 0000" takes
        ' the current year, is already due, and is mailed instead of stored. The 2099 mail is cut
        ' to x plus 15 あ (31 Shift_JIS bytes) and 25 い (50 bytes). The last two mails stay on the
        ' server: one has no date prefix and the other has month 13.
        Dim objSent As List(Of MimeMessage) = RunBatch()

        Assert.Equal({strOther, strImpossible}, m_objPeer.Mailbox)
        Assert.Equal({"99/01/02 09:00,会議 の 準備,資料を持参", "99/03/15 18:30,x" & StrDup(15, "あ") & "," & StrDup(25, "い"), ",,"}, _
                     {GetEntry(0), GetEntry(1), GetEntry(2)})
        Assert.Equal("【スケジュール通知】新年", objSent.Single().Subject)
        Assert.Equal("予定時刻：" & Format(Now, "yy") & "/01/01 00:00" & vbLf & vbLf & "初詣", objSent.Single().TextBody.Replace(vbCr, "").TrimEnd())
        Assert.Equal({"you@example.com"}, objSent.Single().To.Mailboxes.Select(Function(m) m.Address))
        ' Logins is filled only by SMTP AUTH. With Same set, the SMTP logon uses the POP user and
        ' password.
        Assert.Equal({"popuser:poppass"}, m_objPeer.Logins)
    End Sub

    <Fact>
    Public Sub BatchReportsMailsPastTwelveEntries()
        ' Filling all twelve slots leaves no room. The thirteenth mail is still deleted from the
        ' server and is reported in a mail of its own, while slot 11 keeps its old entry.
        For intIdx As Integer = 0 To 11
            SetEntry(intIdx, "99/12/31 00:" & Format(intIdx, "00"), "t" & intIdx, "b")
        Next
        m_objPeer.Mailbox.Add(Mail("991231 2300 溢れ", "本文"))
        Dim objSent As List(Of MimeMessage) = RunBatch()

        Assert.Empty(m_objPeer.Mailbox)
        Assert.Equal("スケジュール登録件数が12件を超えました", objSent.Single().Subject)
        Assert.Contains("99/12/31 23:00" & vbLf & "溢れ" & vbLf & "本文", objSent.Single().TextBody.Replace(vbCr, ""))
        Assert.Equal("99/12/31 00:11,t11,b", GetEntry(11))
    End Sub

    <Fact>
    Public Sub SubjectRulesTakeOnlyRealDatesAndTimes()
        ' In order, these mails have minute 60, a double space after the date, no title, and month
        ' 13. None is taken, so all four stay on the server.
        Dim strRejected As String() = {Mail("991231 2460 x", "x"), Mail("991231  0900 x", "x"), Mail("991231 0900", "x"), Mail("991331 0900 x", "x")}
        m_objPeer.Mailbox.AddRange(strRejected)
        m_objPeer.Mailbox.AddRange({Mail("991231 930 朝", "本文"), Mail("991231 0800 a,b", "c,d")})
        RunBatch()
        Assert.Equal(strRejected, m_objPeer.Mailbox)
        ' Entries follow mailbox order, not time order. "930" reads as 09:30, and a comma in the
        ' title becomes the full-width "，" while the body's comma stays unchanged.
        Assert.Equal({"99/12/31 09:30,朝,本文", "99/12/31 08:00,a，b,c,d"}, {GetEntry(0), GetEntry(1)})
    End Sub

    <Fact>
    Public Sub NoScheduleIsLostWhenAServerFails()
        ' The listener is started and stopped at once to get a port that was just freed, so the
        ' SMTP connection is refused. Together with RetrFails, both the POP read and the send
        ' fail.
        Dim objClosed As New TcpListener(IPAddress.Loopback, 0)
        objClosed.Start()
        objClosed.Stop()
        objRegistryD.gfnc_blnSetRegistry("MailInfo\me@example.com", "SmtpPort", CStr(CType(objClosed.LocalEndpoint, IPEndPoint).Port), False)
        m_objPeer.RetrFails = True
        m_objPeer.Mailbox.Add(Mail("991231 0900 x", "x"))
        SetEntry(0, "00/01/01 00:00", "due", "x")
        Answering(Nothing, Sub() RunBatch())
        Assert.Single(m_objPeer.Mailbox)
        ' The failed run leaves the mail on the server and the due entry in its slot, so a later
        ' run can still deliver it.
        Assert.Equal("00/01/01 00:00,due,x", GetEntry(0))

        SetAccount(True, True)
        ' The stored POP password no longer decrypts to poppass, so the POP logon fails. The due
        ' entry is still mailed over SMTP and its slot is cleared.
        objRegistryD.gfnc_blnSetRegistry("MailInfo\me@example.com", "Pop3Password", "", False)
        Assert.Single(RunBatch())
        Assert.Equal(",,", GetEntry(0))
    End Sub

    <Theory>
    <InlineData(False, False, "")>
    <InlineData(True, False, "smtpuser:smtppass")>
    Public Sub SmtpLogsInOnlyWithAuthenticationAndWithTheChosenAccount(ByVal blnAuthenticate As Boolean, ByVal blnSame As Boolean, ByVal strLogin As String)
        ' Without authentication no AUTH command is sent, so Logins stays empty. With
        ' authentication and Same off, the separate SMTP account logs in.
        SetAccount(blnAuthenticate, blnSame)
        SetEntry(0, "00/01/01 00:00", "due", "x")
        Assert.Single(RunBatch())
        Assert.Equal(strLogin, String.Join("", m_objPeer.Logins))
        Assert.Equal(",,", GetEntry(0))
    End Sub

End Class
