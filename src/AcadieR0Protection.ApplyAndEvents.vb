' Turns the protection settings on this form into device register values and handles the controls
' that edit them. UpdateRegister reads each control and converts voltages, currents and
' temperatures into word-register codes or byte pairs built by encodePmbValue. It then attempts
' one device write and shows the result in the status strip. Apply runs that update and then
' reloads the input-voltage sliders from the registers; OK runs it and closes; Cancel only closes.
' The other handlers keep labels in step with their controls and hold each loop's warning
' temperature at or below its fault temperature.
Imports System.Math

Partial Public Class AcadieR0Protection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every setting for the selected device in a fixed order: temperatures, current limits,
    ''' input-voltage thresholds, output OVP/UVP, OCP responses, ICC max, phase limits, package
    ''' config and Vaux. Loop 0 and loop 1 are handled by mirrored blocks that differ only in
    ''' control and register names and in the loop argument (0 or 1).
    ''' </summary>
    Private Sub UpdateRegister()
        Dim i2cReturn As Integer
        Dim lowByte, highByte As Byte
        Dim vout1MaxPeakAndDcIntVolt, vout2MaxPeakAndDcIntVolt As Single
        Dim loop1VoutMode As Integer
        Dim loop2VoutMode As Integer
        Dim ocpMode, ocpMode2 As Integer
        Dim strPackageConfigHiNibble, strPackageConfig, PartNumber As String

        ' The orange status colour marks an update in progress. A call that finds it already
        ' orange does nothing. White is restored only after the last step below.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange

            ' Slider positions are written unscaled, so each slider's range is also the register's
            ' code range.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_CMD_OT_WARN_LIMIT, trkLoop1OvtpThresh.Value)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_CMD_OT_WARN_LIMIT, trkLoop2OvtpThresh.Value)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_CMD_OT_FAULT_LIMIT, trkLoop1MaxTemp.Value)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_CMD_OT_FAULT_LIMIT, trkLoop2MaxTemp.Value)


            ' Loop 0 and loop 1 use the same command code, told apart by the second argument.
            ' encodePmbValue halves the current and tags exponent 1. A value of 60 gives the bytes
            ' 30 and 8.
            encodePmbValue(&H46, CSng(nudLoop1OCP.Value), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 0, &H46, lowByte, highByte)
            encodePmbValue(&H46, CSng(nudLoop2OCP.Value), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 1, &H46, lowByte, highByte)

            ' Sliders count quarter-volts. Dividing by 4 here and multiplying by 4 inside
            ' encodePmbValue returns the slider value as the mantissa: slider 48 is 12 V, which
            ' gives the bytes 48 and 240.
            encodePmbValue(&H36, CSng(trkVin1Off.Value / 4), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 0, &H36, lowByte, highByte)
            encodePmbValue(&H36, CSng(trkVin2Off.Value / 4), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 1, &H36, lowByte, highByte)
            encodePmbValue(&H35, CSng(trkVin1On.Value / 4), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 0, &H35, lowByte, highByte)
            encodePmbValue(&H35, CSng(trkVin2On.Value / 4), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 1, &H35, lowByte, highByte)

            ' The first response entry writes 0; any other selection, including none, writes 128.
            If cboVin1OVResponse.SelectedIndex = 0 Then lowByte = 0 Else lowByte = 128
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_CMD_VIN_OV_FAULT_RESPONSE, lowByte)
            If cboVin2OVResponse.SelectedIndex = 0 Then lowByte = 0 Else lowByte = 128
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_CMD_VIN_OV_FAULT_RESPONSE, lowByte)

            ' These sliders count sixteenths of a volt. Slider 224 is 14 V, which encodes as
            ' mantissa 224 with high byte 224.
            encodePmbValue(&H55, CSng(trkVin1OVFaultLimit.Value / 16), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 0, &H55, lowByte, highByte)
            encodePmbValue(&H55, CSng(trkVin2OVFaultLimit.Value / 16), lowByte, highByte)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 1, &H55, lowByte, highByte)

            Dim voutLimit, voutLimitMantissa As Single

            ' The enable register takes the combo index directly. Index 1 writes a relative
            ' threshold, itself stored as a combo index. Any other index computes an absolute
            ' limit in volts from the present output reading.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_RELATIVE_OVP_THRESH_EN, cboLoop1ReltiveOVPThrEn.SelectedIndex)

            If cboLoop1ReltiveOVPThrEn.SelectedIndex = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_RELATIVE_OVP_THRESH, cboLoop1OvpThreshold.SelectedIndex)
            Else

                ' The absolute limit is the 0x8B reading plus 0.05 V per step, counting the first
                ' entry as one step. At 1.0 V with entry 2, the limit is 1.15 V.
                vout1MaxPeakAndDcIntVolt = GetPmbRegisterValue(SelectedDeviceIndex, 0, &H8B, True)

                voutLimit = vout1MaxPeakAndDcIntVolt + (cboLoop1OvpThreshold.SelectedIndex + 1) * 0.05

                loop1VoutMode = GetPmbRegisterValue(SelectedDeviceIndex, 0, &H20, False)

                ' Dividing by 2 raised to the signed exponent derived from the 0x20 mode gives the
                ' mantissa. With an exponent of -9, 1.15 V becomes 588.8.
                voutLimitMantissa = voutLimit / (2 ^ (Bin2Int(Int2Bin(loop1VoutMode, 5), True)))

                ' CInt rounds the mantissa, so 588.8 becomes 589. That is split little-endian into
                ' 77 and 2.
                UpdatePmbRegisterValue(SelectedDeviceIndex, 0, &H40, CInt(voutLimitMantissa) Mod 256, CInt(voutLimitMantissa) \ 256)

            End If

            ' Same as loop 0, but every PMBus read and write goes to loop 1.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_RELATIVE_OVP_THRESH_EN, cboLoop2ReltiveOVPThrEn.SelectedIndex)

            If cboLoop2ReltiveOVPThrEn.SelectedIndex = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_RELATIVE_OVP_THRESH, cboLoop2OvpThreshold.SelectedIndex)
            Else

                vout2MaxPeakAndDcIntVolt = GetPmbRegisterValue(SelectedDeviceIndex, 1, &H8B, True)

                voutLimit = vout2MaxPeakAndDcIntVolt + (cboLoop2OvpThreshold.SelectedIndex + 1) * 0.05

                loop2VoutMode = GetPmbRegisterValue(SelectedDeviceIndex, 1, &H20, False)

                voutLimitMantissa = voutLimit / (2 ^ (Bin2Int(Int2Bin(loop2VoutMode, 5), True)))

                UpdatePmbRegisterValue(SelectedDeviceIndex, 1, &H40, CInt(voutLimitMantissa) Mod 256, CInt(voutLimitMantissa) \ 256)

            End If


            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_RELATIVE_UVP_THRESH_EN, cboLoop1ReltiveUVPThrEn.SelectedIndex)

            If cboLoop1ReltiveUVPThrEn.SelectedIndex = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_RELATIVE_UVP_THRESH, cboLoop1UvpThreshold.SelectedIndex)
            Else

                ' This reads the voltage and exponent the same way as the loop 1 absolute-OVP branch
                ' above. The limit sits 0.05 V per combo step below the
                ' output voltage.
                vout1MaxPeakAndDcIntVolt = GetPmbRegisterValue(SelectedDeviceIndex, 0, &H8B, True)
                loop1VoutMode = GetPmbRegisterValue(SelectedDeviceIndex, 0, &H20, False)
                voutLimit = vout1MaxPeakAndDcIntVolt - (cboLoop1UvpThreshold.SelectedIndex + 1) * 0.05

                ' Subtracting the steps can go below zero, for example 0.1 V minus 0.15 V.
                ' Clamping makes the limit 0 rather than a negative mantissa.
                If voutLimit < 0 Then voutLimit = 0

                voutLimitMantissa = voutLimit / (2 ^ (Bin2Int(Int2Bin(loop1VoutMode, 5), True)))

                UpdatePmbRegisterValue(SelectedDeviceIndex, 0, &H44, CInt(voutLimitMantissa) Mod 256, CInt(voutLimitMantissa) \ 256)

            End If

            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_RELATIVE_UVP_THRESH_EN, cboLoop2ReltiveUVPThrEn.SelectedIndex)

            If cboLoop2ReltiveUVPThrEn.SelectedIndex = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_RELATIVE_UVP_THRESH, cboLoop2UvpThreshold.SelectedIndex)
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


            ' The fixed OVP threshold is shared by both loops and stored as the combo index.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.FIXED_OVP_THRESH, cboFixedOVPThreshold.SelectedIndex)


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
                    ocpMode = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_CMD_IOUT_OC_FAULT_RESPONSE)
            End Select

            ' This write happens even when the entry is unchanged; with no selection it rewrites
            ' the value just read.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_CMD_IOUT_OC_FAULT_RESPONSE, ocpMode)


            Select Case cboLoop2OCPMode.SelectedIndex()
                Case 0
                    ocpMode2 = 192
                Case 1
                    ocpMode2 = 248
                Case 2
                    ocpMode2 = 240
                Case Else
                    ocpMode2 = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_CMD_IOUT_OC_FAULT_RESPONSE)
            End Select

            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_CMD_IOUT_OC_FAULT_RESPONSE, ocpMode2)


            Dim vr13hcEn As Integer
            ' The split ICC max encoding is used only when the device's VR mode string is VR13HC
            ' and this register reads 1. Both loops are decided by this one loop 0 flag.
            vr13hcEn = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_VR13_HC_ACTIVE)

            If Device(SelectedDeviceIndex).VRMode = "VR13HC" And vr13hcEn = 1 Then
                Dim iccMaxValue, addIccMaxValue As Integer
                iccMaxValue = CInt(nudLoop1IccMax.Value)

                ' Values over 255 are split so that ICC_MAX plus twice ADD_ICC_MAX equals the
                ' request. Even values start from 254 and odd values from 255, which keeps the
                ' remainder even, so the halving is exact: 300 gives 254 and 23, and 301 gives 255
                ' and 23.
                If iccMaxValue > 255 Then
                    If iccMaxValue Mod 2 = 0 Then
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_ICC_MAX, 254)
                        addIccMaxValue = iccMaxValue - 254
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_ADD_ICC_MAX, CInt(addIccMaxValue / 2))
                    Else
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_ICC_MAX, 255)
                        addIccMaxValue = iccMaxValue - 255
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_ADD_ICC_MAX, CInt(addIccMaxValue / 2))
                    End If
                Else
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_ADD_ICC_MAX, 0)
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_ICC_MAX, iccMaxValue)

                End If

                ' Same split for loop 1, still gated by the loop 0 flag checked above.
                Dim iccMaxValue2, addIccMaxValue2 As Integer
                iccMaxValue2 = CInt(nudLoop2IccMax.Value)

                If iccMaxValue2 > 255 Then
                    If iccMaxValue2 Mod 2 = 0 Then
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_ICC_MAX, 254)
                        addIccMaxValue2 = iccMaxValue2 - 254
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_ADD_ICC_MAX, CInt(addIccMaxValue2 / 2))
                    Else
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_ICC_MAX, 255)
                        addIccMaxValue2 = iccMaxValue2 - 255
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_ADD_ICC_MAX, CInt(addIccMaxValue2 / 2))
                    End If
                Else
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_ADD_ICC_MAX, 0)
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_ICC_MAX, iccMaxValue2)


                End If


            Else
                ' Without the split, ADD_ICC_MAX is zeroed and the full requested value goes into
                ' ICC_MAX unchanged.
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_ADD_ICC_MAX, 0)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_ICC_MAX, CInt(nudLoop1IccMax.Value))
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_ADD_ICC_MAX, 0)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_ICC_MAX, CInt(nudLoop2IccMax.Value))
            End If

            ' Phase limits are stored in half-amp counts. The 127.5 A setting, which the label
            ' shows as Disabled, is written as 255.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_PHASE_CURRENT_LIMIT, CInt(nudLoop1PhaseCurrentLimit.Value * 2))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_PHASE_CURRENT_LIMIT, CInt(nudLoop2PhaseCurrentLimit.Value * 2))

            ' The register is handled as a four-character binary string: the first two characters
            ' are the field this code may change, and the last two are always kept.
            strPackageConfig = Int2Bin(GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PACKAGE_CONFIG), 4)

            PartNumber = Device(SelectedDeviceIndex).PartNumber
            Select Case PartNumber
                ' Only for this part number does the Vaux checkbox choose the upper bits: checked
                ' gives "10", unchecked gives "01".
                Case "XDPE11280AR0"
                    If chkVauxEn.Checked = True Then
                        strPackageConfigHiNibble = "10"
                    Else
                        strPackageConfigHiNibble = "01"
                    End If
                Case Else
                    ' For every other part, the upper two bits are written back exactly as read.
                    strPackageConfigHiNibble = strPackageConfig.Substring(0, 2)
            End Select

            ' For example, a reading of "0111" with Vaux checked becomes "1011", which is written
            ' as 11.
            strPackageConfig = strPackageConfigHiNibble & strPackageConfig.Substring(2, 2)

            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PACKAGE_CONFIG, Bin2Int(strPackageConfig, False))

            ' The Vaux and VIN UVP values are written even while their controls are disabled on
            ' the form.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.VAUX_UV_EN, Bln2Int(chkEnVauxUVFault.Checked))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.VAUX_UV_LTH, CInt(nudVauxUVOffThr.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.VAUX_UV_HTH, CInt(nudVauxUVOnThr.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.VIN_UVP_EN, Bln2Int(chkVinEnableUVP.Checked))

            ' The device write is attempted only when i2cOK is 2. Its return code picks the status
            ' text: 0 means ready, -1 gives the USB message, and anything else gives the supply
            ' and address message.
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                i2cReturn = i2cWriteAcadiaDevice()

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

            ' Clearing the orange colour re-arms the guard for the next call.
            tssMessage.BackColor = Color.White
        End If
    End Sub


    ''' <summary>
    ''' Packs a value into a low and high byte for the listed command codes; results come back only
    ''' through the ByRef bytes. The high byte's upper five bits carry the exponent and its lower
    ''' three bits carry mantissa bits 8 to 10, so the mantissa must stay under 2048. For a command
    ''' code not listed, both bytes keep whatever the caller passed in.
    ''' </summary>
    Private Function encodePmbValue(pmbCommandNo As Byte, value As Single, ByRef lowByte As Byte, ByRef highbyte As Byte)
        Dim X_Temp As Integer
        Dim exp As Integer
        Select Case pmbCommandNo
            ' Exponent -2 multiplies by 4, and the prefix 11110 is -2 as a five-bit two's
            ' complement number. The implicit Integer conversion rounds halves to even.
            Case 53 '0x35
                exp = -2
                X_Temp = value / (2 ^ exp)
                lowByte = X_Temp Mod 256
                highbyte = Bin2Byte("11110000") + X_Temp \ 256
            Case 54 '0x36
                exp = -2
                X_Temp = value / (2 ^ exp)
                lowByte = X_Temp Mod 256
                highbyte = Bin2Byte("11110000") + X_Temp \ 256
            ' Despite the variable holding 2, the value is divided by 2. The prefix 00001 records
            ' exponent 1, so the mantissa times 2 gives back the value; 61 rounds half-to-even to
            ' 30.
            Case 70 '0x46
                exp = 2
                X_Temp = value / exp
                lowByte = X_Temp Mod 256
                highbyte = Bin2Byte("00001000") + X_Temp \ 256
            ' 0x4F and 0x51 get no exponent bits; the rounded value is split directly into two
            ' bytes.
            Case 79 '0x4f
                X_Temp = value
                lowByte = X_Temp Mod 256
                highbyte = X_Temp \ 256
            Case 81 '0x51
                X_Temp = value
                lowByte = X_Temp Mod 256
                highbyte = X_Temp \ 256
            ' Exponent -4 multiplies by 16, with prefix 11100 for -4.
            Case 85
                exp = -4
                X_Temp = value / (2 ^ exp)
                lowByte = X_Temp Mod 256
                highbyte = Bin2Byte("11100000") + X_Temp \ 256

        End Select

    End Function
    ''' <summary>
    ''' After writing, the input-voltage sliders are set from the register contents using the same
    ''' factors of 4 and 16, so they show what the registers now hold rather than what was typed.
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

    ''' <summary>
    ''' Writes the settings once, then closes without reading anything back.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Call UpdateRegister()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without writing; changes made on the form are discarded.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' 127.5 A is the setting that the label shows as Disabled; every other value shows the unit.
    ''' </summary>
    Private Sub nudLoop1PhaseCurrentLimit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop1PhaseCurrentLimit.ValueChanged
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
    ''' VR_HOT may not exceed OTP: dragging it past OTP snaps it back to OTP.
    ''' </summary>
    Private Sub trkLoop1OVtpThresh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkLoop1OvtpThresh.Scroll
        If (trkLoop1OvtpThresh.Value > trkLoop1MaxTemp.Value) Then
            SetValue(trkLoop1OvtpThresh, CSng(trkLoop1MaxTemp.Value))
        End If
        lblLoop1OvtpThresh.Text = "VR_HOT : " & trkLoop1OvtpThresh.Value.ToString & " °C"
    End Sub

    ''' <summary>
    ''' Lowering OTP below VR_HOT pulls VR_HOT down with it. With the previous handler, this keeps
    ''' the warning limit at or below the fault limit for each loop.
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
    ''' The label shows quarter-volts as volts: slider 50 reads 12.500 V.
    ''' </summary>
    Private Sub trkVin1On_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkVin1On.ValueChanged
        lblVin1On.Text = "UV High Threshold : " & Format(trkVin1On.Value / 4, "#0.000") & " V"
    End Sub

    Private Sub trkVin1Off_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkVin1Off.ValueChanged
        lblVin1Off.Text = "UV Low Threshold : " & Format(trkVin1Off.Value / 4, "#0.000") & " V"
    End Sub

    Private Sub trkVin2On_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkVin2On.ValueChanged
        lblVin2On.Text = "UV High Threshold : " & Format(trkVin2On.Value / 4, "#0.000") & " V"
    End Sub

    Private Sub trkVin2Off_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkVin2Off.ValueChanged
        lblVin2Off.Text = "UV Low Threshold : " & Format(trkVin2Off.Value / 4, "#0.000") & " V"
    End Sub

    ''' <summary>
    ''' The label shows sixteenths of a volt as volts: slider 200 reads 12.500 V.
    ''' </summary>
    Private Sub trkVin1OVFaultLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkVin1OVFaultLimit.ValueChanged
        lblVin1OVFaultLimit.Text = "OV High Threshold : " & Format(trkVin1OVFaultLimit.Value / 16, "#0.000") & " V"
    End Sub

    Private Sub trkVin2OVFaultLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkVin2OVFaultLimit.ValueChanged
        lblVin2OVFaultLimit.Text = "OV High Threshold : " & Format(trkVin2OVFaultLimit.Value / 16, "#0.000") & " V"
    End Sub

    ''' <summary>
    ''' Only the group's enabled state follows the checkbox; the Vaux config bits still come from
    ''' the checkbox when settings are applied.
    ''' </summary>
    Private Sub chkVauxEn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVauxEn.CheckedChanged
        If (chkVauxEn.Checked = True) Then
            grpVauxUVFault.Enabled = True
        Else
            grpVauxUVFault.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each count is 1/32 V, so 96 shows 3.000 V.
    ''' </summary>
    Private Sub nudVauxUVOnThr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVauxUVOnThr.ValueChanged
        lblVauxUVOnThr.Text = Format(CDbl(nudVauxUVOnThr.Value) * 0.03125, "0.000") & " V"
    End Sub

    Private Sub nudVauxUVOffThr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVauxUVOffThr.ValueChanged
        lblVauxUVOffThr.Text = Format(CDbl(nudVauxUVOffThr.Value) * 0.03125, "0.000") & " V"
    End Sub

    ''' <summary>
    ''' Disabling the fault only greys out the thresholds; UpdateRegister still writes their current
    ''' values.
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
