Imports ZenvaVex.cngCipher

''' <summary>
''' The settings that frmMailInfoD saves for one address under "MailInfo\&lt;address&gt;", passwords
''' decrypted.
''' </summary>
Public Class entMailInfoD

    ''' <summary>
    ''' The address forms part of the registry key "MailInfo\&lt;address&gt;", so each address has
    ''' its own set of values.
    ''' </summary>
    Private m_strMailAddress As String
    Private m_objRegistry As New edtRegistryD

    Public Sub New(ByVal strMailAddress As String)
        m_strMailAddress = strMailAddress
    End Sub

    Private Function mfnc_strValue(ByVal strName As String) As String
        ' Each property reads the registry afresh through this method and nothing is cached. A
        ' value the dialog saves after this object was created shows on the next read, and a
        ' missing key or name reads as "".
        Return m_objRegistry.gfnc_strRegistry("MailInfo\" & m_strMailAddress, strName, False)
    End Function

    ''' <summary>
    ''' A password that fails to decrypt reads as empty, as in the dialog.
    ''' </summary>
    Private Function mfnc_strPassword(ByVal strName As String) As String
        Try
            ' Any exception, whether from Base64 parsing or from decryption, makes the password
            ' read as "". For example, a stored "plain" gives "" rather than an error.
            Return New clsCipher().mfnc_strDecrypt(mfnc_strValue(strName))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public ReadOnly Property MailName As String
        Get
            Return mfnc_strValue("MailName")
        End Get
    End Property

    Public ReadOnly Property Pop3Server As String
        Get
            Return mfnc_strValue("Pop3Server")
        End Get
    End Property

    Public ReadOnly Property Pop3Port As Integer
        Get
            ' Val takes the leading number and CInt rounds it. "110" gives 110, "110abc" gives
            ' 110, and "" or non-numeric text gives 0.
            Return CInt(Val(mfnc_strValue("Pop3Port")))
        End Get
    End Property

    Public ReadOnly Property Pop3UserID As String
        Get
            Return mfnc_strValue("Pop3UserID")
        End Get
    End Property

    Public ReadOnly Property Pop3Password As String
        Get
            Return mfnc_strPassword("Pop3Password")
        End Get
    End Property

    Public ReadOnly Property SmtpServer As String
        Get
            Return mfnc_strValue("SmtpServer")
        End Get
    End Property

    Public ReadOnly Property SmtpPort As Integer
        Get
            Return CInt(Val(mfnc_strValue("SmtpPort")))
        End Get
    End Property

    Public ReadOnly Property SmtpUserID As String
        Get
            Return mfnc_strValue("SmtpUserID")
        End Get
    End Property

    Public ReadOnly Property SmtpPassword As String
        Get
            Return mfnc_strPassword("SmtpPassword")
        End Get
    End Property

    Public ReadOnly Property Authenticate As Boolean
        Get
            ' Only the exact text "True" counts. CStr(True) produces that text, but "true" or ""
            ' read as False.
            Return mfnc_strValue("Authenticate") = "True"
        End Get
    End Property

    Public ReadOnly Property Same As Boolean
        Get
            Return mfnc_strValue("Same") = "True"
        End Get
    End Property

    ''' <summary>
    ''' Opens the account dialog for the address; the dialog shows itself.
    ''' </summary>
    Public Sub gsub_setMailInfo(ByVal strProgramName As String)
        ' The form reference is not kept here. Afterwards the dialog is reached through
        ' Application.OpenForms, as MailInfoTests does.
        Dim objForm As New frmMailInfoD(m_strMailAddress, strProgramName)
    End Sub

End Class
