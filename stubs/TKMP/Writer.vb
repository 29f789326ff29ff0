' Stand-in for TKMP.Writer, the mail writer of the TKMP mail component: only the members that
' frmSndScheduleMail calls, handing the MIME work on to MimeKit.
Imports MimeKit

Namespace Writer

    Public Class TextPart
        Friend ReadOnly Text As String

        Public Sub New(ByVal strText As String)
            Text = strText
        End Sub
    End Class

    ''' <summary>
    ''' A mail to send: its envelope sender and recipients, its headers (encoded on the wire where
    ''' they hold non-ASCII text) and its plain-text body.
    ''' </summary>
    Public Class MailWriter
        Public Property FromAddress As String
        Public ReadOnly Property ToAddressList As New List(Of String)
        Public ReadOnly Property Headers As New Dictionary(Of String, String)
        Public Property MainPart As TextPart

        Friend Function mfnc_objMessage() As MimeMessage
            Dim objMessage As New MimeMessage
            For Each objHeader As KeyValuePair(Of String, String) In Headers
                objMessage.Headers.Replace(objHeader.Key, objHeader.Value)
            Next
            objMessage.Body = New MimeKit.TextPart("plain") With {.Text = MainPart.Text}
            Return objMessage
        End Function
    End Class

End Namespace
