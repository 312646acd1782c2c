' Keeps the power saving tab's red exclamation icons in step with the current control values, and
' opens help documents from the tab's help icons. CheckWarnings reads each enabled trackbar,
' numeric up/down and check box for both loops and compares its value with a fixed range or value.
' For each one it either shows the icon with a tooltip naming the recommended setting, or hides
' the icon and deactivates the tooltip. Only the Pulse On Time warnings read outside state: they
' pull the selected device's loop voltages from GlobalVariables into the loop Vin and Vout fields
' before building the tooltip text. Every block sets both outcomes, so the method can be called
' again after any value or enabled state changes.
Imports ElviNex.HelpDocuments
Imports ElviNex.AcadiaR2HelpDocumentsModule
Partial Public Class AcadiaR2PowerSaving
    Inherits System.Windows.Forms.Form

#Region "Fields"


#End Region 'Fields

#Region "Methods"

#Region "Utility"

    'Display Red Exclamation Mark Icon In Power Saving Tab For Default Values Parameters That Need To Be Changed In Order To Activate Power Saving
    Private Sub CheckWarnings()

        'Change Position Of Red Exclamation Mark Icon To Match Adaptive Thresh Trackbar Handle Position
        If tkbLoop1Phase1Thresh.Enabled And tkbLoop1Phase1Thresh.Value <> 0 And (tkbLoop1Phase1Thresh.Value < 4 Or tkbLoop1Phase1Thresh.Value > 10) Then
            ' Reached only when the trackbar is enabled, non-zero and outside 4 through 10. Zero
            ' counts as off and never warns, so 3 warns while 0, 4 and 10 do not. The icon goes 3
            ' pixels right of and 105 pixels below the trackbar's own location, so it follows the
            ' trackbar if the trackbar is moved.
            picLoop1Phase1Thresh.Location = New Point(tkbLoop1Phase1Thresh.Location.X + 3, tkbLoop1Phase1Thresh.Location.Y + 105)
            ' The tooltip text is reassigned each time the warning shows, and the Active flag
            ' below is what lets it appear.
            loop1Phase1ThreshWarningMsg.SetToolTip(picLoop1Phase1Thresh, "The phase add threshold from Phase 1 to Phase 2 should be disabled or between 8A and 20A")
            picLoop1Phase1Thresh.Visible = True
            loop1Phase1ThreshWarningMsg.Active() = True
        Else
            ' Hiding the icon and deactivating the tooltip together keeps an old warning from
            ' showing once the value is corrected or the trackbar is disabled.
            picLoop1Phase1Thresh.Visible = False
            loop1Phase1ThreshWarningMsg.Active() = False
        End If
        ' The Phase 2 to 7 deltas of loop 1 repeat the same window, zero exemption and offsets,
        ' and only the controls and message text differ. A change to the range has to be made in
        ' every block, including the loop 2 copies.
        If tkbLoop1Phase2Delta.Enabled And tkbLoop1Phase2Delta.Value <> 0 And (tkbLoop1Phase2Delta.Value < 4 Or tkbLoop1Phase2Delta.Value > 10) Then
            picLoop1Phase2Delta.Location = New Point(tkbLoop1Phase2Delta.Location.X + 3, tkbLoop1Phase2Delta.Location.Y + 105)
            loop1Phase2DeltaWarningMsg.SetToolTip(picLoop1Phase2Delta, "The phase add delta between Phase 2 and Phase 3 should be 0A, or between 8A and 20A")
            picLoop1Phase2Delta.Visible = True
            loop1Phase2DeltaWarningMsg.Active() = True
        Else
            picLoop1Phase2Delta.Visible = False
            loop1Phase2DeltaWarningMsg.Active() = False
        End If
        If tkbLoop1Phase3Delta.Enabled And tkbLoop1Phase3Delta.Value <> 0 And (tkbLoop1Phase3Delta.Value < 4 Or tkbLoop1Phase3Delta.Value > 10) Then
            picLoop1Phase3Delta.Location = New Point(tkbLoop1Phase3Delta.Location.X + 3, tkbLoop1Phase3Delta.Location.Y + 105)
            loop1Phase3DeltaWarningMsg.SetToolTip(picLoop1Phase3Delta, "The phase add delta between Phase 3 and Phase 4 should be 0A, or between 8A and 20A")
            picLoop1Phase3Delta.Visible = True
            loop1Phase3DeltaWarningMsg.Active() = True
        Else
            picLoop1Phase3Delta.Visible = False
            loop1Phase3DeltaWarningMsg.Active() = False
        End If
        If tkbLoop1Phase4Delta.Enabled And tkbLoop1Phase4Delta.Value <> 0 And (tkbLoop1Phase4Delta.Value < 4 Or tkbLoop1Phase4Delta.Value > 10) Then
            picLoop1Phase4Delta.Location = New Point(tkbLoop1Phase4Delta.Location.X + 3, tkbLoop1Phase4Delta.Location.Y + 105)
            loop1Phase4DeltaWarningMsg.SetToolTip(picLoop1Phase4Delta, "The phase add delta between Phase 4 and Phase 5 should be 0A, or between 8A and 20A")
            picLoop1Phase4Delta.Visible = True
            loop1Phase4DeltaWarningMsg.Active() = True
        Else
            picLoop1Phase4Delta.Visible = False
            loop1Phase4DeltaWarningMsg.Active() = False
        End If
        If tkbLoop1Phase5Delta.Enabled And tkbLoop1Phase5Delta.Value <> 0 And (tkbLoop1Phase5Delta.Value < 4 Or tkbLoop1Phase5Delta.Value > 10) Then
            picLoop1Phase5Delta.Location = New Point(tkbLoop1Phase5Delta.Location.X + 3, tkbLoop1Phase5Delta.Location.Y + 105)
            loop1Phase5DeltaWarningMsg.SetToolTip(picLoop1Phase5Delta, "The phase add delta between Phase 5 and Phase 6 should be 0A, or between 8A and 20A")
            picLoop1Phase5Delta.Visible = True
            loop1Phase5DeltaWarningMsg.Active() = True
        Else
            picLoop1Phase5Delta.Visible = False
            loop1Phase5DeltaWarningMsg.Active() = False
        End If
        If tkbLoop1Phase6Delta.Enabled And tkbLoop1Phase6Delta.Value <> 0 And (tkbLoop1Phase6Delta.Value < 4 Or tkbLoop1Phase6Delta.Value > 10) Then
            picLoop1Phase6Delta.Location = New Point(tkbLoop1Phase6Delta.Location.X + 3, tkbLoop1Phase6Delta.Location.Y + 105)
            loop1Phase6DeltaWarningMsg.SetToolTip(picLoop1Phase6Delta, "The phase add delta between Phase 6 and Phase 7 should be 0A, or between 8A and 20A")
            picLoop1Phase6Delta.Visible = True
            loop1Phase6DeltaWarningMsg.Active() = True
        Else
            picLoop1Phase6Delta.Visible = False
            loop1Phase6DeltaWarningMsg.Active() = False
        End If
        If tkbLoop1Phase7Delta.Enabled And tkbLoop1Phase7Delta.Value <> 0 And (tkbLoop1Phase7Delta.Value < 4 Or tkbLoop1Phase7Delta.Value > 10) Then
            picLoop1Phase7Delta.Location = New Point(tkbLoop1Phase7Delta.Location.X + 3, tkbLoop1Phase7Delta.Location.Y + 105)
            loop1Phase7DeltaWarningMsg.SetToolTip(picLoop1Phase7Delta, "The phase add delta between Phase 7 and Phase 8 should be 0A, or between 8A and 20A")
            picLoop1Phase7Delta.Visible = True
            loop1Phase7DeltaWarningMsg.Active() = True
        Else
            picLoop1Phase7Delta.Visible = False
            loop1Phase7DeltaWarningMsg.Active() = False
        End If

        ' Loop 2 has only three trackbar checks, for the Phase 1 threshold and the Phase 2 and 3
        ' deltas. They use the same 4 through 10 window as loop 1.
        If tkbLoop2Phase1Thresh.Enabled And tkbLoop2Phase1Thresh.Value <> 0 And (tkbLoop2Phase1Thresh.Value < 4 Or tkbLoop2Phase1Thresh.Value > 10) Then
            picLoop2Phase1Thresh.Location = New Point(tkbLoop2Phase1Thresh.Location.X + 3, tkbLoop2Phase1Thresh.Location.Y + 105)
            loop2Phase1ThreshWarningMsg.SetToolTip(picLoop2Phase1Thresh, "The phase add threshold from Phase 1 to Phase 2 should be disabled or between 8A and 20A")
            picLoop2Phase1Thresh.Visible = True
            loop2Phase1ThreshWarningMsg.Active() = True
        Else
            picLoop2Phase1Thresh.Visible = False
            loop2Phase1ThreshWarningMsg.Active() = False
        End If
        If tkbLoop2Phase2Delta.Enabled And tkbLoop2Phase2Delta.Value <> 0 And (tkbLoop2Phase2Delta.Value < 4 Or tkbLoop2Phase2Delta.Value > 10) Then
            picLoop2Phase2Delta.Location = New Point(tkbLoop2Phase2Delta.Location.X + 3, tkbLoop2Phase2Delta.Location.Y + 105)
            loop2Phase2DeltaWarningMsg.SetToolTip(picLoop2Phase2Delta, "The phase add delta between Phase 2 and Phase 3 should be 0A, or between 8A and 20A")
            picLoop2Phase2Delta.Visible = True
            loop2Phase2DeltaWarningMsg.Active() = True
        Else
            picLoop2Phase2Delta.Visible = False
            loop2Phase2DeltaWarningMsg.Active() = False
        End If
        If tkbLoop2Phase3Delta.Enabled And tkbLoop2Phase3Delta.Value <> 0 And (tkbLoop2Phase3Delta.Value < 4 Or tkbLoop2Phase3Delta.Value > 10) Then
            picLoop2Phase3Delta.Location = New Point(tkbLoop2Phase3Delta.Location.X + 3, tkbLoop2Phase3Delta.Location.Y + 105)
            loop2Phase3DeltaWarningMsg.SetToolTip(picLoop2Phase3Delta, "The phase add delta between Phase 3 and Phase 4 should be 0A, or between 8A and 20A")
            picLoop2Phase3Delta.Visible = True
            loop2Phase3DeltaWarningMsg.Active() = True
        Else
            picLoop2Phase3Delta.Visible = False
            loop2Phase3DeltaWarningMsg.Active() = False
        End If

        'Change Position Of Red Exclamation Mark Icon To Match Dynamic Control Number Up/Down Location
        If nudLoop1DePw.Enabled And nudLoop1DePw.Value <> 3 Then
            ' Reached only when the control is enabled and holds any value but 3. Entries 2 and 0
            ' of the selected device's LoopNumber(0) are taken as Vout and Vin and stored in
            ' form-level fields, so those fields keep the last voltages used after this method
            ' returns.
            loop1Vout = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0)(2)
            loop1Vin = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0)(0)
            ' The nudVin and nudVout values replace the stored pair only when both stored voltages
            ' are zero. If just one of them is zero, the stored pair is kept.
            If loop1Vin = 0 And loop1Vout = 0 Then
                loop1Vin = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudVin
                loop1Vout = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudVout
            End If
            ' The recommended on time is always computed for the setting 3, not for the value now
            ' in the control, so the tooltip names the target rather than the current time.
            Dim loop1DePwDefVal As Single = 3
            Dim loop1OnTimeBin = Int2Bin(CInt(loop1DePwDefVal), 3).ToString
            ' The three-digit binary form is split into a one-digit exponent and a two-digit
            ' mantissa. If Int2Bin gives "011" for 3, the exponent digit 0 gives 2^0 = 1 and the
            ' mantissa "11" gives 3, so the multiplier is 4 + 3 * 1 = 7.
            Dim loop1OnTimeValueBefore1 = 4 + (Bin2Int(loop1OnTimeBin.Substring(1, 2), False) * (2 ^ Bin2Int(loop1OnTimeBin.Substring(0, 1), False)))
            ' Scales the multiplier by sqrt(Vout / (Vin * (Vin - Vout))) and the two fixed
            ' factors. With Vin 12 and Vout 1 this is 7 * sqrt(1/132) * 11.49 * 20.83, about
            ' 145.821, which the "0.00" format turns into "145.82 ns". For positive voltages the
            ' root is real only when Vin exceeds Vout.
            Dim loop1OnTimeValue As Single = CSng(loop1OnTimeValueBefore1 * (Math.Sqrt(CDbl(loop1Vout / (loop1Vin * (loop1Vin - loop1Vout))))) * 11.49 * 20.83)
            Dim loop1DePwDefValCalculated As String = Format(loop1OnTimeValue, "0.00") + " ns"
            ' The icon goes 80 pixels right of and 5 pixels below the up/down control, so it stays
            ' beside the control if the layout changes.
            picLoop1DePw.Location = New Point(nudLoop1DePw.Location.X + 80, nudLoop1DePw.Location.Y + 5)
            loop1DePwWarningMsg.SetToolTip(picLoop1DePw, "Pulse On Time should be set to " + loop1DePwDefValCalculated)
            picLoop1DePw.Visible = True
            loop1DePwWarningMsg.Active() = True
        Else
            picLoop1DePw.Visible = False
            loop1DePwWarningMsg.Active() = False
        End If
        ' Any value other than 8 warns. This icon and the threshold icons below keep their
        ' existing positions, because nothing here moves them.
        If nudLoop1OffTimeAdj.Enabled And nudLoop1OffTimeAdj.Value <> 8 Then
            loop1OffTimeAdjWarningMsg.SetToolTip(picLoop1OffTimeAdj, "Reduce Off Time should be set to 500 ns")
            picLoop1OffTimeAdj.Visible = True
            loop1OffTimeAdjWarningMsg.Active() = True
        Else
            picLoop1OffTimeAdj.Visible = False
            loop1OffTimeAdjWarningMsg.Active() = False
        End If
        ' Values 1 through 4 are accepted, and anything below 1 or above 4 warns.
        If nudLoop1DeThresh.Enabled And (nudLoop1DeThresh.Value < 1 Or nudLoop1DeThresh.Value > 4) Then
            loop1DeThreshWarningMsg.SetToolTip(picLoop1DeThresh, "Turn On Error Threshold should be between 4 and 16 mV")
            picLoop1DeThresh.Visible = True
            loop1DeThreshWarningMsg.Active() = True
        Else
            picLoop1DeThresh.Visible = False
            loop1DeThreshWarningMsg.Active() = False
        End If

        'Change Position Of Red Exclamation Mark Icon To Match Dynamic Control Number Up/Down Location
        If nudLoop2DePw.Enabled And nudLoop2DePw.Value <> 3 Then
            ' Same on-time calculation as loop 1, but it reads LoopNumber(1) and writes the
            ' loop2Vin and loop2Vout fields. The fixed setting 3, the binary split and the icon
            ' offsets are duplicated, so changes must be mirrored in both loops.
            loop2Vout = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1)(2)
            loop2Vin = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1)(0)
            If loop2Vin = 0 And loop2Vout = 0 Then
                loop2Vin = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudVin
                loop2Vout = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudVout
            End If
            Dim loop2DePwDefVal As Single = 3
            Dim loop2OnTimeBin = Int2Bin(CInt(loop2DePwDefVal), 3).ToString
            Dim loop2OnTimeValueBefore1 = 4 + (Bin2Int(loop2OnTimeBin.Substring(1, 2), False) * (2 ^ Bin2Int(loop2OnTimeBin.Substring(0, 1), False)))
            ' With Vin 5 and Vout 1 this gives 7 * sqrt(1/20) * 11.49 * 20.83, about 374.62 ns.
            Dim loop2OnTimeValue As Single = CSng(loop2OnTimeValueBefore1 * (Math.Sqrt(CDbl(loop2Vout / (loop2Vin * (loop2Vin - loop2Vout))))) * 11.49 * 20.83)
            Dim loop2DePwDefValCalculated As String = Format(loop2OnTimeValue, "0.00") + " ns"
            picLoop2DePw.Location = New Point(nudLoop2DePw.Location.X + 80, nudLoop2DePw.Location.Y + 5)
            loop2DePwWarningMsg.SetToolTip(picLoop2DePw, "Pulse On Time should be set to " + loop2DePwDefValCalculated)
            picLoop2DePw.Visible = True
            loop2DePwWarningMsg.Active() = True
        Else
            picLoop2DePw.Visible = False
            loop2DePwWarningMsg.Active() = False
        End If
        ' Same fixed-value check as loop 1: any value but 8 warns.
        If nudLoop2OffTimeAdj.Enabled And nudLoop2OffTimeAdj.Value <> 8 Then
            loop2OffTimeAdjWarningMsg.SetToolTip(picLoop2OffTimeAdj, "Reduce Off Time should be set to 500 ns")
            picLoop2OffTimeAdj.Visible = True
            loop2OffTimeAdjWarningMsg.Active() = True
        Else
            picLoop2OffTimeAdj.Visible = False
            loop2OffTimeAdjWarningMsg.Active() = False
        End If
        ' Same 1 through 4 window as loop 1.
        If nudLoop2DeThresh.Enabled And (nudLoop2DeThresh.Value < 1 Or nudLoop2DeThresh.Value > 4) Then
            loop2DeThreshWarningMsg.SetToolTip(picLoop2DeThresh, "Turn On Error Threshold should be between 4 and 16 mV")
            picLoop2DeThresh.Visible = True
            loop2DeThreshWarningMsg.Active() = True
        Else
            picLoop2DeThresh.Visible = False
            loop2DeThreshWarningMsg.Active() = False
        End If

        ' Here a checked box is the warning case. A disabled box never warns, whatever its checked
        ' state.
        If chkLoop1AutoPsMode.Enabled And chkLoop1AutoPsMode.Checked Then
            loop1AutoPsModeWarningMsg.SetToolTip(picLoop1AutoPsMode, "Auto Power State should be disabled")
            picLoop1AutoPsMode.Visible = True
            loop1AutoPsModeWarningMsg.Active() = True
        Else
            picLoop1AutoPsMode.Visible = False
            loop1AutoPsModeWarningMsg.Active() = False
        End If
        ' The accepted range is 9 through 11 inclusive, so 8 or 12 warns.
        If nudLoop1LeTh.Enabled And (nudLoop1LeTh.Value < 9 Or nudLoop1LeTh.Value > 11) Then
            loop1LeThWarningMsg.SetToolTip(picLoop1LeTh, "All Phases Error Threshold should be between 44 and 52 mV")
            picLoop1LeTh.Visible = True
            loop1LeThWarningMsg.Active() = True
        Else
            picLoop1LeTh.Visible = False
            loop1LeThWarningMsg.Active() = False
        End If
        ' The accepted range is 20 through 28 inclusive, so 19 or 29 warns.
        If nudLoop1NiThresh.Enabled And (nudLoop1NiThresh.Value < 20 Or nudLoop1NiThresh.Value > 28) Then
            loop1NiThreshWarningMsg.SetToolTip(picLoop1NiThresh, "Negative Current Threshold should be between 5 and 7 A")
            picLoop1NiThresh.Visible = True
            loop1NiThreshWarningMsg.Active() = True
        Else
            picLoop1NiThresh.Visible = False
            loop1NiThreshWarningMsg.Active() = False
        End If

        ' Loop 2 repeats the check box and range checks of loop 1 with the same limits, using its
        ' own icons and tooltips.
        If chkLoop2AutoPsMode.Enabled And chkLoop2AutoPsMode.Checked Then
            loop2AutoPsModeWarningMsg.SetToolTip(picLoop2AutoPsMode, "Auto Power State should be disabled")
            picLoop2AutoPsMode.Visible = True
            loop2AutoPsModeWarningMsg.Active() = True
        Else
            picLoop2AutoPsMode.Visible = False
            loop2AutoPsModeWarningMsg.Active() = False
        End If
        If nudLoop2LeTh.Enabled And (nudLoop2LeTh.Value < 9 Or nudLoop2LeTh.Value > 11) Then
            loop2LeThWarningMsg.SetToolTip(picLoop2LeTh, "All Phases Error Threshold should be between 44 and 52 mV")
            picLoop2LeTh.Visible = True
            loop2LeThWarningMsg.Active() = True
        Else
            picLoop2LeTh.Visible = False
            loop2LeThWarningMsg.Active() = False
        End If
        If nudLoop2NiThresh.Enabled And (nudLoop2NiThresh.Value < 20 Or nudLoop2NiThresh.Value > 28) Then
            loop2NiThreshWarningMsg.SetToolTip(picLoop2NiThresh, "Negative Current Threshold should be between 5 and 7 A")
            picLoop2NiThresh.Visible = True
            loop2NiThreshWarningMsg.Active() = True
        Else
            picLoop2NiThresh.Visible = False
            loop2NiThreshWarningMsg.Active() = False
        End If

    End Sub 'CheckWarnings
    ''' <summary>
    ''' Each help icon's Click handler passes its own AcadiaR2HelpDocuments member to
    ''' LaunchHelpFile, which decides which document opens and how.
    ''' </summary>
    Private Sub picHelpPowerSavingDynamicPhaseControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picHelpPowerSavingDynamicPhaseControl.Click

        'Launch Acadia R2 Help Document
        LaunchHelpFile(AcadiaR2HelpDocuments.PowerSavingDynamicPhaseControl)

    End Sub
    ''' <summary>
    ''' Opens the diode emulation entry through the same LaunchHelpFile call.
    ''' </summary>
    Private Sub picHelpPowerSavingDiodeEmulation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picHelpPowerSavingDiodeEmulation.Click

        'Launch Acadia R2 Help Document
        LaunchHelpFile(AcadiaR2HelpDocuments.PowerSavingDiodeEmulation)

    End Sub
    ''' <summary>
    ''' Opens the power state entry through the same LaunchHelpFile call.
    ''' </summary>
    Private Sub picHelpPowerSavingPowerState_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picHelpPowerSavingPowerState.Click

        'Launch Acadia R2 Help Document
        LaunchHelpFile(AcadiaR2HelpDocuments.PowerSavingPowerState)

    End Sub

#End Region 'Utility

#End Region 'Methods

End Class
