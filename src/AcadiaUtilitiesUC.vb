''' <summary>
''' Utilities tab of the Acadia R0 device panel (tiles of AcadiaDesignToolsUC).
''' </summary>
Public Class AcadiaUtilitiesUC
    Inherits AcadiaDesignToolsUC

    ''' <summary>
    ''' Position links the tiles to OpenTool: index 0 is the configuration checker and index 1 the
    ''' device status view in every array here.
    ''' </summary>
    Protected Overrides Function HeaderString() As String()
        Return New String() {"Configuration Checker", "Device Status"}
    End Function

    Protected Overrides Function SubHeaderString() As String()
        Return New String() {"Check the registers against an Intel MPOL, IMVP8 or VR13 profile and fix them", "Live currents, voltages and faults of both loops"}
    End Function

    Protected Overrides Function Icon() As Image()
        Return New Image() {My.Resources.CheckI2C, My.Resources.BoardStatusA}
    End Function

    ''' <summary>
    ''' Each call creates a new tool instance. An index other than 0 or 1 opens nothing.
    ''' </summary>
    Protected Overrides Sub OpenTool(ByVal index As Integer)
        Select Case index
            Case 0
                ShowTool(New AcadiaChecker)
            Case 1
                ShowTool(New AcadiaDeviceStatus)
        End Select
    End Sub

End Class
