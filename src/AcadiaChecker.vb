' Compares register fields of the selected device with the values expected for a chosen Intel
' operating mode, and lists each mismatch in lvwChecker with its current value, a proposed value
' and a reason. A check click clears the shared TotalCheckerList counter and runs the common and
' per-loop rules, then the rules for the checked mode radio button. The CheckRegisterValue,
' CheckRegisterRange and CheckValueOrRange helpers add one stCheckerList entry per failing field
' to the global CheckerList, and the list view is rebuilt from that array. Clicking a row toggles
' an 'X' mark in its last column. btnFixX and btnFixAll map each row number back to its
' CheckerList entry, apply the proposed value through UpdateWordRegisterValue and, when the
' device's i2cOK is 2, push the result with i2cWriteAcadiaDevice. Column widths are kept as ratios
' of the list view's width, so they scale when it resizes.
Imports ElviNex.GlobalVariables
Public Class AcadiaChecker

    ''' <summary>
    ''' Set by the check handler to the name of the mode whose rules ran; it is left unchanged when
    ''' no mode radio button is checked.
    ''' </summary>
    Dim Mode As String
    ''' <summary>
    ''' Field initializers run when the form is constructed, so both ICC max values are read once,
    ''' from the device selected at that moment, and later check clicks reuse these stored values
    ''' instead of reading them again. l1IccMax holds the loop-index-0 field and l2IccMax the
    ''' loop-index-1 field.
    ''' </summary>
    Dim l1IccMax As Integer = GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_ICC_MAX)
    Dim l2IccMax As Integer = GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_ICC_MAX)
    ''' <summary>
    ''' Seven Single ratios, for column indexes 0 to 6, captured on load and used to rescale the
    ''' columns when the list view resizes.
    ''' </summary>
    Dim columnWidthCoefficient(6) As Single 'Create an array to store the coefficient
    ''' <summary>
    ''' Becomes True once the column ratios have been captured in AcadiaChecker_Load.
    ''' </summary>
    Dim formLoaded As Boolean = False
    ''' <summary>
    ''' Controls exist only after InitializeComponent returns, so the radio button is changed after
    ''' that call. The ICC max field initializers have already run by then, so SelectedDeviceIndex
    ''' must point at a valid device before this form is created.
    ''' </summary>
    Sub New()
        ' gọi để khởi tạo từ thiết kế (khi gọi nó đc thực hiện và Dim tức thời)
        InitializeComponent()

        radIntelMpol.Visible = True
    End Sub
    ''' <summary>
    ''' Runs a full check: it resets the shared counter, fills CheckerList through the rule methods,
    ''' then redraws every row from it. The common and loop rules run first, so their rows come
    ''' first and the mode rows follow. CheckerList slots beyond the new count keep older entries,
    ''' but they are not displayed because the loop stops at TotalCheckerList - 1.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click

        Dim index As Integer
        Dim ConfigItem As ListViewItem
        Dim Register As String
        Dim BitWarning As String
        Dim bitEnd As String
        ' Two alternating row shades chosen by index Mod 2: even rows are white and odd rows light
        ' gray, which makes adjacent rows easy to tell apart.
        Dim itemColor(1) As Color

        itemColor(0) = Color.White
        itemColor(1) = Color.LightGray

        ' Resetting the count before any rule runs makes the helpers overwrite CheckerList from
        ' slot 0, so results from an earlier check are not mixed in.
        TotalCheckerList = 0

        CheckCommonforAllMode()
        CheckLoopforAllMode()

        ' Only one mode block runs. With no mode radio button checked, only the common and loop
        ' rules produce rows.
        If radIntelVR13.Checked Then
            CheckIntelVR13Mode()
            Mode = "VR13"
        ElseIf radIntelIMVP8.Checked Then
            CheckIMVP8Mode()
            Mode = "IMVP8"
        ElseIf radIntelMpol.Checked Then
            CheckIntelMPOLMode()
            Mode = "MPOL"
        Else
            'Manual => get register set NA
        End If


        ' Existing rows, and any 'X' marks on them, are discarded before the list is redrawn.
        lvwChecker.Items.Clear()

        For index = 0 To TotalCheckerList - 1
            ' Row text is the 1-based position, which the btnFixX and btnFixAll handlers turn back
            ' into a CheckerList index by subtracting one.
            ConfigItem = lvwChecker.Items.Add((index + 1).ToString)
            ConfigItem.SubItems.Add(CheckerList(index).Register.Name)
            ' Hex gives the address in uppercase hexadecimal with no prefix; the leading 'x' is
            ' added when the cell text is built.
            Register = Hex(CheckerList(index).Register.Address)
            ' Bit positions count down from the high bit of a byte. For example, Offset 2 with
            ' Length 3 gives BitWarning 7-2=5 and bitEnd 8-2-3=3, so a field at address 26 shows
            ' as 'x1A[5:3]'.
            BitWarning = (7 - CheckerList(index).Register.Offset).ToString
            bitEnd = (8 - CheckerList(index).Register.Offset - CheckerList(index).Register.Length).ToString
            ConfigItem.SubItems.Add("x" & Register & "[" & BitWarning & ":" & bitEnd & "]")
            ' Cells in order are number, name, address with bits, current value, proposed value,
            ' reason, and the mark column filled from Warning. Each helper in this class stores an
            ' empty Warning, so rows from a check start unmarked.
            ConfigItem.SubItems.Add(CheckerList(index).Value.ToString)
            ConfigItem.SubItems.Add(CheckerList(index).NewValue.ToString)
            ConfigItem.SubItems.Add(CheckerList(index).Explained)
            ConfigItem.SubItems.Add(CheckerList(index).Warning)

            ConfigItem.SubItems(0).BackColor = itemColor(index Mod 2)
        Next
    End Sub

    ''' <summary>
    ''' Applies the proposed value only for rows marked 'X'. The status strip's orange back colour
    ''' works as a busy marker: while it is orange, a further click does nothing.
    ''' </summary>
    Private Sub btnFixX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixX.Click
        Dim index As Integer
        Dim flagI2cStatus As Integer

        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."
            ' Iterates the listed rows, not CheckerList, so only entries currently shown can be
            ' written.
            For Each ConfigItem As ListViewItem In lvwChecker.Items
                ' SubItems(6) is the mark column that lvwChecker_click toggles.
                If ConfigItem.SubItems(6).Text = "X" Then
                    ' ConfigItem.Text is the row number string and is converted implicitly to a
                    ' number, so row '3' maps to CheckerList(2). The mapping holds only while the
                    ' list and CheckerList come from the same check.
                    index = ConfigItem.Text - 1
                    ' Each marked entry's proposed value is passed to UpdateWordRegisterValue for
                    ' its register field before any bus write.
                    UpdateWordRegisterValue(SelectedDeviceIndex, CheckerList(index).Register, CheckerList(index).NewValue)
                End If
            Next
            ' The i2cWriteAcadiaDevice call happens only when the device's i2cOK equals 2.
            ' Otherwise the values only go through UpdateWordRegisterValue, and the status text
            ' returns to Ready.
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                ' A return of 0 means success. -1 is reported as a USB cable problem, and any
                ' other value as a supply or i2c address problem.
                flagI2cStatus = i2cWriteAcadiaDevice()
                If flagI2cStatus = 0 Then
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf flagI2cStatus = -1 Then
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
                End If
            Else
                tssMessage.Text = "Ready"
            End If
            ' Setting the back colour to white ends the busy state, so the next click is accepted.
            tssMessage.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Same flow as btnFixX_Click, but every row whose mark column is not 'W' is applied. Both
    ''' unmarked and 'X' rows are written, and only 'W' rows are skipped.
    ''' </summary>
    Private Sub btnFixAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixAll.Click
        Dim index As Integer
        Dim flagI2cStatus As Integer

        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."
            For Each ConfigItem As ListViewItem In lvwChecker.Items
                If ConfigItem.SubItems(6).Text <> "W" Then
                    index = ConfigItem.Text - 1
                    UpdateWordRegisterValue(SelectedDeviceIndex, CheckerList(index).Register, CheckerList(index).NewValue)
                End If
            Next
            ' Status handling matches btnFixX_Click: the bus write and its three outcome messages
            ' happen only when i2cOK is 2.
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                flagI2cStatus = i2cWriteAcadiaDevice()
                If flagI2cStatus = 0 Then
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf flagI2cStatus = -1 Then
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
        Dispose()
        Close()
    End Sub

    ''' <summary>
    ''' Toggles the mark column of the first selected row between empty and 'X'. Any other text,
    ''' such as 'W', is left as it is, so such rows cannot be marked by clicking.
    ''' </summary>
    Private Sub lvwChecker_click(ByVal sender As Object, ByVal e As EventArgs) Handles lvwChecker.Click
        If lvwChecker.SelectedItems.Count > 0 Then
            With lvwChecker.SelectedItems.Item(0)
                If .SubItems(6).Text = "X" Then
                    .SubItems(6).Text = ""
                ElseIf .SubItems(6).Text = "" Then
                    .SubItems(6).Text = "X"
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Runs on form load and shows whatever CheckerList already holds up to TotalCheckerList, so
    ''' results prepared before the form opens appear without pressing Check. Unlike the check
    ''' handler, it does not clear existing items first, and it writes an empty mark column instead
    ''' of copying Warning.
    ''' </summary>
    Private Sub ConfigurationChecker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim index As Integer
        Dim ConfigItem As ListViewItem
        Dim Register As String
        Dim BitWarning As String
        Dim bitEnd As String
        Dim itemColor(1) As Color

        itemColor(0) = Color.White
        itemColor(1) = Color.LightGray

        ' The row layout matches btnCheck_Click, so the btnFixX and btnFixAll handlers can rely on
        ' the same column positions.
        For index = 0 To TotalCheckerList - 1
            ConfigItem = lvwChecker.Items.Add((index + 1).ToString)
            ConfigItem.SubItems.Add(CheckerList(index).Register.Name)
            Register = Hex(CheckerList(index).Register.Address)
            BitWarning = (7 - CheckerList(index).Register.Offset).ToString
            bitEnd = (8 - CheckerList(index).Register.Offset - CheckerList(index).Register.Length).ToString
            ConfigItem.SubItems.Add("x" & Register & "[" & BitWarning & ":" & bitEnd & "]")
            ConfigItem.SubItems.Add(CheckerList(index).Value.ToString)
            ConfigItem.SubItems.Add(CheckerList(index).NewValue.ToString)
            ConfigItem.SubItems.Add(CheckerList(index).Explained)
            ConfigItem.SubItems.Add("")
            ConfigItem.SubItems(0).BackColor = itemColor(index Mod 2)
        Next

    End Sub

    ''' <summary>
    ''' Rules that apply whatever mode is chosen. Each rule calls CheckRegisterValue only when the
    ''' field is already known to be wrong, and the expected value it passes becomes the proposed
    ''' replacement.
    ''' </summary>
    Private Sub CheckCommonforAllMode()
        Dim registerValue As Integer = GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.I2C_DEVICE_ADDR)
        ' Decimal forms of the reserved addresses in the message: 0, 1 to 8, 12, 40, 55, 97 and
        ' 120 to 127. A hit proposes 16 as the replacement address; any other address adds no row.
        If (registerValue = 0 Or (registerValue > 0 And registerValue < 9) Or registerValue = 12 Or registerValue = 40 Or _
            registerValue = 55 Or registerValue = 97 Or (registerValue >= 120 And registerValue <= 127)) Then
            CheckRegisterValue(AcadiaRegisterList.Acadia.I2C_DEVICE_ADDR, 16, "Do not used the reserved address: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F).")
        End If

        ' When high-speed mode is 1 the delay field is expected to be 0, otherwise 1. A row is
        ' recorded only if the current delay differs.
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.I2C_HIGH_SPEED_MODE) = 1 Then
            CheckRegisterValue(AcadiaRegisterList.Acadia.I2C_ADD_DATA_DELAY, 0, "Set to a '1' unless i2c_high_speed_mode is set to '1' (high speed) else set to '0'.")
        Else
            CheckRegisterValue(AcadiaRegisterList.Acadia.I2C_ADD_DATA_DELAY, 1, "Set to a '1' unless i2c_high_speed_mode is set to '1' (high speed) else set to '0'.")
        End If

        ' Only a zero address is flagged, and &H40 (64) is proposed in its place.
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.PMB_DEVICE_ADDR) = 0 Then
            CheckRegisterValue(AcadiaRegisterList.Acadia.PMB_DEVICE_ADDR, &H40, "Cannot be set to 0x00.")
        End If

        ' Picks the expected IMON_MAX_CODE from the stored loop-0 ICC max: below 32 expects 1, 32
        ' to 63 expects 2, and 64 to 127 expects 3. For example, l1IccMax = 50 expects 2. At 128
        ' or more no case matches, so the field is not checked.
        Select Case l1IccMax
            Case Is < 32 : CheckRegisterValue(AcadiaRegisterList.Acadia.IMON_MAX_CODE, 1, "IMON_MAX_CODE should be greater than Loop1 ICC MAX.")
            Case 32 To 63 : CheckRegisterValue(AcadiaRegisterList.Acadia.IMON_MAX_CODE, 2, "IMON_MAX_CODE should be greater than Loop1 ICC MAX.")
            Case 64 To 127 : CheckRegisterValue(AcadiaRegisterList.Acadia.IMON_MAX_CODE, 3, "IMON_MAX_CODE should be greater than Loop1 ICC MAX.")
        End Select

        ' A zero threshold gets a proposed 5; any non-zero value passes.
        If (GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.PIN_ALERT_THRESH) = 0) Then
            CheckRegisterValue(AcadiaRegisterList.Acadia.PIN_ALERT_THRESH, 5, "Cannot be 0.")
        End If

    End Sub
    ''' <summary>
    ''' Per-loop current rules for both loops. UpdatePhaseCount must run first, so that
    ''' NumberOfPhases reflects the device's present configuration before the limits are computed
    ''' from it.
    ''' </summary>
    Private Sub CheckLoopforAllMode()
        Dim registerValue As Integer
        Dim loop1PhaseCount As Integer
        Dim loop2PhaseCount As Integer
        UpdatePhaseCount(SelectedDeviceIndex)

        loop1PhaseCount = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        loop2PhaseCount = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases

        registerValue = GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_PHASE_CURRENT_LIMIT)
        ' The minimum per-phase limit is l1IccMax * 1.5 / phase count, computed as a Double. With
        ' l1IccMax 100 and 6 phases the bound is 25, so a stored 20 is flagged with 25 proposed.
        ' With 4 phases the bound is 37.5: a stored 37 fails, and passing 37.5 to the Integer
        ' parameter rounds half to even, proposing 38. A phase count of 0 skips the rule through
        ' AndAlso, so no limit is computed from a zero count.
        If (loop1PhaseCount > 0 AndAlso registerValue < l1IccMax * 1.5 / loop1PhaseCount) Then
            CheckRegisterValue(AcadiaRegisterList.Acadia.L0_PHASE_CURRENT_LIMIT, l1IccMax * 1.5 / loop1PhaseCount, "Check that the value is at least 1.5*Icc_max/#Phases so that at initial bring up, the PPCL does not get falsely tripped.")
        End If

        registerValue = GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_PHASE_CURRENT_LIMIT)
        ' The same rule for the second loop, using l2IccMax and the loop-index-1 phase count.
        If (loop2PhaseCount > 0 AndAlso registerValue < l2IccMax * 1.5 / loop2PhaseCount) Then
            CheckRegisterValue(AcadiaRegisterList.Acadia.L1_PHASE_CURRENT_LIMIT, l2IccMax * 1.5 / loop2PhaseCount, "Check that the value is at least 1.5*Icc_max/#Phases so that at initial bring up, the PPCL does not get falsely tripped.")
        End If

        ' Any value above 20 is flagged with 20 proposed; 20 and below pass.
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_PSI_OC_LIMIT) > 20 Then
            CheckRegisterValue(AcadiaRegisterList.Acadia.L0_PSI_OC_LIMIT, 20, "Check that psi_oc_limit is less than 40A.")
        End If

        ' The same cap for the second loop's field.
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_PSI_OC_LIMIT) > 20 Then
            CheckRegisterValue(AcadiaRegisterList.Acadia.L1_PSI_OC_LIMIT, 20, "Check that psi_oc_limit is less than 40A.")
        End If

    End Sub

#Region "IntelVR13"
    ''' <summary>
    ''' VR13 rule set: fixed expected values for global and per-loop fields, range checks for the
    ''' fast-response fields and loop-line bandwidth, and VBOOT and VMAX codes that depend on each
    ''' loop's VID step selection. Each mismatch becomes a row in call order, so reordering these
    ''' calls reorders the list.
    ''' </summary>
    Private Sub CheckIntelVR13Mode()

        CheckRegisterValue(AcadiaRegisterList.Acadia.VCPU_HIGH_RELEASE_EN, 1, "Prefer this is set to '1'")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VCC_UV_EN, 1, "VCC UVLO should be enabled to prevent unpredictable operating states")
        ' FIXED_OVP_THRESH expects 0 in this set but 3 in the IMVP8 and MPOL sets.
        CheckRegisterValue(AcadiaRegisterList.Acadia.FIXED_OVP_THRESH, 0, "This should be set to 0 (2.6V) for VR13")
        CheckRegisterValue(AcadiaRegisterList.Acadia.INTEL_MPOL_MODE, 0, "For Memory only")
        CheckRegisterValue(AcadiaRegisterList.Acadia.DELAY_OCP, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VRHOT_MODE, 0, "Default is 0, but check that it is never 2 as this function is not supported with delay_ocp = 0.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_HYSTERESIS_EN, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_TIMEOUT_VALUE, 6, "set to default of 6 always")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_AUTO_ALERT, 0, "always set to 0")

        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_POWER_STATE_READ_MODE, 1, "always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_DISABLE_PS_IN_DVID, 1, "Always ignore")
        ' Mode-selection fields: this set expects VR13_MODE 1 while MPOL_INTERFACE_MODE,
        ' IMVP8_MODE and INTEL_MPOL_MODE are expected to be 0.
        CheckRegisterValue(AcadiaRegisterList.Acadia.MPOL_INTERFACE_MODE, 0, "Only enable in MPOL Mode")
        CheckRegisterValue(AcadiaRegisterList.Acadia.IMVP8_MODE, 0, "Only enable in IMVP8 Mode")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VR13_MODE, 1, "Only enable in VR13 Mode")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VR125_LOOP_2_ADDR_ACTIVE, 0, "only set to 1 if in VR12.5 MODE and need loop2 address")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VR125_MODE_NVM, 0, "only set to 1 if in VR12.5 mode")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS3_SLOW_CLK_DISABLE, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "only set to 0 to disable ISENSE AMP on phase 1 in PS3")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_ACK_RESPONSE, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_ALLOW_LSADC_SHUTDOWN, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_DVID_OR_DECAY, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_ENABLE, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_ALLOW_SLEEP_MODE, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PMB_MFR_ID, &H1358, "ASCII IXLAVO")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PMB_SALERT_DISABLE, 0, "Only set to 1 if PMBUS ALERT is not used")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PMB_PEC_MODE, 0, "Always set to 0 for automatic mode")

        ' The loop SVID local addresses are checked here and in the IMVP8 set; the MPOL set checks
        ' the ALLCALL addresses instead.
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_LOCAL_ADDR_1, 0, "loop 1 is usually set to 0 in CPU mode")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_LOCAL_ADDR_2, 1, "loop 2 is usually set to 1 in CPU mode")

        CheckRegisterValue(AcadiaRegisterList.Acadia.D2P_SVID_ALL_LVT_THRESH, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2P_ENABLE_LVT_THRESH, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT8, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT0, 0, "Always 0")
        ' From here on, most fields come in L0/L1 pairs, one per loop, checked against the same
        ' expected value.
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_REDUCE_DVID_SPEED, 0, "Always set to 0")
        ' The slow slew-rate selection is expected to be 1 here and in the MPOL set, but 0 in the
        ' IMVP8 set.
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_SLEW_RATE_SLOW, 1, "1/4 Fast")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_SLEW_RATE_SLOW, 1, "1/4 Fast")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")
        ' An out-of-range value gets the integer midpoint as its proposal: 0 to 8 proposes 4, and
        ' 2 to 5 proposes (2+5)\2 = 3.
        CheckRegisterRange(AcadiaRegisterList.Acadia.L0_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L1_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L0_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        ' Either exactly 0 or a value from 6 to &HA (10) passes. A value of 3 is flagged, and the
        ' proposal is (6+10)\2 = 8, not the exact value 0.
        CheckValueOrRange(AcadiaRegisterList.Acadia.L0_FC_P, 0, 6, &HA, "0 will disable, normal range for ATA_P is 6-10h")
        CheckValueOrRange(AcadiaRegisterList.Acadia.L1_FC_P, 0, 6, &HA, "0 will disable, normal range for ATA_P is 6-10h")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_C_COMP_UVP_EN, 1, "Always 1")
        ' Bandwidth codes 9 and 10 pass; any other code is flagged with (9+10)\2 = 9 proposed.
        CheckRegisterRange(AcadiaRegisterList.Acadia.L0_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L1_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_FC_SLOPE_TH, 1, "Always set to 1")
        ' Special cases, Dependent on VID Step setting
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_SVID_VID_STEP_SEL) = 1 Then
            ' Each loop's expected VBOOT and VMAX codes depend on that loop's own VID step
            ' selection, read from the device. Step select 1 expects VBOOT &H79 and VMAX &HD; any
            ' other value expects &H97 and &HA. The step select field is not itself checked in
            ' this mode, so its current value decides which code is required.
            CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_VBOOT, &H79, "1.7V")
        Else
            CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_VBOOT, &H97, "1V")
        End If
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_SVID_VID_STEP_SEL) = 1 Then
            CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_VBOOT, &H79, "1.7V")
        Else
            CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_VBOOT, &H97, "1V")
        End If

        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_SVID_VID_STEP_SEL) = 1 Then
            CheckRegisterValue(AcadiaRegisterList.Acadia.L0_VMAX_VALUE, &HD, "VR13 (10mV) = 2.315V")
        Else
            CheckRegisterValue(AcadiaRegisterList.Acadia.L0_VMAX_VALUE, &HA, "VR13 (5mV) = 1.955V")
        End If
        ' Each loop is evaluated on its own, so two loops with different step selections get
        ' different expected codes.
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_SVID_VID_STEP_SEL) = 1 Then
            CheckRegisterValue(AcadiaRegisterList.Acadia.L1_VMAX_VALUE, &HD, "VR13 (10mV) = 2.315V")
        Else
            CheckRegisterValue(AcadiaRegisterList.Acadia.L1_VMAX_VALUE, &HA, "VR13 (5mV) = 1.955V")
        End If

    End Sub
#End Region

#Region "IntelIMVP8"
    ''' <summary>
    ''' IMVP8 rule set: mostly the same fields as VR13, with IMVP8_MODE expected 1 and VR13_MODE 0,
    ''' FIXED_OVP_THRESH 3, slow slew rate 0, and both VID step selections required to be 0. Because
    ''' step selection is fixed here, VBOOT and VMAX each have a single expected code instead of the
    ''' VR13 branching.
    ''' </summary>
    Private Sub CheckIMVP8Mode()
        CheckRegisterValue(AcadiaRegisterList.Acadia.VCPU_HIGH_RELEASE_EN, 1, "Prefer this is set to '1'")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VCC_UV_EN, 1, "VCC UVLO should be enabled to prevent unpredictable operating states")
        CheckRegisterValue(AcadiaRegisterList.Acadia.FIXED_OVP_THRESH, 3, "This should be set to (1.375V) for IMVP8 ")
        CheckRegisterValue(AcadiaRegisterList.Acadia.INTEL_MPOL_MODE, 0, "For Memory only")
        CheckRegisterValue(AcadiaRegisterList.Acadia.DELAY_OCP, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VRHOT_MODE, 0, "Default is 0, but check that it is never 2 as this function is not supported with delay_ocp = 0.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_HYSTERESIS_EN, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_TIMEOUT_VALUE, 6, "set to default of 6 always")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_AUTO_ALERT, 0, "always set to 0")

        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_POWER_STATE_READ_MODE, 1, "always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_DISABLE_PS_IN_DVID, 1, "Always ignore")
        CheckRegisterValue(AcadiaRegisterList.Acadia.MPOL_INTERFACE_MODE, 0, "Only enable in MPOL Mode")
        CheckRegisterValue(AcadiaRegisterList.Acadia.IMVP8_MODE, 1, "Only enable in IMVP8 Mode")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VR13_MODE, 0, "Only enable in VR13 Mode")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VR125_LOOP_2_ADDR_ACTIVE, 0, "only set to 1 if in VR12.5 MODE and need loop2 address")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VR125_MODE_NVM, 0, "only set to 1 if in VR12.5 mode")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS3_SLOW_CLK_DISABLE, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "only set to 0 to disable ISENSE AMP on phase 1 in PS3")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_ACK_RESPONSE, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_ALLOW_LSADC_SHUTDOWN, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_DVID_OR_DECAY, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_ENABLE, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_ALLOW_SLEEP_MODE, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PMB_MFR_ID, &H1358, "ASCII IXLAVO")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PMB_SALERT_DISABLE, 0, "Only set to 1 if PMBUS ALERT is not used")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PMB_PEC_MODE, 0, "Always set to 0 for automatic mode")

        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_LOCAL_ADDR_1, 0, "loop 1 is usually set to 0 in CPU mode")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_LOCAL_ADDR_2, 1, "loop 2 is usually set to 1 in CPU mode")

        CheckRegisterValue(AcadiaRegisterList.Acadia.D2P_SVID_ALL_LVT_THRESH, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2P_ENABLE_LVT_THRESH, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT8, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT0, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        ' Unlike the VR13 set, step selection is itself a checked field in this mode.
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_VID_STEP_SEL, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_VID_STEP_SEL, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_SLEW_RATE_SLOW, 0, "1/2 Fast")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_SLEW_RATE_SLOW, 0, "1/2 Fast")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L0_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L1_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L0_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckValueOrRange(AcadiaRegisterList.Acadia.L0_FC_P, 0, 6, &HA, "0 will disable, normal range for ATA_P is 6-10h")
        CheckValueOrRange(AcadiaRegisterList.Acadia.L1_FC_P, 0, 6, &HA, "0 will disable, normal range for ATA_P is 6-10h")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L0_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L1_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_FC_SLOPE_TH, 1, "Always set to 1")
        ' These fixed codes equal the ones the VR13 set expects when a loop's step select is not
        ' 1.
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_VBOOT, &H97, "1V")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_VBOOT, &H97, "1V")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_VMAX_VALUE, &HA, "IMVP8 = 1.955V")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_VMAX_VALUE, &HA, "IMVP8 = 1.955V")

    End Sub
#End Region

#Region "IntelMPOL"
    ''' <summary>
    ''' MPOL rule set: INTEL_MPOL_MODE and MPOL_INTERFACE_MODE are expected to be 1,
    ''' FIXED_OVP_THRESH 3, the ALLCALL addresses 2 in place of the local addresses, step selection
    ''' 0 and VBOOT &amp;HBF. The other fields carry the same expectations as the VR13 set.
    ''' </summary>
    Private Sub CheckIntelMPOLMode()
        CheckRegisterValue(AcadiaRegisterList.Acadia.VCPU_HIGH_RELEASE_EN, 1, "Prefer this is set to '1'")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VCC_UV_EN, 1, "VCC UVLO should be enabled to prevent unpredictable operating states")
        CheckRegisterValue(AcadiaRegisterList.Acadia.FIXED_OVP_THRESH, 3, "This should be set to 3 (1.375V) for  Memory")
        CheckRegisterValue(AcadiaRegisterList.Acadia.INTEL_MPOL_MODE, 1, "For Memory only")
        CheckRegisterValue(AcadiaRegisterList.Acadia.DELAY_OCP, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VRHOT_MODE, 0, "Default is 0, but check that it is never 2 as this function is not supported with delay_ocp = 0.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_HYSTERESIS_EN, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_TIMEOUT_VALUE, 6, "set to default of 6 always")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_AUTO_ALERT, 0, "always set to 0")

        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_POWER_STATE_READ_MODE, 1, "always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_DISABLE_PS_IN_DVID, 1, "Always ignore")
        CheckRegisterValue(AcadiaRegisterList.Acadia.MPOL_INTERFACE_MODE, 1, "Only enable in MPOL Mode")
        CheckRegisterValue(AcadiaRegisterList.Acadia.IMVP8_MODE, 0, "Only enable in IMVP8 Mode")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VR13_MODE, 1, "Only enable in VR13 Mode")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VR125_LOOP_2_ADDR_ACTIVE, 0, "only set to 1 if in VR12.5 MODE and need loop2 address")
        CheckRegisterValue(AcadiaRegisterList.Acadia.VR125_MODE_NVM, 0, "only set to 1 if in VR12.5 mode")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS3_SLOW_CLK_DISABLE, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "only set to 0 to disable ISENSE AMP on phase 1 in PS3")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_ACK_RESPONSE, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_ALLOW_LSADC_SHUTDOWN, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_DVID_OR_DECAY, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_ENABLE, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PS4_ALLOW_SLEEP_MODE, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PMB_MFR_ID, &H1358, "ASCII IXLAVO")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PMB_SALERT_DISABLE, 0, "Only set to 1 if PMBUS ALERT is not used")
        CheckRegisterValue(AcadiaRegisterList.Acadia.PMB_PEC_MODE, 0, "Always set to 0 for automatic mode")

        ' Both loops' ALLCALL address fields expect 2.
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_ALLCALL_ADDR_1, 2, "Default ALLCALL for Memory is E")
        CheckRegisterValue(AcadiaRegisterList.Acadia.SVID_ALLCALL_ADDR_2, 2, "Default ALLCALL for Memory is E")

        CheckRegisterValue(AcadiaRegisterList.Acadia.D2P_SVID_ALL_LVT_THRESH, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2P_ENABLE_LVT_THRESH, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT8, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_HSA_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT7, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT6, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT5, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT4, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT3, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT2, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT1, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.D2A_ISNS_AFE_PD_INPUT0, 0, "Always 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_DVID_ALERT_MODE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_ALERT_IN_DECAY, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_ALERT_ON_0V, 0, "Disable. Do not Alert on 0V.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_ALERT_ON_SLEW_RATE, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_ALERT_ON_STARTUP, 1, "Assert Alert on a Non-0V Vboot.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_DVID_SLOW_RAMP_AT_END, 0, "Disable.")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_REDUCE_DVID_SPEED, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_SLEW_RATE_SLOW, 1, "1/4 Fast")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_SLEW_RATE_SLOW, 1, "1/4 Fast")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_HSPB_ENTER_LATENCY, 0, "Set to 0 to enter HSPBAL as soon as possible")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L0_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L1_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L0_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckValueOrRange(AcadiaRegisterList.Acadia.L0_FC_P, 0, 6, &HA, "0 will disable, normal range for ATA_P is 6-10h")
        CheckValueOrRange(AcadiaRegisterList.Acadia.L1_FC_P, 0, 6, &HA, "0 will disable, normal range for ATA_P is 6-10h")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_HSPB_THRESH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_HSPB_ERR_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_HSPB_FREQ_TH, 2, "Usually set to 2 to maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L0_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")
        CheckRegisterRange(AcadiaRegisterList.Acadia.L1_LOADLINE_BW, 9, 10, "Usually set between 300K and 500K, may be lower with 1 or 2 phase VR")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_VID_STEP_SEL, 0, "Always set to 0")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_VID_STEP_SEL, 0, "Always set to 0")
        ' VBOOT expects &HBF for both loops here, unlike the &H97 in the IMVP8 set.
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_SVID_VBOOT, &HBF, "1.2V")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_SVID_VBOOT, &HBF, "1.2V")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L0_VMAX_VALUE, &HA, "MPOL = 1.955V")
        CheckRegisterValue(AcadiaRegisterList.Acadia.L1_VMAX_VALUE, &HA, "MPOL = 1.955V")

    End Sub
