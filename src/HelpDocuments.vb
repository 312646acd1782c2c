''' <summary>
''' Opens a help file through Process.Start, and any exception from the launch becomes a message box
''' naming the path tried.
''' </summary>
Module HelpDocuments
 
    ' Launch Help File for User 
    Sub LaunchHelpFile(HelpFileAddress As String)
        Try
            System.Diagnostics.Process.Start(HelpFileAddress)
        Catch ex As Exception
            MsgBox("Help file was not found at location:" + vbCrLf + HelpFileAddress)
        End Try
    End Sub

End Module
