''' <summary>
''' LeftB and RightB count bytes as Shift_JIS does (a full-width character is two bytes) and never
''' split a character.
''' </summary>
Module modByteString

    Private ReadOnly m_objEncoding As Encoding = Encoding.GetEncoding("shift_jis")

    Public Function LeftB(ByVal strText As String, ByVal intByte As Integer) As String
        Dim intIdx As Integer = 0
        Do While intIdx < strText.Length
            intByte -= m_objEncoding.GetByteCount(strText.Substring(intIdx, 1))
            If intByte < 0 Then Exit Do
            intIdx += 1
        Loop
        Return strText.Substring(0, intIdx)
    End Function

    Public Function RightB(ByVal strText As String, ByVal intByte As Integer) As String
        Dim intIdx As Integer = strText.Length
        Do While intIdx > 0
            intByte -= m_objEncoding.GetByteCount(strText.Substring(intIdx - 1, 1))
            If intByte < 0 Then Exit Do
            intIdx -= 1
        Loop
        Return strText.Substring(intIdx)
    End Function

End Module
