''' <summary>
''' Design Tools tab of the AcadieR0 device panel (tiles of AcadiaDesignToolsUC). The PID tile
''' opens AcadieR0PID, which hosts one AcadieR0PIDUC per loop.
''' </summary>
Public Class AcadieR0DesignToolsUC
    Inherits AcadiaDesignToolsUC

    ''' <summary>
    ''' The five headers line up by index with the sub-headers, the icons and the cases of OpenTool,
    ''' so an entry added, removed or moved must change in all four places.
    ''' </summary>
    Protected Overrides Function HeaderString() As String()
        Return New String() {"Device Mode", "PID Tuning", "PI Sense Network", "Power Saving", "Protection"}
    End Function

    Protected Overrides Function SubHeaderString() As String()
        Return New String() {"VR mode, PMBus or SVID control and VID step per loop", "Compensation, Bode plot, output impedance and auto tune per loop", "Input current sense network and its calibration", "Dynamic phase control, diode emulation and power states", "Vout, Vin, temperature, current and Vaux protection"}
    End Function

    Protected Overrides Function Icon() As Image()
        Return New Image() {My.Resources.Mode, My.Resources.Load_Model, My.Resources.PISENSE, My.Resources.Power_State, My.Resources.OCPAcadia}
    End Function

    ''' <summary>
    ''' The index picks the tool in header order: 0 for Device Mode through 4 for Protection. Any
    ''' other index matches no case and opens nothing. Each call builds a new tool instance and
    ''' hands it to ShowTool.
    ''' </summary>
    Protected Overrides Sub OpenTool(ByVal index As Integer)
        Select Case index
            Case 0
                ShowTool(New AcadieR0DeviceMode)
            Case 1
                ShowTool(New AcadieR0PID)
            Case 2
                ShowTool(New AcadieR0PISenseNetwork)
            Case 3
                ShowTool(New AcadieR0PowerSaving)
            Case 4
                ShowTool(New AcadieR0Protection)
        End Select
    End Sub

End Class
