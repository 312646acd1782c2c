' Checks the protection settings shown on the form against fixed recommended values. It flags
' every enabled control that departs from them with a warning icon and a tooltip, and it routes
' clicks on the help icons to help documents. CheckWarnings rebuilds the whole warning state in
' one pass. For each control it either shows the paired picture box and activates the paired
' ToolTip, or hides and deactivates both, so calling it again after any change leaves no stale
' warning. The checks share no state except the two Icc Max values, which the OCP checks read. The
' help click handlers each pass one member of AcadiaR2HelpDocuments to LaunchHelpFile.
Imports ElviNex.HelpDocuments
Imports ElviNex.AcadiaR2HelpDocumentsModule

Partial Public Class AcadiaR2Protection
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Each block tests the control's Enabled flag first, so a disabled control never shows a
    ''' warning whatever its value. VB's And does not short-circuit, so both sides are always
    ''' evaluated; this is harmless here because every operand is a plain property read. The tooltip
    ''' text is set only in the warning branch, and the else branch relies on Active = False to keep
    ''' the old text from appearing.
    ''' </summary>
    Private Sub CheckWarnings()

        ' The enable combos are judged by position, not by text. Any SelectedIndex other than 1
        ' raises the warning, including -1 when nothing is selected, so reordering the combo's
        ' items would change what counts as recommended.
        If Me.cboLoop1RelativeUVPThrEn.Enabled = True And Me.cboLoop1RelativeUVPThrEn.SelectedIndex <> 1 Then

            Me.loop1RelativeUVPThrEnWarningMsg.SetToolTip(Me.picLoop1RelativeUVPThrEn, "This control should be enabled")

            Me.picLoop1RelativeUVPThrEn.Visible = True
            Me.loop1RelativeUVPThrEnWarningMsg.Active = True
        Else
            Me.picLoop1RelativeUVPThrEn.Visible = False
            Me.loop1RelativeUVPThrEnWarningMsg.Active = False
        End If

        ' Index 7 is the item this check treats as recommended, and the tooltip names it as 400mV.
        ' The same index is required for the OVP threshold combos below and for loop 2.
        If Me.cboLoop1UvpThreshold.Enabled = True And Me.cboLoop1UvpThreshold.SelectedIndex <> 7 Then

            Me.loop1UvpThresholdWarningmsg.SetToolTip(Me.picLoop1UvpThreshold, "The relative UVP threshold should be set to 400mV")

            Me.picLoop1UvpThreshold.Visible = True
            Me.loop1UvpThresholdWarningmsg.Active = True
        Else
            Me.picLoop1UvpThreshold.Visible = False
            Me.loop1UvpThresholdWarningmsg.Active = False
        End If

        ' Here the accepted item is index 0, unlike the loop threshold combos, and the tooltip
        ' calls it 2.6V.
        If Me.cboFixedOVPThreshold.Enabled = True And Me.cboFixedOVPThreshold.SelectedIndex <> 0 Then

            Me.fixedOVPThrWarningMsg.SetToolTip(Me.picFixedOVPThreshold, "The fixed OVP threshold should be set to 2.6V")

            Me.picFixedOVPThreshold.Visible = True
            Me.fixedOVPThrWarningMsg.Active = True
        Else
            Me.picFixedOVPThreshold.Visible = False
            Me.fixedOVPThrWarningMsg.Active = False
        End If

        If Me.cboLoop1RelativeOVPThrEn.Enabled = True And Me.cboLoop1RelativeOVPThrEn.SelectedIndex <> 1 Then

            Me.loop1RelativeOVPThrEnWarningMsg.SetToolTip(Me.picLoop1RelativeOVPThrEn, "This control should be enabled")

            Me.picLoop1RelativeOVPThrEn.Visible = True
            Me.loop1RelativeOVPThrEnWarningMsg.Active = True
        Else
            Me.picLoop1RelativeOVPThrEn.Visible = False
            Me.loop1RelativeOVPThrEnWarningMsg.Active = False
        End If

        If Me.cboLoop1OvpThreshold.Enabled = True And Me.cboLoop1OvpThreshold.SelectedIndex <> 7 Then

            Me.loop1OvpThresholdWarningmsg.SetToolTip(Me.picLoop1OvpThreshold, "The relative OVP threshold should be set to 400mV")

            Me.picLoop1OvpThreshold.Visible = True
            Me.loop1OvpThresholdWarningmsg.Active = True
        Else
            Me.picLoop1OvpThreshold.Visible = False
            Me.loop1OvpThresholdWarningmsg.Active = False
        End If

        If Me.cboLoop2RelativeUVPThrEn.Enabled = True And Me.cboLoop2RelativeUVPThrEn.SelectedIndex <> 1 Then

            Me.loop2RelativeUVPThrEnWarningMsg.SetToolTip(Me.picLoop2RelativeUVPThrEn, "This control should be enabled")

            Me.picLoop2RelativeUVPThrEn.Visible = True
            Me.loop2RelativeUVPThrEnWarningMsg.Active = True
        Else
            Me.picLoop2RelativeUVPThrEn.Visible = False
            Me.loop2RelativeUVPThrEnWarningMsg.Active = False
        End If

        If Me.cboLoop2UvpThreshold.Enabled = True And Me.cboLoop2UvpThreshold.SelectedIndex <> 7 Then

            Me.loop2UvpThresholdWarningmsg.SetToolTip(Me.picLoop2UvpThreshold, "The relative UVP threshold should be set to 400mV")

            Me.picLoop2UvpThreshold.Visible = True
            Me.loop2UvpThresholdWarningmsg.Active = True
        Else
            Me.picLoop2UvpThreshold.Visible = False
            Me.loop2UvpThresholdWarningmsg.Active = False
        End If

        If Me.cboLoop2RelativeOVPThrEn.Enabled = True And Me.cboLoop2RelativeOVPThrEn.SelectedIndex <> 1 Then

            Me.loop2RelativeOVPThrEnWarningMsg.SetToolTip(Me.picLoop2RelativeOVPThrEn, "This control should be enabled")

            Me.picLoop2RelativeOVPThrEn.Visible = True
            Me.loop2RelativeOVPThrEnWarningMsg.Active = True
        Else
            Me.picLoop2RelativeOVPThrEn.Visible = False
            Me.loop2RelativeOVPThrEnWarningMsg.Active = False
        End If

        If Me.cboLoop2OvpThreshold.Enabled = True And Me.cboLoop2OvpThreshold.SelectedIndex <> 7 Then

            Me.loop2OvpThresholdWarningmsg.SetToolTip(Me.picLoop2OvpThreshold, "The relative OVP threshold should be set to 400mV")

            Me.picLoop2OvpThreshold.Visible = True
            Me.loop2OvpThresholdWarningmsg.Active = True
        Else
            Me.picLoop2OvpThreshold.Visible = False
            Me.loop2OvpThresholdWarningmsg.Active = False
        End If

        ' Loop 2's Vin checks below repeat loop 1's with the same limits, so a change to one
        ' loop's rule usually needs the same change in the other.
        If Me.cboVin1OVResponse.Enabled = True And Me.cboVin1OVResponse.SelectedIndex <> 1 Then
            Me.loop1VinOVResponseWarningMsg.SetToolTip(Me.picVin1OVResponse, "The Vin OVP Fault Response should be to Shutdown")
            Me.picVin1OVResponse.Visible = True
            Me.loop1VinOVResponseWarningMsg.Active = True
        Else
            Me.picVin1OVResponse.Visible = False
            Me.loop1VinOVResponseWarningMsg.Active = False
        End If

        ' The trackbar holds raw values, and the accepted window is inclusive: 224 and 235 pass,
        ' while 223 and 236 warn. The tooltip states the same window in volts, so changing either
        ' bound means changing the text too.
        If Me.trkVin1OVFaultLimit.Enabled = True And (Me.trkVin1OVFaultLimit.Value < 224 Or Me.trkVin1OVFaultLimit.Value > 235) Then
            Me.loop1VinOVFaultLimitWarningMsg.SetToolTip(Me.picVin1OVFaultLimit, "Vin OVP Fault Limit should be between 14 and 14.7 V")
            Me.picVin1OVFaultLimit.Visible = True
            Me.loop1VinOVFaultLimitWarningMsg.Active = True
        Else
            Me.picVin1OVFaultLimit.Visible = False
            Me.loop1VinOVFaultLimitWarningMsg.Active = False
        End If

        ' Accepted raw values are 36 through 40 inclusive, and any value outside that range raises
        ' the warning.
        If (Me.trkVin1On.Enabled = True And (Me.trkVin1On.Value < 36 Or Me.trkVin1On.Value > 40)) Then
            Me.loop1VinOnWarningMsg.SetToolTip(Me.picVin1On, "Vin On Threshold should be between 9 and 10 V")
            Me.picVin1On.Visible = True
            Me.loop1VinOnWarningMsg.Active = True
        Else
            Me.picVin1On.Visible = False
            Me.loop1VinOnWarningMsg.Active = False
        End If

        ' The ordering check runs first and wins. With On at 36 and Off at 37, Off is inside the
        ' 34 to 38 window, yet the warning says Off must be below On. Equal values pass this test
        ' and fall through to the range check. Because the tooltip text is rewritten in each
        ' branch, the message switches when the reason changes.
        If (Me.trkVin1Off.Enabled = True And Me.trkVin1Off.Value > Me.trkVin1On.Value) Then
            Me.loop1VinOffWarningMsg.SetToolTip(Me.picVin1Off, "Vin Off Threshold should be less than Vin On Threshold")
            Me.picVin1Off.Visible = True
            Me.loop1VinOffWarningMsg.Active = True
        ElseIf (Me.trkVin1Off.Enabled = True And (Me.trkVin1Off.Value < 34 Or Me.trkVin1Off.Value > 38)) Then
            Me.loop1VinOffWarningMsg.SetToolTip(Me.picVin1Off, "Vin Off Threshold should be between 8.5 and 9.5 V")
            Me.picVin1Off.Visible = True
            Me.loop1VinOffWarningMsg.Active = True
        Else
            Me.picVin1Off.Visible = False
            Me.loop1VinOffWarningMsg.Active = False
        End If

        If Me.cboVin2OVResponse.Enabled = True And Me.cboVin2OVResponse.SelectedIndex <> 1 Then
            Me.loop2VinOVResponseWarningMsg.SetToolTip(Me.picVin2OVResponse, "The Vin OVP Fault Response should be to Shutdown")
            Me.picVin2OVResponse.Visible = True
            Me.loop2VinOVResponseWarningMsg.Active = True
        Else
            Me.picVin2OVResponse.Visible = False
            Me.loop2VinOVResponseWarningMsg.Active = False
        End If

        If Me.trkVin2OVFaultLimit.Enabled = True And (Me.trkVin2OVFaultLimit.Value < 224 Or Me.trkVin2OVFaultLimit.Value > 235) Then
            Me.loop2VinOVFaultLimitWarningMsg.SetToolTip(Me.picVin2OVFaultLimit, "Vin OVP Fault Limit should be between 14 and 14.7 V")
            Me.picVin2OVFaultLimit.Visible = True
            Me.loop2VinOVFaultLimitWarningMsg.Active = True
        Else
            Me.picVin2OVFaultLimit.Visible = False
            Me.loop2VinOVFaultLimitWarningMsg.Active = False
        End If

        If (Me.trkVin2On.Enabled = True And (Me.trkVin2On.Value < 36 Or Me.trkVin2On.Value > 40)) Then
            Me.loop2VinOnWarningMsg.SetToolTip(Me.picVin2On, "Vin On Threshold should be between 9 and 10 V")
            Me.picVin2On.Visible = True
            Me.loop2VinOnWarningMsg.Active = True
        Else
            Me.picVin2On.Visible = False
            Me.loop2VinOnWarningMsg.Active = False
        End If

        If (Me.trkVin2Off.Enabled = True And Me.trkVin2Off.Value > Me.trkVin2On.Value) Then
            Me.loop2VinOffWarningMsg.SetToolTip(Me.picVin2Off, "Vin Off Threshold should be less than Vin On Threshold")
            Me.picVin2Off.Visible = True
            Me.loop2VinOffWarningMsg.Active = True
        ElseIf (Me.trkVin2Off.Enabled = True And (Me.trkVin2Off.Value < 34 Or Me.trkVin2Off.Value > 38)) Then
            Me.loop2VinOffWarningMsg.SetToolTip(Me.picVin2Off, "Vin Off Threshold should be between 8.5 and 9.5 V")
            Me.picVin2Off.Visible = True
            Me.loop2VinOffWarningMsg.Active = True
        Else
            Me.picVin2Off.Visible = False
            Me.loop2VinOffWarningMsg.Active = False
        End If

        ' Checkboxes warn only when unchecked; a checked box or a disabled one clears the warning.
        If Me.chkTsen2En.Enabled = True And Me.chkTsen2En.Checked = False Then
            Me.tsen2EnWarningMsg.SetToolTip(Me.picTsen2En, "Second Tsense (TSEN2) should be enabled")
            Me.picTsen2En.Visible = True
            Me.tsen2EnWarningMsg.Active = True
        Else
            Me.picTsen2En.Visible = False
            Me.tsen2EnWarningMsg.Active = False
        End If

        ' The maximum temperature must equal 125 exactly, and any other trackbar value, higher or
        ' lower, warns.
        If Me.trkLoop1MaxTemp.Enabled = True And Me.trkLoop1MaxTemp.Value <> 125 Then
            Me.loop1MaxTempWarningMsg.SetToolTip(Me.picLoop1MaxTemp, "Overtemperature Protection should be set to 125°C")
            Me.picLoop1MaxTemp.Visible = True
            Me.loop1MaxTempWarningMsg.Active = True
        Else
            Me.picLoop1MaxTemp.Visible = False
            Me.loop1MaxTempWarningMsg.Active = False
        End If

        ' This threshold check is independent of the maximum temperature check above. Both can
        ' warn at once, and no ordering between the two values is tested.
        If Me.trkLoop1OvtpThresh.Enabled = True And Me.trkLoop1OvtpThresh.Value <> 100 Then
            Me.loop1OvtpThreshWarningMsg.SetToolTip(Me.picLoop1OvtpThresh, "Overtemperature Protection should be set to 100°C")
            Me.picLoop1OvtpThresh.Visible = True
            Me.loop1OvtpThreshWarningMsg.Active = True
        Else
            Me.picLoop1OvtpThresh.Visible = False
            Me.loop1OvtpThreshWarningMsg.Active = False
        End If

        If Me.trkLoop2MaxTemp.Enabled = True And Me.trkLoop2MaxTemp.Value <> 125 Then
            Me.loop2MaxTempWarningMsg.SetToolTip(Me.picLoop2MaxTemp, "Overtemperature Protection should be set to 125°C")
            Me.picLoop2MaxTemp.Visible = True
            Me.loop2MaxTempWarningMsg.Active = True
        Else
            Me.picLoop2MaxTemp.Visible = False
            Me.loop2MaxTempWarningMsg.Active = False
        End If

        If Me.trkLoop2OvtpThresh.Enabled = True And Me.trkLoop2OvtpThresh.Value <> 100 Then
            Me.loop2OvtpThreshWarningMsg.SetToolTip(Me.picLoop2OvtpThresh, "Overtemperature Protection should be set to 100°C")
            Me.picLoop2OvtpThresh.Visible = True
            Me.loop2OvtpThreshWarningMsg.Active = True
        Else
            Me.picLoop2OvtpThresh.Visible = False
            Me.loop2OvtpThreshWarningMsg.Active = False
        End If

        ' NumericUpDown.Value is Decimal, so the comparison with 100 is exact and a fractional
        ' value such as 100.5 warns.
        If Me.nudLoop1IccMax.Enabled = True And Me.nudLoop1IccMax.Value <> 100 Then
            Me.loop1IccMaxWarningMsg.SetToolTip(Me.picLoop1IccMax, "Icc Max is typically 100A")
            Me.picLoop1IccMax.Visible = True
            Me.loop1IccMaxWarningMsg.Active = True
        Else
            Me.picLoop1IccMax.Visible = False
            Me.loop1IccMaxWarningMsg.Active = False
        End If

        ' Convert.ToInt32 rounds a Decimal to the nearest integer with ties to even, so 100.5
        ' becomes 100 and the OCP window is built from the rounded value. The OCP check reads the
        ' Icc Max value itself, not the Icc Max warning.
        Dim l1IccMax As Integer = Convert.ToInt32(Me.nudLoop1IccMax.Value)
        ' The window runs from 110% to 120% of Icc Max, with each bound rounded by CInt. With Icc
        ' Max 100 the bounds are 110 and 120, so OCP 110 through 120 passes and 109 or 121 warns.
        ' With Icc Max 50 the bounds are 55 and 60, and with Icc Max 0 both bounds are 0, so only
        ' OCP 0 passes.
        If Me.nudLoop1OCP.Enabled = True And (Me.nudLoop1OCP.Value < CInt(1.1 * l1IccMax) Or Me.nudLoop1OCP.Value > CInt(1.2 * l1IccMax)) Then
            Me.loop1OCPWarningMsg.SetToolTip(Me.picLoop1OCP, "OCP Limit is typically 110% to 120% of Icc Max")
            Me.picLoop1OCP.Visible = True
            Me.loop1OCPWarningMsg.Active = True
        Else
            Me.picLoop1OCP.Visible = False
            Me.loop1OCPWarningMsg.Active = False
        End If

        ' The accepted fault response is index 0, which the tooltip calls Shutdown. For the Vin OV
        ' responses above it is index 1 instead, so the two kinds of combo must not share one
        ' rule.
        If Me.cboLoop1OCPMode.Enabled = True And Me.cboLoop1OCPMode.SelectedIndex <> 0 Then
            Me.loop1OCPModeWarningMsg.SetToolTip(Me.picLoop1OCPMode, "The fault response should be set to Shutdown")
            Me.picLoop1OCPMode.Visible = True
            Me.loop1OCPModeWarningMsg.Active = True
        Else
            Me.picLoop1OCPMode.Visible = False
            Me.loop1OCPModeWarningMsg.Active = False
        End If

        ' An exact match to 80 is required, and the value is not compared against Icc Max or OCP.
        If Me.nudLoop1PhaseCurrentLimit.Enabled = True And Me.nudLoop1PhaseCurrentLimit.Value <> 80 Then
            Me.loop1PhaseCurrentLimitWarningMsg.SetToolTip(Me.picLoop1PhaseCurrentLimit, "The Phase Current Limit should be set to 80A")
            Me.picLoop1PhaseCurrentLimit.Visible = True
            Me.loop1PhaseCurrentLimitWarningMsg.Active = True
        Else
            Me.picLoop1PhaseCurrentLimit.Visible = False
            Me.loop1PhaseCurrentLimitWarningMsg.Active = False
        End If

        If Me.nudLoop2IccMax.Enabled = True And Me.nudLoop2IccMax.Value <> 100 Then
            Me.loop2IccMaxWarningMsg.SetToolTip(Me.picLoop2IccMax, "Icc Max is typically 100A")
            Me.picLoop2IccMax.Visible = True
            Me.loop2IccMaxWarningMsg.Active = True
        Else
            Me.picLoop2IccMax.Visible = False
            Me.loop2IccMaxWarningMsg.Active = False
        End If

        ' This uses the same rounding and window as loop 1, computed from loop 2's own Icc Max, so
        ' the two loops' OCP warnings are independent.
        Dim l2IccMax As Integer = Convert.ToInt32(Me.nudLoop2IccMax.Value)
        If Me.nudLoop2OCP.Enabled = True And (Me.nudLoop2OCP.Value < CInt(1.1 * l2IccMax) Or Me.nudLoop2OCP.Value > CInt(1.2 * l2IccMax)) Then
            Me.loop2OCPWarningMsg.SetToolTip(Me.picLoop2OCP, "OCP Limit is typically 110% to 120% of Icc Max")
            Me.picLoop2OCP.Visible = True
            Me.loop2OCPWarningMsg.Active = True
        Else
            Me.picLoop2OCP.Visible = False
            Me.loop2OCPWarningMsg.Active = False
        End If

        If Me.cboLoop2OCPMode.Enabled = True And Me.cboLoop2OCPMode.SelectedIndex <> 0 Then
            Me.loop2OCPModeWarningMsg.SetToolTip(Me.picLoop2OCPMode, "The fault response should be set to Shutdown")
            Me.picLoop2OCPMode.Visible = True
            Me.loop2OCPModeWarningMsg.Active = True
        Else
            Me.picLoop2OCPMode.Visible = False
            Me.loop2OCPModeWarningMsg.Active = False
        End If

        If Me.nudLoop2PhaseCurrentLimit.Enabled = True And Me.nudLoop2PhaseCurrentLimit.Value <> 80 Then
            Me.loop2PhaseCurrentLimitWarningMsg.SetToolTip(Me.picLoop2PhaseCurrentLimit, "The Phase Current Limit should be set to 80A")
            Me.picLoop2PhaseCurrentLimit.Visible = True
            Me.loop2PhaseCurrentLimitWarningMsg.Active = True
        Else
            Me.picLoop2PhaseCurrentLimit.Visible = False
            Me.loop2PhaseCurrentLimitWarningMsg.Active = False
        End If

        ' Vaux enable and Vaux undervoltage enable are checked separately, and neither check looks
        ' at the other's state.
        If Me.chkVauxEn.Enabled = True And Me.chkVauxEn.Checked = False Then
            Me.VauxEnWarningMsg.SetToolTip(Me.picVauxEn, "Vaux should be enabled")
            Me.picVauxEn.Visible = True
            Me.VauxEnWarningMsg.Active = True
        Else
            Me.picVauxEn.Visible = False
            Me.VauxEnWarningMsg.Active = False
        End If

        If Me.chkEnVauxUVFault.Enabled = True And Me.chkEnVauxUVFault.Checked = False Then
            Me.EnVauxUVFaultWarningMsg.SetToolTip(Me.picEnVauxUVFault, "Vaux undervoltage should be enabled")
            Me.picEnVauxUVFault.Visible = True
            Me.EnVauxUVFaultWarningMsg.Active = True
        Else
            Me.picEnVauxUVFault.Visible = False
            Me.EnVauxUVFaultWarningMsg.Active = False
        End If

        ' 144 is the raw value this check requires, and the tooltip gives the matching voltage, so
        ' both must change together.
        If Me.nudVauxUVOnThr.Enabled = True And Me.nudVauxUVOnThr.Value <> 144 Then
            Me.VauxUVOnThrWarningMsg.SetToolTip(Me.picVauxUVOnThr, "The voltage threshold to clear an Undervoltage Fault on Vaux should be set to 4.5V")
            Me.picVauxUVOnThr.Visible = True
            Me.VauxUVOnThrWarningMsg.Active = True
        Else
            Me.picVauxUVOnThr.Visible = False
            Me.VauxUVOnThrWarningMsg.Active = False
        End If

        ' The assert threshold must be exactly raw 128. The code does not compare it with the
        ' clear threshold above.
        If Me.nudVauxUVOffThr.Enabled = True And Me.nudVauxUVOffThr.Value <> 128 Then
            Me.VauxUVOffThrWarningMsg.SetToolTip(Me.picVauxUVOffThr, "The voltage threshold to assert an Undervoltage Fault on Vaux should be set to 4.0V")
            Me.picVauxUVOffThr.Visible = True
            Me.VauxUVOffThrWarningMsg.Active = True
        Else
            Me.picVauxUVOffThr.Visible = False
            Me.VauxUVOffThrWarningMsg.Active = False
        End If

    End Sub

    ''' <summary>
    ''' Each help icon handler differs only in the AcadiaR2HelpDocuments member it passes to
    ''' LaunchHelpFile. Adding a help topic means adding a handler with its own Handles clause.
    ''' </summary>
    Private Sub picHelpProtectionSummary_Click(sender As Object, e As EventArgs) Handles picHelpProtectionSummary.Click
        LaunchHelpFile(AcadiaR2HelpDocuments.ProtectionSummary)
    End Sub

    Private Sub picHelpProtectionVoutUVPOVP_Click(sender As Object, e As EventArgs) Handles picHelpProtectionVoutUVPOVP.Click
        LaunchHelpFile(AcadiaR2HelpDocuments.ProtectionVoutUVPOVP)
    End Sub

    Private Sub picHelpProtectionVinOVPUVP_Click(sender As Object, e As EventArgs) Handles picHelpProtectionVinOVPUVP.Click
        LaunchHelpFile(AcadiaR2HelpDocuments.ProtectionVinOVPUVP)
    End Sub

    Private Sub picHelpProtectionOTP_Click(sender As Object, e As EventArgs) Handles picHelpProtectionOTP.Click
        LaunchHelpFile(AcadiaR2HelpDocuments.ProtectionOTP)
    End Sub

    Private Sub picHelpProtectionOCP_Click(sender As Object, e As EventArgs) Handles picHelpProtectionOCP.Click
        LaunchHelpFile(AcadiaR2HelpDocuments.ProtectionOCP)
    End Sub

    ''' <summary>
    ''' This last handler serves the Vaux section, matching the Vaux checks at the end of
    ''' CheckWarnings.
    ''' </summary>
    Private Sub picHelpProtectionVaux_Click(sender As Object, e As EventArgs) Handles picHelpProtectionVaux.Click
        LaunchHelpFile(AcadiaR2HelpDocuments.ProtectionVaux)
    End Sub

End Class
