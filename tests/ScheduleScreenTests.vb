''' <summary>
''' The schedule screen, its menus and the byte rules it rests on.
''' </summary>
Public Class ScheduleScreenTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from a cleared key holding
    ''' these three entries.
    ''' </summary>
    Public Sub New()
        ClearRegistry()
        ' Slots are stored out of order: slot 1 has the earliest time, and slots 0 and 2 share a
        ' time and differ only by title.
        SetEntry(0, "27/01/02 09:00", "b", "second")
        SetEntry(1, "26/12/31 10:00", "z", "first")
        SetEntry(2, "27/01/02 09:00", "a", "also second")
    End Sub

    <Fact>
    Public Sub ScreenShowsEntriesByTimeThenTitleWithButtonsOnFilledRows()
        Dim objScreen As frmSndScheduleMail = OpenScreen()
        ' The expected rows are z, a, b: row 0 shows slot 1's time, and rows 1 and 2 show the tied
        ' entries ordered by title.
        Assert.Equal({"26/12/31 10:00", "a", "b"}, {objScreen.lblDateTime_00.Text, objScreen.lblTitle_01.Text, objScreen.lblTitle_02.Text})
        Assert.Equal("also second", objScreen.lblBody_01.Text)
        Assert.True(objScreen.cmdDelete_02.Enabled)
        Assert.False(objScreen.cmdDelete_03.Enabled)
        Assert.Equal("", objScreen.lblTitle_03.Text)
    End Sub

    <Fact>
    Public Sub DeletingMiddleRowMovesLaterEntriesUp()
        Dim objScreen As frmSndScheduleMail = OpenScreen()
        ' The shared handler is called with row 1's button as sender, so the row has to come from
        ' the sender.
        CallPrivate(objScreen, "cmdDelete_00_Click", objScreen.cmdDelete_01, EventArgs.Empty)
        ' Deleting rewrites the slots in screen order, which is why slot 1 now holds b, and it
        ' empties the freed last slot.
        Assert.Equal({"26/12/31 10:00,z,first", "27/01/02 09:00,b,second", ",,"}, {GetEntry(0), GetEntry(1), GetEntry(2)})
        Assert.Equal("b", objScreen.lblTitle_01.Text)
        Assert.False(objScreen.cmdDelete_02.Enabled)
    End Sub

    <Fact>
    Public Sub DeletingLastRowClearsItsSlot()
        Dim objScreen As frmSndScheduleMail = OpenScreen()
        CallPrivate(objScreen, "cmdDelete_00_Click", objScreen.cmdDelete_02, EventArgs.Empty)
        Assert.Equal({"27/01/02 09:00,a,also second", ",,"}, {GetEntry(1), GetEntry(2)})
        Assert.Equal("", objScreen.lblTitle_02.Text)
    End Sub

    <Fact>
    Public Sub LeftBAndRightBCountShiftJisBytesWithoutSplittingACharacter()
        Assert.Equal("ab予", LeftB("ab予定c", 4))
        Assert.Equal("ab予定", LeftB("ab予定c", 6))
        ' 定c is 3 bytes; adding 予 would make 5, over 4, so the character is left out rather than
        ' split.
        Assert.Equal("定c", RightB("ab予定c", 4))
        Assert.Equal("11", RightB("cmdDelete_11", 2))
        Assert.Equal("短い", LeftB("短い", 32))
    End Sub

    <Fact>
    Public Sub VersionMenuOpensAboutDialogThatItsButtonCloses()
        Dim objAbout As frmAbout = Nothing
        ' The About box is modal, so PerformClick blocks; this idle handler runs inside its loop,
        ' keeps the form it found and clicks OK.
        Dim objIdle As EventHandler = Sub()
                                          objAbout = If(objAbout, Application.OpenForms.OfType(Of frmAbout)().FirstOrDefault())
                                          If objAbout IsNot Nothing AndAlso objAbout.Visible Then objAbout.cmdOK.PerformClick()
                                      End Sub
        AddHandler Application.Idle, objIdle
        OpenScreen().mnuAbout.PerformClick()
        RemoveHandler Application.Idle, objIdle
        Assert.Contains("sndScheduleMail", objAbout.lblVersion.Text)
        Assert.False(objAbout.Visible)
    End Sub

    <Fact>
    Public Sub RecipientMenuStoresTheTypedAddressAndCancelKeepsIt()
        Dim objScreen As frmSndScheduleMail = OpenScreen()
        Answering("you@example.com", Sub() objScreen.mnuRiverseAddress.PerformClick())
        ' Nothing closes the box as Cancel does, and the stored address must stay.
        Answering(Nothing, Sub() objScreen.mnuRiverseAddress.PerformClick())
        Assert.Equal("you@example.com", objRegistryD.gfnc_strRegistry("sndScheduleMail", "RiverseAddess", False))
    End Sub

    <Fact>
    Public Sub QuitMenuClosesTheScreen()
        Dim objScreen As frmSndScheduleMail = OpenScreen()
        objScreen.mnuQuit.PerformClick()
        Assert.True(objScreen.IsDisposed)
    End Sub

End Class
