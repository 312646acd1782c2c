''' <summary>
''' Design Tools tab of the Evsanor device panel (tiles of AcadiaDesignToolsUC).
''' </summary>
Public Class EvsanorDesignToolsUC
    Inherits AcadiaDesignToolsUC

    ''' <summary>
    ''' Tile titles in display order; the entry at each position matches the same position in
    ''' SubHeaderString and Icon and the same case in OpenTool, so all four must be reordered or
    ''' extended together.
    ''' </summary>
    Protected Overrides Function HeaderString() As String()
        Return New String() {"Device Mode", "PID Tuning", "ATA", "Loadline & NTC", "Offset", "System Settings"}
    End Function

    Protected Overrides Function SubHeaderString() As String()
        Return New String() {"VR mode, Intel CPU or MPOL", "Compensation, Bode plot and output impedance per loop", "Adaptive transient algorithm per loop", "Loadline and NTC temperature compensation", "Vout, Iout and temperature offsets per loop", "Switching frequency, Vboot, addresses and temperature sensing"}
    End Function

    ''' <summary>
    ''' Six images, one per title, in the same order as HeaderString.
    ''' </summary>
    Protected Overrides Function Icon() As Image()
        Return New Image() {My.Resources.Mode, My.Resources.Load_Model, My.Resources.ATAUC, My.Resources.TOUT, My.Resources.Vout, My.Resources.Resistor_Address_Offset}
    End Function

    ''' <summary>
    ''' Index is the tile position from HeaderString; any value outside 0 to 5 matches no case and
    ''' opens nothing. Each open builds a new form instance.
    ''' </summary>
    Protected Overrides Sub OpenTool(ByVal index As Integer)
        Select Case index
            Case 0
                ShowTool(New EvsanorDeviceMode)
            Case 1
                ' The PID tile goes through ShowPID rather than ShowTool with a new form.
                ShowPID()
            Case 2
                ShowTool(New EvsanorATA)
            Case 3
                ShowTool(New EvsanorLoadlineNTC)
            Case 4
                ShowTool(New EvsanorOffset)
            Case 5
                ShowTool(New EvsanorSystemSettings)
        End Select
    End Sub

End Class
