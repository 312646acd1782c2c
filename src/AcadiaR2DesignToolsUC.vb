''' <summary>
''' Design Tools tab of the AcadiaR2 device panel (tiles of AcadiaDesignToolsUC).
''' </summary>
Public Class AcadiaR2DesignToolsUC
    Inherits AcadiaDesignToolsUC

    ''' <summary>
    ''' The five titles fix the tile order, and OpenTool receives a position in this same order, so
    ''' the headers, subheaders, icons and the Select Case below must stay aligned.
    ''' </summary>
    Protected Overrides Function HeaderString() As String()
        Return New String() {"Current Synthesis", "PID Tuning", "Phase Balance", "Power Saving", "Protection"}
    End Function

    Protected Overrides Function SubHeaderString() As String()
        Return New String() {"Per-loop current synthesis, inductor and recommended settings", "Compensation, Bode plot and output impedance per loop", "Phase balance settings of both loops", "Dynamic phase control, diode emulation and power states", "Vout, Vin, temperature, current and Vaux protection"}
    End Function

    Protected Overrides Function Icon() As Image()
        Return New Image() {My.Resources.LC, My.Resources.Load_Model, My.Resources._4_Phase, My.Resources.Power_State, My.Resources.OCPAcadia}
    End Function

    ''' <summary>
    ''' The index follows the HeaderString order; for example, 2 opens Phase Balance, and an index
    ''' outside 0 to 4 opens nothing. PID Tuning goes through ShowPID, while every other tile gets a
    ''' new control from ShowTool.
    ''' </summary>
    Protected Overrides Sub OpenTool(ByVal index As Integer)
        Select Case index
            Case 0
                ShowTool(New AcadiaR2CurrentSynthesis)
            Case 1
                ShowPID()
            Case 2
                ShowTool(New AcadiaR2PhaseBalance)
            Case 3
                ShowTool(New AcadiaR2PowerSaving)
            Case 4
                ShowTool(New AcadiaR2Protection)
        End Select
    End Sub

End Class
