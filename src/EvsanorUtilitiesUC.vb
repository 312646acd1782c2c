''' <summary>
''' Utilities tab of the Evsanor device panel (tiles of AcadiaDesignToolsUC).
''' </summary>
Public Class EvsanorUtilitiesUC
    Inherits AcadiaDesignToolsUC

    ''' <summary>
    ''' Each of the three arrays holds one entry at index 0, which lines up with Case 0 in OpenTool.
    ''' </summary>
    Protected Overrides Function HeaderString() As String()
        Return New String() {"Configuration Checker"}
    End Function

    Protected Overrides Function SubHeaderString() As String()
        Return New String() {"Check the registers against an Intel MPOL, IMVP8 or VR13 profile and fix them"}
    End Function

    Protected Overrides Function Icon() As Image()
        Return New Image() {My.Resources.CheckI2C}
    End Function

    Protected Overrides Sub OpenTool(ByVal index As Integer)
        ' Only index 0 opens a tool; any other index matches no Case and does nothing.
        Select Case index
            Case 0
                ' Each call builds a fresh EvsanorChecker.
                ShowTool(New EvsanorChecker)
        End Select
    End Sub

End Class
