Imports Microsoft.Win32

''' <summary>
''' Reads and writes the program's string values under HKEY_CURRENT_USER\Software\ZenvaVex\&lt;key&gt;
''' (HKEY_LOCAL_MACHINE where blnLocalMachine is True).
''' </summary>
Public Class edtRegistryD

    Private Const mcst_strBaseKey As String = "Software\ZenvaVex\"

    Private Function mfnc_objRoot(ByVal blnLocalMachine As Boolean) As RegistryKey
        If blnLocalMachine Then
            Return Registry.LocalMachine
        End If
        Return Registry.CurrentUser
    End Function

    ''' <summary>
    ''' Gives "" where nothing is stored.
    ''' </summary>
    Public Function gfnc_strRegistry(ByVal strKey As String, ByVal strName As String, ByVal blnLocalMachine As Boolean) As String
        Using objKey As RegistryKey = mfnc_objRoot(blnLocalMachine).OpenSubKey(mcst_strBaseKey & strKey)
            If objKey Is Nothing Then
                Return ""
            End If
            Return CStr(objKey.GetValue(strName, ""))
        End Using
    End Function

    ''' <summary>
    ''' Writes one value, creating the key. Returns False where the write fails.
    ''' </summary>
    Public Function gfnc_blnSetRegistry(ByVal strKey As String, ByVal strName As String, ByVal strValue As String, ByVal blnLocalMachine As Boolean) As Boolean
        Try
            Using objKey As RegistryKey = mfnc_objRoot(blnLocalMachine).CreateSubKey(mcst_strBaseKey & strKey)
                objKey.SetValue(strName, strValue)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
