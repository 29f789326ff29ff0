''' <summary>
''' The version dialog: the program's name and version, and a button that closes it.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = "スケジュールメール - 評価版" & vbCrLf & _
                          Application.ProductName & " Version " & Application.ProductVersion
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

End Class
