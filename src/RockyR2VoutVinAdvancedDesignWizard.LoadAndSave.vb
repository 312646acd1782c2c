Partial Public Class RockyR2VoutVinAdvancedDesignWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PMBus command of each Vout value, in the order of the Vout control lists.
    ''' </summary>
    Private Shared ReadOnly voutCommandCodes() As Integer = {&H21, &H22, &H24, &H25, &H26, &H40, &H42, &H43, &H44, &H5E, &H5F}

    ''' <summary>
    ''' Builds the control name from the loop letter, so loop 1 with "VoutCommand" finds
    ''' nudSWBVoutCommand, searching nested containers and trying the NumericUpDown name before the
    ''' RadioButton name. Only loop indices 0 to 3 have a letter, and if neither name exists First
    ''' throws, which stops the form from loading.
    ''' </summary>
    Private Function FindControl(Of T As Control)(ByVal loopIndex As Integer, ByVal name As String) As T
        Return DirectCast(Me.Controls.Find("nudSW" & "ABCD".Chars(loopIndex) & name, True).Concat(Me.Controls.Find("radSW" & "ABCD".Chars(loopIndex) & name, True)).First, T)
    End Function

    ''' <summary>
    ''' Position k here pairs with voutCommandCodes(k), so both lists must keep the same order and
    ''' length, and position 1 is the one read back as a signed trim.
    ''' </summary>
    Private Function VoutControls(ByVal loopIndex As Integer) As NumericUpDown()
        Return {nudVoutCommand(loopIndex), nudVoutTrim(loopIndex), nudVoutMax(loopIndex), nudVoutMarginHigh(loopIndex), nudVoutMarginLow(loopIndex), nudVoutOVFaultLimit(loopIndex),
                nudVoutOVWarnLimit(loopIndex), nudVoutUVWarnLimit(loopIndex), nudVoutUVFaultLimit(loopIndex), nudPowerGoodOn(loopIndex), nudPowerGoodOff(loopIndex)}
    End Function

    ''' <summary>
    ''' Every list gets one Add per loop in loop order, so list position i is loop i only when the
    ''' lists are empty as the form loads.
    ''' </summary>
    Private Sub RockyR2VoutVinAdvancedDesignWizard_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim r As RockyR2RegisterList.RockyR2RegisterClass = RockyR2RegisterList.RockyR2
        For i As Integer = SWITCHER_A To LoopNum - 1
            radVoutMode8.Add(FindControl(Of RadioButton)(i, "ModeNeg8")) : radVoutMode9.Add(FindControl(Of RadioButton)(i, "ModeNeg9")) : radVoutMode12.Add(FindControl(Of RadioButton)(i, "ModeNeg12"))
            radVoutScaleLoop1.Add(FindControl(Of RadioButton)(i, "ScaleLoop1")) : radVoutScaleLoop0p5.Add(FindControl(Of RadioButton)(i, "ScaleLoop0p5"))
            nudVoutCommand.Add(FindControl(Of NumericUpDown)(i, "VoutCommand")) : nudVoutTrim.Add(FindControl(Of NumericUpDown)(i, "VoutTrim"))
            nudVoutMax.Add(FindControl(Of NumericUpDown)(i, "VoutMax")) : nudVoutMarginHigh.Add(FindControl(Of NumericUpDown)(i, "MarginHigh"))
            nudVoutMarginLow.Add(FindControl(Of NumericUpDown)(i, "MarginLow")) : nudVoutOVFaultLimit.Add(FindControl(Of NumericUpDown)(i, "OvFaultLimit"))
            nudVoutOVWarnLimit.Add(FindControl(Of NumericUpDown)(i, "OvWarnLimit")) : nudVoutUVFaultLimit.Add(FindControl(Of NumericUpDown)(i, "UvFaultLimit"))
            nudVoutUVWarnLimit.Add(FindControl(Of NumericUpDown)(i, "UvWarnLimit")) : nudPowerGoodOn.Add(FindControl(Of NumericUpDown)(i, "PowerGoodOn"))
            nudPowerGoodOff.Add(FindControl(Of NumericUpDown)(i, "PowerGoodOff"))
            radVin12.Add(FindControl(Of RadioButton)(i, "Vin12")) : radVin9.Add(FindControl(Of RadioButton)(i, "Vin9")) : radVin5.Add(FindControl(Of RadioButton)(i, "Vin5"))
            nudVinOn.Add(FindControl(Of NumericUpDown)(i, "VinOn")) : nudVinOff.Add(FindControl(Of NumericUpDown)(i, "VinOff"))
            nudVinUVWarnLimit.Add(FindControl(Of NumericUpDown)(i, "VinUVWarnLimit")) : nudVinOVFaultLimit.Add(FindControl(Of NumericUpDown)(i, "VinOVFaultLimit"))
            AddHandler nudVoutCommand(i).ValueChanged, AddressOf VoutCommand_ValueChanged
            For Each rad As RadioButton In {radVoutMode8(i), radVoutMode9(i), radVoutMode12(i), radVoutScaleLoop1(i), radVoutScaleLoop0p5(i)}
                AddHandler rad.CheckedChanged, AddressOf VoutFormat_CheckedChanged
            Next
            For Each rad As RadioButton In {radVin12(i), radVin9(i), radVin5(i)}
                AddHandler rad.CheckedChanged, AddressOf Vin_CheckedChanged
            Next
        Next
        ' Each register list runs L0 to L3, so regX(i) is loop i's register, lining up with the
        ' control lists.
        regVoutScaleLoop.AddRange({r.L0_CMD_VOUT_SCALE_LOOP, r.L1_CMD_VOUT_SCALE_LOOP, r.L2_CMD_VOUT_SCALE_LOOP, r.L3_CMD_VOUT_SCALE_LOOP})
        regVoutMode.AddRange({r.L0_CMD_VOUT_MODE, r.L1_CMD_VOUT_MODE, r.L2_CMD_VOUT_MODE, r.L3_CMD_VOUT_MODE})
        regVoutCommand.AddRange({r.L0_CMD_VOUT_COMMAND, r.L1_CMD_VOUT_COMMAND, r.L2_CMD_VOUT_COMMAND, r.L3_CMD_VOUT_COMMAND})
        regVoutTrim.AddRange({r.L0_CMD_VOUT_TRIM, r.L1_CMD_VOUT_TRIM, r.L2_CMD_VOUT_TRIM, r.L3_CMD_VOUT_TRIM})
        regVoutMax.AddRange({r.L0_CMD_VOUT_MAX, r.L1_CMD_VOUT_MAX, r.L2_CMD_VOUT_MAX, r.L3_CMD_VOUT_MAX})
        regVoutOVFaultLimit.AddRange({r.L0_CMD_VOUT_OV_FAULT_LIMIT, r.L1_CMD_VOUT_OV_FAULT_LIMIT, r.L2_CMD_VOUT_OV_FAULT_LIMIT, r.L3_CMD_VOUT_OV_FAULT_LIMIT})
        regVoutOVWarnLimit.AddRange({r.L0_CMD_VOUT_OV_WARN_LIMIT, r.L1_CMD_VOUT_OV_WARN_LIMIT, r.L2_CMD_VOUT_OV_WARN_LIMIT, r.L3_CMD_VOUT_OV_WARN_LIMIT})
        regVoutUVFaultLimit.AddRange({r.L0_CMD_VOUT_UV_FAULT_LIMIT, r.L1_CMD_VOUT_UV_FAULT_LIMIT, r.L2_CMD_VOUT_UV_FAULT_LIMIT, r.L3_CMD_VOUT_UV_FAULT_LIMIT})
        regVoutUVWarnLimit.AddRange({r.L0_CMD_VOUT_UV_WARN_LIMIT, r.L1_CMD_VOUT_UV_WARN_LIMIT, r.L2_CMD_VOUT_UV_WARN_LIMIT, r.L3_CMD_VOUT_UV_WARN_LIMIT})
        regPowerGoodOn.AddRange({r.L0_CMD_POWER_GOOD_ON, r.L1_CMD_POWER_GOOD_ON, r.L2_CMD_POWER_GOOD_ON, r.L3_CMD_POWER_GOOD_ON})
        regPowerGoodOff.AddRange({r.L0_CMD_POWER_GOOD_OFF, r.L1_CMD_POWER_GOOD_OFF, r.L2_CMD_POWER_GOOD_OFF, r.L3_CMD_POWER_GOOD_OFF})
        regVinOn.AddRange({r.L0_CMD_VIN_ON, r.L1_CMD_VIN_ON, r.L2_CMD_VIN_ON, r.L3_CMD_VIN_ON})
        regVinOff.AddRange({r.L0_CMD_VIN_OFF, r.L1_CMD_VIN_OFF, r.L2_CMD_VIN_OFF, r.L3_CMD_VIN_OFF})
        regVinUVWarnLimit.AddRange({r.L0_CMD_VIN_UV_WARN_LIMIT, r.L1_CMD_VIN_UV_WARN_LIMIT, r.L2_CMD_VIN_UV_WARN_LIMIT, r.L3_CMD_VIN_UV_WARN_LIMIT})
        regVinOVFaultLimit.AddRange({r.L0_CMD_VIN_OV_FAULT_LIMIT, r.L1_CMD_VIN_OV_FAULT_LIMIT, r.L2_CMD_VIN_OV_FAULT_LIMIT, r.L3_CMD_VIN_OV_FAULT_LIMIT})
        regDACResolution.AddRange({r.L0_DAC_RESOLUTION, r.L1_DAC_RESOLUTION, r.L2_DAC_RESOLUTION, r.L3_DAC_RESOLUTION})

        ' The choice is read before Dispose. The image is always restored into the controls first,
        ' and choice 0 then replaces the Vout and Vin values with generated ones for every loop.
        Dim startUp As New RockyR2AdvancedVinVoutSettingsStartUp
        startUp.ShowDialog()
        Dim startupChoice As Integer = startUp.startupChoice
        startUp.Dispose()
        RestoreSettingsFromBuffers()
        If startupChoice = 0 Then
            For i As Integer = SWITCHER_A To LoopNum - 1
                AutoGenerateVoutValues(i)
                AutoGenerateVinValues(i)
            Next
        End If
        formLoaded = True
    End Sub

    ''' <summary>
    ''' Derives the Vout limits of loop loopIndex from its VOUT_COMMAND.
    ''' </summary>
    Private Sub AutoGenerateVoutValues(ByVal loopIndex As Integer)
        Select Case loopIndex
            Case SWITCHER_A
                AutoGenerateVoutValuesSWA()
            Case SWITCHER_B
                AutoGenerateVoutValuesSWB()
            Case SWITCHER_C
                AutoGenerateVoutValuesSWC()
            Case SWITCHER_D
                AutoGenerateVoutValuesSWD()
        End Select
    End Sub

    ''' <summary>
    ''' Fills the controls from the image: VOUT_MODE (-8 unless it holds -9 or -12), VOUT_SCALE_LOOP,
    ''' DAC resolution, the Vout values (Linear16 with that exponent) and the Vin values (Linear11).
    ''' </summary>
    Private Sub RestoreSettingsFromBuffers()
        ' Cleared while the controls are filled, so the value and button handlers, which check
        ' formLoaded, do not regenerate values or recompute modes partway through.
        formLoaded = False
        For i As Integer = SWITCHER_A To LoopNum - 1
            ' Any mode besides the NEG9 and NEG12 constants falls back to NEG8, so exactly one
            ' mode button ends up checked.
            VoutMode(i) = Bin2Int(Int2Bin(GetWordRegisterValue(SelectedDeviceIndex, regVoutMode(i)), 5), True)
            If VoutMode(i) <> VOUT_MODE_NEG9 And VoutMode(i) <> VOUT_MODE_NEG12 Then VoutMode(i) = VOUT_MODE_NEG8
            radVoutMode8(i).Checked = (VoutMode(i) = VOUT_MODE_NEG8)
            radVoutMode9(i).Checked = (VoutMode(i) = VOUT_MODE_NEG9)
            radVoutMode12(i).Checked = (VoutMode(i) = VOUT_MODE_NEG12)
            ' Only the low 11 bits are used, always scaled by 0.125: raw 4 gives 0.5 and raw 8
            ' gives 1.0. Any result other than SCALE_LOOP_0P5 checks the scale-1 button.
            VoutScaleLoop(i) = CSng((GetWordRegisterValue(SelectedDeviceIndex, regVoutScaleLoop(i)) And &H7FF) * 0.125)
            radVoutScaleLoop0p5(i).Checked = (VoutScaleLoop(i) = SCALE_LOOP_0P5)
            radVoutScaleLoop1(i).Checked = (VoutScaleLoop(i) <> SCALE_LOOP_0P5)
            DACValue(i) = GetWordRegisterValue(SelectedDeviceIndex, regDACResolution(i))
            SetResolution(i)
            Dim controls() As NumericUpDown = VoutControls(i)
            For k As Integer = 0 To controls.Length - 1
                ' Each entry is a two-digit hex string with the low byte first, so the high entry
                ' is joined first: "01" and "80" give 384, which is 1.5 at exponent -8.
                Dim mantissa As Integer = Hex2Int(Device(SelectedDeviceIndex).Buffer(VoutBufferIndex(i, k) + 1) & Device(SelectedDeviceIndex).Buffer(VoutBufferIndex(i, k)))
                ' Only the trim is signed: &HFFFF becomes -1, which is -1/256 at exponent -8. The
                ' other values read as 0 to 65535.
                If k = 1 AndAlso mantissa > 32767 Then mantissa -= 65536
                SetValue(controls(k), CSng(mantissa * 2 ^ VoutMode(i)))
            Next
            SetValue(nudVinOn(i), DecodeLinear11(GetWordRegisterValue(SelectedDeviceIndex, regVinOn(i))))
            SetValue(nudVinOff(i), DecodeLinear11(GetWordRegisterValue(SelectedDeviceIndex, regVinOff(i))))
            SetValue(nudVinUVWarnLimit(i), DecodeLinear11(GetWordRegisterValue(SelectedDeviceIndex, regVinUVWarnLimit(i))))
            SetValue(nudVinOVFaultLimit(i), DecodeLinear11(GetWordRegisterValue(SelectedDeviceIndex, regVinOVFaultLimit(i))))
            ' VIN_ON picks the range: above 8 checks 12, above 5 up to 8 checks 9, and 5 or less
            ' checks 5, so 8.5 checks the 12 button.
            radVin12(i).Checked = nudVinOn(i).Value > 8
            radVin9(i).Checked = nudVinOn(i).Value > 5 And nudVinOn(i).Value <= 8
            radVin5(i).Checked = nudVinOn(i).Value <= 5
        Next
        formLoaded = True
    End Sub

    ''' <summary>
    ''' Uses the same layout as EncodeLinear16Value: loop 0 with k 0 (&amp;H21) gives 1024+512+66 =
    ''' 1602, and loop 3 with k 10 (&amp;H5F) gives 4096+512+190 = 4798.
    ''' </summary>
    Private Function VoutBufferIndex(ByVal loopIndex As Integer, ByVal k As Integer) As Integer
        Return (loopIndex + 1) * 1024 + 512 + voutCommandCodes(k) * 2
    End Function

    ''' <summary>
    ''' The top five bits hold a signed exponent and the low eleven a signed mantissa. &amp;HF028
    ''' has exponent bits 30, read as -2, and mantissa 40, giving 10.0.
    ''' </summary>
    Friend Shared Function DecodeLinear11(ByVal word As Integer) As Single
        Dim exponent As Integer = If((word >> 11) > 15, (word >> 11) - 32, word >> 11)
        Dim mantissa As Integer = If((word And &H7FF) > 1023, (word And &H7FF) - 2048, word And &H7FF)
        Return CSng(mantissa * 2 ^ exponent)
    End Function

    ''' <summary>
    ''' 10.0 at exponent -2 gives mantissa 40 and exponent bits 30, which is &amp;HF028. Only 11
    ''' mantissa bits are kept, so only values that scale to -1024 through 1023 round-trip: -256 to
    ''' 255.75 at exponent -2, and -64 to 63.9375 at -4. Math.Round rounds halves to even.
    ''' </summary>
    Friend Shared Function EncodeLinear11(ByVal value As Single, ByVal exponent As Integer) As Integer
        Return ((exponent And &H1F) << 11) Or (CInt(Math.Round(value / 2 ^ exponent)) And &H7FF)
    End Function

    ''' <summary>
    ''' Writes the controls into the image (Vout values with the loop's VOUT_MODE exponent, Vin values
    ''' in Linear11 with the exponents the design wizard checks: -2 for VIN_ON/OFF, -4 for the limits),
    ''' then to the chip when online.
    ''' </summary>
    Private Sub SaveSettings()
        For i As Integer = SWITCHER_A To LoopNum - 1
            ' Keeps the exponent's low five bits in two's complement, so -8 is stored as 24.
            UpdateWordRegisterValue(SelectedDeviceIndex, regVoutMode(i), (VoutMode(i) And &H1F))
            ' &HE800 holds Linear11 exponent -3, so 0.5 is written as &HE804 and 1 as &HE808,
            ' which RestoreSettingsFromBuffers reads back through its 0.125 scale.
            UpdateWordRegisterValue(SelectedDeviceIndex, regVoutScaleLoop(i), &HE800 + CInt(VoutScaleLoop(i) / 0.125))
            Dim controls() As NumericUpDown = VoutControls(i)
            For k As Integer = 0 To controls.Length - 1
                ' The loop's current VoutMode is used, so changing the mode re-encodes the same
                ' voltage: 1.5 is 384 at -8 and 768 at -9. The 16-bit mask stores a negative trim
                ' in two's complement, so -1/256 at -8 becomes &HFFFF, low byte first.
                Dim mantissa As Integer = CInt(Math.Round(controls(k).Value / 2 ^ VoutMode(i))) And &HFFFF
                Device(SelectedDeviceIndex).Buffer(VoutBufferIndex(i, k)) = Hex(mantissa And &HFF).PadLeft(2, "0"c)
                Device(SelectedDeviceIndex).Buffer(VoutBufferIndex(i, k) + 1) = Hex(mantissa >> 8).PadLeft(2, "0"c)
            Next
            UpdateWordRegisterValue(SelectedDeviceIndex, regVinOn(i), EncodeLinear11(CSng(nudVinOn(i).Value), -2))
            UpdateWordRegisterValue(SelectedDeviceIndex, regVinOff(i), EncodeLinear11(CSng(nudVinOff(i).Value), -2))
            UpdateWordRegisterValue(SelectedDeviceIndex, regVinUVWarnLimit(i), EncodeLinear11(CSng(nudVinUVWarnLimit(i).Value), -4))
            UpdateWordRegisterValue(SelectedDeviceIndex, regVinOVFaultLimit(i), EncodeLinear11(CSng(nudVinOVFaultLimit(i).Value), -4))
        Next
    End Sub

    ''' <summary>
    ''' The image is always updated, but the chip is written only when online with USB available.
    ''' Otherwise status stays 0 and the label reports success for the image alone.
    ''' </summary>
    Private Sub btnSetValues_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSetValues.Click
        SaveSettings()
        Dim status As Integer = 0
        If OnlineMode And UsbOk Then status = i2cWriteRockyDevice()
        lblStatus.Text = If(status = 0, "Values set.", "Write failed! Please check device Vcc and i2c")
    End Sub

    Private Sub VoutCommand_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender's position in nudVoutCommand gives its loop, so only that loop's limits are
        ' regenerated.
        If formLoaded And chkFollowAutoValuesVout.Checked Then AutoGenerateVoutValues(nudVoutCommand.IndexOf(DirectCast(sender, NumericUpDown)))
    End Sub

    ''' <summary>
    ''' Every loop is recomputed from its own buttons, not only the sender's. A switch raises this
    ''' for both the unchecked and the checked button, and both passes give the same result. With
    ''' neither -8 nor -9 checked, the mode is NEG12. Field values are not rescaled here.
    ''' </summary>
    Private Sub VoutFormat_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not formLoaded Then Exit Sub
        For i As Integer = SWITCHER_A To LoopNum - 1
            VoutMode(i) = If(radVoutMode8(i).Checked, VOUT_MODE_NEG8, If(radVoutMode9(i).Checked, VOUT_MODE_NEG9, VOUT_MODE_NEG12))
            VoutScaleLoop(i) = If(radVoutScaleLoop0p5(i).Checked, SCALE_LOOP_0P5, SCALE_LOOP_1)
            SetResolution(i)
        Next
    End Sub

    Private Sub Vin_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Skipping the event of the button being unchecked makes one switch regenerate once. That
        ' pass regenerates all loops, not only the sender's.
        If Not formLoaded Or Not DirectCast(sender, RadioButton).Checked Then Exit Sub
        For i As Integer = SWITCHER_A To LoopNum - 1
            If chkFollowAutoValuesVin.Checked Then AutoGenerateVinValues(i)
        Next
    End Sub

End Class
