' Stand-in for TKMP.Reader, the mail reader of the TKMP mail component: only the members that
' frmSndScheduleMail calls, handing the MIME work on to MimeKit.
Imports MimeKit

Namespace Reader

    ''' <summary>
    ''' Reads one message, or its header alone, from a stream; the stream is closed after reading
    ''' where blnClose is True.
    ''' </summary>
    Public Class MailReader
        Private ReadOnly m_objMessage As MimeMessage

        Public Sub New(ByVal objStream As Stream, ByVal blnClose As Boolean)
            m_objMessage = MimeMessage.Load(objStream)
            If blnClose Then objStream.Dispose()
        End Sub

        ''' <summary>
        ''' The decoded value of the header strName.
        ''' </summary>
        Public Function HeaderCollection(ByVal strName As String) As String
            Return m_objMessage.Headers(strName)
        End Function

        ''' <summary>
        ''' The decoded plain-text body.
        ''' </summary>
        Public ReadOnly Property MainText As String
            Get
                Return If(m_objMessage.TextBody, "")
            End Get
        End Property
    End Class

End Namespace
