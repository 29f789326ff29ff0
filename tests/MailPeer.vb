Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' A loopback POP3 and SMTP peer for the tests: POP3 serves Mailbox (raw messages) to PopUser with
''' PopPassword, refuses RETR while RetrFails and removes what was deleted at QUIT; SMTP takes AUTH
''' LOGIN into Logins and each mail's DATA into Sent. Each serves one session at a time until it is
''' disposed.
''' </summary>
Public Class MailPeer
    Implements IDisposable

    ''' <summary>
    ''' The test thread fills Mailbox before a run and reads these lists after it. The server
    ''' threads change them during sessions.
    ''' </summary>
    Public ReadOnly Mailbox As New List(Of String)
    Public ReadOnly Sent As New List(Of String)
    Public ReadOnly Logins As New List(Of String)
    Public RetrFails As Boolean
    Public Const PopUser As String = "popuser"
    Public Const PopPassword As String = "poppass"
    ''' <summary>
    ''' Port 0 lets the system pick a free port. The constructor starts both listeners, so PopPort
    ''' and SmtpPort give the bound ports.
    ''' </summary>
    Private ReadOnly m_objPop As New TcpListener(IPAddress.Loopback, 0)
    Private ReadOnly m_objSmtp As New TcpListener(IPAddress.Loopback, 0)

    Public Sub New()
        mfnc_Serve(m_objPop, AddressOf msub_Pop)
        mfnc_Serve(m_objSmtp, AddressOf msub_Smtp)
    End Sub

    Public ReadOnly Property PopPort As Integer
        Get
            Return CType(m_objPop.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public ReadOnly Property SmtpPort As Integer
        Get
            Return CType(m_objSmtp.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    ''' <summary>
    ''' One background thread per listener accepts one client at a time, and each session runs to
    ''' its end before the next accept. Stop in Dispose makes AcceptTcpClient throw; the exception
    ''' is swallowed and the thread ends. Replies use CRLF and AutoFlush so each line reaches the
    ''' client at once.
    ''' </summary>
    Private Sub mfnc_Serve(ByVal objListener As TcpListener, ByVal objSession As Action(Of StreamReader, StreamWriter))
        objListener.Start()
        Dim objThread As New Thread(Sub()
                                        Try
                                            Do
                                                Using objClient As TcpClient = objListener.AcceptTcpClient()
                                                    Dim objStream As NetworkStream = objClient.GetStream()
                                                    Dim objWriter As New StreamWriter(objStream, Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
                                                    objSession(New StreamReader(objStream, Encoding.ASCII), objWriter)
                                                End Using
                                            Loop
                                        Catch ex As Exception
                                        End Try
                                    End Sub)
        objThread.IsBackground = True
        objThread.Start()
    End Sub

    Private Sub msub_Pop(ByVal objReader As StreamReader, ByVal objWriter As StreamWriter)
        Dim objDeleted As New List(Of Integer)
        Dim strUser As String = ""
        objWriter.WriteLine("+OK ready")
        Do
            ' A closed connection makes ReadLine give Nothing. Appending "" turns that into "",
            ' which ends the session through Case "".
            Dim strArgs() As String = (objReader.ReadLine() & "").Split(" "c)
            Select Case strArgs(0).ToUpper()
                Case "CAPA"
                    ' The capability reply is multi-line and ends with ".". It advertises USER,
                    ' TOP and UIDL only.
                    objWriter.WriteLine("+OK" & vbCrLf & "USER" & vbCrLf & "TOP" & vbCrLf & "UIDL" & vbCrLf & ".")
                Case "USER"
                    strUser = strArgs(1)
                    objWriter.WriteLine("+OK")
                Case "PASS"
                    ' USER is accepted for any name, and the check happens at PASS. A wrong user
                    ' or password gets -ERR.
                    objWriter.WriteLine(If(strUser = PopUser AndAlso strArgs(1) = PopPassword, "+OK", "-ERR"))
                Case "STAT"
                    ' Sizes are character counts of the raw message text.
                    objWriter.WriteLine("+OK " & Mailbox.Count & " " & Mailbox.Sum(Function(s) s.Length))
                Case "LIST", "UIDL"
                    objWriter.WriteLine("+OK")
                    For intIdx As Integer = 1 To Mailbox.Count
                        ' LIST answers with each message's length, and UIDL answers with "uid"
                        ' plus the 1-based number, e.g. "2 uid2".
                        objWriter.WriteLine(intIdx & " " & If(strArgs(0).ToUpper() = "LIST", CStr(Mailbox(intIdx - 1).Length), "uid" & intIdx))
                    Next
                    objWriter.WriteLine(".")
                Case "TOP", "RETR"
                    ' RetrFails blocks only RETR, so TOP still returns headers while every body
                    ' read fails.
                    If RetrFails AndAlso strArgs(0).ToUpper() = "RETR" Then objWriter.WriteLine("-ERR") : Continue Do
                    Dim strMail As String = Mailbox(CInt(strArgs(1)) - 1)
                    ' TOP returns the header up to and including the blank line, and its
                    ' line-count argument is ignored. For example, if the first CRLFCRLF sits at
                    ' index 100, the first 104 characters are sent.
                    If strArgs(0).ToUpper() = "TOP" Then strMail = strMail.Substring(0, strMail.IndexOf(vbCrLf & vbCrLf) + 4)
                    objWriter.WriteLine("+OK")
                    ' Lines that start with "." are doubled so the client does not take them as
                    ' the terminator. The terminator line then follows, after an added CRLF where
                    ' the text lacks one.
                    objWriter.Write(strMail.Replace(vbCrLf & ".", vbCrLf & ".."))
                    objWriter.WriteLine(If(strMail.EndsWith(vbCrLf), ".", vbCrLf & "."))
                Case "DELE"
                    ' DELE only records the 0-based index. A session that ends without QUIT
                    ' deletes nothing.
                    objDeleted.Add(CInt(strArgs(1)) - 1)
                    objWriter.WriteLine("+OK")
                Case ""
                    Exit Do
                Case "QUIT"
                    ' Removal runs from the highest index down so earlier removals don't shift
                    ' later ones. For example, deleting messages 1 and 3 removes index 2 first and
                    ' then index 0.
                    For Each intIdx As Integer In objDeleted.OrderByDescending(Function(i) i)
                        Mailbox.RemoveAt(intIdx)
                    Next
                    objWriter.WriteLine("+OK")
                    Exit Do
                Case Else
                    objWriter.WriteLine("-ERR")
            End Select
        Loop
    End Sub

    Private Sub msub_Smtp(ByVal objReader As StreamReader, ByVal objWriter As StreamWriter)
        objWriter.WriteLine("220 ready")
        Do
            Dim strLine As String = objReader.ReadLine() & ""
            Select Case strLine.Split(" "c)(0).ToUpper()
                Case "EHLO"
                    ' EHLO offers AUTH LOGIN as its only extension.
                    objWriter.WriteLine("250-peer" & vbCrLf & "250 AUTH LOGIN")
                Case "AUTH"
                    ' After each prompt, the peer reads exactly one Base64 line. The two decoded
                    ' lines are stored as "user:password".
                    objWriter.WriteLine("334 VXNlcm5hbWU6")
                    Dim strUser As String = objReader.ReadLine()
                    objWriter.WriteLine("334 UGFzc3dvcmQ6")
                    Logins.Add(Encoding.UTF8.GetString(Convert.FromBase64String(strUser)) & ":" & _
                               Encoding.UTF8.GetString(Convert.FromBase64String(objReader.ReadLine())))
                    objWriter.WriteLine("235 ok")
                Case "DATA"
                    objWriter.WriteLine("354 go on")
                    Dim objData As New StringBuilder
                    Do
                        strLine = objReader.ReadLine()
                        If strLine = "." Then Exit Do
                        ' A leading extra "." is removed and every line gets CRLF back, so Sent
                        ' holds the message text as the client sent it.
                        objData.Append(If(strLine.StartsWith("."), strLine.Substring(1), strLine)).Append(vbCrLf)
                    Loop
                    Sent.Add(objData.ToString())
                    objWriter.WriteLine("250 ok")
                ' QUIT ends the session, and so does a closed connection (read as "").
                Case "QUIT", ""
                    objWriter.WriteLine("221 bye")
                    Exit Do
                Case Else
                    ' Any other command, such as MAIL FROM or RCPT TO, is accepted with 250.
                    objWriter.WriteLine("250 ok")
            End Select
        Loop
    End Sub

    ''' <summary>
    ''' Stopping the listeners ends both accept loops and frees the ports.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_objPop.Stop()
        m_objSmtp.Stop()
    End Sub

End Class
