Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Helpers of the tests. The test command gives them a HOME of their own, so the registry that
''' Mono keeps under it is not the user's; each test starts from an empty program key.
''' </summary>
Module TestKit

    Public ReadOnly objRegistryD As New edtRegistryD

    Public Sub ClearRegistry()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\ZenvaVex", False)
    End Sub

    Public Function CallPrivate(ByVal objTarget As Object, ByVal strName As String, ByVal ParamArray objArgs() As Object) As Object
        Return objTarget.GetType().GetMethod(strName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(objTarget, objArgs)
    End Function

    ''' <summary>
    ''' Builds the schedule screen as Load does without an argument: under the test runner Command()
    ''' holds the runner's arguments, so Load itself would take the batch path.
    ''' </summary>
    Public Function OpenScreen() As frmSndScheduleMail
        Dim objForm As New frmSndScheduleMail
        objForm.GetType().GetField("m_objDataTable", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(objForm, CallPrivate(objForm, "gfnc_objReadDataTable"))
        CallPrivate(objForm, "msub_setSchedule")
        Return objForm
    End Function

    ''' <summary>
    ''' Runs objAction while answering each modal box it shows (InputBox, MessageBox): strText is typed
    ''' and the box accepted, or with Nothing the box is closed as Cancel closes it.
    ''' </summary>
    Public Sub Answering(ByVal strText As String, ByVal objAction As Action)
        Dim objIdle As EventHandler = Sub()
                                          Dim objBox As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                          If objBox Is Nothing Then Exit Sub
                                          If strText Is Nothing Then
                                              objBox.Close()
                                          Else
                                              objBox.Controls.OfType(Of TextBox)().Single().Text = strText
                                              objBox.AcceptButton.PerformClick()
                                          End If
                                      End Sub
        AddHandler Application.Idle, objIdle
        Try
            objAction()
        Finally
            RemoveHandler Application.Idle, objIdle
        End Try
    End Sub

    Public Sub SetEntry(ByVal intIdx As Integer, ByVal strDateTime As String, ByVal strTitle As String, ByVal strBody As String)
        objRegistryD.gfnc_blnSetRegistry("sndScheduleMail", "DateTime_" & Format(intIdx, "00"), strDateTime, False)
        objRegistryD.gfnc_blnSetRegistry("sndScheduleMail", "Title_" & Format(intIdx, "00"), strTitle, False)
        objRegistryD.gfnc_blnSetRegistry("sndScheduleMail", "Body_" & Format(intIdx, "00"), strBody, False)
    End Sub

    Public Function GetEntry(ByVal intIdx As Integer) As String
        Return objRegistryD.gfnc_strRegistry("sndScheduleMail", "DateTime_" & Format(intIdx, "00"), False) & "," & _
               objRegistryD.gfnc_strRegistry("sndScheduleMail", "Title_" & Format(intIdx, "00"), False) & "," & _
               objRegistryD.gfnc_strRegistry("sndScheduleMail", "Body_" & Format(intIdx, "00"), False)
    End Function

End Module
