' Loads the protection settings of the selected device into the form, shows them in the summary
' labels and writes them back to the device. RestoreSettings reads named word registers and
' numbered PMBus registers and scales them into control units: quarter volts, sixteenth volts,
' half amps and combo indexes. UpdateSummary copies the controls into labels, and each combo it
' reads through SelectedItem must already hold a selection, which RestoreSettings sets.
' UpdateRegister turns the controls back into register codes, partly through encodePmbValue, and
' writes the device once at the end; Apply and OK both go through it. The event handlers keep the
' labels in volts or degrees and keep VR_HOT at or below OTP.
Imports ElviNex.HelpDocuments
Imports ElviNex.AcadiaR2HelpDocumentsModule

''' <summary>
''' Settings, summary, register update and control events of the AcadiaR2 protection form, as the
''' sibling AcadieR0Protection has them over the AcadiaR2 register list.
''' </summary>
Partial Public Class AcadiaR2Protection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills every control from the registers of SelectedDeviceIndex. The relative OVP and UVP
    ''' combos are either read back or derived from the absolute limits, so that UpdateRegister can
    ''' write the same values again. The slider maxima and the VR_HOT ≤ OTP rule are applied only
    ''' after the values are loaded.
    ''' </summary>
    Private Sub RestoreSettings()

        Dim Loop1RelativeUVPThrEn As Integer
        Dim Loop2RelativeUVPThrEn As Integer
        Dim Loop1RelativeOVPThrEn As Integer
        Dim Loop2RelativeOVPThrEn As Integer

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
        cboFixedOVPThreshold.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.FIXED_OVP_THRESH)


        'Update Loop1RelativeOVPThrEn / relative OVP
        Loop1RelativeOVPThrEn = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_OVP_THRESH_EN)
        ' The register value is used directly as the combo index, so a value beyond the combo's
        ' entries makes SelectedIndex throw.
        cboLoop1RelativeOVPThrEn.SelectedIndex = Loop1RelativeOVPThrEn

        'Update Loop1RelativeUVPThrEn / relative UVP
        Loop1RelativeUVPThrEn = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_UVP_THRESH_EN)
        cboLoop1RelativeUVPThrEn.SelectedIndex = Loop1RelativeUVPThrEn

        ' Loop 1 readings (second argument 0): 0x8B is the reference that both absolute limits are
        ' measured from. UpdateRegister writes 0x40 as the upper limit and 0x44 as the lower limit
        ' when relative thresholds are off.
        Loop1Vid = GetPmbRegisterValue(SelectedDeviceIndex, 0, &H8B, True)
        Loop1Vin = GetPmbRegisterValue(SelectedDeviceIndex, 0, &H40, True)
        Loop1UVLimit = GetPmbRegisterValue(SelectedDeviceIndex, 0, &H44, True)

        'Update Loop1RelativeOVPThreshold
        If cboLoop1RelativeOVPThrEn.SelectedIndex = 1 Then
            Loop1RelativeOVPThreshold = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_OVP_THRESH)
        Else
            ' Reverses UpdateRegister, which writes 0x40 as 0x8B + (index + 1) × 0.05 V. Example:
            ' 0x8B = 1.00 V and 0x40 = 1.20 V give 0.20 / 0.05 − 1 = 3, and writing index 3 back
            ' gives 1.00 + 4 × 0.05 = 1.20 V.
            Loop1RelativeOVPThreshold = (Loop1Vin - Loop1Vid) / 0.05 - 1
        End If


        'Update Loop1RelativeUVPThreshold
        If cboLoop1RelativeUVPThrEn.SelectedIndex = 1 Then
            Loop1RelativeUVPThreshold = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_UVP_THRESH)
        Else
            ' Same reversal for the lower limit, which is written as 0x8B − (index + 1) × 0.05 V.
            ' Example: 1.00 V and 0.85 V give 0.15 / 0.05 − 1 = 2.
            Loop1RelativeUVPThreshold = (Loop1Vid - Loop1UVLimit) / 0.05 - 1
        End If

        ' Clamped to 0..7 because the value becomes a combo index. A limit closer than one step
        ' (0.03 V gives −0.4) shows as 0, and a very distant limit shows as 7.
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


        ' CInt rounds to the nearest integer, so a float result such as 2.9999 still selects index
        ' 3.
        cboLoop1OvpThreshold.SelectedIndex = CInt(Loop1RelativeOVPThreshold)
        cboLoop1UvpThreshold.SelectedIndex = CInt(Loop1RelativeUVPThreshold)


        'Update Loop2RelativeOVPThrEn
        Loop2RelativeOVPThrEn = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_OVP_THRESH_EN)
        cboLoop2RelativeOVPThrEn.SelectedIndex = Loop2RelativeOVPThrEn

        'Update Loop2RelativeUVPThrEn
        Loop2RelativeUVPThrEn = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_UVP_THRESH_EN)
        cboLoop2RelativeUVPThrEn.SelectedIndex = Loop2RelativeUVPThrEn

        ' The same three readings for loop 2 (second argument 1).
        Loop2Vid = GetPmbRegisterValue(SelectedDeviceIndex, 1, &H8B, True)
        Loop2Vin = GetPmbRegisterValue(SelectedDeviceIndex, 1, &H40, True)
        Loop2UVLimit = GetPmbRegisterValue(SelectedDeviceIndex, 1, &H44, True)

        'Update Loop2RelativeOVPThreshold
        If cboLoop2RelativeOVPThrEn.SelectedIndex Then
            ' Here the index is tested as a Boolean, so any nonzero index takes the register path.
            Loop2RelativeOVPThreshold = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_OVP_THRESH)
        Else
            Loop2RelativeOVPThreshold = ((Loop2Vin - Loop2Vid) / 0.05) - 1
        End If


        'Update Loop2RelativeUVPThreshold
        If cboLoop2RelativeUVPThrEn.SelectedIndex Then
            Loop2RelativeUVPThreshold = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_UVP_THRESH)
        Else
            Loop2RelativeUVPThreshold = ((Loop2Vid - Loop2UVLimit) / 0.05) - 1
        End If

        ' Same 0..7 clamping as for loop 1, since these values also become combo indexes.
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
        SetValue(trkLoop1MaxTemp, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_CMD_OT_FAULT_LIMIT))
        ' The OT limit registers are loaded before the sense-mode maxima further down are set on
        ' these sliders.
        SetValue(trkLoop1OvtpThresh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_CMD_OT_WARN_LIMIT))

        '--Loop 2 VR Hot Threshold

        SetValue(trkLoop2MaxTemp, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_CMD_OT_FAULT_LIMIT))
        SetValue(trkLoop2OvtpThresh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_CMD_OT_WARN_LIMIT))

        ' AcadiaR2 has no high-current (ADD_ICC_MAX) extension, so ICC_MAX alone is shown.
        nudLoop1IccMax.Maximum = 255
        ' The maxima are set before the register codes are loaded, so the controls accept codes up
        ' to 255.
        nudLoop2IccMax.Maximum = 255
        SetValue(nudLoop1IccMax, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_ICC_MAX))
        SetValue(nudLoop2IccMax, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_ICC_MAX))

        ' UpdateRegister writes the OCP limit back through encodePmbValue with exponent 1. The
        ' limit therefore has two-amp resolution on the way back.
        SetValue(nudLoop1OCP, GetPmbRegisterValue(SelectedDeviceIndex, 0, &H46, False))
        SetValue(nudLoop2OCP, GetPmbRegisterValue(SelectedDeviceIndex, 1, &H46, False))

        'OC_CONFIG
        Select Case GetPmbRegisterValue(SelectedDeviceIndex, 0, &H47, False)
            ' Only these three 0x47 codes select an entry; any other code leaves the combo's
            ' selection as it was. UpdateSummary reads the OCP mode through Text, and
            ' UpdateRegister writes the existing word register back when nothing is selected.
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

        ' The register counts half amps: 81 gives 40.5 A. The top code 255 gives 127.5 A, which
        ' the ValueChanged handlers show as "Disabled".
        SetValue(nudLoop1PhaseCurrentLimit, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_PHASE_CURRENT_LIMIT) * 0.5)
        SetValue(nudLoop2PhaseCurrentLimit, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_PHASE_CURRENT_LIMIT) * 0.5)

        'Vin
        'VIN_ON
        SetValue(trkVin1On, GetPmbRegisterValue(SelectedDeviceIndex, 0, &H35, False) * 4)
        'VIN_OFF
        SetValue(trkVin1Off, GetPmbRegisterValue(SelectedDeviceIndex, 0, &H36, False) * 4)

        'VIN_ON
        SetValue(trkVin2On, GetPmbRegisterValue(SelectedDeviceIndex, 1, &H35, False) * 4)
        'VIN_OFF
        SetValue(trkVin2Off, GetPmbRegisterValue(SelectedDeviceIndex, 1, &H36, False) * 4)
        'VIN_UV_WARN_LIMIT, in quarter volts as VIN_ON and VIN_OFF
        SetValue(trkVin1UVWarnLimit, GetPmbRegisterValue(SelectedDeviceIndex, 0, &H58, False) * 4)
        ' The VIN_ON, VIN_OFF and UV warning sliders work in quarter volts: 8.5 V becomes 34. This
        ' matches the 2^−2 exponent that encodePmbValue uses for 0x35, 0x36 and 0x58.
        SetValue(trkVin2UVWarnLimit, GetPmbRegisterValue(SelectedDeviceIndex, 1, &H58, False) * 4)

        'VIN_OV_FAULT_LIMIT
        SetValue(trkVin1OVFaultLimit, GetPmbRegisterValue(SelectedDeviceIndex, 0, &H55, False) * 16)
        ' The OV fault sliders work in sixteenths of a volt: 14 V becomes 224, matching the
        ' exponent −4 used for 0x55.
        SetValue(trkVin2OVFaultLimit, GetPmbRegisterValue(SelectedDeviceIndex, 1, &H55, False) * 16)

        '--Loop 1 VIN OV Response
        'Fixed OVP Response (00 is continue with OVF bit set, 01 is ignore)

        Vin1OVResponse = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_CMD_VIN_OV_FAULT_RESPONSE)
        ' Only code 0 selects the first entry; any nonzero code shows as the second.
        ' UpdateRegister then writes 128 for the second entry.
        If Vin1OVResponse = 0 Then   'Continue with OVF bit set
            cboVin1OVResponse.SelectedIndex = 0
        Else                        'Ignore Vin OV
            cboVin1OVResponse.SelectedIndex = 1
        End If

        Vin2OVResponse = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_CMD_VIN_OV_FAULT_RESPONSE)
        If Vin2OVResponse = 0 Then   'Continue with OVF bit set
            cboVin2OVResponse.SelectedIndex = 0
        Else                        'Ignore Vin OV
            cboVin2OVResponse.SelectedIndex = 1
        End If

        chkVinEnableUVP.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.VIN_UVP_EN))

        ' PACKAGE_CONFIG is handled as a four-character binary string. Its first two characters
        ' carry the Vaux setting for the part matched below.
        vloop2PackageConfig = Int2Bin(GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.PACKAGE_CONFIG), 4)

        Select Case Device(SelectedDeviceIndex).PartNumber
            ' For this part, top bits equal to 2 ("10") mean Vaux is present. UpdateRegister
            ' writes "10" or "01" there from chkVauxEn.
            Case "XDPE11280AR0"

                '---Values of PACKAGE_CONFIG register are binded with presence of Vaux on board--'
                If Bin2Int(vloop2PackageConfig.Substring(0, 2), False) = 2 Then
                    chkVauxEn.Checked = True
                Else
                    chkVauxEn.Checked = False
                End If

            Case Else

        End Select

        'if part number is ASP1257 then "Loop2 OCP" should be hidden, as this field is not applicable for that part.
        If Device(SelectedDeviceIndex).PartNumber = "ASP1257" Then
            ' This only hides the group; nothing in this method makes it visible again.
            grpLoop2OCP.Visible = False
        End If

        '---These sensing modes will be used to limit VR_Hot value---'
        CntVin1VrHotModeTsen1 = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.CNFG_TSEN_SEL_MODE_TSEN1)
        ' The slider maxima below test only for 0, so any value other than 0 takes the 158 limit,
        ' not only 1.
        CntVin1VrHotModeTsen2 = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.CNFG_TSEN_SEL_MODE_TSEN2)

        '---Set maximum limit of VR_Hot based upon Sense mode---'
        If CntVin1VrHotModeTsen1 = 0 Then   'CNFG_TSEN_SEL_MODE_TSEN1 = 0 represents VSP.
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

        ' Keeps VR_HOT at or below OTP after loading and after the maxima change, the same rule
        ' the Scroll handlers keep. Example: OTP 120 and VR_HOT 125 set VR_HOT to 120.
        If trkLoop1OvtpThresh.Value > trkLoop1MaxTemp.Value Then
            SetValue(trkLoop1OvtpThresh, trkLoop1MaxTemp.Value)
        End If

        If trkLoop2OvtpThresh.Value > trkLoop2MaxTemp.Value Then
            SetValue(trkLoop2OvtpThresh, trkLoop2MaxTemp.Value)
        End If

        ' ChrW(176) is the degree sign.
        lblLoop1OvtpThresh.Text = ("VR_HOT : " + trkLoop1OvtpThresh.Value.ToString + " " + ChrW(176) + "C")
        lblLoop1MaxTemp.Text = ("OTP : " + trkLoop1MaxTemp.Value.ToString + " " + ChrW(176) + "C")
        lblLoop2OvtpThresh.Text = ("VR_HOT : " + trkLoop2OvtpThresh.Value.ToString + " " + ChrW(176) + "C")
        lblLoop2MaxTemp.Text = ("OTP : " + trkLoop2MaxTemp.Value.ToString + " " + ChrW(176) + "C")

        ' Raw VAUX threshold codes; their labels are filled by the nudVaux ValueChanged handlers
        ' in 1/32 V steps.
        chkEnVauxUVFault.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.VAUX_UV_EN))
        SetValue(nudVauxUVOffThr, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.VAUX_UV_LTH))
        SetValue(nudVauxUVOnThr, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.VAUX_UV_HTH))

        ' The Vaux UV group is enabled only when the package bits show Vaux, the same rule
        ' chkVauxEn_CheckedChanged keeps.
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
        ' Reads the controls, not the registers, so the summary also shows edits that have not
        ' been applied yet.
        lblL1RelativeUVPThrEn.Text = cboLoop1RelativeUVPThrEn.SelectedItem.ToString
        lblL2RelativeUVPThrEn.Text = cboLoop2RelativeUVPThrEn.SelectedItem.ToString
        lblL1UVPThr.Text = cboLoop1UvpThreshold.SelectedItem.ToString
        lblL2UVPThr.Text = cboLoop2UvpThreshold.SelectedItem.ToString

        lblL1RelativeOVPThrEn.Text = cboLoop1RelativeOVPThrEn.SelectedItem.ToString
        lblL2RelativeOVPThrEn.Text = cboLoop2RelativeOVPThrEn.SelectedItem.ToString
        lblL1OVPThr.Text = cboLoop1OvpThreshold.SelectedItem.ToString
        lblL2OVPThr.Text = cboLoop2OvpThreshold.SelectedItem.ToString

        lblFixedOVPThr.Text = cboFixedOVPThreshold.SelectedItem.ToString
        If chkVinEnableUVP.Checked = True Then
            lblEnVinUVP.Text = "Enabled"
        Else
            lblEnVinUVP.Text = "Disabled"
        End If

        ' Sliders are divided back into volts: 34 quarter volts shows "8.000 V"… rather, 34 / 4
        ' shows "8.500 V". The OV sliders below divide by 16 instead.
        lblL1UVHighThr.Text = Format(trkVin1On.Value / 4, "0.000") + " V"
        lblL2UVHighThr.Text = Format(trkVin2On.Value / 4, "0.000") + " V"
        lblL1UVLowThr.Text = Format(trkVin1Off.Value / 4, "0.000") + " V"
        lblL2UVLowThr.Text = Format(trkVin2Off.Value / 4, "0.000") + " V"

        lblL1VinOVThr.Text = Format(trkVin1OVFaultLimit.Value / 16, "0.000") + " V"
        lblL2VinOVThr.Text = Format(trkVin2OVFaultLimit.Value / 16, "0.000") + " V"
        lblL1VinOVResp.Text = cboVin1OVResponse.SelectedItem.ToString
        lblL2VinOVResp.Text = cboVin2OVResponse.SelectedItem.ToString

        lblL1OTP.Text = trkLoop1MaxTemp.Value.ToString + " C"
        lblL2OTP.Text = trkLoop2MaxTemp.Value.ToString + " C"
        lblL1VRHOT.Text = trkLoop1OvtpThresh.Value.ToString + " C"
        lblL2VRHOT.Text = trkLoop2OvtpThresh.Value.ToString + " C"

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

        ' Copies label text built by the nudVaux ValueChanged handlers, so those labels must
        ' already hold volts when the summary runs.
        lblVauxUVOnThreshold.Text = lblVauxUVOnThr.Text
        lblVauxUVOffThreshold.Text = lblVauxUVOffThr.Text

        ' CheckWarnings is also run by both UV warning slider handlers.
        CheckWarnings()
    End Sub


    ''' <summary>
    ''' Turns every control back into register codes for SelectedDeviceIndex. Named word registers
    ''' take indexes and counts directly. PMBus limits go through encodePmbValue, or through a
    ''' mantissa based on the exponent in 0x20. The device is written once at the end, and only when
    ''' its i2c state is 2.
    ''' </summary>
    Private Sub UpdateRegister()
        Dim i2cReturn As Integer
        Dim lowByte, highByte As Byte
        Dim vout1MaxPeakAndDcIntVolt, vout2MaxPeakAndDcIntVolt As Single
        Dim loop1VoutMode As Integer
        Dim loop2VoutMode As Integer
        Dim ocpMode, ocpMode2 As Integer
        Dim strPackageConfigHiNibble, strPackageConfig, PartNumber As String

        ' An orange status strip marks a write in progress. A call that finds it orange returns at
        ' once without writing; the strip is set white again at the end.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange

            ' The OT limits are written in °C straight from the slider values.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_CMD_OT_WARN_LIMIT, trkLoop1OvtpThresh.Value)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_CMD_OT_WARN_LIMIT, trkLoop2OvtpThresh.Value)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_CMD_OT_FAULT_LIMIT, trkLoop1MaxTemp.Value)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_CMD_OT_FAULT_LIMIT, trkLoop2MaxTemp.Value)


            ' encodePmbValue sets both ByRef bytes. The same pair of variables is reused for every
            ' register, so each encode must come directly before its UpdatePmbRegisterValue.
            encodePmbValue(&H46, CSng(nudLoop1OCP.Value), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 0, &H46, lowByte, highByte)
            encodePmbValue(&H46, CSng(nudLoop2OCP.Value), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 1, &H46, lowByte, highByte)

            ' Quarter volts back to volts: a slider value of 34 gives 8.5 V, which encodePmbValue
            ' turns into mantissa 34 with exponent −2.
            encodePmbValue(&H36, CSng(trkVin1Off.Value / 4), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 0, &H36, lowByte, highByte)
            encodePmbValue(&H36, CSng(trkVin2Off.Value / 4), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 1, &H36, lowByte, highByte)
            encodePmbValue(&H35, CSng(trkVin1On.Value / 4), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 0, &H35, lowByte, highByte)
            encodePmbValue(&H35, CSng(trkVin2On.Value / 4), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 1, &H35, lowByte, highByte)
            encodePmbValue(&H58, CSng(trkVin1UVWarnLimit.Value / 4), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 0, &H58, lowByte, highByte)
            encodePmbValue(&H58, CSng(trkVin2UVWarnLimit.Value / 4), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 1, &H58, lowByte, highByte)

            ' lowByte is reused here as a plain code: 0 for the first entry, 128 for the second.
            If cboVin1OVResponse.SelectedIndex = 0 Then lowByte = 0 Else lowByte = 128
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_CMD_VIN_OV_FAULT_RESPONSE, lowByte)
            If cboVin2OVResponse.SelectedIndex = 0 Then lowByte = 0 Else lowByte = 128
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_CMD_VIN_OV_FAULT_RESPONSE, lowByte)

            ' Example: a slider value of 224 sixteenths gives 14 V, which becomes mantissa 224
            ' with exponent −4.
            encodePmbValue(&H55, CSng(trkVin1OVFaultLimit.Value / 16), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 0, &H55, lowByte, highByte)
            encodePmbValue(&H55, CSng(trkVin2OVFaultLimit.Value / 16), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 1, &H55, lowByte, highByte)

            Dim voutLimit, voutLimitMantissa As Single

            ' The enable register is written on both paths; only the register that receives the
            ' threshold depends on it.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_OVP_THRESH_EN, cboLoop1RelativeOVPThrEn.SelectedIndex)

            If cboLoop1RelativeOVPThrEn.SelectedIndex = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_OVP_THRESH, cboLoop1OvpThreshold.SelectedIndex)
            Else

                vout1MaxPeakAndDcIntVolt = GetPmbRegisterValue(SelectedDeviceIndex, 0, &H8B, True)

                ' Upper absolute limit: the 0x8B value plus (index + 1) × 0.05 V. Example: 1.00 V
                ' with index 3 gives 1.20 V.
                voutLimit = vout1MaxPeakAndDcIntVolt + (cboLoop1OvpThreshold.SelectedIndex + 1) * 0.05

                loop1VoutMode = GetPmbRegisterValue(SelectedDeviceIndex, 0, &H20, False)

                ' The limit is divided by 2 raised to the exponent Bin2Int reads from the five-bit
                ' binary form of 0x20. Example: an exponent of −9 turns 1.20 V into 614.4.
                voutLimitMantissa = voutLimit / (2 ^ (Bin2Int(Int2Bin(loop1VoutMode, 5), True)))

                ' CInt rounds the mantissa before it is split into bytes: 614 becomes low byte 102
                ' and high byte 2.
                UpdatePmbRegisterValue(SelectedDeviceIndex, 0, &H40, CInt(voutLimitMantissa) Mod 256, CInt(voutLimitMantissa) \ 256)

            End If

            ' Same steps for loop 2, using second argument 1 for the PMBus reads and writes.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_OVP_THRESH_EN, cboLoop2RelativeOVPThrEn.SelectedIndex)

            If cboLoop2RelativeOVPThrEn.SelectedIndex = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_OVP_THRESH, cboLoop2OvpThreshold.SelectedIndex)
            Else

                vout2MaxPeakAndDcIntVolt = GetPmbRegisterValue(SelectedDeviceIndex, 1, &H8B, True)

                voutLimit = vout2MaxPeakAndDcIntVolt + (cboLoop2OvpThreshold.SelectedIndex + 1) * 0.05

                loop2VoutMode = GetPmbRegisterValue(SelectedDeviceIndex, 1, &H20, False)

                voutLimitMantissa = voutLimit / (2 ^ (Bin2Int(Int2Bin(loop2VoutMode, 5), True)))

                UpdatePmbRegisterValue(SelectedDeviceIndex, 1, &H40, CInt(voutLimitMantissa) Mod 256, CInt(voutLimitMantissa) \ 256)

            End If


            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_UVP_THRESH_EN, cboLoop1RelativeUVPThrEn.SelectedIndex)

            If cboLoop1RelativeUVPThrEn.SelectedIndex = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_UVP_THRESH, cboLoop1UvpThreshold.SelectedIndex)
            Else

                ' This reads the voltage and exponent the same way as the loop 1 absolute-OVP branch
                ' above. The limit sits 0.05 V per combo step below the
                ' output voltage.
                vout1MaxPeakAndDcIntVolt = GetPmbRegisterValue(SelectedDeviceIndex, 0, &H8B, True)
                loop1VoutMode = GetPmbRegisterValue(SelectedDeviceIndex, 0, &H20, False)
                voutLimit = vout1MaxPeakAndDcIntVolt - (cboLoop1UvpThreshold.SelectedIndex + 1) * 0.05

                ' Floors the limit at 0 V so the mantissa cannot go negative. Example: 0.20 V with
                ' index 7 gives −0.20 V, which is written as 0.
                If voutLimit < 0 Then voutLimit = 0

                voutLimitMantissa = voutLimit / (2 ^ (Bin2Int(Int2Bin(loop1VoutMode, 5), True)))

                UpdatePmbRegisterValue(SelectedDeviceIndex, 0, &H44, CInt(voutLimitMantissa) Mod 256, CInt(voutLimitMantissa) \ 256)

            End If

            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_UVP_THRESH_EN, cboLoop2RelativeUVPThrEn.SelectedIndex)

            If cboLoop2RelativeUVPThrEn.SelectedIndex = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_UVP_THRESH, cboLoop2UvpThreshold.SelectedIndex)
            Else

                ' This reads the voltage and exponent the same way as the loop 2 absolute-OVP branch
                ' above.
                vout2MaxPeakAndDcIntVolt = GetPmbRegisterValue(SelectedDeviceIndex, 1, &H8B, True)
                loop2VoutMode = GetPmbRegisterValue(SelectedDeviceIndex, 1, &H20, False)
                voutLimit = vout2MaxPeakAndDcIntVolt - (cboLoop2UvpThreshold.SelectedIndex + 1) * 0.05

                If voutLimit < 0 Then voutLimit = 0

                voutLimitMantissa = voutLimit / (2 ^ (Bin2Int(Int2Bin(loop2VoutMode, 5), True)))

                UpdatePmbRegisterValue(SelectedDeviceIndex, 1, &H44, CInt(voutLimitMantissa) Mod 256, CInt(voutLimitMantissa) \ 256)

            End If


            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.FIXED_OVP_THRESH, cboFixedOVPThreshold.SelectedIndex)


            ' The three entries map to 192, 248 and 240. If nothing is selected, the code already
            ' in the register is written back.
            Select Case cboLoop1OCPMode.SelectedIndex()
                Case 0
                    ocpMode = 192
                Case 1
                    ocpMode = 248
                Case 2
                    ocpMode = 240
                Case Else
                    ocpMode = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_CMD_IOUT_OC_FAULT_RESPONSE)
            End Select

            ' RestoreSettings reads the mode from PMBus 0x47 on loop 1, while the mode is written
            ' here to this word register. Both use the same three codes: 192 = 0xC0, 248 = 0xF8
            ' and 240 = 0xF0.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_CMD_IOUT_OC_FAULT_RESPONSE, ocpMode)


            Select Case cboLoop2OCPMode.SelectedIndex()
                Case 0
                    ocpMode2 = 192
                Case 1
                    ocpMode2 = 248
                Case 2
                    ocpMode2 = 240
                Case Else
                    ocpMode2 = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_CMD_IOUT_OC_FAULT_RESPONSE)
            End Select

            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_CMD_IOUT_OC_FAULT_RESPONSE, ocpMode2)


            ' ICC_MAX is written as a whole amp count, within the 255 maximum set in
            ' RestoreSettings.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_ICC_MAX, CInt(nudLoop1IccMax.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_ICC_MAX, CInt(nudLoop2IccMax.Value))

            ' Amps back to half-amp codes: 40.5 A gives 81, and 127.5 A gives 255.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_PHASE_CURRENT_LIMIT, CInt(nudLoop1PhaseCurrentLimit.Value * 2))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_PHASE_CURRENT_LIMIT, CInt(nudLoop2PhaseCurrentLimit.Value * 2))

            ' The current code is read so that its lower two bits are kept.
            strPackageConfig = Int2Bin(GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.PACKAGE_CONFIG), 4)

            PartNumber = Device(SelectedDeviceIndex).PartNumber
            Select Case PartNumber
                Case "XDPE11280AR0"
                    If chkVauxEn.Checked = True Then
                        strPackageConfigHiNibble = "10"
                    Else
                        strPackageConfigHiNibble = "01"
                    End If
                Case Else
                    strPackageConfigHiNibble = strPackageConfig.Substring(0, 2)
            End Select

            ' Example: register 7 ("0111") with Vaux checked becomes "1011" = 11 for the matched
            ' part. Other parts keep their top two bits, so the value does not change.
            strPackageConfig = strPackageConfigHiNibble & strPackageConfig.Substring(2, 2)

            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.PACKAGE_CONFIG, Bin2Int(strPackageConfig, False))

            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.VAUX_UV_EN, Bln2Int(chkEnVauxUVFault.Checked))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.VAUX_UV_LTH, CInt(nudVauxUVOffThr.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.VAUX_UV_HTH, CInt(nudVauxUVOnThr.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.VIN_UVP_EN, Bln2Int(chkVinEnableUVP.Checked))

            ' Only when i2cOK is 2 does this method send anything to the device; otherwise the
            ' status text is left as it was.
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                i2cReturn = i2cWriteAcadiaDevice()

                ' Return codes of the device write: 0 means success, −1 is shown as a USB problem,
                ' and any other value as a power or i2c problem.
                If i2cReturn = 0 Then
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf i2cReturn = -1 Then
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
                End If
            End If

            tssMessage.BackColor = Color.White
        End If
    End Sub


    ''' <summary>
    ''' Packs a value into two bytes for the listed commands. The mantissa goes in the low byte and
    ''' the low bits of the high byte, and the fixed exponent goes in the high byte's top five bits:
    ''' 11110 is −2, 00001 is 1 and 11100 is −4. Commands 79 and 81 are split as a plain integer.
    ''' For any other command the ByRef bytes keep their previous values.
    ''' </summary>
    Private Function encodePmbValue(pmbCommandNo As Byte, value As Single, ByRef lowByte As Byte, ByRef highbyte As Byte)
        Dim X_Temp As Integer
        Dim exp As Integer
        Select Case pmbCommandNo
            Case 53 '0x35
                exp = -2
                ' Assigning to an Integer rounds the quotient. Example: 8.5 V gives 34, so low
                ' byte 34 and high byte 0xF0; a mantissa of 300 would give low byte 44 and high
                ' byte 0xF1.
                X_Temp = value / (2 ^ exp)
                lowByte = X_Temp Mod 256
                highbyte = Bin2Byte("11110000") + X_Temp \ 256
            Case 54 '0x36
                exp = -2
                X_Temp = value / (2 ^ exp)
                lowByte = X_Temp Mod 256
                highbyte = Bin2Byte("11110000") + X_Temp \ 256
            Case 88 '0x58
                exp = -2
                X_Temp = value / (2 ^ exp)
                lowByte = X_Temp Mod 256
                highbyte = Bin2Byte("11110000") + X_Temp \ 256
            Case 70 '0x46
                exp = 2
                ' Exponent bits 00001 mean ×2, so the value is halved: 100 A gives 50 with high
                ' byte 0x08. Rounding is to even, so 101 A gives 50.5 and then 50.
                X_Temp = value / exp
                lowByte = X_Temp Mod 256
                highbyte = Bin2Byte("00001000") + X_Temp \ 256
            Case 79 '0x4f
                X_Temp = value
                lowByte = X_Temp Mod 256
                highbyte = X_Temp \ 256
            Case 81 '0x51
                X_Temp = value
                lowByte = X_Temp Mod 256
                highbyte = X_Temp \ 256
            Case 85
                ' Exponent −4 means sixteenths of a volt: 14 V gives 224 with high byte 0xE0.
                exp = -4
                X_Temp = value / (2 ^ exp)
                lowByte = X_Temp Mod 256
                highbyte = Bin2Byte("11100000") + X_Temp \ 256

        End Select

    End Function
    ''' <summary>
    ''' After the write, the VIN_ON, VIN_OFF and OV fault sliders are reloaded from the registers so
    ''' they show the codes actually stored.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Call UpdateRegister()
        SetValue(trkVin1On, GetPmbRegisterValue(SelectedDeviceIndex, 0, &H35, False) * 4)
        SetValue(trkVin1Off, GetPmbRegisterValue(SelectedDeviceIndex, 0, &H36, False) * 4)
        SetValue(trkVin2On, GetPmbRegisterValue(SelectedDeviceIndex, 1, &H35, False) * 4)
        SetValue(trkVin2Off, GetPmbRegisterValue(SelectedDeviceIndex, 1, &H36, False) * 4)
        SetValue(trkVin1OVFaultLimit, GetPmbRegisterValue(SelectedDeviceIndex, 0, &H55, False) * 16)
        SetValue(trkVin2OVFaultLimit, GetPmbRegisterValue(SelectedDeviceIndex, 1, &H55, False) * 16)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Call UpdateRegister()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without calling UpdateRegister.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    Private Sub nudLoop1PhaseCurrentLimit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop1PhaseCurrentLimit.ValueChanged
        ' 127.5 A is the half-amp value of the top code 255.
        If CDbl(nudLoop1PhaseCurrentLimit.Value) = 127.5 Then
            lblLoop1PhaseCurrentLimit.Text = "Disabled"
        Else
            lblLoop1PhaseCurrentLimit.Text = "A"
        End If
    End Sub

    Private Sub nudLoop2PhaseCurrentLimit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop2PhaseCurrentLimit.ValueChanged
        If CDbl(nudLoop2PhaseCurrentLimit.Value) = 127.5 Then
            lblLoop2PhaseCurrentLimit.Text = "Disabled"
        Else
            lblLoop2PhaseCurrentLimit.Text = "A"
        End If
    End Sub

    ''' <summary>
    ''' VR_HOT cannot be dragged above OTP; a higher value snaps back to OTP.
    ''' </summary>
    Private Sub trkLoop1OVtpThresh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkLoop1OvtpThresh.Scroll
        If (trkLoop1OvtpThresh.Value > trkLoop1MaxTemp.Value) Then
            SetValue(trkLoop1OvtpThresh, CSng(trkLoop1MaxTemp.Value))
        End If
        lblLoop1OvtpThresh.Text = "VR_HOT : " & trkLoop1OvtpThresh.Value.ToString & " °C"
    End Sub

    ''' <summary>
    ''' Lowering OTP below VR_HOT pulls VR_HOT down with it, keeping VR_HOT ≤ OTP.
    ''' </summary>
    Private Sub trkLoop1MaxTemp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkLoop1MaxTemp.Scroll
        lblLoop1MaxTemp.Text = "OTP : " & trkLoop1MaxTemp.Value.ToString & " °C"
        If (trkLoop1MaxTemp.Value < trkLoop1OvtpThresh.Value) Then
            SetValue(trkLoop1OvtpThresh, CSng(trkLoop1MaxTemp.Value))
            lblLoop1OvtpThresh.Text = "VR_HOT : " & trkLoop1OvtpThresh.Value.ToString & " °C"
        End If
    End Sub
    Private Sub trkLoop2MaxTemp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkLoop2MaxTemp.Scroll
        lblLoop2MaxTemp.Text = "OTP : " & trkLoop2MaxTemp.Value.ToString & " °C"
        If (trkLoop2MaxTemp.Value < trkLoop2OvtpThresh.Value) Then
            SetValue(trkLoop2OvtpThresh, CSng(trkLoop2MaxTemp.Value))
            lblLoop2OvtpThresh.Text = "VR_HOT : " & trkLoop2OvtpThresh.Value.ToString & " °C"
        End If
    End Sub

    Private Sub trkLoop2OvtpThresh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkLoop2OvtpThresh.Scroll
        If (trkLoop2OvtpThresh.Value > trkLoop2MaxTemp.Value) Then
            SetValue(trkLoop2OvtpThresh, CSng(trkLoop2MaxTemp.Value))
        End If
        lblLoop2OvtpThresh.Text = "VR_HOT : " & trkLoop2OvtpThresh.Value.ToString & " °C"
    End Sub

    ''' <summary>
    ''' The slider counts quarter volts, so 34 shows as "8.500 V".
    ''' </summary>
    Private Sub trkVin1On_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkVin1On.ValueChanged
        lblVin1On.Text = "UV Clear Fault Threshold : " & Format(trkVin1On.Value / 4, "#0.000") & " V"
    End Sub

    Private Sub trkVin1Off_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkVin1Off.ValueChanged
        lblVin1Off.Text = "UV Set Fault Threshold : " & Format(trkVin1Off.Value / 4, "#0.000") & " V"
    End Sub

    Private Sub trkVin2On_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkVin2On.ValueChanged
        lblVin2On.Text = "UV Clear Fault Threshold : " & Format(trkVin2On.Value / 4, "#0.000") & " V"
    End Sub

    Private Sub trkVin2Off_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkVin2Off.ValueChanged
        lblVin2Off.Text = "UV Set Fault Threshold : " & Format(trkVin2Off.Value / 4, "#0.000") & " V"
    End Sub

    ''' <summary>
    ''' CheckWarnings runs again on every change of the UV warning slider.
    ''' </summary>
    Private Sub trkVin1UVWarnLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkVin1UVWarnLimit.ValueChanged
        lblVin1UVWarnLimit.Text = "UV Set Warning Threshold : " & Format(trkVin1UVWarnLimit.Value / 4, "#0.000") & " V"
        CheckWarnings()
    End Sub

    Private Sub trkVin2UVWarnLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkVin2UVWarnLimit.ValueChanged
        lblVin2UVWarnLimit.Text = "UV Set Warning Threshold : " & Format(trkVin2UVWarnLimit.Value / 4, "#0.000") & " V"
        CheckWarnings()
    End Sub

    Private Sub trkVin1OVFaultLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkVin1OVFaultLimit.ValueChanged
        lblVin1OVFaultLimit.Text = "OV Set Fault Threshold : " & Format(trkVin1OVFaultLimit.Value / 16, "#0.000") & " V"
    End Sub

    Private Sub trkVin2OVFaultLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkVin2OVFaultLimit.ValueChanged
        lblVin2OVFaultLimit.Text = "OV High Threshold : " & Format(trkVin2OVFaultLimit.Value / 16, "#0.000") & " V"
    End Sub

    ''' <summary>
    ''' Applies the same rule as RestoreSettings: the Vaux UV group is usable only while Vaux is
    ''' checked.
    ''' </summary>
    Private Sub chkVauxEn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVauxEn.CheckedChanged
        If (chkVauxEn.Checked = True) Then
            grpVauxUVFault.Enabled = True
        Else
            grpVauxUVFault.Enabled = False
        End If
    End Sub

    Private Sub nudVauxUVOnThr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVauxUVOnThr.ValueChanged
        ' Each code step is 1/32 V: code 16 shows "0.500 V". UpdateSummary copies this text into
        ' its own label.
        lblVauxUVOnThr.Text = Format(CDbl(nudVauxUVOnThr.Value) * 0.03125, "0.000") & " V"
    End Sub

    Private Sub nudVauxUVOffThr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVauxUVOffThr.ValueChanged
        lblVauxUVOffThr.Text = Format(CDbl(nudVauxUVOffThr.Value) * 0.03125, "0.000") & " V"
    End Sub

    ''' <summary>
    ''' The VAUX thresholds can be edited only while the Vaux UV fault is enabled.
    ''' </summary>
    Private Sub chkEnVauxUVFault_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnVauxUVFault.CheckedChanged
        If (chkEnVauxUVFault.Checked = True) Then
            nudVauxUVOffThr.Enabled = True
            nudVauxUVOnThr.Enabled = True
        Else
            nudVauxUVOffThr.Enabled = False
            nudVauxUVOnThr.Enabled = False
        End If
    End Sub
End Class
