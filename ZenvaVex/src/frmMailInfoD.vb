' Edits the mail account settings for one address, which are stored as named values under the
' registry subkey "MailInfo\" followed by that address. Building the form with an address fills
' the fields from the registry through msub_setValue and then shows the form. cmdEntry writes
' every field back, encrypting both passwords with clsCipher, and closes. The authentication check
' box and the same/different options control which SMTP credential fields are enabled and what the
' SMTP port defaults to. Their change handlers also rewrite field values, so the order of
' assignments during loading matters.
Option Strict On

Imports ZenvaVex.CustomControl
Imports ZenvaVex.cngCipher

Public Class frmMailInfoD

    ''' <summary>
    ''' Account address used as the registry subkey name in every read and write here. With the
    ''' parameterless constructor it stays Nothing, and every path becomes just "MailInfo\".
    ''' </summary>
    Private m_strMailAddress As String
    Private m_objRegistry As New edtRegistryD
    Private m_objCipher As New clsCipher

    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal strMailAddress As String)
        InitializeComponent()
        m_strMailAddress = strMailAddress
        Call msub_setValue()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Works like the one-argument constructor, but first puts strProgramName in the title bar.
    ''' </summary>
    Public Sub New(ByVal strMailAddress As String, ByVal strProgramName As String)
        InitializeComponent()
        Me.Text = strProgramName
        m_strMailAddress = strMailAddress
        Call msub_setValue()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Fills the form from the registry one value at a time. Each read has its own Try, so a
    ''' missing or unreadable value falls back to a default without stopping the rest. The fallback
    ''' is empty text, except for Pop3Port, which becomes "110".
    ''' </summary>
    Private Sub msub_setValue()
        Dim str_Value As String = ""
        Dim bln_Authenticate As Boolean = False
        txtMailAddress.Text = m_strMailAddress
        Try
            str_Value = m_objRegistry.gfnc_strRegistry("MailInfo\" & m_strMailAddress, "MailName", False)
        Catch ex As Exception
            str_Value = ""
        End Try
        txtMailName.Text = str_Value
        Try
            str_Value = m_objRegistry.gfnc_strRegistry("MailInfo\" & m_strMailAddress, "Pop3Server", False)
        Catch ex As Exception
            str_Value = ""
        End Try
        txtPop3Server.Text = str_Value
        Try
            str_Value = m_objRegistry.gfnc_strRegistry("MailInfo\" & m_strMailAddress, "Pop3Port", False)
        Catch ex As Exception
            str_Value = "110"
        End Try
        txtPop3Port.Text = str_Value
        Try
            str_Value = m_objRegistry.gfnc_strRegistry("MailInfo\" & m_strMailAddress, "Pop3UserID", False)
        Catch ex As Exception
            str_Value = ""
        End Try
        txtPop3UserID.Text = str_Value
        Try
            ' The stored value is encrypted text. If reading or decrypting it throws, the password
            ' box is left empty.
            str_Value = m_objCipher.mfnc_strDecrypt(m_objRegistry.gfnc_strRegistry("MailInfo\" & m_strMailAddress, "Pop3Password", False))
        Catch ex As Exception
            str_Value = ""
        End Try
        txtPop3Password.Text = str_Value
        Try
            str_Value = m_objRegistry.gfnc_strRegistry("MailInfo\" & m_strMailAddress, "SmtpServer", False)
        Catch ex As Exception
            str_Value = ""
        End Try
        txtSmtpServer.Text = str_Value
        Try
            str_Value = m_objRegistry.gfnc_strRegistry("MailInfo\" & m_strMailAddress, "SmtpPort", False)
        Catch ex As Exception
            str_Value = ""
        End Try
        txtSmtpPort.Text = str_Value
        Try
            str_Value = m_objRegistry.gfnc_strRegistry("MailInfo\" & m_strMailAddress, "SmtpUserID", False)
        Catch ex As Exception
            str_Value = ""
        End Try
        txtSmtpUserID.Text = str_Value
        Try
            str_Value = m_objCipher.mfnc_strDecrypt(m_objRegistry.gfnc_strRegistry("MailInfo\" & m_strMailAddress, "SmtpPassword", False))
        Catch ex As Exception
            str_Value = ""
        End Try
        txtSmtpPassword.Text = str_Value
        Try
            ' Only the exact text "True" counts as enabled. A blank SMTP port is then filled with
            ' 587 when authenticating, or 25 otherwise, so a stored port wins over the default. If
            ' this read throws, the box stays unchecked and the port keeps whatever was read.
            str_Value = m_objRegistry.gfnc_strRegistry("MailInfo\" & m_strMailAddress, "Authenticate", False)
            If str_Value = "True" Then
                bln_Authenticate = True
                If txtSmtpPort.Text.Trim = "" Then
                    txtSmtpPort.Text = "587"
                End If
            Else
                bln_Authenticate = False
                If txtSmtpPort.Text.Trim = "" Then
                    txtSmtpPort.Text = "25"
                End If
            End If
        Catch ex As Exception
            bln_Authenticate = False
        End Try
        ' Changing the check fires chkAuthenticate_CheckedChanged, which overwrites txtSmtpPort
        ' and re-reads "Same"; the loaded port is put back after it.
        str_Value = txtSmtpPort.Text
        chkAuthenticate.Checked = bln_Authenticate
        txtSmtpPort.Text = str_Value
        ' Read last, so the saved "Same" choice is the one that remains after the check box
        ' handler has already selected an option. A read failure selects optSame.
        Try
            str_Value = m_objRegistry.gfnc_strRegistry("MailInfo\" & m_strMailAddress, "Same", False)
            If str_Value = "True" Then
                optSame.Checked = True
            Else
                optDiffer.Checked = True
            End If
        Catch ex As Exception
            optSame.Checked = True
        End Try
    End Sub
    ''' <summary>
    ''' Saves every field trimmed, with both passwords encrypted. The Boolean results of the
    ''' registry writes are not checked, so the form closes whether or not they succeed.
    ''' </summary>
    Private Sub cmdEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntry.Click
        m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "MailName", txtMailName.Text.Trim, False)
        m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "Pop3Server", txtPop3Server.Text.Trim, False)
        m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "Pop3Port", txtPop3Port.Text.Trim, False)
        m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "Pop3UserID", txtPop3UserID.Text.Trim, False)
        m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "Pop3Password", m_objCipher.mfnc_strEncrypt(txtPop3Password.Text.Trim), False)
        m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "SmtpServer", txtSmtpServer.Text.Trim, False)
        m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "SmtpPort", txtSmtpPort.Text.Trim, False)
        If chkAuthenticate.Checked = True Then
            m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "Authenticate", "True", False)
            If optSame.Checked = True Then
                m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "Same", "True", False)
            Else
                m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "Same", "False", False)
            End If
            ' SMTP credentials are stored from the POP3 fields as they are now with "Same",
            ' otherwise from the separate account typed in the SMTP fields.
            m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "SmtpUserID", If(optSame.Checked, txtPop3UserID, txtSmtpUserID).Text.Trim, False)
            m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "SmtpPassword", m_objCipher.mfnc_strEncrypt(If(optSame.Checked, txtPop3Password, txtSmtpPassword).Text.Trim), False)
        Else
            ' Without authentication the SMTP credentials are blanked. "Same" is not written, so
            ' its earlier stored value remains for the next load.
            m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "Authenticate", "False", False)
            m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "SmtpUserID", "", False)
            m_objRegistry.gfnc_blnSetRegistry("MailInfo\" & m_strMailAddress, "SmtpPassword", "", False)
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Enables the same/different options only while authenticating. It resets the SMTP port to the
    ''' default for the new state (587 checked, 25 unchecked), discarding any typed port, and
    ''' reselects the option saved in the registry rather than keeping the current one.
    ''' </summary>
    Private Sub chkAuthenticate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAuthenticate.CheckedChanged
        Dim bln_Checked As Boolean = chkAuthenticate.Checked
        Dim str_Value As String = ""
        optSame.Enabled = bln_Checked
        optDiffer.Enabled = bln_Checked
        Try
            If chkAuthenticate.Checked = True Then
                txtSmtpPort.Text = "587"
            Else
                txtSmtpPort.Text = "25"
            End If
            str_Value = m_objRegistry.gfnc_strRegistry("MailInfo\" & m_strMailAddress, "Same", False)
            If str_Value = "True" Then
                optSame.Checked = True
            Else
                optDiffer.Checked = True
            End If
        Catch ex As Exception
            optSame.Checked = True
        End Try
    End Sub
    ''' <summary>
    ''' Runs when optSame changes, but decides by optDiffer.Checked. With a separate account the
    ''' SMTP fields are enabled and cleared for new entry. Otherwise they are disabled and copy the
    ''' POP3 user and password as they are at that moment.
    ''' </summary>
    Private Sub optSame_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSame.CheckedChanged
        Dim bln_Differ As Boolean = optDiffer.Checked
        lblSmtpUserID.Enabled = bln_Differ
        txtSmtpUserID.Enabled = bln_Differ
        lblSmtpPassword.Enabled = bln_Differ
        txtSmtpPassword.Enabled = bln_Differ
        If bln_Differ Then
            txtSmtpUserID.Text = ""
            txtSmtpPassword.Text = ""
        Else
            txtSmtpUserID.Text = txtPop3UserID.Text
            txtSmtpPassword.Text = txtPop3Password.Text
        End If
    End Sub
    ''' <summary>
    ''' Closes without writing anything to the registry.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