#End Region


    ''' <summary>
    ''' Records a row when a field's current value differs from the exact expected value. The read
    ''' depends on the device family: 'Acadia' uses GetWordRegisterValue and any other family uses
    ''' GetRegisterValue. The expected value is stored as text in NewValue, and the entry goes into
    ''' slot TotalCheckerList, which relies on CheckerList having room at that index.
    ''' </summary>
    Private Sub CheckRegisterValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        Dim CheckerItem As stCheckerList
        Dim currentValue As Integer = 0
        Dim familyName As String = Device(SelectedDeviceIndex).Family

        Select Case familyName
            Case "Acadia"
                currentValue = GetWordRegisterValue(SelectedDeviceIndex, register)
            Case Else
                currentValue = GetRegisterValue(SelectedDeviceIndex, register)
        End Select

        If currentValue <> correctValue Then
            CheckerItem = New stCheckerList
            CheckerItem.Register = register
            CheckerItem.Value = currentValue
            CheckerItem.NewValue = correctValue.ToString
            CheckerItem.Explained = reason
            CheckerItem.Warning = ""
            ' Storing first and incrementing afterwards keeps TotalCheckerList equal to the number
            ' of valid entries, which the list-building loops use as their bound.
            CheckerList(TotalCheckerList) = CheckerItem
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub

    ''' <summary>
    ''' Flags a field whose value lies outside min to max inclusive and proposes the integer
    ''' midpoint (min + max) \ 2, which lies inside the range for any min &lt;= max. Unlike
    ''' CheckRegisterValue, it reads with GetWordRegisterValue whatever the device family.
    ''' </summary>
    Private Sub CheckRegisterRange(ByVal register As stRegisterList, ByVal min As Integer, ByVal max As Integer, _
                               ByVal reason As String)
        Dim CheckerItem As stCheckerList
        Dim currentValue As Integer = 0

        currentValue = GetWordRegisterValue(SelectedDeviceIndex, register)

        ' Example: with a range of 2 to 5 and a current value of 7, the check fails and stores 7
        ' as Value and '3' as NewValue.
        If currentValue < min Or currentValue > max Then
            CheckerItem = New stCheckerList
            CheckerItem.Register = register
            CheckerItem.Value = currentValue
            CheckerItem.NewValue = ((min + max) \ 2).ToString
            CheckerItem.Explained = reason
            CheckerItem.Warning = ""
            CheckerList(TotalCheckerList) = CheckerItem
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub

    ''' <summary>
    ''' Accepts either the single value or anything from min to max. Only a value that fails both
    ''' tests becomes a row, and the proposal is the midpoint of the range rather than the single
    ''' value. Like CheckRegisterRange, it reads through GetWordRegisterValue.
    ''' </summary>
    Private Sub CheckValueOrRange(ByVal register As stRegisterList, ByVal value As Integer, ByVal min As Integer, _
                                  ByVal max As Integer, ByVal reason As String)
        Dim CheckerItem As stCheckerList
        Dim currentValue As Integer = 0

        currentValue = GetWordRegisterValue(SelectedDeviceIndex, register)

        ' And and Or do not short-circuit, but every operand is a plain comparison, so the result
        ' is the same as with AndAlso and OrElse. With value 0 and range 6 to 10, a value of 0
        ' passes, 8 passes and 11 fails.
        If currentValue <> value And (currentValue < min Or currentValue > max) Then
            CheckerItem = New stCheckerList
            CheckerItem.Register = register
            CheckerItem.Value = currentValue
            CheckerItem.NewValue = ((min + max) \ 2).ToString
            CheckerItem.Explained = reason
            CheckerItem.Warning = ""
            CheckerList(TotalCheckerList) = CheckerItem
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub

#Region "Design"
    ''' <summary>
    ''' Captures each column's width as a fraction of the list view's width at load time, so later
    ''' resizes keep the same proportions. For example, a 120-pixel column in a 600-pixel list
    ''' stores 0.2.
    ''' </summary>
    Private Sub AcadiaChecker_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        For i As Integer = 0 To lvwChecker.Columns.Count - 1
            'Calculate the percentage of width for each column and save it to the array
            columnWidthCoefficient(i) = lvwChecker.Columns(i).Width / lvwChecker.Size.Width
        Next
        formLoaded = True
    End Sub

    ''' <summary>
    ''' Reapplies the stored fractions to the current width. With the 0.2 ratio above, growing the
    ''' list to 900 pixels sets that column to 180. CInt rounds the Single product to a whole pixel,
    ''' sending halves to the even number.
    ''' </summary>
    Private Sub lvwChecker_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvwChecker.SizeChanged

        For i As Integer = 0 To lvwChecker.Columns.Count - 1
            lvwChecker.Columns(i).Width = CInt(columnWidthCoefficient(i) * lvwChecker.Size.Width)
        Next

    End Sub
#End Region

End Class
