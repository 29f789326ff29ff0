''' <summary>
''' The start: runs frmSndScheduleMail as the main form. With any command-line argument its Load
''' runs the batch job and closes it.
''' </summary>
Module modMain

    Sub Main()
        Application.Run(New frmSndScheduleMail)
    End Sub

End Module
