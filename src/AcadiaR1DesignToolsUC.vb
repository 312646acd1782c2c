''' <summary>
''' Design Tools tab of the AcadiaR1 device panel (tiles of AcadiaDesignToolsUC).
''' </summary>
Public Class AcadiaR1DesignToolsUC
    Inherits AcadiaDesignToolsUC

    ''' <summary>
    ''' The headers, subheaders and icons are parallel arrays, so entry i of each describes the same
    ''' tile and must stay in the order of the cases in OpenTool.
    ''' </summary>
    Protected Overrides Function HeaderString() As String()
        Return New String() {"Device Mode", "PID Tuning", "PI Sense Network"}
    End Function

    Protected Overrides Function SubHeaderString() As String()
        Return New String() {"VR mode, Intel CPU or MPOL, VID step and Vout source", "Compensation, Bode plot and output impedance per loop", "Input current shunt and PI calibration correction"}
    End Function

    Protected Overrides Function Icon() As Image()
        Return New Image() {My.Resources.Mode, My.Resources.Load_Model, My.Resources.PISENSE}
    End Function

    ''' <summary>
    ''' Index 1 calls ShowPID instead of passing a new tool to ShowTool; an index outside 0 to 2
    ''' matches no case and opens nothing.
    ''' </summary>
    Protected Overrides Sub OpenTool(ByVal index As Integer)
        Select Case index
            Case 0
                ShowTool(New AcadiaR1DeviceMode)
            Case 1
                ShowPID()
            Case 2
                ShowTool(New AcadiaR1PISenseNetwork)
        End Select
    End Sub

End Class
