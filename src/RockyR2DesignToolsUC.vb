''' <summary>
''' Design Tools tab of the RockyR2 device panel: one tile per design tool form.
''' </summary>
Public Class RockyR2DesignToolsUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Each of the seven tiles is described by the same position in the three arrays passed below:
    ''' name, description and image.
    ''' </summary>
    Public Sub New()
        ' The arrays follow the same order as the cases in GUIpicBox_Click, so adding, removing or
        ' reordering a tile means changing all three arrays and that Select Case together.
        RockyrDesignToolsUC.AddTiles(Me,
            {"Advanced Vout/Vin", "Efficiency", "Faults and Protection", "LDO Output", "Loop Gain", "Offset Adjust", "Power Saving"},
            {"Vout and Vin limits from VOUT_COMMAND and Vin", "Efficiency and losses of each switcher and the LDO",
             "Common and per-switcher fault limits and responses", "LDO target, tracking and disable",
             "Compensation and Bode plot of each switcher", "Vout, Iin and Iout offsets of each switcher", "Diode emulation of each switcher"},
            {My.Resources.Vout, My.Resources.Load_Model, My.Resources.OTP_PMBus, My.Resources.Power_State, My.Resources.RockyR2LoopGain, My.Resources.PISENSE, My.Resources.Diode_Emulation},
            AddressOf GUIpicBox_Click)
    End Sub

    Private Sub GUIpicBox_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Tag is read late-bound and converted with CInt, so a Tag outside 0 to 6 opens nothing,
        ' and one that cannot convert to a number throws.
        Select Case CInt(sender.Tag)
            Case 0
                ' Every click builds a new tool form rather than reusing an earlier one.
                RockyrDesignToolsUC.ShowTool(New RockyR2VoutVinAdvancedDesignWizard)
            Case 1
                RockyrDesignToolsUC.ShowTool(New RockyR2EfficiencyTool)
            Case 2
                RockyrDesignToolsUC.ShowTool(New RockyR2FaultsAndProtection)
            Case 3
                RockyrDesignToolsUC.ShowTool(New RockyR2LDOOutput)
            Case 4
                RockyrDesignToolsUC.ShowTool(New RockyR2LoopGain)
            Case 5
                RockyrDesignToolsUC.ShowTool(New RockyR2OffsetAdjust)
            Case 6
                RockyrDesignToolsUC.ShowTool(New RockyR2PowerSaving)
        End Select
    End Sub

End Class
