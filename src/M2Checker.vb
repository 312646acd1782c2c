''' <summary>
''' Audits an M2 register set against one of four configuration profiles and lets the user write
''' suggested values back. A Check click zeroes the count of the shared GlobalVariables.CheckerList
''' and runs the profile routine chosen by the radio buttons. In that routine, each
''' CheckRegisterValue, CheckRegisterRange or CheckValueOrRange call reads one register of the
''' selected device and appends a finding only when the reading fails. The findings are then copied
''' into lvwChecker, whose first column holds the 1-based index back into CheckerList. The Fix
''' buttons use that index to hand each chosen NewValue to UpdateRegisterValue and, when the device
''' reports i2cOK = 2, do one block write to the part. Column widths keep the proportions they had
''' at Load as the list is resized.
''' </summary>
Public Class M2Checker
    Dim Mode As String
    ''' <summary>
    ''' Holds each list column's width as a fraction of the list's width, captured in Load. The
    ''' bound 6 gives seven slots, indices 0 to 6, which matches the number cell plus the six
    ''' subitems each row gets.
    ''' </summary>
    Dim columnWidthCoefficient(6) As Single
    ''' <summary>
    ''' Stays False until Load has filled columnWidthCoefficient, so SizeChanged events raised while
    ''' the form is still being built do not scale columns by ratios that are still zero.
    ''' </summary>
    Dim formLoaded As Boolean = False


    Private Sub btnCheck_Click(sender As Object, e As System.EventArgs) Handles btnCheck.Click
        ' Zeroing the count discards the previous run's findings, because the check helpers write
        ' at this index and then advance it.
        GlobalVariables.TotalCheckerList = 0
        ' Exactly one profile runs per click. The Else branch makes the GPU mobile profile the
        ' default when none of the first three buttons is checked.
        If radVR12.Checked Then
            CheckVR12()
        ElseIf radMPOLVDDVTT.Checked Then
            CheckMPOLVDDVTT()
        ElseIf radGPUDesktop.Checked Then
            CheckGPUDesktop()
        Else
            CheckGPUMobile()
        End If

        ' Alternating row shades are picked with i Mod 2: the rows numbered 1, 3 and 5 get White,
        ' and the rows numbered 2, 4 and 6 get LightGray.
        Dim colors As System.Drawing.Color() = {Color.White, Color.LightGray}
        Dim i As Integer
        Dim item As ListViewItem, sAddress As String, Offset As String, currentMSB As String

        ' Clearing first makes the rows mirror the current CheckerList. With zero findings the
        ' loop below does not run and the list stays empty.
        lvwChecker.Items.Clear()
        ' Walks only the first TotalCheckerList entries. Slots beyond that may still hold findings
        ' from an earlier check and are ignored.
        For i = 0 To GlobalVariables.TotalCheckerList - 1
            ' If filling one row throws, that row is removed from the list, the error is shown in
            ' the status bar, and the loop moves on to the next row.
            item = Nothing
            Try
                ' The row text is the 1-based position i + 1. btnFixX_Click and btnFixAll_Click
                ' subtract 1 from it to find the CheckerList entry again, so this numbering must
                ' stay in step with the list index.
                item = lvwChecker.Items.Add((i + 1).ToString)
                item.SubItems.Add(GlobalVariables.CheckerList(i).Register.Name)
                ' Hex$ gives the address in hexadecimal without a prefix, so an address of 26
                ' shows as x1A once the literal x is added below.
                sAddress = Hex$(GlobalVariables.CheckerList(i).Register.Address)
                ' The bit field is shown as [high:low], with bit 7 at the top of the byte and
                ' Offset counted down from it. Offset 2 with Length 3 gives 7 - 2 = 5 and 8 - 2 -
                ' 3 = 3, shown as [5:3]. Offset 0 with Length 8 gives [7:0].
                Offset = (7 - GlobalVariables.CheckerList(i).Register.Offset).ToString
                currentMSB = (8 - GlobalVariables.CheckerList(i).Register.Offset - GlobalVariables.CheckerList(i).Register.Length).ToString
                item.SubItems.Add("x" & sAddress & "[" & Offset & ":" & currentMSB & "]")
                ' The current reading and the suggested value sit side by side. The suggested
                ' value is the one the Fix buttons pass on.
                item.SubItems.Add(GlobalVariables.CheckerList(i).Value.ToString)
                item.SubItems.Add(GlobalVariables.CheckerList(i).NewValue.ToString)
                item.SubItems.Add(GlobalVariables.CheckerList(i).Explained)
                ' Column 6 is the mark column that the click toggle and both Fix buttons read. All
                ' three check helpers fill it with an empty string.
                item.SubItems.Add(GlobalVariables.CheckerList(i).Warning)
                ' SubItems(0) is the item itself, so this sets the shade of the row's first cell
                ' from the alternating pair.
                item.SubItems(0).BackColor = colors(i Mod 2)
            Catch ex As Exception
                ' Removes a half-filled row so no partial entry is left behind. Later rows still
                ' take their number from i, so the index mapping holds even though a number is
                ' skipped.
                If item IsNot Nothing Then item.Remove()
                ' Each failure overwrites the status text, so after the loop only the last failing
                ' entry is reported.
                tssMessage.Text = "Entry " & (i + 1).ToString & ": " & ex.Message
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Writes suggested values only for the rows the user has marked with X by clicking them.
    ''' </summary>
    Private Sub btnFixX_Click(sender As Object, e As System.EventArgs) Handles btnFixX.Click
        Dim registerID As Integer

        ' The orange status background doubles as a busy marker. A click while it is orange
        ' returns at once, and the handler sets it back to white at the end.
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."

        ' Iterates the rows shown in the list, not CheckerList, so a row removed while the list
        ' was being filled is never passed on.
        For Each item As ListViewItem In lvwChecker.Items
            If item.SubItems(6).Text = "X" Then
                ' The row text is i + 1 from btnCheck_Click, so text 3 maps back to
                ' CheckerList(2). The text is parsed as a Double, reduced by 1, then converted to
                ' Integer.
                registerID = CInt(CDbl(item.Text) - 1)
                ' All marked rows are passed to UpdateRegisterValue before the block write below
                ' is attempted once.
                UpdateRegisterValue(GlobalVariables.CheckerList(registerID).Register, GlobalVariables.CheckerList(registerID).NewValue)
            End If
        Next item

        Dim errorCode As Integer

        ' The device write happens only when its i2cOK field equals 2. In any other state the loop
        ' above has still run, and the status simply returns to Ready with no block write.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Then
            ' The return code picks the message. 0 means success, -1 points to the USB cable, and
            ' any other value points to the device's 3.3V supply or its I2C connection or address.
            errorCode = i2cWriteBlockRegister(0, 256)
            If errorCode = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf errorCode = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
        Else
            tssMessage.Text = "Ready"
        End If
        ' Clears the busy marker so both Fix buttons accept clicks again.
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Follows the same flow as btnFixX_Click, but selects every row whose mark is not W, so both
    ''' unmarked rows and rows marked X are passed on.
    ''' </summary>
    Private Sub btnFixAll_Click(sender As Object, e As System.EventArgs) Handles btnFixAll.Click
        Dim registerID As Integer

        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."

        For Each item As ListViewItem In lvwChecker.Items
            ' Rows built by btnCheck_Click start with an empty mark, and lvwChecker_click only
            ' switches between empty and X. So within this form no row carries W and every listed
            ' row is passed on.
            If item.SubItems(6).Text <> "W" Then
                registerID = CInt(CDbl(item.Text) - 1)
                UpdateRegisterValue(GlobalVariables.CheckerList(registerID).Register, GlobalVariables.CheckerList(registerID).NewValue)
            End If
        Next item

        Dim errorCode As Integer

        ' Uses the same device gate and result-code messages as btnFixX_Click.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Then
            errorCode = i2cWriteBlockRegister(0, 256)
            If errorCode = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf errorCode = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
        Else
            tssMessage.Text = "Ready"
        End If
        tssMessage.BackColor = Color.White

    End Sub

    Private Sub btnExit_Click(sender As Object, e As System.EventArgs)
        Call MyBase.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking a row flips its mark between empty and X, which chooses it for btnFixX_Click. Only
    ''' the first selected row is changed.
    ''' </summary>
    Private Sub lvwChecker_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwChecker.Click
        If lvwChecker.SelectedItems.Count > 0 Then
            Dim item As ListViewItem
            item = lvwChecker.SelectedItems(0)

            ' Any mark other than empty or X, such as W, is left as it is, so such a row cannot be
            ' toggled here.
            If item.SubItems(6).Text = "X" Then
                item.SubItems(6).Text = ""
            ElseIf item.SubItems(6).Text = "" Then
                item.SubItems(6).Text = "X"

            End If
        End If
    End Sub


    ''' <summary>
    ''' VR12 profile. Each call reads one register and appends a row only when the reading fails.
    ''' The row order in the list follows this call order, and registers that pass leave no trace.
    ''' </summary>
    Private Sub CheckVR12()
        ' Both SVID local addresses are pinned here, loop 2 to 1 and loop 1 to 0, while the two
        ' GPU profiles accept any value from 0 to 15.
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SVID_LOCAL_ADDR, 1, "loop 2 SVID address is 1")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SVID_LOCAL_ADDR, 0, "loop 1 SVID address is 0")
        CheckRegisterValue(M2RegisterList.M2.DISABLE_VCPU_LOW_ON_STARTUP, 0, "Set to 0 to enable UV protection at Startup")
        CheckRegisterValue(M2RegisterList.M2.REGRATE_147, 0, "always set to 0")
        CheckRegisterValue(M2RegisterList.M2.AUTO_ALERT, 0, "always set to 1")
        ' This is an exact-value check, so any reading other than 0 is listed with 0 as the new
        ' value. The other profiles treat this register differently: 2 to 3 for MPOL, 4 for GPU
        ' desktop and 6 for GPU mobile.
        CheckRegisterValue(M2RegisterList.M2.DEVICE_PERSONALITIES, 0, " set to 0 for VR12-- INTEL MODE")

        ' Range checks are inclusive and suggest the integer midpoint, so an ICC_MAX reading
        ' outside 10 to 255 is listed with (10 + 255) \ 2 = 132.
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ICC_MAX, 10, 255, "cannot be set less than 10A")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ICC_MAX, 10, 255, "cannot be set less than 10A")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_VBOOT, 0, "Vboot = 0 for loop1")
        ' In this profile only loop 2 has a non-zero fixed boot value. CheckMPOLVDDVTT reverses
        ' the pattern, fixing loop 1 at 191 and loop 2 at 0.
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_VBOOT, 161, "Vboot = 1.05V for loop2")
        CheckRegisterValue(M2RegisterList.M2.NVM_ALL_SUPPLY_ONLY, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.NVM_REDUCE_MODE_FAULT_EN, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_2_RAIL, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_3_RAIL, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_4_RAIL, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_5_RAIL, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_6_RAIL, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.ENABLE_OVP_ON_CHIP_DISABLE, 1, "Set to 1 to enable OVP with Enable low (off)")
        CheckRegisterValue(M2RegisterList.M2.DVID_ALERT_MODE, 1, "always set to 1 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_MULTI_VR_VALUE_CONF, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.V12_CLEAR_REGISTER_ENABLE, 1, "always set to 1 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.VGD_MIN, 0, "Set to 0 to Disable variable gate drive")
        CheckRegisterValue(M2RegisterList.M2.TAKE_ADDR_FROM_NVM, 1, "Set to 1 to enable I2C and PMBUS resistor offset")
        ' A reading of 9 or 16 is flagged and suggested as (10 + 15) \ 2 = 12. The reason string
        ' goes to the Explained column unchanged, so the text is what the user reads beside the
        ' row.
        CheckRegisterRange(M2RegisterList.M2.LARGE_ERROR_THRESH1, 10, 15, "typically set between 20 and 30mV")
        CheckRegisterRange(M2RegisterList.M2.LARGE_ERROR_THRESH2, 10, 15, "typically set between 20 and 30mV")
        ' With bounds 0 and 1 the midpoint is 1 \ 2 = 0, so any reading above 1 is suggested as 0.
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_PB_THRESH, 0, 1, "Typical range for enabling HSPBAL, not critical it 1phase")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_PHASE_CURRENT_THRESH, 0, "Set to 0 for all phases on")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_PB_THRESH, 0, 1, "Typical range for enabling HSPBAL, not critical it 1phase")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_PHASE_CURRENT_THRESH, 0, "Set to 0 for all phases on")
        CheckRegisterValue(M2RegisterList.M2.PH1_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH2_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH3_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH4_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH5_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH6_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH7_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH8_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_PBAL_EN, 1, "Set to 1 to enable LSPBAL")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_PBAL_EN, 1, "Set to 1 to enable LSPBAL")
        CheckRegisterValue(M2RegisterList.M2.TEMP_MAX, 36, "24h added to 64C = 100C TEMP_MAX setting")
        ' A SW_PERIOD reading outside 60 to 120 gets a suggested value of 90.
        CheckRegisterRange(M2RegisterList.M2.SW_PERIOD, 60, 120, "Typical range is 400K to 80K")
        CheckRegisterValue(M2RegisterList.M2.PWM_EN_ATS, 0, "Set to 0 for normal driver tri-sate mode")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_LL_REG, 32, 80, "typically range, must match PCB setting")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_LL_REG, 32, 80, "typically range, must match PCB setting")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_FINE_VID_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_FINE_VID_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_FEATHER_VALUE, 0, "usually set to 0")
        ' A loop 1 KP reading outside 32 to 37 gets (32 + 37) \ 2 = 34, because integer division
        ' rounds the odd sum 69 down.
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KP, 32, 37, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_KILL_SLOPE_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KI, 25, 35, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SR_FAST, 2, "set to 20mV/uS for VR12")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KD, 40, 47, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KPOLE1, 5, 8, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KPOLE2, 5, 9, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_FEATHER_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KP, 26, 32, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_KILL_SLOPE_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KI, 25, 35, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SR_FAST, 0, "set to 10mV/uS for VR12")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KD, 46, 53, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KPOLE1, 2, 5, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KPOLE2, 2, 5, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_IIN_FIXED_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_IIN_FIXED_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_IIN_PER_PHASE_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_IIN_PER_PHASE_OFFSET, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ASSIST_ERR_DEAD_ZONE, 2, 4, "Normal range")
        ' A reading of 0 falls below the minimum of 1 and is flagged with (1 + 49) \ 2 = 25.
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_OCP_THR, 1, 49, "Cannot be set to 0")
        ' Loop 2's dead zone is fixed at 6 here, while the other three profiles fix it at 0.
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_ASSIST_ERR_DEAD_ZONE, 6, "Set to non 0 value to enable HSPBAL if this an MP rail")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_OCP_THR, 1, 49, "Cannot be set to 0")
        CheckRegisterValue(M2RegisterList.M2.INPUT_OVP_EN, 1, "set to 1 to enable VIN OVP")
        CheckRegisterValue(M2RegisterList.M2.OCP_MODE, 0, "Set to 0 for latch off")
        CheckRegisterValue(M2RegisterList.M2.OTP_THRESH, 20, "usually set 20C above TEMP_MAX")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_DE_THRESH, 0, 2, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_PULSE_WIDTH_DE, 4, 7, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_DE_THRESH, 0, 2, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_PULSE_WIDTH_DE, 4, 7, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ASSIST_ERR_GAIN, 4, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ASSIST_ERR_GAIN, 4, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ASSIST_SLOPE, 1, 3, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ASSIST_SLOPE, 1, 3, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SLOPE_IGNOR_VALUE, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SLOPE_IGNOR_VALUE, 0, "usually set to 0")
        ' Loop 1 speed-up is a range check here, but loop 2 is fixed at 0. The other three
        ' profiles fix both at 0.
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_SPEEDUP_SPEED, 0, 3, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SPEEDUP_SPEED, 0, "set to 0 for no load line output")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_BANG_OFF_ERR_THRESHOLD, 7, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_BANG_OFF_ERR_THRESHOLD, 7, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ASSIST_REF_ADJ, 4, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ASSIST_REF_ADJ, 4, 10, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_P_ACTIVE_PSI, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_AUTO_PS_MODE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_BANG_OFF_ERR_TURNOFF, 3, 7, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_HSPB_TH, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_P_ACTIVE_PSI, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_AUTO_PS_MODE, 0, "Set to 0 to disable automatic DE mode")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_BANG_OFF_ERR_TURNOFF, 3, 7, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_HSPB_TH, 0, "Usually set to 0")
        ' VR12 is the only profile that expects loop 1's load line enabled. Every profile expects
        ' loop 2's load line disabled.
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_LL_EN, 1, "Set to 1 to enable the load line ")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_LL_EN, 0, "loop 2 load line is disable in VR12")
        ' A reading outside 0 to 3 is suggested as 3 \ 2 = 1.
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_SPEEDUP_MAX, 0, 3, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SPEEDUP_MAX, 0, "set to 0 with load line disabled")
        CheckRegisterValue(M2RegisterList.M2.PSI_OCP_MODE, 1, "enable all phases with PS1 OCP")
        CheckRegisterValue(M2RegisterList.M2.PHASE_DOUBLE_CONFIGURATION, 0, "set to 0 for no phase doubling")
        CheckRegisterValue(M2RegisterList.M2.AMD_AUTO_MODE, 0, "set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_CI_MODE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_CI_MODE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SR_SLOW, 1, "1/4 fast ")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SR_SLOW, 1, "1/4 fast ")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_BODY_DIODE_ENABLE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_BODY_DIODE_ENABLE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.VCPU_HIGH_RELEASE_EN, 1, "Always set 1")
        CheckRegisterValue(M2RegisterList.M2.INDIVIDUAL_MODE, 1, "set to 1 to shutdown only the affected loop")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_PHASE_FAULT_ENABLE, 1, "set to 1 to enable ")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_PHASE_FAULT_ENABLE, 1, "set to 1 to enable ")
        CheckRegisterValue(M2RegisterList.M2.ENABLE_PMBUS_ADDRESS, 1, "set to 1 to enable offset pin on 40 pin parts")
        CheckRegisterValue(M2RegisterList.M2.TELEMETRY_BW, 1, "set to 1 for 29Hz BW")
        CheckRegisterValue(M2RegisterList.M2.TCO_DELAY_MODE, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.ALERT_AT_STARTUP, 0, "set to 0 to mask all faults at start-up")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_CURRENT_OFFSET, 0, "Set to 0")
        CheckRegisterValue(M2RegisterList.M2.ALERT_EARLY_CLEAR_ENABLE, 1, "always set to 1 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "always set to 0")
        CheckRegisterValue(M2RegisterList.M2.FILTER_CORNER, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.GLITCH_EATER_DEL, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.DEL_SKEW, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.ICC_SCALE, 0, "usually set to 0")
        ' This is the profile's last check. The number of rows shown equals the number of calls
        ' above that failed.
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_CURRENT_OFFSET, 0, "usually set to 0")
    End Sub


    ''' <summary>
    ''' MPOLVDDVTT profile. It differs from CheckVR12 in several expected values and bounds, and it
    ''' does not check loop 2's SVID address at all.
    ''' </summary>
    Private Sub CheckMPOLVDDVTT()
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SVID_LOCAL_ADDR, 0, "loop 1 SVID address is 0")
        CheckRegisterValue(M2RegisterList.M2.DISABLE_VCPU_LOW_ON_STARTUP, 0, "Set to 0 to enable UV protection at Startup")
        CheckRegisterValue(M2RegisterList.M2.REGRATE_147, 0, "always set to 0")
        CheckRegisterValue(M2RegisterList.M2.AUTO_ALERT, 0, "always set to 1")
        ' DEVICE_PERSONALITIES is range-checked here rather than fixed. Readings 2 and 3 pass, and
        ' any other reading is suggested as (2 + 3) \ 2 = 2, the lower bound.
        CheckRegisterRange(M2RegisterList.M2.DEVICE_PERSONALITIES, 2, 3, "set to 3 for to operate down to 5V")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ICC_MAX, 10, 255, "cannot be set less than 10A")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ICC_MAX, 10, 255, "cannot be set less than 10A")
        ' Loop 1's boot value is fixed at 191 and loop 2's at 0, the reverse of CheckVR12.
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_VBOOT, 191, "Vboot = 1.2V for loop1")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_VBOOT, 0, "Set delay for loop2 turn on to 0")
        CheckRegisterValue(M2RegisterList.M2.NVM_ALL_SUPPLY_ONLY, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.NVM_REDUCE_MODE_FAULT_EN, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_2_RAIL, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_3_RAIL, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_4_RAIL, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_5_RAIL, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_6_RAIL, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.ENABLE_OVP_ON_CHIP_DISABLE, 1, "Set to 1 to enable OVP with Enable low (off)")
        CheckRegisterValue(M2RegisterList.M2.DVID_ALERT_MODE, 1, "always set to 1 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_MULTI_VR_VALUE_CONF, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.V12_CLEAR_REGISTER_ENABLE, 1, "always set to 1 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.VGD_MIN, 0, "Set to 0 to Disable variable gate drive")
        CheckRegisterValue(M2RegisterList.M2.TAKE_ADDR_FROM_NVM, 1, "Set to 1 to enable I2C and PMBUS resistor offset")
        CheckRegisterRange(M2RegisterList.M2.LARGE_ERROR_THRESH1, 10, 15, "typically set between 20 and 30mV")
        CheckRegisterRange(M2RegisterList.M2.LARGE_ERROR_THRESH2, 10, 15, "typically set between 20 and 30mV")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_PB_THRESH, 0, 1, "Typical range for enabling HSPBAL, not critical it 1phase")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_PHASE_CURRENT_THRESH, 0, "Set to 0 for all phases on")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_PB_THRESH, 0, 1, "Typical range for enabling HSPBAL, not critical it 1phase")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_PHASE_CURRENT_THRESH, 0, "Set to 0 for all phases on")
        CheckRegisterValue(M2RegisterList.M2.PH1_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH2_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH3_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH4_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH5_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH6_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH7_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH8_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_PBAL_EN, 1, "Set to 1 to enable LSPBAL")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_PBAL_EN, 1, "Set to 1 to enable LSPBAL")
        CheckRegisterValue(M2RegisterList.M2.TEMP_MAX, 36, "24h added to 64C = 100C TEMP_MAX setting")
        CheckRegisterRange(M2RegisterList.M2.SW_PERIOD, 60, 120, "Typical range is 400K to 80K")
        CheckRegisterValue(M2RegisterList.M2.PWM_EN_ATS, 0, "Set to 0 for normal driver tri-sate mode")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_LL_REG, 32, 80, "typically range, must match PCB setting")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_LL_REG, 32, 80, "typically range, must match PCB setting")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_FINE_VID_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_FINE_VID_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_FEATHER_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KP, 32, 37, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_KILL_SLOPE_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KI, 25, 35, "normal range")
        ' Loop 1's fast slew setting is expected at 0 here, where CheckVR12 expects 2.
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SR_FAST, 0, "set to 10mV/uS for Memory VR")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KD, 42, 52, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KPOLE1, 2, 4, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KPOLE2, 2, 4, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_FEATHER_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KP, 24, 31, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_KILL_SLOPE_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KI, 25, 35, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SR_FAST, 0, "set to 10mV/uS")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KD, 46, 53, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KPOLE1, 1, 3, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KPOLE2, 1, 3, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_IIN_FIXED_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_IIN_FIXED_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_IIN_PER_PHASE_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_IIN_PER_PHASE_OFFSET, 0, "usually set to 0")
        ' Loop 1's dead zone is fixed at 6 and loop 2's at 0 in this profile.
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_ASSIST_ERR_DEAD_ZONE, 6, "set to 6 to enable HSPBAL but limit ATA operation")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_OCP_THR, 1, 49, "Cannot be set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_ASSIST_ERR_DEAD_ZONE, 0, "disable ATA for 1 phase rail")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_OCP_THR, 1, 49, "Cannot be set to 0")
        CheckRegisterValue(M2RegisterList.M2.INPUT_OVP_EN, 1, "set to 1 to enable VIN OVP")
        CheckRegisterValue(M2RegisterList.M2.OCP_MODE, 0, "Set to 0 for latch off")
        CheckRegisterValue(M2RegisterList.M2.OTP_THRESH, 20, "usually set 20C above TEMP_MAX")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_DE_THRESH, 0, 2, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_PULSE_WIDTH_DE, 4, 7, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_DE_THRESH, 0, 2, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_PULSE_WIDTH_DE, 4, 7, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ASSIST_ERR_GAIN, 4, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ASSIST_ERR_GAIN, 4, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ASSIST_SLOPE, 1, 3, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ASSIST_SLOPE, 1, 3, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SLOPE_IGNOR_VALUE, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SLOPE_IGNOR_VALUE, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SPEEDUP_SPEED, 0, "set to 0 with load line disabled")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SPEEDUP_SPEED, 0, "set to 0 with load line disabled")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_BANG_OFF_ERR_THRESHOLD, 7, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_BANG_OFF_ERR_THRESHOLD, 7, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ASSIST_REF_ADJ, 2, 4, "normal range")
        ' Loop 2's bounds of 2 to 5 suggest (2 + 5) \ 2 = 3, and loop 1's bounds of 2 to 4 also
        ' suggest 3.
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ASSIST_REF_ADJ, 2, 5, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_P_ACTIVE_PSI, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_AUTO_PS_MODE, 0, "Set to 0 to disable automatic DE mode")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_BANG_OFF_ERR_TURNOFF, 3, 7, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_HSPB_TH, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_P_ACTIVE_PSI, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_AUTO_PS_MODE, 0, "Set to 0 to disable automatic DE mode")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_BANG_OFF_ERR_TURNOFF, 3, 7, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_HSPB_TH, 0, "Usually set to 0")
        ' Both load lines are expected off here, and the speed-up settings that follow are fixed
        ' at 0 to match.
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_LL_EN, 0, "Load line is disabled in Memory VR")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_LL_EN, 0, "Load line is disabled in Memory VR")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SPEEDUP_MAX, 0, "Set to 0 when load line is disabled")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SPEEDUP_MAX, 0, "Set to 0 when load line is disabled")
        CheckRegisterValue(M2RegisterList.M2.PSI_OCP_MODE, 1, "enable all phases with PS1 OCP")
        CheckRegisterValue(M2RegisterList.M2.PHASE_DOUBLE_CONFIGURATION, 0, "set to 0 for no phase doubling")
        CheckRegisterValue(M2RegisterList.M2.AMD_AUTO_MODE, 0, "set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_CI_MODE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_CI_MODE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SR_SLOW, 1, "1/4 fast ")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SR_SLOW, 1, "1/4 fast ")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_BODY_DIODE_ENABLE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_BODY_DIODE_ENABLE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.VCPU_HIGH_RELEASE_EN, 1, "Always set 1")
        ' Neither GPU profile makes an INDIVIDUAL_MODE call, so this register is audited only by
        ' this profile and CheckVR12.
        CheckRegisterValue(M2RegisterList.M2.INDIVIDUAL_MODE, 1, "set to 1 to shutdown only the affected loop")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_PHASE_FAULT_ENABLE, 1, "set to 1 to enable ")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_PHASE_FAULT_ENABLE, 1, "set to 1 to enable ")
        CheckRegisterValue(M2RegisterList.M2.ENABLE_PMBUS_ADDRESS, 1, "set to 1 to enable offset pin on 40 pin parts")
        CheckRegisterValue(M2RegisterList.M2.TELEMETRY_BW, 1, "set to 1 for 29Hz BW")
        CheckRegisterValue(M2RegisterList.M2.TCO_DELAY_MODE, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.ALERT_AT_STARTUP, 0, "set to 0 to mask all faults at start-up")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_CURRENT_OFFSET, 0, "Set to 0")
        CheckRegisterValue(M2RegisterList.M2.ALERT_EARLY_CLEAR_ENABLE, 1, "always set to 1 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "always set to 0")
        CheckRegisterValue(M2RegisterList.M2.FILTER_CORNER, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.GLITCH_EATER_DEL, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.DEL_SKEW, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.ICC_SCALE, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_CURRENT_OFFSET, 0, "usually set to 0")
    End Sub


    ''' <summary>
    ''' GPU desktop profile. Several values the first two profiles fix become ranges here, including
    ''' the SVID addresses, ICC_MAX, VBOOT, the phase current thresholds, TEMP_MAX and OTP_THRESH.
    ''' Registers not called here, such as NVM_PHASE_5_RAIL or INPUT_OVP_EN, are not examined at
    ''' all.
    ''' </summary>
    Private Sub CheckGPUDesktop()
        ' Any address from 0 to 15 passes, and an out-of-range reading is suggested as 15 \ 2 = 7.
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_SVID_LOCAL_ADDR, 0, 15, "VIN rail assignments")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_SVID_LOCAL_ADDR, 0, 15, "loop2 ICCMAX")
        CheckRegisterValue(M2RegisterList.M2.DISABLE_VCPU_LOW_ON_STARTUP, 0, "Set to 0 to enable UV protection at Startup")
        CheckRegisterValue(M2RegisterList.M2.REGRATE_147, 0, "always set to 0")
        CheckRegisterValue(M2RegisterList.M2.AUTO_ALERT, 0, "always set to 1")
        CheckRegisterValue(M2RegisterList.M2.DEVICE_PERSONALITIES, 4, "typical VIN turn on is 10.2V")
        ' ICC_MAX only has to be non-zero here. 1 to 255 passes, and a reading of 0 is suggested
        ' as (1 + 255) \ 2 = 128.
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ICC_MAX, 1, 255, "cannot be set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ICC_MAX, 1, 255, "cannot be set to 0")
        ' A VBOOT reading outside 47 to 191 is suggested as (47 + 191) \ 2 = 119.
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_VBOOT, 47, 191, "Typical VBOOT range is 0.6V to 1.5V")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_VBOOT, 47, 191, "Typical VBOOT range is 0.6V to 1.5V")
        ' This NVM setting and the phase rail settings below are expected at 1 here, where the
        ' VR12 and MPOL profiles expect 0.
        CheckRegisterValue(M2RegisterList.M2.NVM_ALL_SUPPLY_ONLY, 1, "Set to 1 to wait for all supplies")
        CheckRegisterValue(M2RegisterList.M2.NVM_REDUCE_MODE_FAULT_EN, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_2_RAIL, 1, "connect to main 12V")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_3_RAIL, 1, "connect to main 12V")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_4_RAIL, 1, "connect to main 12V")
        CheckRegisterValue(M2RegisterList.M2.ENABLE_OVP_ON_CHIP_DISABLE, 1, "Set to 1 to enable OVP with Enable low (off)")
        CheckRegisterValue(M2RegisterList.M2.VGD_MIN, 0, "Set to 0 to disable variable gate drive")
        CheckRegisterValue(M2RegisterList.M2.TAKE_ADDR_FROM_NVM, 1, "Set to 1 to enable I2C and PMBUS resistor offset")
        ' This is a value-or-range check. A reading of exactly 0 passes, as does any reading from
        ' 10 to 15. Anything else, such as 5, is suggested as 12, never as 0.
        CheckValueOrRange(M2RegisterList.M2.LARGE_ERROR_THRESH1, 0, 10, 15, "typically set between 20 and 30mV")
        CheckValueOrRange(M2RegisterList.M2.LARGE_ERROR_THRESH2, 0, 10, 15, "typically set between 20 and 30mV")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_PB_THRESH, 0, 6, "Typical range for enabling HSPBAL, not critical it 1phase")
        ' Any phase current threshold from 0 to 15 passes, and an out-of-range reading is
        ' suggested as 7.
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_PHASE_CURRENT_THRESH, 0, 15, "Set to 0 for all phases on")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_PB_THRESH, 0, 6, "Typical range for enabling HSPBAL, not critical it 1phase")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_PHASE_CURRENT_THRESH, 0, 15, "Set to 0 for all phases on")
        CheckRegisterValue(M2RegisterList.M2.PH1_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH2_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH3_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH4_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH5_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH6_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH7_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH8_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_PBAL_EN, 1, "Set to 1 to enable LSPBAL")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_PBAL_EN, 1, "Set to 1 to enable LSPBAL")
        ' A TEMP_MAX reading outside 0 to 63 is suggested as 31, while the VR12 and MPOL profiles
        ' pin this register at 36.
        CheckRegisterRange(M2RegisterList.M2.TEMP_MAX, 0, 63, "set VR_HOT pin assertion threshold between 64C and 127C")
        CheckRegisterRange(M2RegisterList.M2.SW_PERIOD, 60, 120, "Typical range is 400K to 80K")
        CheckRegisterValue(M2RegisterList.M2.PWM_EN_ATS, 0, "Set to 0 for normal driver tri-sate mode")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_LL_REG, 32, 80, "typically range, must match PCB setting")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_LL_REG, 32, 80, "typically range, must match PCB setting")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_FINE_VID_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_FINE_VID_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_FEATHER_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KP, 28, 37, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_KILL_SLOPE_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KI, 25, 35, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SR_FAST, 0, "set to 10mV/uS")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KD, 42, 54, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KPOLE1, 2, 4, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KPOLE2, 2, 4, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_FEATHER_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KP, 24, 31, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_KILL_SLOPE_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KI, 25, 35, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SR_FAST, 0, "set to 10mV/uS")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KD, 46, 53, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KPOLE1, 1, 4, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KPOLE2, 1, 4, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_IIN_FIXED_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_IIN_FIXED_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_IIN_PER_PHASE_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_IIN_PER_PHASE_OFFSET, 0, "usually set to 0")
        ' Loop 1's dead zone is fixed at 7 in both GPU profiles, and loop 2's at 0.
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_ASSIST_ERR_DEAD_ZONE, 7, "set to 7 to enable HSPBAL but limit ATA operation")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_OCP_THR, 1, 49, "Cannot be set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_ASSIST_ERR_DEAD_ZONE, 0, "disable ATA for 1 phase rail")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_OCP_THR, 1, 49, "Cannot be set to 0")
        CheckRegisterValue(M2RegisterList.M2.OCP_MODE, 0, "Set to 0 for latch off")
        ' An OTP_THRESH reading outside 0 to 31 is suggested as 15, where the first two profiles
        ' pin it at 20.
        CheckRegisterRange(M2RegisterList.M2.OTP_THRESH, 0, 31, "usual setting is 20C over TEMP MAX")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_DE_THRESH, 0, 2, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_PULSE_WIDTH_DE, 4, 7, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_DE_THRESH, 0, 2, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_PULSE_WIDTH_DE, 4, 7, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ASSIST_ERR_GAIN, 3, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ASSIST_ERR_GAIN, 3, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ASSIST_SLOPE, 1, 4, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ASSIST_SLOPE, 1, 4, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SLOPE_IGNOR_VALUE, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SLOPE_IGNOR_VALUE, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SPEEDUP_SPEED, 0, "set to 0 with load line disabled")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SPEEDUP_SPEED, 0, "set to 0 with load line disabled")
        ' The lower bound here is 5 rather than the 7 of the first two profiles, so an
        ' out-of-range reading is suggested as (5 + 10) \ 2 = 7.
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_BANG_OFF_ERR_THRESHOLD, 5, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_BANG_OFF_ERR_THRESHOLD, 5, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ASSIST_REF_ADJ, 2, 4, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ASSIST_REF_ADJ, 2, 5, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_P_ACTIVE_PSI, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_AUTO_PS_MODE, 0, "Set to 0 to disable automatic DE mode")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_BANG_OFF_ERR_TURNOFF, 3, 7, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_HSPB_TH, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_P_ACTIVE_PSI, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_AUTO_PS_MODE, 0, "Set to 0 to disable automatic DE mode")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_BANG_OFF_ERR_TURNOFF, 3, 7, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_HSPB_TH, 0, "Usually set to 0")
        ' Reason strings pass unchanged into the Explained column, so this row shows the same
        ' wording as the MPOL profile.
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_LL_EN, 0, "Load line is disabled in Memory VR")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_LL_EN, 0, "Load line is disabled in Memory VR")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SPEEDUP_MAX, 0, "Set to 0 when load line is disabled")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SPEEDUP_MAX, 0, "Set to 0 when load line is disabled")
        CheckRegisterValue(M2RegisterList.M2.PSI_OCP_MODE, 1, "enable all phases with PS1 OCP")
        CheckRegisterValue(M2RegisterList.M2.PHASE_DOUBLE_CONFIGURATION, 0, "set to 0 for no phase doubling")
        CheckRegisterValue(M2RegisterList.M2.AMD_AUTO_MODE, 0, "set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_CI_MODE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_CI_MODE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SR_SLOW, 1, "1/4 fast ")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SR_SLOW, 1, "1/4 fast ")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_BODY_DIODE_ENABLE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_BODY_DIODE_ENABLE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.VCPU_HIGH_RELEASE_EN, 1, "Always set 1")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_PHASE_FAULT_ENABLE, 1, "set to 1 to enable ")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_PHASE_FAULT_ENABLE, 1, "set to 1 to enable ")
        CheckRegisterValue(M2RegisterList.M2.TELEMETRY_BW, 1, "set to 1 for 29Hz BW")
        CheckRegisterValue(M2RegisterList.M2.TCO_DELAY_MODE, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.ALERT_AT_STARTUP, 0, "set to 0 to mask all faults at start-up")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_CURRENT_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_CURRENT_OFFSET, 0, "usually set to 0")
    End Sub


    ''' <summary>
    ''' GPU mobile profile. It makes the same calls in the same order as CheckGPUDesktop, except
    ''' that DEVICE_PERSONALITIES must equal 6 rather than 4 and the first row's reason is empty. A
    ''' change meant for both GPU profiles has to be repeated in each.
    ''' </summary>
    Private Sub CheckGPUMobile()
        ' An empty reason leaves this row's Explained column blank.
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_SVID_LOCAL_ADDR, 0, 15, "")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_SVID_LOCAL_ADDR, 0, 15, "loop2 ICCMAX")
        CheckRegisterValue(M2RegisterList.M2.DISABLE_VCPU_LOW_ON_STARTUP, 0, "Set to 0 to enable UV protection at Startup")
        CheckRegisterValue(M2RegisterList.M2.REGRATE_147, 0, "always set to 0")
        CheckRegisterValue(M2RegisterList.M2.AUTO_ALERT, 0, "always set to 1")
        ' This is the only expected value that differs from CheckGPUDesktop.
        CheckRegisterValue(M2RegisterList.M2.DEVICE_PERSONALITIES, 6, "typical VIN turn on is 6V")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ICC_MAX, 1, 255, "cannot be set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ICC_MAX, 1, 255, "cannot be set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_VBOOT, 47, 191, "Typical VBOOT range is 0.6V to 1.5V")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_VBOOT, 47, 191, "Typical VBOOT range is 0.6V to 1.5V")
        CheckRegisterValue(M2RegisterList.M2.NVM_ALL_SUPPLY_ONLY, 1, "Set to 1 to wait for all supplies")
        CheckRegisterValue(M2RegisterList.M2.NVM_REDUCE_MODE_FAULT_EN, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_2_RAIL, 1, "connect to main 12V")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_3_RAIL, 1, "connect to main 12V")
        CheckRegisterValue(M2RegisterList.M2.NVM_PHASE_4_RAIL, 1, "connect to main 12V")
        CheckRegisterValue(M2RegisterList.M2.ENABLE_OVP_ON_CHIP_DISABLE, 1, "Set to 1 to enable OVP with Enable low (off)")
        CheckRegisterValue(M2RegisterList.M2.VGD_MIN, 0, "Set to 0 to disable variable gate drive")
        CheckRegisterValue(M2RegisterList.M2.TAKE_ADDR_FROM_NVM, 1, "Set to 1 to enable I2C and PMBUS resistor offset")
        ' As in the desktop profile, a reading of exactly 0 passes, as does 10 to 15, and a
        ' failing reading is suggested as 12.
        CheckValueOrRange(M2RegisterList.M2.LARGE_ERROR_THRESH1, 0, 10, 15, "typically set between 20 and 30mV")
        CheckValueOrRange(M2RegisterList.M2.LARGE_ERROR_THRESH2, 0, 10, 15, "typically set between 20 and 30mV")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_PB_THRESH, 0, 6, "Typical range for enabling HSPBAL, not critical it 1phase")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_PHASE_CURRENT_THRESH, 0, 15, "Set to 0 for all phases on")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_PB_THRESH, 0, 6, "Typical range for enabling HSPBAL, not critical it 1phase")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_PHASE_CURRENT_THRESH, 0, 15, "Set to 0 for all phases on")
        CheckRegisterValue(M2RegisterList.M2.PH1_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH2_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH3_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH4_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH5_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH6_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH7_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.PH8_GAIN, 0, "Typically set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_PBAL_EN, 1, "Set to 1 to enable LSPBAL")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_PBAL_EN, 1, "Set to 1 to enable LSPBAL")
        ' The same 0 to 63 range as CheckGPUDesktop applies, with a suggested value of 31.
        CheckRegisterRange(M2RegisterList.M2.TEMP_MAX, 0, 63, "set VR_HOT pin assertion threshold between 64C and 127C")
        CheckRegisterRange(M2RegisterList.M2.SW_PERIOD, 60, 120, "Typical range is 400K to 80K")
        CheckRegisterValue(M2RegisterList.M2.PWM_EN_ATS, 0, "Set to 0 for normal driver tri-sate mode")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_LL_REG, 32, 80, "typically range, must match PCB setting")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_LL_REG, 32, 80, "typically range, must match PCB setting")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_FINE_VID_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_FINE_VID_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_FEATHER_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KP, 28, 37, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_KILL_SLOPE_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KI, 25, 35, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SR_FAST, 0, "set to 10mV/uS")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KD, 42, 54, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KPOLE1, 2, 4, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_KPOLE2, 2, 4, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_FEATHER_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KP, 24, 31, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_KILL_SLOPE_VALUE, 0, "usually set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KI, 25, 35, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SR_FAST, 0, "set to 10mV/uS")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KD, 46, 53, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KPOLE1, 1, 4, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_KPOLE2, 1, 4, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_IIN_FIXED_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_IIN_FIXED_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_IIN_PER_PHASE_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_IIN_PER_PHASE_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_ASSIST_ERR_DEAD_ZONE, 7, "set to 7 to enable HSPBAL but limit ATA operation")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_OCP_THR, 1, 49, "Cannot be set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_ASSIST_ERR_DEAD_ZONE, 0, "disable ATA for 1 phase rail")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_OCP_THR, 1, 49, "Cannot be set to 0")
        CheckRegisterValue(M2RegisterList.M2.OCP_MODE, 0, "Set to 0 for latch off")
        CheckRegisterRange(M2RegisterList.M2.OTP_THRESH, 0, 31, "usual setting is 20C over TEMP MAX")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_DE_THRESH, 0, 2, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_PULSE_WIDTH_DE, 4, 7, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_DE_THRESH, 0, 2, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_PULSE_WIDTH_DE, 4, 7, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ASSIST_ERR_GAIN, 3, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ASSIST_ERR_GAIN, 3, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ASSIST_SLOPE, 1, 4, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ASSIST_SLOPE, 1, 4, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SLOPE_IGNOR_VALUE, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SLOPE_IGNOR_VALUE, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SPEEDUP_SPEED, 0, "set to 0 with load line disabled")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SPEEDUP_SPEED, 0, "set to 0 with load line disabled")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_BANG_OFF_ERR_THRESHOLD, 5, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_BANG_OFF_ERR_THRESHOLD, 5, 10, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_ASSIST_REF_ADJ, 2, 4, "normal range")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_ASSIST_REF_ADJ, 2, 5, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_P_ACTIVE_PSI, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_AUTO_PS_MODE, 0, "Set to 0 to disable automatic DE mode")
        CheckRegisterRange(M2RegisterList.M2.LOOP_1_BANG_OFF_ERR_TURNOFF, 3, 7, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_HSPB_TH, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_P_ACTIVE_PSI, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_AUTO_PS_MODE, 0, "Set to 0 to disable automatic DE mode")
        CheckRegisterRange(M2RegisterList.M2.LOOP_2_BANG_OFF_ERR_TURNOFF, 3, 7, "normal range")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_HSPB_TH, 0, "Usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_LL_EN, 0, "Load line is disabled in Memory VR")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_LL_EN, 0, "Load line is disabled in Memory VR")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SPEEDUP_MAX, 0, "Set to 0 when load line is disabled")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SPEEDUP_MAX, 0, "Set to 0 when load line is disabled")
        CheckRegisterValue(M2RegisterList.M2.PSI_OCP_MODE, 1, "enable all phases with PS1 OCP")
        CheckRegisterValue(M2RegisterList.M2.PHASE_DOUBLE_CONFIGURATION, 0, "set to 0 for no phase doubling")
        CheckRegisterValue(M2RegisterList.M2.AMD_AUTO_MODE, 0, "set to 0 in INTEL MODE")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_CI_MODE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_CI_MODE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_SR_SLOW, 1, "1/4 fast ")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_SR_SLOW, 1, "1/4 fast ")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_BODY_DIODE_ENABLE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_BODY_DIODE_ENABLE, 0, "Always set to 0")
        CheckRegisterValue(M2RegisterList.M2.VCPU_HIGH_RELEASE_EN, 1, "Always set 1")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_PHASE_FAULT_ENABLE, 1, "set to 1 to enable ")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_PHASE_FAULT_ENABLE, 1, "set to 1 to enable ")
        CheckRegisterValue(M2RegisterList.M2.TELEMETRY_BW, 1, "set to 1 for 29Hz BW")
        CheckRegisterValue(M2RegisterList.M2.TCO_DELAY_MODE, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.ALERT_AT_STARTUP, 0, "set to 0 to mask all faults at start-up")
        CheckRegisterValue(M2RegisterList.M2.LOOP_1_CURRENT_OFFSET, 0, "usually set to 0")
        CheckRegisterValue(M2RegisterList.M2.LOOP_2_CURRENT_OFFSET, 0, "usually set to 0")
    End Sub

    ''' <summary>
    ''' Exact-match check. It reads the register of the device at SelectedDeviceIndex through
    ''' GetRegisterValue. If the reading differs from correctValue, it appends a finding whose
    ''' suggested value is correctValue itself.
    ''' </summary>
    Private Sub CheckRegisterValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        Dim iValue As Integer
        Dim sCheck As GlobalVariables.stCheckerList

        iValue = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, register)
        If iValue <> correctValue Then
            sCheck = New GlobalVariables.stCheckerList
            sCheck.Register = register
            sCheck.Value = iValue
            ' Converting to text and back yields the same integer, so NewValue equals
            ' correctValue.
            sCheck.NewValue = CInt(correctValue.ToString)
            sCheck.Explained = reason
            ' The mark column starts empty, so the row can be toggled to X for btnFixX_Click and
            ' is included by btnFixAll_Click.
            sCheck.Warning = ""

            ' Appends at the current count and then advances it. CheckerList must already have
            ' room for as many findings as a profile can produce, up to one per call, since
            ' nothing here grows it.
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList) = sCheck
            GlobalVariables.TotalCheckerList = GlobalVariables.TotalCheckerList + 1
        End If

    End Sub

    ''' <summary>
    ''' Inclusive range check, so min and max themselves pass. A failing reading is listed with the
    ''' midpoint (min + max) \ 2, rounded down by integer division: 25 and 35 give 30, and 2 and 5
    ''' give 3.
    ''' </summary>
    Private Sub CheckRegisterRange(ByVal register As stRegisterList, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim iValue As Integer
        Dim sCheck As GlobalVariables.stCheckerList
        iValue = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, register)
        ' Or evaluates both comparisons, and either one alone marks the reading as out of range.
        If iValue < min Or iValue > max Then
            sCheck = New GlobalVariables.stCheckerList
            sCheck.Register = register
            sCheck.Value = iValue
            ' The string round trip leaves the midpoint unchanged.
            sCheck.NewValue = CInt(CStr(((min + max) \ 2)))
            sCheck.Explained = reason
            sCheck.Warning = ""

            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList) = sCheck
            GlobalVariables.TotalCheckerList = GlobalVariables.TotalCheckerList + 1
        End If
    End Sub


    ''' <summary>
    ''' Passes when the reading equals value or lies within min to max inclusive. It lists the
    ''' register only when both tests fail.
    ''' </summary>
    Private Sub CheckValueOrRange(ByVal register As stRegisterList, ByVal value As Integer, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim iValue As Integer
        Dim sCheck As GlobalVariables.stCheckerList
        iValue = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, register)

        ' For value 0 and bounds 10 to 15, a reading of 0 makes iValue <> value False, so no row
        ' is added. A reading of 12 fails the first test but is in range, so no row. A reading of
        ' 20 fails both tests and is listed.
        If iValue <> value And (iValue < min Or iValue > max) Then
            sCheck = New GlobalVariables.stCheckerList
            sCheck.Register = register
            sCheck.Value = iValue

            ' The suggestion comes from the range alone, so a listed register is pointed to 12 for
            ' bounds 10 to 15 rather than to the exact value.
            sCheck.NewValue = CInt(CStr(((min + max) \ 2)))

            sCheck.Explained = reason
            sCheck.Warning = ""

            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList) = sCheck
            GlobalVariables.TotalCheckerList = GlobalVariables.TotalCheckerList + 1
        End If
    End Sub

    ''' <summary>
    ''' Records each column's starting width as a share of the list width, then enables resizing. A
    ''' 100-pixel column in a 700-pixel list is stored as 100 / 700, about 0.143.
    ''' </summary>
    Private Sub M2Checker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To lvwChecker.Columns.Count - 1
            columnWidthCoefficient(i) = CSng(lvwChecker.Columns(i).Width / lvwChecker.Size.Width)
        Next
        ' Set only after the ratios exist, so SizeChanged rescales with real values.
        formLoaded = True
    End Sub

    ''' <summary>
    ''' Scales every column to keep the share it had at Load. A column stored as 100 / 700 becomes
    ''' 150 pixels when the list is widened to 1050 pixels.
    ''' </summary>
    Private Sub lvwChecker_SizeChanged(sender As System.Object, e As System.EventArgs) Handles lvwChecker.SizeChanged
        If formLoaded = True Then
            For i As Integer = 0 To lvwChecker.Columns.Count - 1
                ' One ratio is read per column, so the ratio array has to cover every column of
                ' the list.
                lvwChecker.Columns(i).Width = CInt(columnWidthCoefficient(i) * lvwChecker.Size.Width)
            Next
        End If
    End Sub

End Class
