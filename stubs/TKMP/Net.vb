' Stand-in for TKMP.Net, the POP3 and SMTP clients of the TKMP mail component: only the members
' that frmSndScheduleMail calls, handing the protocol work on to MailKit.
Imports System.Text
Imports MailKit
Imports MailKit.Security

Namespace Net

    Public Delegate Sub MessageReceiveHandler(ByVal sender As Object, ByVal e As MessageArgs)
    Public Delegate Sub MessageSendHandler(ByVal sender As Object, ByVal e As MessageArgs)

    ''' <summary>
    ''' The protocol text that was received or sent.
    ''' </summary>
    Public Class MessageArgs
        Inherits EventArgs

        Public ReadOnly Property Message As String

        Public Sub New(ByVal strMessage As String)
            Message = strMessage
        End Sub
    End Class

    Public Class BasicPopLogon
        Friend ReadOnly UserID As String
        Friend ReadOnly Password As String

        Public Sub New(ByVal strUserID As String, ByVal strPassword As String)
            UserID = strUserID
            Password = strPassword
        End Sub
    End Class

    ''' <summary>
    ''' One POP3 session: Connect logs in, MailDatas holds one MailData a message, and Close ends the
    ''' session so that deletions take effect. MessageReceive and MessageSend carry the protocol text.
    ''' </summary>
    Public Class PopClient
        Implements IProtocolLogger

        Private ReadOnly m_objLogon As BasicPopLogon
        Private ReadOnly m_strServer As String
        Private ReadOnly m_intPort As Integer
        Private m_objClient As MailKit.Net.Pop3.Pop3Client

        Public Event MessageReceive As MessageReceiveHandler
        Public Event MessageSend As MessageSendHandler

        Public Property MailDatas As MailData()

        Public Sub New(ByVal objLogon As BasicPopLogon, ByVal strServer As String, ByVal intPort As Integer)
            m_objLogon = objLogon
            m_strServer = strServer
            m_intPort = intPort
        End Sub

        ''' <summary>
        ''' Connects and logs in; False where either fails.
        ''' </summary>
        Public Function Connect() As Boolean
            Try
                m_objClient = New MailKit.Net.Pop3.Pop3Client(Me)
                m_objClient.Connect(m_strServer, m_intPort, SecureSocketOptions.Auto)
                m_objClient.Authenticate(m_objLogon.UserID, m_objLogon.Password)
                Dim objMails(m_objClient.Count - 1) As MailData
                For intIdx As Integer = 0 To objMails.Length - 1
                    objMails(intIdx) = New MailData(m_objClient, intIdx)
                Next
                MailDatas = objMails
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Sub Close()
            m_objClient.Disconnect(True)
        End Sub

        Private Property AuthenticationSecretDetector As IAuthenticationSecretDetector Implements IProtocolLogger.AuthenticationSecretDetector

        Private Sub LogConnect(ByVal uri As Uri) Implements IProtocolLogger.LogConnect
        End Sub

        Private Sub LogClient(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) Implements IProtocolLogger.LogClient
            RaiseEvent MessageSend(Me, New MessageArgs(Encoding.UTF8.GetString(buffer, offset, count)))
        End Sub

        Private Sub LogServer(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) Implements IProtocolLogger.LogServer
            RaiseEvent MessageReceive(Me, New MessageArgs(Encoding.UTF8.GetString(buffer, offset, count)))
        End Sub

        Private Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' One message on the POP3 server.
    ''' </summary>
    Public Class MailData
        Private ReadOnly m_objClient As MailKit.Net.Pop3.Pop3Client
        Private ReadOnly m_intIndex As Integer

        Public Property HeaderStream As Stream
        Public Property DataStream As Stream

        Friend Sub New(ByVal objClient As MailKit.Net.Pop3.Pop3Client, ByVal intIndex As Integer)
            m_objClient = objClient
            m_intIndex = intIndex
        End Sub

        Public Function ReadHeader() As Boolean
            Try
                HeaderStream = m_objClient.GetStream(m_intIndex, True)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Function ReadBody() As Boolean
            Try
                DataStream = m_objClient.GetStream(m_intIndex, False)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Sub Delete()
            m_objClient.DeleteMessage(m_intIndex)
        End Sub
    End Class

    ''' <summary>
    ''' A way to log in to an SMTP server.
    ''' </summary>
    Public Interface ISmtpLogon
        Function CreateMechanism() As SaslMechanism
    End Interface

    ''' <summary>
    ''' SMTP AUTH LOGIN.
    ''' </summary>
    Public Class AuthLogin
        Implements ISmtpLogon

        Private ReadOnly m_strUserID As String
        Private ReadOnly m_strPassword As String

        Public Sub New(ByVal strUserID As String, ByVal strPassword As String)
            m_strUserID = strUserID
            m_strPassword = strPassword
        End Sub

        Public Function CreateMechanism() As SaslMechanism Implements ISmtpLogon.CreateMechanism
            Return New SaslMechanismLogin(m_strUserID, m_strPassword)
        End Function
    End Class

    Public Class SmtpClient
        Private ReadOnly m_strServer As String
        Private ReadOnly m_intPort As Integer
        Private ReadOnly m_objLogon As ISmtpLogon
        Private ReadOnly m_objClient As New MailKit.Net.Smtp.SmtpClient

        Public Sub New(ByVal strServer As String, ByVal intPort As Integer)
            Me.New(strServer, intPort, Nothing)
        End Sub

        Public Sub New(ByVal strServer As String, ByVal intPort As Integer, ByVal objLogon As ISmtpLogon)
            m_strServer = strServer
            m_intPort = intPort
            m_objLogon = objLogon
        End Sub

        ''' <summary>
        ''' Connects, and logs in where a logon was given; False where either fails.
        ''' </summary>
        Public Function Connect() As Boolean
            Try
                m_objClient.Connect(m_strServer, m_intPort, SecureSocketOptions.Auto)
                If m_objLogon IsNot Nothing Then
                    m_objClient.Authenticate(m_objLogon.CreateMechanism())
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Sends from FromAddress to everyone in ToAddressList.
        ''' </summary>
        Public Sub SendMail(ByVal objWriter As Writer.MailWriter)
            m_objClient.Send(objWriter.mfnc_objMessage(), _
                             MimeKit.MailboxAddress.Parse(objWriter.FromAddress), _
                             objWriter.ToAddressList.ConvertAll(Function(strAddress) MimeKit.MailboxAddress.Parse(strAddress)))
        End Sub

        Public Sub Close()
            m_objClient.Disconnect(True)
        End Sub
    End Class

End Namespace
