' Loads a two-loop device's protection settings into the form and then mirrors the form's state
' into summary labels. RestoreSettings reads word registers and PMBus values for
' SelectedDeviceIndex, using page 0 for loop 1 and page 1 for loop 2. It turns them into combo
' indices, trackbar positions and numeric values, and sets ranges, enable states and visibility
' from the VR mode, part number and sensing mode. UpdateSummary then reads those controls back and
' formats text with units. It depends on every combo it reads through SelectedItem already holding
' a selection. It also depends on the scale factors matching the ones RestoreSettings applied: ×4
' and ÷4 for VIN_ON and VIN_OFF, ×16 and ÷16 for VIN_OV_FAULT_LIMIT.
Partial Public Class AcadieR0Protection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills every protection control for the selected device, one loop at a time. The trackbar
    ''' Maximum values are set from the sensing mode only after the temperatures are loaded, and the
    ''' VR_HOT warning is then held at or below OTP.
    ''' </summary>
    Private Sub RestoreSettings()
        Dim vr13hcValue As Integer

        Dim Loop1RelativeUVPThrEn As Integer
        Dim Loop2RelativeUVPThrEn As Integer
        Dim Loop1RelativeOVPThrEn As Integer
        Dim Loop2RelativeOVPThrEn As Integer

        ' Each relative threshold ends up as a combo index from 0 to 7. It is either the stored
        ' register value or a step count derived from the PMBus readings, and is clamped before
        ' use.
        Dim Loop1RelativeOVPThreshold As Single
        Dim Loop1RelativeUVPThreshold As Single
        Dim Loop2RelativeOVPThreshold As Single
        Dim Loop2RelativeUVPThreshold As Single

        Dim Loop1Vin As Single
        Dim Loop1Vid As Single
        Dim Loop1UVLimit As Single

        Dim Loop2Vin As Single
        Dim Loop2Vid As Single
        Dim Loop2UVLimit As Single

        Dim Vin1OVResponse As Integer
        Dim Vin2OVResponse As Integer
        Dim CntVin1VrHotModeTsen1 As Integer
        Dim CntVin1VrHotModeTsen2 As Integer
        Dim vloop2PackageConfig As String

        'Fixed OVP threshold
        cboFixedOVPThreshold.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.FIXED_OVP_THRESH)


        'Update Loop1RelativeOVPThrEn / relative OVP
        Loop1RelativeOVPThrEn = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_RELATIVE_OVP_THRESH_EN)
        ' The enable register value is used directly as the combo index, so it must fall inside
        ' the combo's item range; index 1 selects the stored threshold below.
        cboLoop1ReltiveOVPThrEn.SelectedIndex = Loop1RelativeOVPThrEn

        'Update Loop1RelativeUVPThrEn / relative UVP
        Loop1RelativeUVPThrEn = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_RELATIVE_UVP_THRESH_EN)
        cboLoop1ReltiveUVPThrEn.SelectedIndex = Loop1RelativeUVPThrEn

        ' PMBus commands 0x8B, 0x40 and 0x44 on page 0 are always read, but their values are only
        ' used by the fallback calculations when the relative threshold is not enabled.
        Loop1Vid = GetPmbRegisterValue(SelectedDeviceIndex, 0, &H8B, True)
        Loop1Vin = GetPmbRegisterValue(SelectedDeviceIndex, 0, &H40, True)
        Loop1UVLimit = GetPmbRegisterValue(SelectedDeviceIndex, 0, &H44, True)

        'Update Loop1RelativeOVPThreshold
        If cboLoop1ReltiveOVPThrEn.SelectedIndex = 1 Then
            Loop1RelativeOVPThreshold = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_RELATIVE_OVP_THRESH)
        Else
            ' With the relative threshold disabled, the index is the gap measured in 0.05 steps,
            ' less one. Example: Loop1Vin 1.40 and Loop1Vid 1.10 give 0.30 / 0.05 - 1 = 5.
            Loop1RelativeOVPThreshold = (Loop1Vin - Loop1Vid) / 0.05 - 1
        End If


        'Update Loop1RelativeUVPThreshold
        If cboLoop1ReltiveUVPThrEn.SelectedIndex = 1 Then
            Loop1RelativeUVPThreshold = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_RELATIVE_UVP_THRESH)
        Else
            ' Same rule measured downward from Loop1Vid. Example: Vid 1.10 and a UV limit of 0.90
            ' give 0.20 / 0.05 - 1 = 3.
            Loop1RelativeUVPThreshold = (Loop1Vid - Loop1UVLimit) / 0.05 - 1
        End If

        ' Clamping keeps the index inside the eight combo entries. A gap of 0.50 gives 9 and
        ' becomes 7; a gap of 0.02 gives -0.6 and becomes 0.
        If Loop1RelativeOVPThreshold < 0 Then
            Loop1RelativeOVPThreshold = 0
        ElseIf Loop1RelativeOVPThreshold > 7 Then
            Loop1RelativeOVPThreshold = 7
        End If

        If Loop1RelativeUVPThreshold < 0 Then
            Loop1RelativeUVPThreshold = 0
        ElseIf Loop1RelativeUVPThreshold > 7 Then
            Loop1RelativeUVPThreshold = 7
        End If


        ' CInt rounds to the nearest whole number, with halves going to the even one. A derived
        ' 1.5 selects index 2, and so does 2.5.
        cboLoop1OvpThreshold.SelectedIndex = CInt(Loop1RelativeOVPThreshold)
        cboLoop1UvpThreshold.SelectedIndex = CInt(Loop1RelativeUVPThreshold)


        'Update Loop2RelativeOVPThrEn
        Loop2RelativeOVPThrEn = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_RELATIVE_OVP_THRESH_EN)
        cboLoop2ReltiveOVPThrEn.SelectedIndex = Loop2RelativeOVPThrEn

        'Update Loop2RelativeUVPThrEn
        Loop2RelativeUVPThrEn = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_RELATIVE_UVP_THRESH_EN)
        cboLoop2ReltiveUVPThrEn.SelectedIndex = Loop2RelativeUVPThrEn

        ' Loop 2 reads the same PMBus commands on page 1.
        Loop2Vid = GetPmbRegisterValue(SelectedDeviceIndex, 1, &H8B, True)
        Loop2Vin = GetPmbRegisterValue(SelectedDeviceIndex, 1, &H40, True)
        Loop2UVLimit = GetPmbRegisterValue(SelectedDeviceIndex, 1, &H44, True)

        'Update Loop2RelativeOVPThreshold
        If cboLoop2ReltiveOVPThrEn.SelectedIndex Then
            ' Here SelectedIndex is converted to Boolean, so any nonzero selection takes the
            ' stored register value, not only index 1; the UVP check below works the same way.
            Loop2RelativeOVPThreshold = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_RELATIVE_OVP_THRESH)
        Else
            Loop2RelativeOVPThreshold = ((Loop2Vin - Loop2Vid) / 0.05) - 1
        End If


        'Update Loop2RelativeUVPThreshold
        If cboLoop2ReltiveUVPThrEn.SelectedIndex Then
            Loop2RelativeUVPThreshold = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_RELATIVE_UVP_THRESH)
        Else
            Loop2RelativeUVPThreshold = ((Loop2Vid - Loop2UVLimit) / 0.05) - 1
        End If

        ' Loop 2 goes through the same 0 to 7 clamp and rounding as loop 1 before the values
        ' become combo indices.
        If Loop2RelativeOVPThreshold < 0 Then
            Loop2RelativeOVPThreshold = 0
        ElseIf Loop2RelativeOVPThreshold > 7 Then
            Loop2RelativeOVPThreshold = 7
        End If

        If Loop2RelativeUVPThreshold < 0 Then
            Loop2RelativeUVPThreshold = 0
        ElseIf Loop2RelativeUVPThreshold > 7 Then
            Loop2RelativeUVPThreshold = 7
        End If

        cboLoop2OvpThreshold.SelectedIndex = CInt(Loop2RelativeOVPThreshold)
        cboLoop2UvpThreshold.SelectedIndex = CInt(Loop2RelativeUVPThreshold)


        '--VR Hot Threshold
        '--Reference Register to update control


        '--Loop 1 VR Hot Threshold
        SetValue(trkLoop1MaxTemp, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_CMD_OT_FAULT_LIMIT))
        ' The OT fault limit feeds the OTP trackbar and the OT warn limit feeds the VR_HOT
        ' trackbar. Both are range-limited and cross-checked further down, once the sensing mode
        ' is known.
        SetValue(trkLoop1OvtpThresh, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_CMD_OT_WARN_LIMIT))

        '--Loop 2 VR Hot Threshold

        SetValue(trkLoop2MaxTemp, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_CMD_OT_FAULT_LIMIT))
        SetValue(trkLoop2OvtpThresh, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_CMD_OT_WARN_LIMIT))

        'vr13hcValue must be read from registers because it is not correct on host buffer.
        vr13hcValue = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_VR13_HC_ACTIVE)

        '-- Latch ICC_MAX Register - following lines of code are updating ICC_MAX and ADD_ICC_MAX register
        If Device(SelectedDeviceIndex).VRMode = "VR13HC" And vr13hcValue = 1 Then  ' When part is in HC mode, value of ICC_MAX = ICC_MAX + (2 * ADD_ICC_MAX)
            'Maximum value for ICC_MAX is 765 when part is in HC mode
            nudLoop1IccMax.Maximum = 765
            ' Both Maximum values are raised before the SetValue calls so the combined figure fits
            ' the range: 255 + 2 * 255 = 765. Example: ICC_MAX 200 and ADD_ICC_MAX 100 show 400.
            nudLoop2IccMax.Maximum = 765
            'Saving ICC_MAX + 2 * ADD_ICC_MAX value in "nudLoop1IccMax.Value"
            SetValue(nudLoop1IccMax, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_ICC_MAX) + 2 * GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_ADD_ICC_MAX))

            'Saving ICC_MAX + 2 * ADD_ICC_MAX value in "nudLoop2IccMax.Value"
            SetValue(nudLoop2IccMax, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_ICC_MAX) + 2 * GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_ADD_ICC_MAX))

        Else
            ' Outside HC mode only ICC_MAX is shown, the range goes back to 255, and ADD_ICC_MAX
            ' is not read.
            nudLoop1IccMax.Maximum = 255
            nudLoop2IccMax.Maximum = 255

            SetValue(nudLoop1IccMax, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_ICC_MAX))
            SetValue(nudLoop2IccMax, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_ICC_MAX))
        End If

        ' Loop OCP values come from PMBus command 0x46 on pages 0 and 1.
        SetValue(nudLoop1OCP, GetPmbRegisterValue(SelectedDeviceIndex, 0, &H46, False))
        SetValue(nudLoop2OCP, GetPmbRegisterValue(SelectedDeviceIndex, 1, &H46, False))

        'OC_CONFIG
        Select Case GetPmbRegisterValue(SelectedDeviceIndex, 0, &H47, False)
            ' Only these three codes map to an index. Any other value leaves the combo's current
            ' selection untouched.
            Case &HC0
                cboLoop1OCPMode.SelectedIndex = 0
            Case &HF8
                cboLoop1OCPMode.SelectedIndex = 1
            Case &HF0    'reserved mode
                cboLoop1OCPMode.SelectedIndex = 2
        End Select

        Select Case GetPmbRegisterValue(SelectedDeviceIndex, 1, &H47, False)
            Case &HC0
                cboLoop2OCPMode.SelectedIndex = 0
            Case &HF8
                cboLoop2OCPMode.SelectedIndex = 1
            Case &HF0    'reserved mode
                cboLoop2OCPMode.SelectedIndex = 2
        End Select

        ' The registers count in half-amp steps: a stored 30 shows as 15 A, and 31 as 15.5 A.
        SetValue(nudLoop1PhaseCurrentLimit, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_PHASE_CURRENT_LIMIT) * 0.5)
        SetValue(nudLoop2PhaseCurrentLimit, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_PHASE_CURRENT_LIMIT) * 0.5)

        'Vin
        'VIN_ON
        SetValue(trkVin1On, GetPmbRegisterValue(SelectedDeviceIndex, 0, &H35, False) * 4)
        'VIN_OFF
        SetValue(trkVin1Off, GetPmbRegisterValue(SelectedDeviceIndex, 0, &H36, False) * 4)

        'VIN_ON
        SetValue(trkVin2On, GetPmbRegisterValue(SelectedDeviceIndex, 1, &H35, False) * 4)
        'VIN_OFF
        SetValue(trkVin2Off, GetPmbRegisterValue(SelectedDeviceIndex, 1, &H36, False) * 4)

        'VIN_OV_FAULT_LIMIT
        SetValue(trkVin1OVFaultLimit, GetPmbRegisterValue(SelectedDeviceIndex, 0, &H55, False) * 16)
        ' The trackbars hold whole multiples of the PMBus values. VIN_ON and VIN_OFF above are
        ' scaled by 4, so they move in 0.25 steps; VIN_OV_FAULT_LIMIT is scaled by 16, so it moves
        ' in 0.0625 steps. UpdateSummary divides by the same factors.
        SetValue(trkVin2OVFaultLimit, GetPmbRegisterValue(SelectedDeviceIndex, 1, &H55, False) * 16)

        '--Loop 1 VIN OV Response
        'Fixed OVP Response (00 is continue with OVF bit set, 01 is ignore)

        Vin1OVResponse = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_CMD_VIN_OV_FAULT_RESPONSE)
        ' Only 0 selects the first entry; every other register value maps to index 1.
        If Vin1OVResponse = 0 Then   'Continue with OVF bit set
            cboVin1OVResponse.SelectedIndex = 0
        Else                        'Ignore Vin OV
            cboVin1OVResponse.SelectedIndex = 1
        End If

        Vin2OVResponse = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_CMD_VIN_OV_FAULT_RESPONSE)
        If Vin2OVResponse = 0 Then   'Continue with OVF bit set
            cboVin2OVResponse.SelectedIndex = 0
        Else                        'Ignore Vin OV
            cboVin2OVResponse.SelectedIndex = 1
        End If

        chkVinEnableUVP.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.VIN_UVP_EN))

        ' The PACKAGE_CONFIG value becomes a string, and its leading two characters decide the
        ' Vaux checkbox below.
        vloop2PackageConfig = Int2Bin(GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PACKAGE_CONFIG), 4)

        ' Only XDPE11280AR0 sets chkVauxEn here. For every other part number the checkbox keeps
        ' its existing state, which still gates the Vaux UV group further down.
        Select Case Device(SelectedDeviceIndex).PartNumber
            Case "XDPE11280AR0"

                '---Values of PACKAGE_CONFIG register are binded with presence of Vaux on board--'
                If Bin2Int(vloop2PackageConfig.Substring(0, 2), False) = 2 Then
                    ' Vaux counts as present only when those two leading characters convert to 2
                    ' through Bin2Int.
                    chkVauxEn.Checked = True
                Else
                    chkVauxEn.Checked = False
                End If

            Case Else

        End Select

        'if part number is ASP1257 then "Loop2 OCP" should be hidden, as this field is not applicable for that part.
        If Device(SelectedDeviceIndex).PartNumber = "ASP1257" Then
            ' The group is only ever hidden here; this method does not make it visible again for
            ' other parts.
            grpLoop2OCP.Visible = False
        End If

        '---These sensing modes will be used to limit VR_Hot value---'
        CntVin1VrHotModeTsen1 = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.CNFG_TSEN_SEL_MODE_TSEN1)
        CntVin1VrHotModeTsen2 = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.CNFG_TSEN_SEL_MODE_TSEN2)

        '---Set maximum limit of VR_Hot based upon Sense mode---'
        If CntVin1VrHotModeTsen1 = 0 Then   'CNFG_TSEN_SEL_MODE_TSEN1 = 0 represents VSP.
            ' Sensing mode 0 caps both trackbars of the loop at 134, and any other mode value caps
            ' them at 158.
            trkLoop1MaxTemp.Maximum = 134
            trkLoop1OvtpThresh.Maximum = 134
        Else        'CNFG_TSEN_SEL_MODE_TSEN1 = 1 represents IMON_AVG.
            trkLoop1MaxTemp.Maximum = 158
            trkLoop1OvtpThresh.Maximum = 158
        End If

        If CntVin1VrHotModeTsen2 = 0 Then   'CNFG_TSEN_SEL_MODE_TSEN2 = 0 represents VSP.
            trkLoop2MaxTemp.Maximum = 134
            trkLoop2OvtpThresh.Maximum = 134
        Else        'CNFG_TSEN_SEL_MODE_TSEN2 = 1 represents IMON_AVG.
            trkLoop2MaxTemp.Maximum = 158
            trkLoop2OvtpThresh.Maximum = 158
        End If

        ' Keeps the VR_HOT warning at or below OTP once the ranges are set. Example: OTP 120 with
        ' VR_HOT 125 moves VR_HOT to 120.
        If trkLoop1OvtpThresh.Value > trkLoop1MaxTemp.Value Then
            SetValue(trkLoop1OvtpThresh, trkLoop1MaxTemp.Value)
        End If

        If trkLoop2OvtpThresh.Value > trkLoop2MaxTemp.Value Then
            SetValue(trkLoop2OvtpThresh, trkLoop2MaxTemp.Value)
        End If

        ' ChrW(176) is the degree sign, so a value of 105 reads "VR_HOT : 105 °C".
        lblLoop1OvtpThresh.Text = ("VR_HOT : " + trkLoop1OvtpThresh.Value.ToString + " " + ChrW(176) + "C")
        lblLoop1MaxTemp.Text = ("OTP : " + trkLoop1MaxTemp.Value.ToString + " " + ChrW(176) + "C")
        lblLoop2OvtpThresh.Text = ("VR_HOT : " + trkLoop2OvtpThresh.Value.ToString + " " + ChrW(176) + "C")
        lblLoop2MaxTemp.Text = ("OTP : " + trkLoop2MaxTemp.Value.ToString + " " + ChrW(176) + "C")

        ' The Vaux UV values are loaded first; the enable states below then decide which of these
        ' controls can be edited.
        chkEnVauxUVFault.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.VAUX_UV_EN))
        SetValue(nudVauxUVOffThr, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.VAUX_UV_LTH))
        SetValue(nudVauxUVOnThr, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.VAUX_UV_HTH))

        ' The UV fault group is usable only while Vaux is present, and the two thresholds only
        ' while the UV fault is enabled. Both follow the checkbox states just set.
        If chkVauxEn.Checked = True Then
            grpVauxUVFault.Enabled = True
        Else
            grpVauxUVFault.Enabled = False
        End If

        If chkEnVauxUVFault.Checked = True Then
            nudVauxUVOffThr.Enabled = True
            nudVauxUVOnThr.Enabled = True
        Else
            nudVauxUVOffThr.Enabled = False
            nudVauxUVOnThr.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the current control state into the summary labels. Every combo read through
    ''' SelectedItem must have a selection: SelectedItem is Nothing otherwise, and ToString throws.
    ''' The OCP mode combos may have none (an unlisted code) and show their empty text.
    ''' </summary>
    Private Sub UpdateSummary()
        ' Labels take each combo's item text, so the summary shows the displayed strings rather
        ' than register numbers.
        lblL1RelativeUVPThrEn.Text = cboLoop1ReltiveUVPThrEn.SelectedItem.ToString
        lblL2RelativeUVPThrEn.Text = cboLoop2ReltiveUVPThrEn.SelectedItem.ToString
        lblL1UVPThr.Text = cboLoop1UvpThreshold.SelectedItem.ToString
        lblL2UVPThr.Text = cboLoop2UvpThreshold.SelectedItem.ToString

        lblL1RelativeOVPThrEn.Text = cboLoop1ReltiveOVPThrEn.SelectedItem.ToString
        lblL2RelativeOVPThrEn.Text = cboLoop2ReltiveOVPThrEn.SelectedItem.ToString
        lblL1OVPThr.Text = cboLoop1OvpThreshold.SelectedItem.ToString
        lblL2OVPThr.Text = cboLoop2OvpThreshold.SelectedItem.ToString

        lblFixedOVPThr.Text = cboFixedOVPThreshold.SelectedItem.ToString
        If chkVinEnableUVP.Checked = True Then
            lblEnVinUVP.Text = "Enabled"
        Else
            lblEnVinUVP.Text = "Disabled"
        End If

        ' Dividing by the factor RestoreSettings applied turns trackbar units back into a value
        ' with three decimals. Example: 42 on trkVin1On shows "10.500 V".
        lblL1UVHighThr.Text = Format(trkVin1On.Value / 4, "0.000") + " V"
        lblL2UVHighThr.Text = Format(trkVin2On.Value / 4, "0.000") + " V"
        lblL1UVLowThr.Text = Format(trkVin1Off.Value / 4, "0.000") + " V"
        lblL2UVLowThr.Text = Format(trkVin2Off.Value / 4, "0.000") + " V"

        ' The OV limits use the factor 16. Example: 232 shows "14.500 V".
        lblL1VinOVThr.Text = Format(trkVin1OVFaultLimit.Value / 16, "0.000") + " V"
        lblL2VinOVThr.Text = Format(trkVin2OVFaultLimit.Value / 16, "0.000") + " V"
        lblL1VinOVResp.Text = cboVin1OVResponse.SelectedItem.ToString
        lblL2VinOVResp.Text = cboVin2OVResponse.SelectedItem.ToString

        ' Temperatures here use a plain " C" suffix, unlike the degree sign in the trackbar
        ' labels.
        lblL1OTP.Text = trkLoop1MaxTemp.Value.ToString + " C"
        lblL2OTP.Text = trkLoop2MaxTemp.Value.ToString + " C"
        lblL1VRHOT.Text = trkLoop1OvtpThresh.Value.ToString + " C"
        lblL2VRHOT.Text = trkLoop2OvtpThresh.Value.ToString + " C"

        ' The & operator turns the Decimal values into text. Example: an ICC_MAX of 400 reads "400
        ' A", and a phase limit of 15.5 reads "15.5 A".
        lblL1ICCMax.Text = nudLoop1IccMax.Value & " A"
        lblL2ICCMax.Text = nudLoop2IccMax.Value & " A"
        lblL1OCP.Text = nudLoop1OCP.Value & " A"
        lblL2OCP.Text = nudLoop2OCP.Value & " A"
        lblL1OCPMode.Text = cboLoop1OCPMode.Text
        lblL2OCPMode.Text = cboLoop2OCPMode.Text
        lblL1PhaseCurrentLimit.Text = nudLoop1PhaseCurrentLimit.Value & " A"
        lblL2PhaseCurrentLimit.Text = nudLoop2PhaseCurrentLimit.Value & " A"

        ' VAUX co-processor


        If chkVauxEn.Checked = True Then
            lblEnVaux.Text = "Enabled"
            grpVaux.Enabled = True
        Else
            lblEnVaux.Text = "Disabled"
            grpVaux.Enabled = False
        End If

        If chkEnVauxUVFault.Checked = True Then
            lblEnVauxUVFault.Text = "Enabled"
        Else
            lblEnVauxUVFault.Text = "Disabled"
        End If

        ' The text is copied from the existing threshold labels rather than formatted from the
        ' numeric controls, so the summary shows whatever those labels currently read.
        lblVauxUVOnThreshold.Text = lblVauxUVOnThr.Text
        lblVauxUVOffThreshold.Text = lblVauxUVOffThr.Text

    End Sub

End Class
