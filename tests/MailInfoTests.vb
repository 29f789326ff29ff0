''' <summary>
''' The mail-account dialog, opened as the program opens it.
''' </summary>
Public Class MailInfoTests

    Private Const mcst_strAddress As String = "me@example.com"

    Public Sub New()
        ClearRegistry()
    End Sub

    Private Function OpenDialog() As frmMailInfoD
        ' The entity object is discarded. The dialog it opens is taken as the last frmMailInfoD in
        ' Application.OpenForms.
        Call New entMailInfoD(mcst_strAddress).gsub_setMailInfo("test")
        Return Application.OpenForms.OfType(Of frmMailInfoD)().Last()
    End Function

    Private Function Stored(ByVal strName As String) As String
        Return objRegistryD.gfnc_strRegistry("MailInfo\" & mcst_strAddress, strName, False)
    End Function

    <Fact>
    Public Sub MenuOpensDialogThatSavesSettingsEncryptedAndLoadsThemAgain()
        ' MailAddress is stored first so that the menu opens the dialog for that address, as the
        ' txtMailAddress assertion checks.
        objRegistryD.gfnc_blnSetRegistry("sndScheduleMail", "MailAddress", mcst_strAddress, False)
        Dim objScreen As frmSndScheduleMail = OpenScreen()
        objScreen.mnuMailAddress.PerformClick()
        Dim objDialog As frmMailInfoD = Application.OpenForms.OfType(Of frmMailInfoD)().Last()
        Assert.Equal(mcst_strAddress, objDialog.txtMailAddress.Text)
        objDialog.txtMailName.Text = "私"
        objDialog.txtPop3Server.Text = "pop.example.com"
        objDialog.txtPop3Port.Text = "110"
        objDialog.txtPop3UserID.Text = "popuser"
        objDialog.txtSmtpServer.Text = "smtp.example.com"
        objDialog.chkAuthenticate.Checked = True
        ' Choosing Differ and then Same checks that Same disables the SMTP user box and copies the
        ' POP user ID into it.
        objDialog.optDiffer.Checked = True
        objDialog.optSame.Checked = True
        Assert.False(objDialog.txtSmtpUserID.Enabled)
        Assert.Equal("popuser", objDialog.txtSmtpUserID.Text)
        ' The POP password is typed after Same was chosen, yet SmtpPassword later reads poppass.
        ' This shows the copy to SMTP happens when the settings are saved.
        objDialog.txtPop3Password.Text = "poppass"
        objDialog.cmdEntry.PerformClick()

        Assert.NotEqual("poppass", Stored("Pop3Password"))
        Dim objMail As New entMailInfoD(mcst_strAddress)
        Assert.Equal({"私", "pop.example.com", "popuser", "poppass", "smtp.example.com", "popuser", "poppass"}, _
                     {objMail.MailName, objMail.Pop3Server, objMail.Pop3UserID, objMail.Pop3Password, objMail.SmtpServer, objMail.SmtpUserID, objMail.SmtpPassword})
        ' 587 was never typed. It comes from checking Authenticate, as the fresh-dialog test
        ' shows.
        Assert.Equal({110, 587}, {objMail.Pop3Port, objMail.SmtpPort})
        Assert.True(objMail.Authenticate And objMail.Same)

        ' Reopening through the menu shows the stored values decrypted again, including the
        ' authentication and Same choices.
        objScreen.mnuMailAddress.PerformClick()
        objDialog = Application.OpenForms.OfType(Of frmMailInfoD)().Last()
        Assert.Equal({"私", "pop.example.com", "poppass", "587"}, _
                     {objDialog.txtMailName.Text, objDialog.txtPop3Server.Text, objDialog.txtPop3Password.Text, objDialog.txtSmtpPort.Text})
        Assert.True(objDialog.chkAuthenticate.Checked And objDialog.optSame.Checked)
        objDialog.Close()
    End Sub

    <Fact>
    Public Sub CancelLeavesTheSavedSettings()
        Dim objDialog As frmMailInfoD = OpenDialog()
        objDialog.txtMailName.Text = "saved"
        ' The first dialog saves "saved". The second changes the text but is cancelled, which must
        ' leave the stored value as it was.
        objDialog.cmdEntry.PerformClick()
        objDialog = OpenDialog()
        objDialog.txtMailName.Text = "changed"
        objDialog.cmdCancel.PerformClick()
        Assert.Equal("saved", New entMailInfoD(mcst_strAddress).MailName)
    End Sub

    <Fact>
    Public Sub FreshDialogHasNoAuthenticationAndItsCheckSetsThePort()
        Dim objDialog As frmMailInfoD = OpenDialog()
        ' A fresh dialog has authentication off, both account choices disabled and port 25.
        ' Checking Authenticate enables the choices and switches the port to 587.
        Assert.False(objDialog.chkAuthenticate.Checked)
        Assert.False(objDialog.optSame.Enabled)
        Assert.Equal("25", objDialog.txtSmtpPort.Text)
        objDialog.chkAuthenticate.Checked = True
        Assert.True(objDialog.optSame.Enabled And objDialog.optDiffer.Enabled)
        Assert.Equal("587", objDialog.txtSmtpPort.Text)
        objDialog.Close()
    End Sub

    <Fact>
    Public Sub OtherSmtpAccountIsSavedAndLoaded()
        Dim objDialog As frmMailInfoD = OpenDialog()
        objDialog.txtPop3UserID.Text = "popuser"
        objDialog.chkAuthenticate.Checked = True
        ' Choosing Differ enables the SMTP user box. Its own user and password are then saved,
        ' with the password encrypted, and reloaded on reopening.
        objDialog.optDiffer.Checked = True
        Assert.True(objDialog.txtSmtpUserID.Enabled)
        objDialog.txtSmtpUserID.Text = "smtpuser"
        objDialog.txtSmtpPassword.Text = "smtppass"
        objDialog.cmdEntry.PerformClick()
        Dim objMail As New entMailInfoD(mcst_strAddress)
        Assert.Equal({"smtpuser", "smtppass"}, {objMail.SmtpUserID, objMail.SmtpPassword})
        Assert.False(objMail.Same)
        Assert.NotEqual("smtppass", Stored("SmtpPassword"))
        objDialog = OpenDialog()
        Assert.Equal({"smtpuser", "smtppass"}, {objDialog.txtSmtpUserID.Text, objDialog.txtSmtpPassword.Text})
        objDialog.Close()
    End Sub

    <Fact>
    Public Sub WithoutAuthenticationNoSmtpAccountIsSaved()
        Dim objDialog As frmMailInfoD = OpenDialog()
        objDialog.chkAuthenticate.Checked = True
        objDialog.optDiffer.Checked = True
        objDialog.txtSmtpUserID.Text = "smtpuser"
        ' Unchecking Authenticate before saving stores an empty SMTP user and password and the
        ' text "False". The port typed afterwards (587) is still saved and shown again on
        ' reopening.
        objDialog.chkAuthenticate.Checked = False
        objDialog.txtSmtpPort.Text = "587"
        objDialog.cmdEntry.PerformClick()
        Dim objMail As New entMailInfoD(mcst_strAddress)
        Assert.False(objMail.Authenticate)
        Assert.Equal({"", "", "False"}, {objMail.SmtpUserID, objMail.SmtpPassword, Stored("Authenticate")})
        objDialog = OpenDialog()
        Assert.Equal("587", objDialog.txtSmtpPort.Text)
        objDialog.Close()
    End Sub

    <Fact>
    Public Sub PasswordThatIsNotCipherTextLoadsEmpty()
        ' "plain" is not cipher text. The dialog and entMailInfoD both treat it as an empty
        ' password rather than failing.
        objRegistryD.gfnc_blnSetRegistry("MailInfo\" & mcst_strAddress, "Pop3Password", "plain", False)
        Assert.Equal("", OpenDialog().txtPop3Password.Text)
        Assert.Equal("", New entMailInfoD(mcst_strAddress).Pop3Password)
    End Sub

End Class
