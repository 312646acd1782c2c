''' <summary>
''' Checks a device's register settings against fixed rules and lets the user write the suggested
''' values back to the device. btnCheck_Click resets the shared TotalCheckerList count. It then runs
''' the common checks, the loop checks and the checks for the chosen mode, picking the set by the
''' device's silicon version. CheckRegisterValue, CheckRegisterRange and CheckValueOrRange each read
''' one register, and on a mismatch append an entry to the shared CheckerList array. The entries
''' become lvwChecker rows numbered from 1, and that number maps each row back to its CheckerList
''' index. Clicking a row toggles an X in its last column; the Fix buttons write the stored
''' suggestions for marked or unmarked rows and, when i2cOK is 2, call i2cWriteAcadiaDevice and
''' report its result in tssMessage.
''' </summary>
Public Class EvsanorChecker

    ''' <summary>
    ''' Set by btnCheck_Click to the name of the mode whose check set ran last. It keeps its old
    ''' value when no mode radio button matches the silicon version's branch.
    ''' </summary>
    Private Mode As String
    ''' <summary>
    ''' Field initializers run when the form is constructed, before the constructor body, so both
    ''' ICC max values are read once for the device selected at that moment. Later clicks of Check
    ''' reuse them, and the R0 and R1 check paths share them. l1IccMax drives the IMON_MAX_CODE
    ''' bands and the first loop's phase-limit rule.
    ''' </summary>
    Private l1IccMax As Integer = GetWordRegisterValue(SelectedDeviceIndex, Evsanor.L0_ICC_MAX)
    ''' <summary>
    ''' l2IccMax feeds only the second loop's phase-limit rule in CheckLoopforAllMode and
    ''' CheckLoopforAllModeR1.
    ''' </summary>
    Private l2IccMax As Integer = GetWordRegisterValue(SelectedDeviceIndex, Evsanor.L1_ICC_MAX)

#Region "Check List Subs"

    ''' <summary>
    ''' Rebuilds the findings from scratch: the check helpers append to CheckerList, and the entries
    ''' are then turned into lvwChecker rows. Row numbers follow call order: common checks first,
    ''' then loop checks, then the mode set.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        ' The check helpers write at CheckerList(TotalCheckerList) and then advance it, so
        ' resetting to 0 makes this run overwrite earlier findings from index 0. Entries beyond
        ' the new count stay in the array but are not shown.
        TotalCheckerList = 0
        ' A silicon version other than R0 or R1 runs no checks, so the list below comes out empty.
        Select Case Device(SelectedDeviceIndex).SiliconVersion
            Case EnumFirmwareVersion.R0
                ' The common and loop checks run for every R0 mode before the mode-specific set,
                ' so their rows come first.
                CheckCommonforAllMode()
                CheckLoopforAllMode()
                ' Only one mode set runs, chosen by the first checked radio button. If none is
                ' checked, only the common and loop rows appear and Mode is left unchanged.
                If radIntelVR13.Checked Then
                    CheckIntelVR13Mode()
                    Me.Mode = "VR13"
                ElseIf radIntelIMVP8.Checked Then
                    CheckIMVP8Mode()
                    Me.Mode = "IMVP8"
                ElseIf radIntelMpol.Checked Then
                    CheckIntelMPOLMode()
                    Me.Mode = "MPOL"
                End If
            Case EnumFirmwareVersion.R1
                ' The R1 branch uses the AcadiaR1 register definitions and has no MPOL case. A
                ' checked MPOL button under R1 therefore adds no mode rows; New hides that button
                ' for R1.
                CheckCommonforAllModeR1()
                CheckLoopforAllModeR1()
                If radIntelVR13.Checked Then
                    CheckIntelVR13ModeR1()
                    Me.Mode = "VR13"
                ElseIf radIntelIMVP8.Checked Then
                    CheckIMVP8ModeR1()
                    Me.Mode = "IMVP8"
                End If
        End Select

        Dim i As Integer

        Dim itmX As ListViewItem
        Dim strAddress As String
        Dim Mysubitem1 As String
        Dim Mysubitem2 As String

        Dim palette() As Color = {Color.White, Color.LightGray}

        ' Clearing before the loop keeps rows from an earlier Check from mixing with the new
        ' CheckerList indices.
        lvwChecker.Items.Clear()
        For i = 0 To (TotalCheckerList - 1)
            ' The row text is the 1-based position in CheckerList, and the Fix buttons subtract 1
            ' from it to find the entry again.
            itmX = lvwChecker.Items.Add(CStr(i + 1))
            itmX.SubItems.Add(CheckerList(i).Register.Name)
            ' Hex gives the address without a prefix, so an address of 26 shows as "x1A".
            strAddress = Hex(CheckerList(i).Register.Address)
            ' The bit span counts Offset down from bit 7. Offset 2 with Length 3 gives 7-2=5 and
            ' 8-2-3=3, shown as "[5:3]"; Offset 0 with Length 8 gives "[7:0]".
            Mysubitem1 = CStr(7 - CheckerList(i).Register.Offset)
            Mysubitem2 = CStr(8 - CheckerList(i).Register.Offset - CheckerList(i).Register.Length)
            itmX.SubItems.Add("x" & strAddress & "[" & Mysubitem1 & ":" & Mysubitem2 & "]")
            ' Column 3 shows the value read from the register and column 4 the suggestion. For
            ' range checks the suggestion is the midpoint, not the only value that passes.
            itmX.SubItems.Add(CStr(CheckerList(i).Value))
            itmX.SubItems.Add(CStr(CheckerList(i).NewValue))
            itmX.SubItems.Add(CheckerList(i).Explained)
            ' Column 6 holds the mark that lvwChecker_click toggles and the Fix buttons test. The
            ' check helpers store Warning as an empty string, so new rows start unmarked.
            itmX.SubItems.Add(CheckerList(i).Warning)
            ' i Mod 2 gives white for even i and light grey for odd i, so rows 1, 3, 5 are white
            ' and rows 2, 4, 6 grey.
            itmX.SubItems(0).BackColor = palette(i Mod 2)
        Next

    End Sub

    ''' <summary>
    ''' Writes the suggested value of every row marked "X", then sends the result to the device when
    ''' the link state allows.
    ''' </summary>
    Private Sub btnFixX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixX.Click
        ' An orange status back colour marks a run in progress. A click that arrives while it is
        ' orange does nothing, and the colour goes back to white at the end.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."

            Dim i As Integer
            For Each item As ListViewItem In lvwChecker.Items
                ' Only rows the user marked with X are written; blank rows are skipped.
                If item.SubItems(6).Text = "X" Then
                    ' item.Text converts to a number in the subtraction, so row "5" maps to
                    ' CheckerList(4). The index comes from the row text, not the row position, so
                    ' the mapping needs CheckerList to still hold the entries the rows were built
                    ' from.
                    i = CInt(item.Text - 1)
                    ' NewValue holds the suggestion as text, as the check helpers stored it.
                    UpdateWordRegisterValue(SelectedDeviceIndex, CheckerList(i).Register, CheckerList(i).NewValue)
                End If
            Next
            ' The write call runs only when i2cOK is 2. Any other value skips it and sets the
            ' message straight to Ready.
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                Dim iReturn As Integer = i2cWriteAcadiaDevice()
                ' The return code picks the message: 0 shows Ready in black, -1 the cable message
                ' in red, and any other value the power and i2c message in red.
                If iReturn = 0 Then
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf iReturn = -1 Then
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
                End If
            Else
                tssMessage.Text = "Ready"
            End If
            ' Restoring white clears the busy marker, so the Fix buttons respond again.
            tssMessage.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Like btnFixX_Click, but writes every row whose mark is not "W". Both blank and X rows are
    ''' written.
    ''' </summary>
    Private Sub btnFixAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixAll.Click
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."

            Dim i As Integer
            For Each item As ListViewItem In lvwChecker.Items
                ' The test excludes only "W", so a row the user unmarked is still written. The
                ' check helpers here do not set "W".
                If item.SubItems(6).Text <> "W" Then
                    i = CInt(item.Text - 1)
                    UpdateWordRegisterValue(SelectedDeviceIndex, CheckerList(i).Register, CheckerList(i).NewValue)
                End If
            Next
            ' The write call and its status messages follow the same rules as in btnFixX_Click.
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                Dim iReturn As Integer = i2cWriteAcadiaDevice()
                If iReturn = 0 Then
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf iReturn = -1 Then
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
        End If
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles the mark on the first selected row between X and blank, so it is included in or left
    ''' out of Fix X. Any other text in column 6, such as "W", is left as it is.
    ''' </summary>
    Private Sub lvwChecker_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwChecker.Click
        If lvwChecker.SelectedItems.Count > 0 Then
            Dim selectedItem As ListViewItem = lvwChecker.SelectedItems(0)

            If selectedItem.SubItems(6).Text = "X" Then
                selectedItem.SubItems(6).Text = ""
            ElseIf selectedItem.SubItems(6).Text = "" Then
                selectedItem.SubItems(6).Text = "X"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills lvwChecker from whatever CheckerList and TotalCheckerList already hold when the form
    ''' opens, using the same columns as btnCheck_Click. No checks are run here.
    ''' </summary>
    Private Sub ConfigurationChecker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        Dim itmX As ListViewItem
        Dim strAddress As String
        Dim Mysubitem1 As String
        Dim Mysubitem2 As String

        Dim palette() As Color = {Color.White, Color.LightGray}

        ' With TotalCheckerList at 0 the loop body never runs and the list stays empty.
        For i = 0 To (TotalCheckerList - 1)
            itmX = lvwChecker.Items.Add(CStr(i + 1))
            itmX.SubItems.Add(CheckerList(i).Register.Name)
            strAddress = Hex(CheckerList(i).Register.Address)
            Mysubitem1 = CStr(7 - CheckerList(i).Register.Offset)
            Mysubitem2 = CStr(8 - CheckerList(i).Register.Offset - CheckerList(i).Register.Length)
            itmX.SubItems.Add("x" & strAddress & "[" & Mysubitem1 & ":" & Mysubitem2 & "]")
            itmX.SubItems.Add(CStr(CheckerList(i).Value))
            itmX.SubItems.Add(CStr(CheckerList(i).NewValue))
            itmX.SubItems.Add(CheckerList(i).Explained)
            ' Column 6 is set blank here rather than from Warning, so every loaded row starts
            ' unmarked.
            itmX.SubItems.Add("")
            itmX.SubItems(0).BackColor = palette(i Mod 2)
        Next
    End Sub

#End Region

#Region "Check Subs"

    ''' <summary>
    ''' R0 checks that apply in every mode. Most of them fire only when the current value is clearly
    ''' wrong, and then suggest a fixed replacement.
    ''' </summary>
    Private Sub CheckCommonforAllMode()
        Dim myAddress As Integer = GetWordRegisterValue(SelectedDeviceIndex, Acadia.I2C_DEVICE_ADDR)
        ' The first two tests together cover 0 through 8. With 0x37 the test matches and 0x10 is
        ' suggested; 0x09 or 0x10 match nothing and no row is added.
        If myAddress = 0 Or (myAddress > 0 And myAddress < &H9) Or myAddress = &HC Or myAddress = &H28 Or myAddress = &H37 Or myAddress = &H61 Or (myAddress >= &H78 And myAddress <= &H7F) Then
            ' A reserved value that matched above differs from 0x10, so CheckRegisterValue finds a
            ' mismatch on its own read and adds the row.
            CheckRegisterValue(Acadia.I2C_DEVICE_ADDR, &H10, "Do not used the reserved address: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F).")
        End If
        Dim myAddress2 As Integer = GetWordRegisterValue(SelectedDeviceIndex, Acadia.I2C_HIGH_SPEED_MODE)
        ' The expected delay depends on the high-speed setting: 1 expects a delay of 0, and any
        ' other value expects 1.
        If myAddress2 = 1 Then
            CheckRegisterValue(Acadia.I2C_ADD_DATA_DELAY, 0, "Set to a '1' unless i2c_high_speed_mode is set to '1' (high speed) else set to '0'.")
        Else
            CheckRegisterValue(Acadia.I2C_ADD_DATA_DELAY, 1, "Set to a '1' unless i2c_high_speed_mode is set to '1' (high speed) else set to '0'.")
        End If
        Dim myAddress3 As Integer = GetWordRegisterValue(SelectedDeviceIndex, Acadia.PMB_DEVICE_ADDR)
        ' Only 0 is flagged; any non-zero address passes and 0x40 is the suggestion.
        If myAddress3 = 0 Then
            CheckRegisterValue(Acadia.PMB_DEVICE_ADDR, &H40, "Cannot be set to 0x00.")
        End If

        ' The band of l1IccMax fixes the expected code. For 100 it falls in 64 To 127, so
        ' IMON_MAX_CODE must read 2; 31 or less matches no case and the code is not checked.
        Select Case l1IccMax
            Case 32 To 63 ' for >31
                CheckRegisterValue(Acadia.IMON_MAX_CODE, 1, "IMON_MAX_CODE should be greater than Loop1 ICC MAX.")
            Case 64 To 127 ' for >63
                CheckRegisterValue(Acadia.IMON_MAX_CODE, 2, "IMON_MAX_CODE should be greater than Loop1 ICC MAX.")
            Case Is >= 128 ' for >127
                CheckRegisterValue(Acadia.IMON_MAX_CODE, 3, "IMON_MAX_CODE should be greater than Loop1 ICC MAX.")
        End Select

        Dim myAddress4 As Integer = GetWordRegisterValue(SelectedDeviceIndex, Acadia.PIN_ALERT_THRESH)
        ' Only a zero threshold is flagged, with 5 as the suggestion.
        If myAddress4 = 0 Then
            CheckRegisterValue(Acadia.PIN_ALERT_THRESH, 5, "Cannot be 0.")
        End If
    End Sub

    ''' <summary>
    ''' R1 counterpart of CheckCommonforAllMode, using AcadiaR1 definitions. It has the same
    ''' reserved-address, PMB-address and IMON bands, and no PIN_ALERT_THRESH check.
    ''' </summary>
    Private Sub CheckCommonforAllModeR1()
        Dim myAddress As Integer = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.I2C_DEVICE_ADDR)
        If myAddress = 0 Or (myAddress > 0 And myAddress < &H9) Or myAddress = &HC Or myAddress = &H28 Or myAddress = &H37 Or myAddress = &H61 Or (myAddress >= &H78 And myAddress <= &H7F) Then
            CheckRegisterValue(AcadiaR1.I2C_DEVICE_ADDR, &H10, "Do not used the reserved address: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F).")
        End If
        ' On R1 the value of I2C_ADD_DIN_HOLD picks the expected I2C_ADD_DOUT_HOLD: 1 expects 0,
        ' and anything else expects 1.
        Dim myAddress2 As Integer = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.I2C_ADD_DIN_HOLD)
        If myAddress2 = 1 Then
            CheckRegisterValue(AcadiaR1.I2C_ADD_DOUT_HOLD, 0, "Set to a '1' unless i2c_high_speed_mode is set to '1' (high speed) else set to '0'.")
        Else
            CheckRegisterValue(AcadiaR1.I2C_ADD_DOUT_HOLD, 1, "Set to a '1' unless i2c_high_speed_mode is set to '1' (high speed) else set to '0'.")
        End If
        Dim myAddress3 As Integer = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.PMB_DEVICE_ADDR)
        If myAddress3 = 0 Then
            CheckRegisterValue(AcadiaR1.PMB_DEVICE_ADDR, &H40, "Cannot be set to 0x00.")
        End If

        ' Uses the same l1IccMax bands as the R0 version.
        Select Case l1IccMax
            Case 32 To 63 ' for >31
                CheckRegisterValue(AcadiaR1.IMON_MAX_CODE, 1, "IMON_MAX_CODE should be greater than Loop1 ICC MAX.")
            Case 64 To 127 ' for >63
                CheckRegisterValue(AcadiaR1.IMON_MAX_CODE, 2, "IMON_MAX_CODE should be greater than Loop1 ICC MAX.")
            Case Is >= 128 ' for >127
                CheckRegisterValue(AcadiaR1.IMON_MAX_CODE, 3, "IMON_MAX_CODE should be greater than Loop1 ICC MAX.")
        End Select

    End Sub

    ''' <summary>
    ''' R0 per-loop current-limit checks for both loops. Loop index 0 is compared with l1IccMax and
    ''' loop index 1 with l2IccMax.
    ''' </summary>
    Private Sub CheckLoopforAllMode()
        Dim myData As Integer

        ' Phase counts are refreshed before LoopNumber(0) and LoopNumber(1) are read, so the
        ' division below uses current counts.
        Call UpdatePhaseCount(SelectedDeviceIndex)
        Dim l1Phases As Integer = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        Dim l2Phases As Integer = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases

        ' Each limit is read once for the comparison; CheckRegisterValue reads it again when a row
        ' may be added.
        myData = GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_PHASE_CURRENT_LIMIT)
        ' Rule: the per-phase limit must be at least 1.5 * ICC max / phases. The right side is a
        ' Double, so the register value is compared with the unrounded quotient. Example: ICC max
        ' 100 on 4 phases gives 37.5, so a value of 37 is flagged. Passing the quotient to the
        ' Integer parameter rounds it to the nearest whole number, with halves going to the even
        ' neighbour, so the suggestion is 38. A loop with no phases skips the check.
        If (l1Phases > 0 AndAlso myData < (l1IccMax * 1.5 / l1Phases)) Then
            CheckRegisterValue(Acadia.L0_PHASE_CURRENT_LIMIT, (l1IccMax * 1.5 / l1Phases), "Check that the value is at least 1.5*Icc_max/#Phases so that at initial bring up, the PPCL does not get falsely tripped.")
        End If

        myData = GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_PHASE_CURRENT_LIMIT)
        ' Same rule for the second loop, using l2IccMax and l2Phases, and skipped when that loop
        ' has no phases.
        If (l2Phases > 0 AndAlso myData < (l2IccMax * 1.5 / l2Phases)) Then
            CheckRegisterValue(Acadia.L1_PHASE_CURRENT_LIMIT, (l2IccMax * 1.5 / l2Phases), "Check that the value is at least 1.5*Icc_max/#Phases so that at initial bring up, the PPCL does not get falsely tripped.")
        End If

        myData = GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_PSI_OC_LIMIT)
        ' Values up to 20 pass; 21 or more adds a row suggesting 20.
        If myData > 20 Then
            CheckRegisterValue(Acadia.L0_PSI_OC_LIMIT, 20, "Check that psi_oc_limit is less than 40A.")
        End If
        myData = GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_PSI_OC_LIMIT)
        If myData > 20 Then
            CheckRegisterValue(Acadia.L1_PSI_OC_LIMIT, 20, "Check that psi_oc_limit is less than 40A.")
        End If
    End Sub

    ''' <summary>
    ''' R1 counterpart of CheckLoopforAllMode, with the same rules on AcadiaR1 definitions.
    ''' </summary>
    Private Sub CheckLoopforAllModeR1()
        Dim myData As Integer

        Call UpdatePhaseCount(SelectedDeviceIndex)
        Dim l1Phases As Integer = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        Dim l2Phases As Integer = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases

        myData = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_PHASE_CURRENT_LIMIT)
        ' The quotient can round back to the current value. ICC max 60 on 8 phases gives 11.25, so
        ' a value of 11 fails this test. CheckRegisterValue then receives the rounded 11, finds it
        ' equal, and adds no row.
        If (l1Phases > 0 AndAlso myData < (l1IccMax * 1.5 / l1Phases)) Then
            CheckRegisterValue(AcadiaR1.L0_PHASE_CURRENT_LIMIT, (l1IccMax * 1.5 / l1Phases), "Check that the value is at least 1.5*Icc_max/#Phases so that at initial bring up, the PPCL does not get falsely tripped.")
        End If

        myData = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_PHASE_CURRENT_LIMIT)
        If (l2Phases > 0 AndAlso myData < (l2IccMax * 1.5 / l2Phases)) Then
            CheckRegisterValue(AcadiaR1.L1_PHASE_CURRENT_LIMIT, (l2IccMax * 1.5 / l2Phases), "Check that the value is at least 1.5*Icc_max/#Phases so that at initial bring up, the PPCL does not get falsely tripped.")
        End If

        myData = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_PSI_OC_LIMIT)
        If myData > 20 Then
            CheckRegisterValue(AcadiaR1.L0_PSI_OC_LIMIT, 20, "Check that psi_oc_limit is less than 40A.")
        End If
        myData = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_PSI_OC_LIMIT)
        ' As on R0, only values above 20 are flagged.
        If myData > 20 Then
            CheckRegisterValue(AcadiaR1.L1_PSI_OC_LIMIT, 20, "Check that psi_oc_limit is less than 40A.")
        End If
    End Sub

    ''' <summary>
    ''' R0 VR13 rule set. Most entries expect one exact value; the feedback parameters accept
    ''' ranges, and VBOOT and VMAX depend on each loop's VID step setting.
    ''' </summary>
    Private Sub CheckIntelVR13Mode()

        ' Global enables and protection settings, checked against fixed values.
        CheckRegisterValue(Acadia.VCPU_HIGH_RELEASE_EN, 1, "Prefer this is set to '1'")
        CheckRegisterValue(Acadia.VCC_UV_EN, 1, "VCC UVLO should be enabled to prevent unpredictable operating states")
        CheckRegisterValue(Acadia.FIXED_OVP_THRESH, 0, "This should be set to 0 (2.6V) for VR13")
        CheckRegisterValue(Acadia.INTEL_MPOL_MODE, 0, "For Memory only")
        CheckRegisterValue(Acadia.DELAY_OCP, 0, "Always set to 0")
        CheckRegisterValue(Acadia.VRHOT_MODE, 0, "Default is 0, but check that it is never 2 as this function is not supported with delay_ocp = 0.")
        CheckRegisterValue(Acadia.SVID_HYSTERESIS_EN, 1, "Always set to 1")
        CheckRegisterValue(Acadia.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")

        CheckRegisterValue(Acadia.SVID_TIMEOUT_VALUE, 6, "set to default of 6 always")
        CheckRegisterValue(Acadia.SVID_AUTO_ALERT, 0, "always set to 0")
        CheckRegisterValue(Acadia.SVID_POWER_STATE_READ_MODE, 1, "always set to 1")
        CheckRegisterValue(Acadia.SVID_DISABLE_PS_IN_DVID, 1, "Always ignore")
        CheckRegisterValue(Acadia.MPOL_INTERFACE_MODE, 0, "Only enable in MPOL Mode")
        CheckRegisterValue(Acadia.IMVP8_MODE, 0, "Only enable in IMVP8 Mode")
        ' The mode flags must match the chosen mode: VR13 on, IMVP8 and MPOL interface off.
        CheckRegisterValue(Acadia.VR13_MODE, 1, "Only enable in VR13 Mode")
        CheckRegisterValue(Acadia.VR125_LOOP_2_ADDR_ACTIVE, 0, "only set to 1 if in VR12.5 MODE and need loop2 address")
        CheckRegisterValue(Acadia.VR125_MODE_NVM, 0, "only set to 1 if in VR12.5 mode")
        CheckRegisterValue(Acadia.PS3_SLOW_CLK_DISABLE, 0, "Always 0")
        CheckRegisterValue(Acadia.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "only set to 0 to disable ISENSE AMP on phase 1 in PS3")
        CheckRegisterValue(Acadia.PS4_ACK_RESPONSE, 0, "Always 0")
        CheckRegisterValue(Acadia.PS4_ALLOW_LSADC_SHUTDOWN, 0, "Always 0")
        CheckRegisterValue(Acadia.PS4_DVID_OR_DECAY, 0, "Always 0")
        CheckRegisterValue(Acadia.PS4_ENABLE, 0, "Always 0")
        CheckRegisterValue(Acadia.PS4_ALLOW_SLEEP_MODE, 0, "Always 0")

        CheckRegisterValue(Acadia.PMB_MFR_ID, 4952, "ASCII IR")
        CheckRegisterValue(Acadia.PMB_SALERT_DISABLE, 0, "Only set to 1 if PMBUS ALERT is not used")
        CheckRegisterValue(Acadia.PMB_PEC_MODE, 0, "Always set to 0 for automatic mode")

        ' Loop-local SVID addresses are expected as 0 for the first loop and 1 for the second.
        CheckRegisterValue(Acadia.SVID_LOCAL_ADDR_1, 0, "loop 1 is usually set to 0 in CPU mode")
        CheckRegisterValue(Acadia.SVID_LOCAL_ADDR_2, 1, "loop 2 is usually set to 1 in CPU mode")

        CheckRegisterValue(Acadia.D2P_SVID_ALL_LVT_THRESH, 1, "Always 1")
        CheckRegisterValue(Acadia.D2P_ENABLE_LVT_THRESH, 1, "Always 1")

        ' All 16 current-sense power-down inputs are expected to read 0.
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT8, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT0, 0, "Always 0")

        ' The per-loop settings come in L0/L1 pairs that expect the same value for both loops.
        CheckRegisterValue(Acadia.L0_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L1_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L0_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L1_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L0_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(Acadia.L1_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(Acadia.L0_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L1_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L0_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        CheckRegisterValue(Acadia.L1_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        CheckRegisterValue(Acadia.L0_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(Acadia.L1_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(Acadia.L0_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L1_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L0_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L1_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L0_SVID_SLEW_RATE_SLOW, 1, "1/4 Fast")
        CheckRegisterValue(Acadia.L1_SVID_SLEW_RATE_SLOW, 1, "1/4 Fast")
        CheckRegisterValue(Acadia.L0_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")
        CheckRegisterValue(Acadia.L1_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")

        ' Out-of-range values get the midpoint as the suggestion: 0 to 8 suggests 4, and 2 to 5
        ' suggests 3 by integer division.
        CheckRegisterRange(Acadia.L0_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(Acadia.L1_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(Acadia.L0_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterRange(Acadia.L1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")

        ' FC_P passes at exactly 0 or anywhere from 6 to 10. A value of 3 or 11 gets the
        ' suggestion 8.
        CheckValueOrRange(Acadia.L0_FC_P, 0, 6, 10, "0 will disable, normal range for ATA_P is 6-10h")
        CheckValueOrRange(Acadia.L1_FC_P, 0, 6, 10, "0 will disable, normal range for ATA_P is 6-10h")

        CheckRegisterValue(Acadia.L0_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L1_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L0_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L1_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L0_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L1_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L0_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(Acadia.L1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(Acadia.L0_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(Acadia.L1_C_COMP_UVP_EN, 1, "Always 1")

        ' Only 9 and 10 pass, and (9+10)\2 makes 9 the suggestion.
        CheckRegisterRange(Acadia.L0_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")
        CheckRegisterRange(Acadia.L1_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")

        CheckRegisterValue(Acadia.L0_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L1_FC_SLOPE_TH, 1, "Always set to 1")

        ' A VID step select of 1 expects VBOOT 121; any other value expects 151. The step select
        ' is read but not itself checked in this mode.
        If GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_VID_STEP_SEL) = 1 Then
            CheckRegisterValue(Acadia.L0_SVID_VBOOT, 121, "1.7V")
        Else : CheckRegisterValue(Acadia.L0_SVID_VBOOT, 151, "1V")
        End If
        If GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_VID_STEP_SEL) = 1 Then
            CheckRegisterValue(Acadia.L1_SVID_VBOOT, 121, "1.7V")
        Else : CheckRegisterValue(Acadia.L1_SVID_VBOOT, 151, "1V")
        End If

        ' VMAX follows the same step select: 1 expects 13, otherwise 10.
        If GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_VID_STEP_SEL) = 1 Then
            CheckRegisterValue(Acadia.L0_VMAX_VALUE, 13, "VR13 (10mV) = 2.315V")
        Else : CheckRegisterValue(Acadia.L0_VMAX_VALUE, 10, "VR13 (5mV) = 1.955V")
        End If
        If GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_VID_STEP_SEL) = 1 Then
            CheckRegisterValue(Acadia.L1_VMAX_VALUE, 13, "VR13 (10mV) = 2.315V")
        Else : CheckRegisterValue(Acadia.L1_VMAX_VALUE, 10, "VR13 (5mV) = 1.955V")
        End If

    End Sub

    ''' <summary>
    ''' R1 VR13 rule set. It matches the R0 set on AcadiaR1 definitions, without INTEL_MPOL_MODE or
    ''' MPOL_INTERFACE_MODE, and adds both SVID all-call addresses expected as 1.
    ''' </summary>
    Private Sub CheckIntelVR13ModeR1()

        CheckRegisterValue(AcadiaR1.VCPU_HIGH_RELEASE_EN, 1, "Prefer this is set to '1'")
        CheckRegisterValue(AcadiaR1.VCC_UV_EN, 1, "VCC UVLO should be enabled to prevent unpredictable operating states")
        CheckRegisterValue(AcadiaR1.FIXED_OVP_THRESH, 0, "This should be set to 0 (2.6V) for VR13")
        CheckRegisterValue(AcadiaR1.DELAY_OCP, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1.VRHOT_MODE, 0, "Default is 0, but check that it is never 2 as this function is not supported with delay_ocp = 0.")
        CheckRegisterValue(AcadiaR1.SVID_HYSTERESIS_EN, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")

        CheckRegisterValue(AcadiaR1.SVID_TIMEOUT_VALUE, 6, "set to default of 6 always")
        CheckRegisterValue(AcadiaR1.SVID_AUTO_ALERT, 0, "always set to 0")
        CheckRegisterValue(AcadiaR1.SVID_POWER_STATE_READ_MODE, 1, "always set to 1")
        CheckRegisterValue(AcadiaR1.SVID_DISABLE_PS_IN_DVID, 1, "Always ignore")
        CheckRegisterValue(AcadiaR1.IMVP8_MODE, 0, "Only enable in IMVP8 Mode")
        CheckRegisterValue(AcadiaR1.VR13_MODE, 1, "Only enable in VR13 Mode")
        CheckRegisterValue(AcadiaR1.VR125_LOOP_2_ADDR_ACTIVE, 0, "only set to 1 if in VR12.5 MODE and need loop2 address")
        CheckRegisterValue(AcadiaR1.VR125_MODE_NVM, 0, "only set to 1 if in VR12.5 mode")
        CheckRegisterValue(AcadiaR1.PS3_SLOW_CLK_DISABLE, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "only set to 0 to disable ISENSE AMP on phase 1 in PS3")
        CheckRegisterValue(AcadiaR1.PS4_ACK_RESPONSE, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.PS4_ALLOW_LSADC_SHUTDOWN, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.PS4_DVID_OR_DECAY, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.PS4_ENABLE, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.PS4_ALLOW_SLEEP_MODE, 0, "Always 0")

        CheckRegisterValue(AcadiaR1.PMB_MFR_ID, 4952, "ASCII IR")
        CheckRegisterValue(AcadiaR1.PMB_SALERT_DISABLE, 0, "Only set to 1 if PMBUS ALERT is not used")
        CheckRegisterValue(AcadiaR1.PMB_PEC_MODE, 0, "Always set to 0 for automatic mode")
        ' These all-call checks appear only in the R1 sets and the MPOL set; the R0 VR13 and IMVP8
        ' sets do not check them.
        CheckRegisterValue(AcadiaR1.SVID_ALLCALL_ADDR_1, 1, "Default ALLCALL for CPU is F")
        CheckRegisterValue(AcadiaR1.SVID_ALLCALL_ADDR_2, 1, "Default ALLCALL for CPU is F")
        CheckRegisterValue(AcadiaR1.SVID_LOCAL_ADDR_1, 0, "loop 1 is usually set to 0 in CPU mode")
        CheckRegisterValue(AcadiaR1.SVID_LOCAL_ADDR_2, 1, "loop 2 is usually set to 1 in CPU mode")

        CheckRegisterValue(AcadiaR1.D2P_SVID_ALL_LVT_THRESH, 1, "Always 1")
        CheckRegisterValue(AcadiaR1.D2P_ENABLE_LVT_THRESH, 1, "Always 1")

        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT8, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT0, 0, "Always 0")

        CheckRegisterValue(AcadiaR1.L0_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.L1_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.L0_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.L1_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.L0_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(AcadiaR1.L1_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(AcadiaR1.L0_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.L1_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.L0_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        CheckRegisterValue(AcadiaR1.L1_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        CheckRegisterValue(AcadiaR1.L0_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(AcadiaR1.L1_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(AcadiaR1.L0_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1.L1_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1.L0_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1.L1_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1.L0_SVID_SLEW_RATE_SLOW, 1, "1/4 Fast")
        CheckRegisterValue(AcadiaR1.L1_SVID_SLEW_RATE_SLOW, 1, "1/4 Fast")
        CheckRegisterValue(AcadiaR1.L0_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")
        CheckRegisterValue(AcadiaR1.L1_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")

        CheckRegisterRange(AcadiaR1.L0_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(AcadiaR1.L1_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(AcadiaR1.L0_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterRange(AcadiaR1.L1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")

        CheckValueOrRange(AcadiaR1.L0_FC_P, 0, 6, 10, "0 will disable, normal range for ATA_P is 6-10h")
        CheckValueOrRange(AcadiaR1.L1_FC_P, 0, 6, 10, "0 will disable, normal range for ATA_P is 6-10h")

        CheckRegisterValue(AcadiaR1.L0_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1.L1_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1.L0_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1.L1_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1.L0_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1.L1_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1.L0_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaR1.L1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaR1.L0_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaR1.L1_C_COMP_UVP_EN, 1, "Always 1")

        CheckRegisterRange(AcadiaR1.L0_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")
        CheckRegisterRange(AcadiaR1.L1_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")

        CheckRegisterValue(AcadiaR1.L0_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.L1_FC_SLOPE_TH, 1, "Always set to 1")

        ' VBOOT and VMAX depend on the AcadiaR1 step select the same way as on R0.
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_SVID_VID_STEP_SEL) = 1 Then
            CheckRegisterValue(AcadiaR1.L0_SVID_VBOOT, 121, "1.7V")
        Else : CheckRegisterValue(AcadiaR1.L0_SVID_VBOOT, 151, "1V")
        End If
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_SVID_VID_STEP_SEL) = 1 Then
            CheckRegisterValue(AcadiaR1.L1_SVID_VBOOT, 121, "1.7V")
        Else : CheckRegisterValue(AcadiaR1.L1_SVID_VBOOT, 151, "1V")
        End If

        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_SVID_VID_STEP_SEL) = 1 Then
            CheckRegisterValue(AcadiaR1.L0_VMAX_VALUE, 13, "VR13 (10mV) = 2.315V")
        Else : CheckRegisterValue(AcadiaR1.L0_VMAX_VALUE, 10, "VR13 (5mV) = 1.955V")
        End If
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_SVID_VID_STEP_SEL) = 1 Then
            CheckRegisterValue(AcadiaR1.L1_VMAX_VALUE, 13, "VR13 (10mV) = 2.315V")
        Else : CheckRegisterValue(AcadiaR1.L1_VMAX_VALUE, 10, "VR13 (5mV) = 1.955V")
        End If

    End Sub

    ''' <summary>
    ''' R0 IMVP8 rule set. Compared with VR13 it expects FIXED_OVP_THRESH 3, the IMVP8 flag on and
    ''' VR13 off, slew-rate-slow 0, and VID step select 0.
    ''' </summary>
    Private Sub CheckIMVP8Mode()

        CheckRegisterValue(Acadia.VCPU_HIGH_RELEASE_EN, 1, "Prefer this is set to '1'")
        CheckRegisterValue(Acadia.VCC_UV_EN, 1, "VCC UVLO should be enabled to prevent unpredictable operating states")
        CheckRegisterValue(Acadia.FIXED_OVP_THRESH, 3, "This should be set to (1.375V) for IMVP8 ")
        CheckRegisterValue(Acadia.INTEL_MPOL_MODE, 0, "For Memory only")
        CheckRegisterValue(Acadia.DELAY_OCP, 0, "Always set to 0")
        CheckRegisterValue(Acadia.VRHOT_MODE, 0, "Default is 0, but check that it is never 2 as this function is not supported with delay_ocp = 0.")
        CheckRegisterValue(Acadia.SVID_HYSTERESIS_EN, 1, "Always set to 1")
        CheckRegisterValue(Acadia.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")

        CheckRegisterValue(Acadia.SVID_TIMEOUT_VALUE, 6, "set to default of 6 always")
        CheckRegisterValue(Acadia.SVID_AUTO_ALERT, 0, "always set to 0")
        CheckRegisterValue(Acadia.SVID_POWER_STATE_READ_MODE, 1, "always set to 1")
        CheckRegisterValue(Acadia.SVID_DISABLE_PS_IN_DVID, 1, "Always ignore")
        CheckRegisterValue(Acadia.MPOL_INTERFACE_MODE, 0, "Only enable in MPOL Mode")
        CheckRegisterValue(Acadia.IMVP8_MODE, 1, "Only enable in IMVP8 Mode")
        CheckRegisterValue(Acadia.VR13_MODE, 0, "Only enable in VR13 Mode")
        CheckRegisterValue(Acadia.VR125_LOOP_2_ADDR_ACTIVE, 0, "only set to 1 if in VR12.5 MODE and need loop2 address")
        CheckRegisterValue(Acadia.VR125_MODE_NVM, 0, "only set to 1 if in VR12.5 mode")
        CheckRegisterValue(Acadia.PS3_SLOW_CLK_DISABLE, 0, "Always 0")
        CheckRegisterValue(Acadia.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "only set to 0 to disable ISENSE AMP on phase 1 in PS3")
        CheckRegisterValue(Acadia.PS4_ACK_RESPONSE, 0, "Always 0")
        CheckRegisterValue(Acadia.PS4_ALLOW_LSADC_SHUTDOWN, 0, "Always 0")
        CheckRegisterValue(Acadia.PS4_DVID_OR_DECAY, 0, "Always 0")
        CheckRegisterValue(Acadia.PS4_ENABLE, 0, "Always 0")
        CheckRegisterValue(Acadia.PS4_ALLOW_SLEEP_MODE, 0, "Always 0")

        CheckRegisterValue(Acadia.PMB_MFR_ID, 4952, "ASCII IR")
        CheckRegisterValue(Acadia.PMB_SALERT_DISABLE, 0, "Only set to 1 if PMBUS ALERT is not used")
        CheckRegisterValue(Acadia.PMB_PEC_MODE, 0, "Always set to 0 for automatic mode")

        CheckRegisterValue(Acadia.SVID_LOCAL_ADDR_1, 0, "loop 1 is usually set to 0 in CPU mode")
        CheckRegisterValue(Acadia.SVID_LOCAL_ADDR_2, 1, "loop 2 is usually set to 1 in CPU mode")

        CheckRegisterValue(Acadia.D2P_SVID_ALL_LVT_THRESH, 1, "Always 1")
        CheckRegisterValue(Acadia.D2P_ENABLE_LVT_THRESH, 1, "Always 1")

        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT8, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT0, 0, "Always 0")

        CheckRegisterValue(Acadia.L0_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L1_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L0_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L1_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L0_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(Acadia.L1_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(Acadia.L0_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L1_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L0_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        CheckRegisterValue(Acadia.L1_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        ' The step select is expected as 0, and VBOOT and VMAX below are fixed rather than derived
        ' from it.
        CheckRegisterValue(Acadia.L0_SVID_VID_STEP_SEL, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L1_SVID_VID_STEP_SEL, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L0_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(Acadia.L1_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(Acadia.L0_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L1_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L0_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L1_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L0_SVID_SLEW_RATE_SLOW, 0, "1/2 Fast")
        CheckRegisterValue(Acadia.L1_SVID_SLEW_RATE_SLOW, 0, "1/2 Fast")

        CheckRegisterValue(Acadia.L0_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")
        CheckRegisterValue(Acadia.L1_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")

        CheckRegisterRange(Acadia.L0_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(Acadia.L1_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(Acadia.L0_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterRange(Acadia.L1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")

        CheckValueOrRange(Acadia.L0_FC_P, 0, 6, 10, "0 will disable, normal range for ATA_P is 6-10h")
        CheckValueOrRange(Acadia.L1_FC_P, 0, 6, 10, "0 will disable, normal range for ATA_P is 6-10h")

        CheckRegisterValue(Acadia.L0_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L1_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L0_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L1_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L0_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L1_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L0_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(Acadia.L1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(Acadia.L0_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(Acadia.L1_C_COMP_UVP_EN, 1, "Always 1")

        CheckRegisterRange(Acadia.L0_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")
        CheckRegisterRange(Acadia.L1_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")

        CheckRegisterValue(Acadia.L0_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L1_FC_SLOPE_TH, 1, "Always set to 1")

        ' Checks only report mismatches and do not change registers, so VBOOT is expected as 151
        ' even when the step select row above is flagged.
        CheckRegisterValue(Acadia.L0_SVID_VBOOT, 151, "1V")
        CheckRegisterValue(Acadia.L1_SVID_VBOOT, 151, "1V")

        CheckRegisterValue(Acadia.L0_VMAX_VALUE, 10, "IMVP8 = 1.955V")
        CheckRegisterValue(Acadia.L1_VMAX_VALUE, 10, "IMVP8 = 1.955V")

    End Sub
    ''' <summary>
    ''' R1 IMVP8 rule set: the R0 IMVP8 rules on AcadiaR1 definitions without the MPOL registers. It
    ''' adds the all-call addresses expected as 1, and checks the step select near the end.
    ''' </summary>
    Private Sub CheckIMVP8ModeR1()

        CheckRegisterValue(AcadiaR1.VCPU_HIGH_RELEASE_EN, 1, "Prefer this is set to '1'")
        CheckRegisterValue(AcadiaR1.VCC_UV_EN, 1, "VCC UVLO should be enabled to prevent unpredictable operating states")
        CheckRegisterValue(AcadiaR1.FIXED_OVP_THRESH, 3, "This should be set to (1.375V) for IMVP8 ")
        CheckRegisterValue(AcadiaR1.DELAY_OCP, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1.VRHOT_MODE, 0, "Default is 0, but check that it is never 2 as this function is not supported with delay_ocp = 0.")
        CheckRegisterValue(AcadiaR1.SVID_HYSTERESIS_EN, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")

        CheckRegisterValue(AcadiaR1.SVID_TIMEOUT_VALUE, 6, "set to default of 6 always")
        CheckRegisterValue(AcadiaR1.SVID_AUTO_ALERT, 0, "always set to 0")
        CheckRegisterValue(AcadiaR1.SVID_POWER_STATE_READ_MODE, 1, "always set to 1")
        CheckRegisterValue(AcadiaR1.SVID_DISABLE_PS_IN_DVID, 1, "Always ignore")
        CheckRegisterValue(AcadiaR1.IMVP8_MODE, 1, "Only enable in IMVP8 Mode")
        CheckRegisterValue(AcadiaR1.VR13_MODE, 0, "Only enable in VR13 Mode")
        CheckRegisterValue(AcadiaR1.VR125_LOOP_2_ADDR_ACTIVE, 0, "only set to 1 if in VR12.5 MODE and need loop2 address")
        CheckRegisterValue(AcadiaR1.VR125_MODE_NVM, 0, "only set to 1 if in VR12.5 mode")
        CheckRegisterValue(AcadiaR1.PS3_SLOW_CLK_DISABLE, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "only set to 0 to disable ISENSE AMP on phase 1 in PS3")
        CheckRegisterValue(AcadiaR1.PS4_ACK_RESPONSE, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.PS4_ALLOW_LSADC_SHUTDOWN, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.PS4_DVID_OR_DECAY, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.PS4_ENABLE, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.PS4_ALLOW_SLEEP_MODE, 0, "Always 0")

        CheckRegisterValue(AcadiaR1.PMB_MFR_ID, 4952, "ASCII IR")
        CheckRegisterValue(AcadiaR1.PMB_SALERT_DISABLE, 0, "Only set to 1 if PMBUS ALERT is not used")
        CheckRegisterValue(AcadiaR1.PMB_PEC_MODE, 0, "Always set to 0 for automatic mode")
        CheckRegisterValue(AcadiaR1.SVID_ALLCALL_ADDR_1, 1, "Default ALLCALL for CPU is F")
        CheckRegisterValue(AcadiaR1.SVID_ALLCALL_ADDR_2, 1, "Default ALLCALL for CPU is F")
        CheckRegisterValue(AcadiaR1.SVID_LOCAL_ADDR_1, 0, "loop 1 is usually set to 0 in CPU mode")
        CheckRegisterValue(AcadiaR1.SVID_LOCAL_ADDR_2, 1, "loop 2 is usually set to 1 in CPU mode")

        CheckRegisterValue(AcadiaR1.D2P_SVID_ALL_LVT_THRESH, 1, "Always 1")
        CheckRegisterValue(AcadiaR1.D2P_ENABLE_LVT_THRESH, 1, "Always 1")

        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT8, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_HSA_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(AcadiaR1.D2A_ISNS_AFE_PD_INPUT0, 0, "Always 0")

        CheckRegisterValue(AcadiaR1.L0_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.L1_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.L0_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.L1_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.L0_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(AcadiaR1.L1_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(AcadiaR1.L0_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.L1_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.L0_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        CheckRegisterValue(AcadiaR1.L1_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        CheckRegisterValue(AcadiaR1.L0_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(AcadiaR1.L1_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(AcadiaR1.L0_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1.L1_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1.L0_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1.L1_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1.L0_SVID_SLEW_RATE_SLOW, 0, "1/2 Fast")
        CheckRegisterValue(AcadiaR1.L1_SVID_SLEW_RATE_SLOW, 0, "1/2 Fast")

        CheckRegisterValue(AcadiaR1.L0_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")
        CheckRegisterValue(AcadiaR1.L1_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")

        CheckRegisterRange(AcadiaR1.L0_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(AcadiaR1.L1_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(AcadiaR1.L0_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterRange(AcadiaR1.L1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")

        CheckValueOrRange(AcadiaR1.L0_FC_P, 0, 6, 10, "0 will disable, normal range for ATA_P is 6-10h")
        CheckValueOrRange(AcadiaR1.L1_FC_P, 0, 6, 10, "0 will disable, normal range for ATA_P is 6-10h")

        CheckRegisterValue(AcadiaR1.L0_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1.L1_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1.L0_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1.L1_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1.L0_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1.L1_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1.L0_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaR1.L1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaR1.L0_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaR1.L1_C_COMP_UVP_EN, 1, "Always 1")

        CheckRegisterRange(AcadiaR1.L0_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")
        CheckRegisterRange(AcadiaR1.L1_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")

        CheckRegisterValue(AcadiaR1.L0_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1.L1_FC_SLOPE_TH, 1, "Always set to 1")

        ' Because this sits just before VBOOT and VMAX, the step select row lands after the
        ' feedback rows in the list.
        CheckRegisterValue(AcadiaR1.L0_SVID_VID_STEP_SEL, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1.L1_SVID_VID_STEP_SEL, 0, "Always set to 0")

        CheckRegisterValue(AcadiaR1.L0_SVID_VBOOT, 151, "1V")
        CheckRegisterValue(AcadiaR1.L1_SVID_VBOOT, 151, "1V")

        CheckRegisterValue(AcadiaR1.L0_VMAX_VALUE, 10, "IMVP8 = 1.955V")
        CheckRegisterValue(AcadiaR1.L1_VMAX_VALUE, 10, "IMVP8 = 1.955V")

    End Sub
    ''' <summary>
    ''' R0 MPOL rule set, reached only from the R0 branch when the MPOL button is checked. It
    ''' expects all-call addresses of 2, slew-rate-slow 1, step select 0, and VBOOT 191, and it has
    ''' no loop-local address checks.
    ''' </summary>
    Private Sub CheckIntelMPOLMode()

        CheckRegisterValue(Acadia.VCPU_HIGH_RELEASE_EN, 1, "Prefer this is set to '1'")
        CheckRegisterValue(Acadia.VCC_UV_EN, 1, "VCC UVLO should be enabled to prevent unpredictable operating states")
        CheckRegisterValue(Acadia.FIXED_OVP_THRESH, 3, "This should be set to 3 (1.375V) for  Memory")
        CheckRegisterValue(Acadia.DELAY_OCP, 0, "Always set to 0")
        CheckRegisterValue(Acadia.VRHOT_MODE, 0, "Default is 0, but check that it is never 2 as this function is not supported with delay_ocp = 0.")
        CheckRegisterValue(Acadia.SVID_HYSTERESIS_EN, 1, "Always set to 1")
        CheckRegisterValue(Acadia.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")

        CheckRegisterValue(Acadia.SVID_TIMEOUT_VALUE, 6, "set to default of 6 always")
        CheckRegisterValue(Acadia.SVID_AUTO_ALERT, 0, "always set to 0")
        CheckRegisterValue(Acadia.SVID_POWER_STATE_READ_MODE, 1, "always set to 1")
        CheckRegisterValue(Acadia.SVID_DISABLE_PS_IN_DVID, 1, "Always ignore")
        CheckRegisterValue(Acadia.IMVP8_MODE, 0, "Only enable in IMVP8 Mode")
        CheckRegisterValue(Acadia.VR13_MODE, 1, "Only enable in VR13 Mode")
        CheckRegisterValue(Acadia.VR125_LOOP_2_ADDR_ACTIVE, 0, "only set to 1 if in VR12.5 MODE and need loop2 address")
        CheckRegisterValue(Acadia.VR125_MODE_NVM, 0, "only set to 1 if in VR12.5 mode")
        CheckRegisterValue(Acadia.PS3_SLOW_CLK_DISABLE, 0, "Always 0")
        CheckRegisterValue(Acadia.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "only set to 0 to disable ISENSE AMP on phase 1 in PS3")
        CheckRegisterValue(Acadia.PS4_ACK_RESPONSE, 0, "Always 0")
        CheckRegisterValue(Acadia.PS4_ALLOW_LSADC_SHUTDOWN, 0, "Always 0")
        CheckRegisterValue(Acadia.PS4_DVID_OR_DECAY, 0, "Always 0")
        CheckRegisterValue(Acadia.PS4_ENABLE, 0, "Always 0")
        CheckRegisterValue(Acadia.PS4_ALLOW_SLEEP_MODE, 0, "Always 0")

        CheckRegisterValue(Acadia.PMB_MFR_ID, 4952, "ASCII IR")
        CheckRegisterValue(Acadia.PMB_SALERT_DISABLE, 0, "Only set to 1 if PMBUS ALERT is not used")
        CheckRegisterValue(Acadia.PMB_PEC_MODE, 0, "Always set to 0 for automatic mode")

        CheckRegisterValue(Acadia.SVID_ALLCALL_ADDR_1, 2, "Default ALLCALL for Memory is E")
        CheckRegisterValue(Acadia.SVID_ALLCALL_ADDR_2, 2, "Default ALLCALL for Memory is E")

        CheckRegisterValue(Acadia.D2P_SVID_ALL_LVT_THRESH, 1, "Always 1")
        CheckRegisterValue(Acadia.D2P_ENABLE_LVT_THRESH, 1, "Always 1")

        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT8, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_HSA_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(Acadia.D2A_ISNS_AFE_PD_INPUT0, 0, "Always 0")

        CheckRegisterValue(Acadia.L0_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L1_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L0_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L1_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L0_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(Acadia.L1_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(Acadia.L0_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L1_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L0_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        CheckRegisterValue(Acadia.L1_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        CheckRegisterValue(Acadia.L0_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(Acadia.L1_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(Acadia.L0_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L1_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L0_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L1_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L0_SVID_SLEW_RATE_SLOW, 1, "1/4 Fast")
        CheckRegisterValue(Acadia.L1_SVID_SLEW_RATE_SLOW, 1, "1/4 Fast")
        CheckRegisterValue(Acadia.L0_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")
        CheckRegisterValue(Acadia.L1_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")

        CheckRegisterRange(Acadia.L0_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(Acadia.L1_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(Acadia.L0_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterRange(Acadia.L1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")

        CheckValueOrRange(Acadia.L0_FC_P, 0, 6, 10, "0 will disable, normal range for ATA_P is 6-10h")
        CheckValueOrRange(Acadia.L1_FC_P, 0, 6, 10, "0 will disable, normal range for ATA_P is 6-10h")

        CheckRegisterValue(Acadia.L0_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L1_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L0_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L1_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L0_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L1_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(Acadia.L0_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(Acadia.L1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(Acadia.L0_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(Acadia.L1_C_COMP_UVP_EN, 1, "Always 1")

        CheckRegisterRange(Acadia.L0_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")
        CheckRegisterRange(Acadia.L1_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")

        CheckRegisterValue(Acadia.L0_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(Acadia.L1_FC_SLOPE_TH, 1, "Always set to 1")

        CheckRegisterValue(Acadia.L0_SVID_VID_STEP_SEL, 0, "Always set to 0")
        CheckRegisterValue(Acadia.L1_SVID_VID_STEP_SEL, 0, "Always set to 0")

        ' VBOOT is fixed at 191 here, unlike the 151 of the IMVP8 sets.
        CheckRegisterValue(Acadia.L0_SVID_VBOOT, 191, "1.2V")
        CheckRegisterValue(Acadia.L1_SVID_VBOOT, 191, "1.2V")

        CheckRegisterValue(Acadia.L0_VMAX_VALUE, 10, "MPOL = 1.955V")
        CheckRegisterValue(Acadia.L1_VMAX_VALUE, 10, "MPOL = 1.955V")

    End Sub

#End Region

#Region "VR12.5 Check Subs"

    ''' <summary>
    ''' Compares one register with one expected value and appends an entry to CheckerList only on a
    ''' mismatch. A matching register adds nothing and leaves TotalCheckerList unchanged.
    ''' </summary>
    Private Sub CheckRegisterValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        Dim regValue As Integer = 0

        ' The word families "Acadia" and "Evsanor" read through GetWordRegisterValue; any other
        ' family reads through GetRegisterValue.
        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia", "Evsanor"
                regValue = GetWordRegisterValue(SelectedDeviceIndex, register)
            Case Else
                regValue = GetRegisterValue(SelectedDeviceIndex, register)
        End Select

        ' Exact equality is required, so any value other than correctValue, higher or lower, is
        ' flagged.
        If regValue <> correctValue Then
            ' Assigning Nothing to this value type gives a fresh default entry, so no field
            ' carries over from an earlier call.
            Dim oneCheck As stCheckerList = Nothing
            oneCheck.Register = register
            oneCheck.Value = regValue
            ' The suggestion is stored as text, and btnCheck_Click and the Fix buttons read it
            ' back from there.
            oneCheck.NewValue = correctValue.ToString
            oneCheck.Explained = reason
            oneCheck.Warning = ""
            ' The entry goes in at the current count before the count is advanced, so entries stay
            ' packed from index 0 in call order.
            CheckerList(TotalCheckerList) = oneCheck
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub

    ''' <summary>
    ''' Flags a register outside the inclusive range min to max and suggests the integer midpoint.
    ''' </summary>
    Private Sub CheckRegisterRange(ByVal register As stRegisterList, ByVal min As Integer, _
                                    ByVal max As Integer, ByVal reason As String)
        Dim regValue As Integer = 0

        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia", "Evsanor"
                regValue = GetWordRegisterValue(SelectedDeviceIndex, register)
            Case Else
                regValue = GetRegisterValue(SelectedDeviceIndex, register)
        End Select

        ' Both bounds pass: with min 9 and max 10, the values 9 and 10 add no row, while 8 or 11
        ' do.
        If regValue < min Or regValue > max Then
            Dim oneCheck As stCheckerList = Nothing
            oneCheck.Register = register
            oneCheck.Value = regValue
            ' Integer division rounds the midpoint down, so 2 and 5 give 3 and 0 and 8 give 4.
            oneCheck.NewValue = ((min + max) \ 2).ToString
            oneCheck.Explained = reason
            oneCheck.Warning = ""
            CheckerList(TotalCheckerList) = oneCheck
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub

    ''' <summary>
    ''' Accepts either one exact value or the inclusive range, and flags only values that fit
    ''' neither.
    ''' </summary>
    Private Sub CheckValueOrRange(ByVal register As stRegisterList, ByVal value As Integer, _
                            ByVal min As Integer, ByVal max As Integer, ByVal reason As String)

        ' Read as CheckRegisterValue and CheckRegisterRange read: the word families by word.
        Dim regValue As Integer = If(Device(SelectedDeviceIndex).Family = "Acadia" OrElse Device(SelectedDeviceIndex).Family = "Evsanor", GetWordRegisterValue(SelectedDeviceIndex, register), GetRegisterValue(SelectedDeviceIndex, register))

        ' A row is added only when both tests fail. With value 0 and range 6 to 10, the values 0
        ' and 7 pass, while 3 fails both.
        If regValue <> value And (regValue < min Or regValue > max) Then
            Dim oneCheck As stCheckerList = Nothing
            oneCheck.Register = register
            oneCheck.Value = regValue
            ' The suggestion is always the range midpoint, never the exact value, so a flagged
            ' FC_P gets 8 rather than 0.
            oneCheck.NewValue = ((min + max) \ 2).ToString
            oneCheck.Explained = reason
            oneCheck.Warning = ""
            CheckerList(TotalCheckerList) = oneCheck
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Builds the form and sets which mode buttons are shown to match the branches btnCheck_Click
    ''' has for the device's silicon version.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Select Case Device(SelectedDeviceIndex).SiliconVersion
            Case EnumFirmwareVersion.R0
                ' Only R0 has an MPOL check set, so its button is shown only for R0. For versions
                ' other than R0 and R1, visibility stays as InitializeComponent set it.
                radIntelMpol.Visible = True
            Case EnumFirmwareVersion.R1
                radIntelMpol.Visible = False

        End Select
    End Sub

End Class
