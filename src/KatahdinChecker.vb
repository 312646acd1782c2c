''' <summary>
''' Compares register fields of the selected voltage-regulator device with one of three recommended
''' settings lists, shows each deviation in a list view, and lets the user write the proposed values
''' back. A Check click resets the shared count TotalCheckerList and runs the list for the chosen
''' mode, then CheckMisc. Each entry goes through CheckRegisterValue, CheckRegisterRange or
''' CheckValueOrRange, which read the field with GetRegisterValue for SelectedDeviceIndex and append
''' a row to CheckerList only when the field deviates. The view is then rebuilt from CheckerList,
''' and rows are marked "X" by clicking them. The Fix buttons turn each row number back into a
''' CheckerList index, stage its NewValue with UpdateRegisterValue, and send the whole 256-byte map
''' with i2cWriteBlockRegister when the device's i2cOK is 2. The Load handlers also fill the view
''' from CheckerList and store each column's share of the list width, which SizeChanged uses to
''' rescale the columns.
''' </summary>
Public Class KatahdinChecker
    'View
    Dim columnWidthCoefficient(6) As Single

    'Models
    Dim formLoaded As Boolean = False

    ''' <summary>
    ''' Runs one mode's checks plus CheckMisc, then redraws the whole view from CheckerList. Each
    ''' row has seven cells: number, field name, address with bit range, value read, value proposed,
    ''' reason, and mark.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        Dim i As Integer
        ' The two shades are indexed by i Mod 2 below, giving alternating row colors.
        Dim bgclr() As Color = {Color.White, Color.LightGray}
        Dim item As ListViewItem
        ' mystr, bmp and end_bit hold the three text pieces of the address column: the address in
        ' hex, the top bit and the low bit of the field.
        Dim mystr As String
        Dim bmp As String
        Dim end_bit As String

        ' The count must be reset before the checks run, because every check appends at
        ' CheckerList(TotalCheckerList) and then advances it. Without the reset, rows from the
        ' previous check would remain.
        TotalCheckerList = 0

        ' Only one mode runs. If no radio button is checked, only CheckMisc runs; the designer
        ' starts with VR12.6 checked.
        If radIntelVR126.Checked Then
            ' Appends a row for each VR12.6 entry that deviates, in the order the entries are
            ' called.
            CheckIntelVR126Mode()
        ElseIf radIntelVR125ServerDDR.Checked Then
            ' Appends rows for the VR12.5 Server DDR list, which expects VR12.5 mode and the
            ' address taken from the external resistor.
            CheckIntelVR125ServerDDR()
        ElseIf radIntelVR126Plus.Checked Then
            ' Appends rows for the VR12.6+ list, whose entries follow the VR12.6 order.
            CheckIntelVR126Plus()
        Else

        End If

        ' CheckMisc runs after every mode check. DONT_STOP_DAC and LOOP_1_P_ACTIVE_PSI are also
        ' checked, with the same values, in all three mode lists, so a wrong value shows up in two
        ' rows. PSI_PIN_MODE can appear twice with different proposals: 1 from the VR12.6 lists
        ' and 0 from CheckMisc. Rows are applied in list order, so the CheckMisc row comes last.
        CheckMisc()

        ' The list is rebuilt from CheckerList on every check, so any "X" marks from the previous
        ' run are lost.
        lvwChecker.Items.Clear()

        ' When no register deviates, the count is 0, this loop does not run, and the list stays
        ' empty.
        For i = 0 To TotalCheckerList - 1
            ' The row number written here is what the Fix buttons turn back into a CheckerList
            ' index.
            item = lvwChecker.Items.Add(CStr(i + 1))
            ' The field name is shown for the user only. The Fix buttons never read it back; they
            ' use the CheckerList entry instead.
            item.SubItems.Add(CheckerList(i).Register.Name)
            ' Hex writes no leading zeros, so address 10 appears as "xA".
            mystr = Hex(CheckerList(i).Register.Address)
            ' The register's Offset counts bit positions down from bit 7, so 7 - Offset is the
            ' highest bit of the field. For example, Offset 2 gives bit 5.
            bmp = (7 - CheckerList(i).Register.Offset).ToString()
            ' This is the lowest bit of the field. With Offset 2 and Length 3 it gives 8 - 2 - 3 =
            ' 3, so the column reads "x1A[5:3]" for address 26. The formula assumes 8-bit
            ' registers.
            end_bit = (8 - CheckerList(i).Register.Offset - CheckerList(i).Register.Length).ToString()
            ' This column is for display only. A fix takes the register from CheckerList, so the
            ' text here has no effect on what is written.
            item.SubItems.Add("x" & mystr & "[" & bmp & ":" & end_bit & "]")
            ' Val is the value read from the device during this check, and New is the proposed
            ' value.
            item.SubItems.Add(CheckerList(i).Value.ToString)
            ' The check helpers store their proposal as the ToString of an integer, and
            ' VR12IsLoop1SvidAddressEF stores the text "0", so this column shows a plain decimal
            ' number.
            item.SubItems.Add(CheckerList(i).NewValue.ToString)
            ' Explained is the reason text passed to the check call. For the mode lists it gives
            ' the field's encoding, followed by the recommended setting after the last dash.
            item.SubItems.Add(CheckerList(i).Explained)
            ' Column 6 is the mark column that the Fix buttons read. The shown checks always set
            ' Warning to "", so every row starts unmarked.
            item.SubItems.Add(CheckerList(i).Warning)

            ' SubItems(0) is the item itself, so with the default item style the whole row takes
            ' this color. Even rows are white and odd rows light gray.
            item.SubItems(0).BackColor = bgclr(i Mod 2)

        Next
    End Sub

    ''' <summary>
    ''' Stages the proposed value only for rows marked "X", then sends the full register map to the
    ''' device in one block.
    ''' </summary>
    Private Sub btnFixX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixX.Click
        Dim itemIndex As Integer
        ' Receives the status code of the block write, which selects the message below.
        Dim writeVal As Integer

        ' An orange status background serves as the busy flag while the writes run. A second click
        ' during that time does nothing, and the flag clears only when the background is set back
        ' to white.
        If tssMessage.BackColor <> Color.Orange Then
            ' The background turns orange before any row is staged, so the flag is already up
            ' while the staging loop and the block write run.
            tssMessage.BackColor = Color.Orange
            ' "Wait..." stays until the block write's result, or plain "Ready", replaces it.
            tssMessage.Text = "Wait..."

            ' Every listed row is visited, not just the selected one, so any number of marked rows
            ' are staged in one pass and sent together by the single block write below.
            For Each item As ListViewItem In lvwChecker.Items
                ' Only rows the user toggled to "X" by clicking the list are written.
                If item.SubItems(6).Text = "X" Then
                    ' The No. column holds the 1-based row number written when the list was built,
                    ' so subtracting 1 gives the CheckerList index. This only matches while the
                    ' rows are still the ones from the last check and in the same order.
                    itemIndex = CInt(item.Text - 1)
                    ' The value staged comes from CheckerList, not from the New column text. Two
                    ' marked rows for the same field are both staged, and the one further down the
                    ' list is staged last.
                    UpdateRegisterValue(CheckerList(itemIndex).Register, CheckerList(itemIndex).NewValue)    'Write value into the register
                End If
            Next

            ' Rows are staged one by one above, but they reach the device only when i2cOK is 2.
            ' Otherwise the status just returns to Ready and nothing is sent.
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                ' The whole map is sent as one block of 256 bytes from address 0, not just the
                ' changed fields. A return of 0 means success, -1 is treated as a USB problem, and
                ' any other value as an I2C or supply problem.
                writeVal = i2cWriteBlockRegister(0, 256)
                ' Only this branch reports success. It is also the only place where the text color
                ' goes back to black after a failure.
                If writeVal = 0 Then
                    tssMessage.Text = "Ready"
                    ' Black is restored here because an earlier failed write may have left the
                    ' text red.
                    tssMessage.ForeColor = Color.Black
                ElseIf writeVal = -1 Then
                    ' A cable message in red. The red stays until a later successful write sets it
                    ' back to black.
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Else
                    ' Any nonzero code other than -1 gets this message about supply and address.
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
                End If
            Else
                ' Nothing is sent on this path, and ForeColor is not touched, so text left red by
                ' an earlier failure stays red beside "Ready".
                tssMessage.Text = "Ready"
            End If

            ' Setting the background back to white releases the busy flag, so the Fix buttons work
            ' again.
            tssMessage.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Uses the same busy flag, row-to-index mapping and block write as btnFixX_Click. Only the
    ''' filter that decides which rows are staged differs.
    ''' </summary>
    Private Sub btnFixAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixAll.Click
        Dim itemIndex As Integer
        Dim writeVal As Integer

        ' Same orange busy flag as Fix X. It blocks a second run until the background is white
        ' again.
        If tssMessage.BackColor <> Color.Orange Then
            ' Turning orange first blocks a second Fix click, whether Fix X or Fix All, for the
            ' whole run.
            tssMessage.BackColor = Color.Orange
            ' The message stays until the result of the block write, or "Ready", replaces it.
            tssMessage.Text = "Wait..."

            ' Visits every listed row, as Fix X does, so all qualifying rows are staged before the
            ' single block write.
            For Each item As ListViewItem In lvwChecker.Items
                ' Fix All writes every row not marked "W", including rows marked "X". Every shown
                ' check leaves Warning empty, so in practice every listed row is written.
                If item.SubItems(6).Text <> "W" Then
                    ' The No. column is turned back into the CheckerList index, so the rows must
                    ' still be the ones from the last fill of the view, in the same order.
                    itemIndex = CInt(item.Text - 1)
                    ' Stages this row's CheckerList proposal into its field. Nothing reaches the
                    ' device until the block write below.
                    UpdateRegisterValue(CheckerList(itemIndex).Register, CheckerList(itemIndex).NewValue)    'Write value into the register
                End If
            Next

            ' Without i2cOK equal to 2, the staged values are not sent to the device.
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                ' Same block write and result mapping as in Fix X: 0 is success, -1 points to USB,
                ' and anything else points to the device supply or I2C address.
                writeVal = i2cWriteBlockRegister(0, 256)
                ' Success path, the same as in Fix X: "Ready" in black.
                If writeVal = 0 Then
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf writeVal = -1 Then
                    ' -1 gets the cable message in red, as in Fix X.
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Else
                    ' Any other nonzero code gets the supply and address message, with the same
                    ' wording as in Fix X.
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
                End If
            Else
                ' Nothing is sent on this path, and the text color keeps whatever value it had
                ' before.
                tssMessage.Text = "Ready"
            End If

            ' Setting the background back to white releases the busy flag, so the Fix buttons work
            ' again.
            tssMessage.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Disposes the form and then asks it to close.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking the view toggles the mark of the selected row. A mark of "X" is what selects a row
    ''' for Fix X.
    ''' </summary>
    Private Sub lvwChecker_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwChecker.Click
        Dim item As ListViewItem

        ' A click on empty space or with no row selected changes nothing.
        If lvwChecker.SelectedItems.Count > 0 Then
            ' Only the first selected item is toggled.
            item = lvwChecker.SelectedItems(0)
            ' A click toggles only between "X" and empty. Any other text, such as "W", stays as it
            ' is, so those rows can never be picked for Fix X.
            If item.SubItems.Item(6).Text = "X" Then
                item.SubItems.Item(6).Text = ""
            ElseIf item.SubItems.Item(6).Text = "" Then
                item.SubItems.Item(6).Text = "X"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the list from whatever CheckerList already holds, without running any check. The mark
    ''' column starts empty for every row.
    ''' </summary>
    Private Sub ConfigurationChecker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim bgclr() As Color = {Color.White, Color.LightGray}
        Dim item As ListViewItem
        Dim mystr As String
        Dim bmp As String
        Dim end_bit As String

        ' Shows whatever rows CheckerList holds at load time. When TotalCheckerList is 0, the view
        ' opens empty.
        For i = 0 To TotalCheckerList - 1
            item = lvwChecker.Items.Add(CStr(i + 1))
            item.SubItems.Add(CheckerList(i).Register.Name)
            mystr = Hex(CheckerList(i).Register.Address)
            ' Same bit-range layout as btnCheck_Click. For example, a field with Offset 0 and
            ' Length 8 gives 7 - 0 = 7 and 8 - 0 - 8 = 0, so it shows [7:0].
            bmp = (7 - CheckerList(i).Register.Offset).ToString()
            end_bit = (8 - CheckerList(i).Register.Offset - CheckerList(i).Register.Length).ToString()
            item.SubItems.Add("x" & mystr & "[" & bmp & ":" & end_bit & "]")
            item.SubItems.Add(CheckerList(i).Value.ToString)
            item.SubItems.Add(CheckerList(i).NewValue.ToString)
            item.SubItems.Add(CheckerList(i).Explained)
            ' Unlike btnCheck_Click, this writes an empty mark directly instead of copying
            ' Warning. Every row loaded here is therefore unmarked, and Fix All stages every one.
            item.SubItems.Add("")

            ' Same alternating shading as the check view, so row 1 is white and row 2 is light
            ' gray.
            item.SubItems(0).BackColor = bgclr(i Mod 2)

        Next

    End Sub

    ''' <summary>
    ''' Recommended settings for VR12.6. Each call adds a row only when the device differs, so the
    ''' rows appear in the order of these calls. CheckRegisterRange lines accept any value in the
    ''' range, and CheckRegisterValue lines need an exact match.
    ''' </summary>
    Private Sub CheckIntelVR126Mode()
        ' Range 1 to 3 proposes 2 when outside, which is (2 + 1) * 666 ns, about 2 us, using the
        ' formula in the text.
        CheckRegisterRange(Katahdin.DB_DURATION, 1, 3, "Maximum duration of diode braking = (db_duration + 1)*666ns - Reg Setting Range: 0 - 7")
        ' Accepts 4 through 10. At the stated 2^3 resolution that is 32 to 80, and a reading
        ' outside the range is listed with 7, or 56.
        CheckRegisterRange(Katahdin.LOOP_1_D_BOOST, 4, 10, "ATA differential term. Resolution is 2^3 - Reg Setting Range: 0 - 15")
        ' Accepts 4 through 8. At 2^-2 resolution that is 1.0 to 2.0, and a reading of 0, which
        ' the text says turns ATA off, is listed with 6, or 1.5.
        CheckRegisterRange(Katahdin.LOOP_1_P_BOOST, 4, 8, "ATA proportional term (0 disables ATA). Resolution is 2^-2 - Reg Setting Range: 0 - 15")
        ' At 12 mV/us per code, 2 sets a 24 mV/us slope threshold.
        CheckRegisterValue(Katahdin.LOOP_1_FC_SLOPE_TH, 2, "slope threshold when ATA will start. 12 mV/us Q - Reg Setting Range: 0 - 7")
        ' An exact 0 is required, so a board that enables diode braking is listed even though the
        ' text permits it when needed.
        CheckRegisterValue(Katahdin.LOOP_1_DIODE_BRAKE, 0, "During load release, enable diode braking for loop 1. - On only if it is necessary")
        ' At about 3% per code, 3 gives roughly 9% shaping.
        CheckRegisterValue(Katahdin.LOOP_1_FC_SHAPE, 3, "ATA response non-linear shaping term. (approx resolution is 3%) - Reg Setting Range: 0 - 7 (0 - 21%)")
        ' At 4 mV per code, 5 to 8 covers 20 to 32 mV. A reading of 15, which the text says
        ' disables undershoot control, falls outside and is listed with 6.
        CheckRegisterRange(Katahdin.LOOP_1_FC_HTH, 5, 8, "undershoot threshold when ATA will start. 4 mV Q. - Reg Setting Range: 0 -15 (0-56mV, setting of 15 will disable ATA undershoot control)")
        ' Accepts 13 to 15. A reading of 0, which the text says disables overshoot control, is
        ' listed with 14.
        CheckRegisterRange(Katahdin.LOOP_1_ERR_LTH, 13, 15, "overshoot threshold when ATA will start. 4 mV Q. - Reg Setting Range: 0 -15 (8-64mV, setting of 0 will disable ATA overshoot control)")
        ' An exact 1 is required. Per the text, 0 would turn off the pulse-blocking feature, so a
        ' device with 0 is listed.
        CheckRegisterValue(Katahdin.TRUNC_EN, 1, "Overshoot threshold beyond which PWM pulses are not issued. A value of 0 disables the feature. 4 mV Q - Set it to 1 for reduced overshoot")
        ' Accepts 4 to 8 and proposes 6 otherwise, so a device with the offset at 0 is listed in
        ' this mode.
        CheckRegisterRange(Katahdin.LOOP_1_V_LIFT_ERR_TH, 4, 8, "added voltage offset during load oscillation. 2 mV Q - Reg Setting Range: 4 - 8 (16mV-32mV). Disable in systems with no lod line")
        ' 1 selects alerting by slew rate. 0, alerting by DAC, gets a row.
        CheckRegisterValue(Katahdin.ALERT_ON_SLEW_RATE_MODE, 1, "Sets alert according to slew rate and not according to DAC. 0=according to DAC. 1=according to slew rate. - Set it based on the actual slew rate")
        ' 0 keeps automatic decay off when a lower voltage is commanded.
        CheckRegisterValue(Katahdin.ALWAYS_DECAY_DOWN, 0, "0=don't automatically decay. 1=automatically decay when commanded to go to a lower voltage - Off, do not decay down.")
        ' DVID_BB_DELAY passes at 0 or 1 and is flagged at 2 or 3, with 1 proposed.
        CheckValueOrRange(Katahdin.DVID_BB_DELAY, 0, 1, 1, "This determines how long body braking is disabled after an active DVID event. Delay - ((reg_value+1)*64+63)/96 us - Reg Setting Range: 0 - 3")
        ' 0 keeps the DVID rate unscaled. 1 would slow it by 10 times and gets a row.
        CheckRegisterValue(Katahdin.REDUCE_DVID_SPEED_BY_10X, 0, "If the bit is set, reduce the DVID rate (slow or fast) by a factor of 10. rst:0 - ")
        ' 1 alerts when the DAC reaches the target rather than the output.
        CheckRegisterValue(Katahdin.DVID_ALERT_MODE, 1, "Enable setting the alert when the DAC gets to the target voltage instead of the output voltage reaching the target.. 0 - Disable. 1 - Enable - Enabled")
        ' Per the text, 0 is the shortest delay, 2.66 us.
        CheckRegisterValue(Katahdin.LOOP_1_DVID_DELAY, 0, "The time delay from when the loop 1 DAC is stable to the check of the target voltage. This Register setting will also affect VR_Ready at start-up and SVID Alert timing when dvid_alert_mode is 0. Resolution is 2.66usec, 0 means 2.66usec. rst:0000 - User Selectable")
        ' At 50 uF per code, 0 means no capacitance is assumed for DVID-down compensation.
        CheckRegisterValue(Katahdin.LOOP_1_C_DOWN, 0, "Load capacitance. Unit 50 uF. Used in dvid down compensation - Use only if the output voltage settles down slower during DVID down ")
        ' The same as C_DOWN for DVID up: 0 gives no compensation.
        CheckRegisterValue(Katahdin.LOOP_1_C_UP, 0, "Load capacitance. Unit 50 uF. Used in dvid up compensation - Use only if the output voltage settles down slower during DVID up")
        ' Worked check of the text: 7 gives bits [1:0] = 3 and [3:2] = 1, so c = 7 * 2^-8, about
        ' 0.0273. The bandwidth is then 0.0273 * 48e6 / (pi * 1.972), about 211.8 kHz.
        CheckRegisterValue(Katahdin.LOOP_1_LL_BW, 7, "Load line bandwidth. Value = (4+loop_x_ll_bw[1:0]) * 2^(loop_x_ll_bw[3:2]-9). BW = (c * 48e6)/(pi * (4 - 4*c - c^2)^0.5). - 7 = 211.83kHz")
        ' The text gives 8 as 50 mV/us. SR_SLOW below then runs at a fraction of that.
        CheckRegisterValue(Katahdin.LOOP_1_SR_FAST, 8, "Controls the slew rate for the VR on loop 1 - 50mV/us")
        ' 1 picks the 1/4 factor, so with SR_FAST at 50 mV/us the slow ramp is 12.5 mV/us.
        CheckRegisterValue(Katahdin.LOOP_1_SR_SLOW, 1, "Control for loop 1 to slow the ramp rate by a factor. 0 - 1/2, 1 - 1/4, 2 - 1/8, 3 - 1/16. - 1/4 of SR Fast")
        ' This check is absent from the VR12.6+ list, so there any DRIVER_FAULT_EN value passes.
        ' The VR12.5 Server DDR list expects 0 instead.
        CheckRegisterValue(Katahdin.DRIVER_FAULT_EN, 1, "Driver faults are enabled when set to 1 - Enable")
        ' 0 removes the 10 us and 20 us OCP delays named in the text.
        CheckRegisterValue(Katahdin.DELAY_OCP, 0, "Delay OCP reaction by 10 us for fast and 20 us for slow OCP. 0 = disable, 1 = enable - Do not delay for Intel")
        ' At 2 A per code, 10 gives 20 A per phase.
        CheckRegisterValue(Katahdin.LOOP_1_OCP_THR, 10, "The per-phase overcurrent threshold (the number of phases scale during phase multiplication). Values are in 2A resolution. - Set this to 20A (0Ah) for 2 phase VR and set it to 40A (14h) for 1 phase VR")
        ' At 1 A per code, 32 means 32 A. VR12.6+ expects 95, and the VR12.5 Server DDR list does
        ' not compare this field.
        CheckRegisterValue(Katahdin.LOOP_1_ICC_MAX, 32, "The maximum total Icc the platform supports for loop 1.Note:In AMD mode this is the Icritical value. Values are in 1A resolution - 32A")
        ' 0 disables slow OCP, so the 2 A-per-code threshold is unused.
        CheckRegisterValue(Katahdin.LOOP_1_SLOW_IPH_MAX, 0, "The per phase over-current threshold for the heavily filtered loop current reading on loop 1. Values are in 2A resolution. Slow ocp is disabled when value is 0 - Disabled")
        ' 1 enables the overcurrent fault, whose handling OCP_MODE below selects.
        CheckRegisterValue(Katahdin.OC_EN, 1, "Enable overcurrent (OCP) fault - Enable")
        ' 0 selects immediate shutdown, the first option in the text.
        CheckRegisterValue(Katahdin.OCP_MODE, 0, "0=shutdown immediately, 1=shutdown after 2 tries, 2=continuous hiccup, 3=shutdown after 2 tries at startup/shutdown immediately during operation - Shutdown immediately")
        ' 0 keeps the phase-current fault off, so a single unbalanced phase does not shut the loop
        ' down.
        CheckRegisterValue(Katahdin.PI_FAULT_EN, 0, "Enable phase current fault. If any phase has too high/low current, the loop is shutdown - Disable")
        ' Combined with TEMP_MAX 36, VR_HOT is at 36 + 64 = 100 C, so 10 places over-temperature
        ' shutdown at 110 C.
        CheckRegisterValue(Katahdin.OVTP_THRESH, 10, "Over temperature protection (OTP) threshold above VR_HOT setting. If the temperature exceeds setting, the VR shuts down. Values are in 1 degree C resolution - 10 deg above VR_HOT")
        ' 1 enables OTP, which makes the OVTP_THRESH setting above take effect.
        CheckRegisterValue(Katahdin.OTP_EN, 1, "Enable over-temperature protection (OTP). - Enable")
        ' 36 + 64 gives the 100 degree C VR_HOT level.
        CheckRegisterValue(Katahdin.TEMP_MAX, 36, "The maximum temperature that the platform supports and the level that VR-hot asserts. This value should be added to 64C. Values are in 1 degree C resolution - 100 deg - 64 deg = 36 deg (24 hex)")
        ' 1 keeps OVP active while the chip is disabled.
        CheckRegisterValue(Katahdin.EN_OVP_ON_DISABLE, 1, "Enable OVP when the chip is disbaled. 0 - Disable. 1 - Enable - Enable")
        ' 0 keeps the VCPU high fault active even without input voltage.
        CheckRegisterValue(Katahdin.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Disable VCPU high when input voltage is not present. 0 - Enable VCPU High all the time. 1 - Disable VCPU High when input voltage is not present - Enable fault always")
        ' By the text's table, 0 is 2.5 V, the highest of the four fixed OVP levels.
        CheckRegisterValue(Katahdin.FIX_OVP_THRESH, 0, "Sets the Fixed Over-Voltage Protection (Fixed-OVP) threshold. 0=2.5V, 1=1.2V, 2=1.275V, 3=1.35V - 2.5V")
        ' 1 uses the common comparator, rather than the ADC, for OVP.
        CheckRegisterValue(Katahdin.LOOP_1_C_COMP_OVP_EN, 1, "Enable the common compartor. 1 - use the common comparator for OVP. 0 - use the ADC for OVP (248 mV). - Enable")
        ' 1 releases the low-side FETs below 0.5 V after a VCPU high fault.
        CheckRegisterValue(Katahdin.VCPU_HIGH_RELEASE_EN, 1, "Enable the release of the low-side FETs if the output voltage is below 0.5V after a VCPU high fault. 0 - Don't release. 1 - Release - Release")
        ' By the table in the text, 7 is 400 mV, the largest threshold on offer.
        CheckRegisterValue(Katahdin.OVP_THRESH, 7, "0=50mV 1=100mV 2=150mV 3=200mV 4=250mV 5=300mV 6=350mV 7=400mV. - 400mV")
        ' 1 enables the VCPU high fault that OVP_THRESH sets.
        CheckRegisterValue(Katahdin.VCPU_HIGH_EN, 1, "Enable VCPU high fault. - Enable")
        ' 0 keeps the VCPU low fault active during startup.
        CheckRegisterValue(Katahdin.DISABLE_VCPU_LOW_ON_START_UP, 0, "when set the vcpu low fault is disabled during startup - Enable Vcpu_fault during startup")
        ' 1 uses the common comparator for UVP, matching the OVP choice above.
        CheckRegisterValue(Katahdin.LOOP_1_C_COMP_UVP_EN, 1, "Enable the common compartor. 1 - use the common comparator for UVP. 0 - use the ADC for UVP (248 mV). - Use common comparator")
        ' 0 keeps the loadline term in the UVP threshold.
        CheckRegisterValue(Katahdin.AVP_EN_4UVP_LOOP_1, 0, "Excludes the loadline term on Verror for comparator UVP on loop 1 - Loadline is factored in to UVP threshold")
        CheckRegisterValue(Katahdin.VCPU_LOW_EN, 1, "Enable VCPU low fault - Enable")
        ' 7 is 400 mV, the same level as OVP_THRESH in this list.
        CheckRegisterValue(Katahdin.UVP_THRESH, 7, "0=50mV 1=100mV 2=150mV 3=200mV 4=250mV 5=300mV 6=350mV 7=400mV - 400mV")
        ' Both input-voltage faults, high and low, must be enabled.
        CheckRegisterValue(Katahdin.V12_HIGH_EN, 1, "Enable Vin high fault - Enable")
        CheckRegisterValue(Katahdin.V12_LOW_EN, 1, "Enable Vin low fault - Enable")
        ' Marked user selectable in the text, yet compared exactly, so any nonzero value is listed
        ' with 0 proposed. The same holds for the other user-selectable exact entries below.
        CheckRegisterValue(Katahdin.GPR_USR19, 0, "General Purpose Register - User selectable")
        CheckRegisterValue(Katahdin.GPR_USR20, 0, "General Purpose Register - User selectable")
        ' 0 selects 12 address bins. A board using 16 bins is listed and would be reset to 0 by
        ' Fix All.
        CheckRegisterValue(Katahdin.ADDR_16_MODE, 0, "The total number of bins supported for I2C and SVID addressing. 0 - 12 bins. 1 - 16 bins - User selectable based on the system requirements")
        ' 0 takes the I2C address from NVM only, which is the case where CheckMisc adds no
        ' PSI_PIN_MODE row.
        CheckRegisterValue(Katahdin.I2C_TAKE_ADDR_FROM_EXT, 0, "Defines if the address is NVM only or NVM + offset from ext. resistor. 1 - NVM + ext resistor. 0 - NVM only. - Use NVM only")
        ' 0 leaves i2c_address and i2c_enable unlocked.
        CheckRegisterValue(Katahdin.I2C_LOCK, 0, "A logic 1 locks i2c_address and i2c_enable registers - User selectable")
        ' An exact 0 is expected in the address field itself. Any programmed address is listed.
        CheckRegisterValue(Katahdin.I2C_ADDRESS, 0, "The chip I2C address. In test mode, the chip also accepts a default value of 0x14. locked by the I2C address lock - User selectable")
        ' 0 keeps normal and fast I2C modes.
        CheckRegisterValue(Katahdin.I2C_HIGH_SPEED_MODE, 0, "Enable working with hold time for high speed I2C. 0 - support normal mode and fast mode (100 - 400 KHz). 1 - support high speed I2C (1MHz) - User selectable")
        ' 0 is neither 14 nor 15, the two values VR12IsLoop1SvidAddressEF reports as reserved.
        CheckRegisterValue(Katahdin.LOOP_1_SVID_LOCAL_ADDR, 0, "SVID local Address - Default is 0 for VCORE")
        ' 0 disables the alert at 0 V VID.
        CheckRegisterValue(Katahdin.ALERT_ON_0V_REG, 0, "0 - Do not alert on 0V, 1 - Alert is asserted when the vid reaches 0 V - Disabled")
        ' 0 turns off the automatic re-alert.
        CheckRegisterValue(Katahdin.AUTO_ALERT, 0, "Set the alert between 384us to 784us after the previous alert was cleared. 0 - Disable. 1 - Enable - Disabled")
        ' 1 clears the gamer command on a 0 V command.
        CheckRegisterValue(Katahdin.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Enable clear of the gamer command when the CPU issue a 0V command. 0 - Disable. 1 - Enable - Always clear Gamer, Enable")
        ' 1 resets the SVID read/write registers when 12 V is low.
        CheckRegisterValue(Katahdin.V12_CLEAR_REGISTER_ENABLE, 1, "Reset all the read write register on the SVID interface when the 12V is low. 0 - Disable. 1 - Enable. - Enabled")
        ' 1 sets the alert on SetVID Decay. The VR12.5 list expects the same 1.
        CheckRegisterValue(Katahdin.DECAY_ALERT_MODE, 1, "The SVID alert behavior in case of a SetVID Decay. 0 - don't set the alert. 1 - set the alert - Enabled for VR12.6")
        CheckRegisterValue(Katahdin.DONT_STOP_DAC, 1, "Prevent the DAC from stopping at 15mv until the loop catches up. Must be 1 to avoid long wait times before start. 0 - Enable DAC stop. 1 - Prevent DAC stop - Enabled")
        ' 1 clears the SVID alert two cycles earlier.
        CheckRegisterValue(Katahdin.EARLY_CLEAR_ENABLE, 1, "Clear the SVID alert two cycles earlier. 0 - Disable. 1 - Enable - Enabled")
        ' 0 keeps the full DVID rate to the end.
        CheckRegisterValue(Katahdin.SLOW_END_DVID_ENABLE, 0, "A logic 1 enables a slower rate at the end of a DVID (1/2 at 3 and 4 steps before the end and 1/4 at 2 and 1 step from the end) - Disabled")
        ' The three half-drive pads, SVC, SVD and SVT, are all expected at full strength (0).
        CheckRegisterValue(Katahdin.EN_HALF_DRV_PAD_2, 0, "When set to high, the SVC pad will only use half of the driver strength - Disabled")
        CheckRegisterValue(Katahdin.EN_HALF_DRV_PAD_3, 0, "When set to high, the SVD pad will only use half of the driver strength - Disabled")
        CheckRegisterValue(Katahdin.EN_HALF_DRV_PAD_1, 0, "When set to high, the SVT pad will only use half of the driver strength - Disabled")
        ' 0 leaves the SVID VID and PS settings unlocked.
        CheckRegisterValue(Katahdin.LOOP_1_LOCK_VID, 0, "A logic 1 locks the SVID interface from changing the current VID and PS setting for loop 1. This gets unlocked if the CPU sends SetPS(0) or cycles the enable. 0 = unlock. 1 = lock - Off")
        ' 255 is the largest value an 8-bit field holds, matching the 0xFF named in the text.
        CheckRegisterValue(Katahdin.LOOP_1_VOUTMAX, 255, "The maximum VID that the VR accepts on the SVID interface for loop 1 - 0xFF =3.04V (VR12.6)")
        ' 0 makes VRRDY shut down on SetVID 00h.
        CheckRegisterValue(Katahdin.LOOP_1_VR_READY_0V, 0, "This bit determines the behavior of loop 1 VRRDY when a SetVID=00h is issued. 0 - shutdown. 1 - stays ready - Shut down")
        ' 0 takes the SVID address from NVM only. The VR12.5 Server DDR list expects 1.
        CheckRegisterValue(Katahdin.SVID_TAKE_ADDR_FROM_EXT, 0, "Defines if the address is NVM only or NVM + offset from ext. resistor. 1 - NVM + ext resistor. 0 - NVM only. - NVM Only")
        ' 1 reports the power state the CPU commanded.
        CheckRegisterValue(Katahdin.SVID_POWER_STATE_READ_MODE, 1, "this bit sets the svid power state mode. 0 - read the VR power state after all overrides. 1 - read the cpu commanded power state - Report CPU commanded PS")
        ' 6 codes at 83.34 ns each gives 500.04 ns, the 0.50004 us in the text.
        CheckRegisterValue(Katahdin.TIMEOUT_VALUE, 6, "This value multiplied by 8*(96Mhz clock cycle) = 83.34 ns resolution, in which the SVID communcation link will be reset if the SVID clock remains high. The SVID master can hold the clock high for this long to restart the SVID link. If set to 0.5usec (6) and the chip is in test mode the timeout value is 20usec. The values 00 and 01 are forbidden - Default to 0.50004us")
        ' 1 asserts alert at startup.
        CheckRegisterValue(Katahdin.VR125_ALERT_ON_STARTUP_REG, 1, "Alert on startup. 0 - No alert on startup, 1 - Alert gets asserted on startup - Enable")
        ' 1 selects the 85 us current averaging, rather than the 1 to 2 ms window.
        CheckRegisterValue(Katahdin.VR125_SERVER_BW, 1, "Support higher bandwidths on output current reporting for VR 12.5 server platform. 0 - VR12.5 server not supported, output current averaging window is 1 -2 ms. 1 - VR12.5 server supported, output current averaging is 85 us - Set to 1")
        ' 1 rejects PS commands during DVID.
        CheckRegisterValue(Katahdin.DISABLE_PS_IN_DVID, 1, "If set to 1 ps command during dvid will be rejected. If set to 0 PS command is accepted during dvid in vr12.5 and rejected in vr12 - Ignore always, Setting = 1")
        ' By the text's table, 0 selects 0 V as the VR12.5 boot value.
        CheckRegisterValue(Katahdin.VR125_VBOOT_VALUE_REG, 0, "Boot Value. 00 - 0V, 01 - 1.65V, 10 - 1.7V, 11 - 1.75V - Set to 0")
        ' 0 keeps the NVM boot value in VR12.5 mode.
        CheckRegisterValue(Katahdin.VR125_TRANSLATE_REG, 0, "0 - will go to the nvm vboot value during VR12.5 mode. 1- we will boot up to the boot voltage specified in the vr125_vboot_value regsiter - Set to 0")
        CheckRegisterValue(Katahdin.VR125_MODE_NVM_REG, 0, "1 - VR12.5 mode is enabled, 0 - Not in VR12.5 mode - Set to 0")
        ' In this list VR12.6 mode is on and VR12.5 mode (the line above) is off.
        CheckRegisterValue(Katahdin.VR126_MODE_REG, 1, "1 - VR12.6 mode is enabled, 0 - Not in VR12.6 mode - Set to 1")
        ' At 5% per code, 0 applies no loadline trim.
        CheckRegisterValue(Katahdin.LOADLINE_TRIM, 0, "2s complement loadline trim for loop1. Resolution is 5% - Set to 0")
        ' 80 * 0.025 mOhm gives the 2 mOhm loadline.
        CheckRegisterValue(Katahdin.LOOP_1_LL_REG, 80, "Register that denotes the loadline slope for loop 1. 0.025*value mohm - Set to 2mΩ")
        ' 1 enables the loadline whose slope LOOP_1_LL_REG sets.
        CheckRegisterValue(Katahdin.LOOP_1_LL_EN, 1, "Load line enable on loop 1 - Enable")
        ' 0 means gamer mode does not change the loadline.
        CheckRegisterValue(Katahdin.LOOP_1_MANUAL_LL_SCALE, 0, "allow loadline change when in gamer mode, 0 no change, 1 - -20%, 2 - -40%, 3 disable loadline - User selectable")
        ' By the text's table, 0 adds 0.56 ns of SMB clock skew.
        CheckRegisterValue(Katahdin.SMB_DEL_SKEW, 0, "Extra delay added to the SMB clock line before it reaches the core. 00-0.56ns. 01-1.8ns. 10-2.7ns. 11-4.5ns - 0.56ns")
        ' 1 gives a 1.4 ns SMB filter time constant.
        CheckRegisterValue(Katahdin.SMB_FILTER_CORNER, 1, "Time constant of the RC filter on both the SMB clock and data signals. 00 -time constant=0.1ns. 01- time constant=1.4ns. 10-time constant=2.44ns. 11-time constant=4.5ns - 1.4ns")
        ' 1 blocks SMB glitches up to 2.4 ns.
        CheckRegisterValue(Katahdin.SMB_GLITCH_EATER_DEL, 1, "The maximum glitch pulse width that will be blocked for both SMB clock and data. 00-1.2ns. 01-2.4ns. 10-3.3ns. 11-5ns - 2.4ns")
        ' 0 clocks SMB data out on the pre-glitch-eater clock.
        CheckRegisterValue(Katahdin.SMB_TCO_DELAY_MODE, 0, "Enable adding the glitch-eater delay to the SMB data time to clock out (TCO). 0-data is clocked out on the pre-glitch-eater-clock. 1-data is clocked out on the post-glitcher-eater-clock - 0")
        ' The four SVID filter entries expect the same values as CheckSvidNoiseUtility: 1, 1, 0
        ' and 0 in the order that method checks them.
        CheckRegisterValue(Katahdin.SVID_GLITCH_EATER_DEL, 1, "The maximum glitch pulse width that will be blocked for both SVID clock and data. 00-1.2ns. 01-2.4ns. 10-3.3ns. 11-5ns - 2.4nS")
        CheckRegisterValue(Katahdin.SVID_FILTER_CORNER, 1, "Time constant of the RC filter on both the SVID clock and data signals. 00 -time constant=0.1ns. 01- time constant=1.4ns. 10-time constant=2.44ns. 11-time constant=4.5ns - 1.4nS")
        CheckRegisterValue(Katahdin.SVID_DEL_SKEW, 0, "Extra delay added to the SVID clock line before it reaches the core. 00-0.56ns. 01-1.8ns. 10-2.7ns. 11-4.5ns - Disable")
        CheckRegisterValue(Katahdin.SVID_TCO_DELAY_MODE, 0, "Enable adding the glitch-eater delay to the SVID data time to clock out (TCO). 0-data is clocked out on the pre-glitch-eater-clock. 1-data is clocked out on the post-glitcher-eater-clock - Disable")
        ' 1 enables phase balancing on loop 1.
        CheckRegisterValue(Katahdin.LOOP_1_LOW_PBAL_EN, 1, "Enable phase balancing on loop 1. 0 - Disable. 1 - Enable - Enable")
        ' With gain 0 the factor is 1/(1 - 0) = 1, so phase 1 carries no extra current. A gain of
        ' 16 would give 1/(1 - 0.25), about 1.33.
        CheckRegisterValue(Katahdin.PH1_GAIN, 0, "This register is used for the phase current imbalance feature. Phase 1 will have 1/(1-(1/64)*ph1_gain) more current than a phase with no gain. ph1_gain is always positive - 0% / Disabled")
        CheckRegisterValue(Katahdin.PH2_GAIN, 0, "This register is used for the phase current imbalance feature. Phase 2 will have 1/(1-(1/64)*ph2_gain) more current than a phase with no gain. ph2_gain is always positive - 0% / Disabled")
        CheckRegisterValue(Katahdin.PH3_GAIN, 0, "This register is used for the phase current imbalance feature. Phase 3 will have 1/(1-(1/64)*ph3_gain) more current than a phase with no gain. ph3_gain is always positive - 0% / Disabled")
        ' With 0 the scale factor is 1 - 0/8 = 1, so phase currents are not scaled.
        CheckRegisterValue(Katahdin.PI_SCALE_FACTOR, 0, "Scales phase current to change the low speed phase balance gain. Scale factor = 1 - pi_scale_factor/8 - Set to 0")
        ' 0 keeps pole2 in the control block.
        CheckRegisterValue(Katahdin.BYPASS_POLE2, 0, "If 1, pole2 is bypassed. The control block has only one programmable pole, pole1 - Don’t bypass")
        ' A reading outside 26 to 32 is listed with 29 proposed.
        CheckRegisterRange(Katahdin.LOOP_1_KD, 26, 32, "Single-phase differentiation coefficient for loop 1. Value = (4+loop_1_kd[1:0]) * 2^(loop_1_kd[5:2]-10). - Kd = 18 - 20h")
        ' The midpoint 24 is 0x18: bits [1:0] = 0 and [5:2] = 6, so Ki = 4 * 2^(6 - 23) = 2^-15,
        ' about 3.05e-5.
        CheckRegisterRange(Katahdin.LOOP_1_KI, 22, 26, "Single-phase integration coefficient for loop 1. Value = (4+loop_1_ki[1:0]) * 2^(loop_1_ki[5:2]-23). - Ki = 16-1Ah")
        CheckRegisterValue(Katahdin.LOOP_1_KI_BW, 1, "Voltage error for the I term. 0 = use filtered voltage error for the I term, 1 = use unfiltered voltage error for the I term - Use Unfiltered")
        ' 24 is 0x18: bits [1:0] = 0 and [5:2] = 6, so the value is 4 * 2^(6 - 13) = 0.03125.
        CheckRegisterValue(Katahdin.LOOP_1_KP, 24, "Single-phase proportional coefficient for loop 1. Value = (4+loop_1_kp[1:0]) * 2^(loop_1_kp[5:2]-13). - Kp = 16-1Ch")
        ' 10 is binary 1010: bits [1:0] = 2 and [3:2] = 2, so c = 6 * 2^-7 = 0.046875. The
        ' bandwidth is about 2.25e6 / (pi * 1.952), roughly 367 kHz.
        CheckRegisterValue(Katahdin.LOOP_1_KPOLE1, 10, "Single-phase pole1 coefficient for loop 1. c = (4+loop_x_kpole1[1:0]) * 2^(loop_x_kpole1[3:2]-9). Bandwidth = (c * 48e6)/(pi * (4 - 4*c - c^2)^0.5). - Range 07-0Dh")
        ' 15 sets both bit pairs to 3, so c = 7 * 2^-5 = 0.21875. The bandwidth is then 5.25e6 /
        ' (pi * 1.754), about 953 kHz.
        CheckRegisterValue(Katahdin.LOOP_1_KPOLE2, 15, "Single-phase pole2 coefficient for loop 1. c = (4+loop_x_kpole2[1:0]) * 2^(loop_x_kpole2[3:2]-8). Bandwidth = (c * 24e6)/(pi * (4 - 4*c - c^2)^0.5). - Range 0A-0Fh")
        ' 0 keeps automatic power-state mode off.
        CheckRegisterValue(Katahdin.LOOP_1_AUTO_PS_MODE, 0, "Logic 1 enables automatic power state mode on loop 1. - Disable")
        ' At 2 A per code, 0 adds nothing, so the 3-phase threshold equals the phase1 threshold.
        CheckRegisterValue(Katahdin.LOOP_1_PHASE2_DELTA, 0, "Value when added to loop_1_phase1_thresh gives loop_1_phase2_thresh, the current threshold above which it is 3 phase operation. 2A/code - User selectable")
        CheckRegisterValue(Katahdin.LOOP_1_P_ACTIVE_PSI, 0, "Replaces p_active in PS1 mode for loop 1. - 0 = 1 phase in PS1 Mode")
        ' 1 enters low power when the chip is disabled. The VR12.5 Server DDR list expects 0.
        CheckRegisterValue(Katahdin.LOW_POWER_ON_DISABLE, 1, "Enable low power when the chip is disabled (by powering down the digital core). 0 - Do not go to low power mode when the chip is disabled. 1 - Go to low power mode when the chip is disabled - Go to Low Power Mode on Disable")
        ' 0 allows one phase as the PS0 minimum.
        CheckRegisterValue(Katahdin.LOOP_1_P_ACTIVE_MIN, 0, "Personality bit which determines the minimum number of phases during PS0. 0 - one phase. 1 - two phases - 1 phase")
        ' 3 codes at 3 mV gives 9 mV.
        CheckRegisterValue(Katahdin.LOOP_1_DE_THRESH, 3, "Error threshold to start a pulse during diode emulation for loop 1. The resolution is 3mv - 9mV")
        ' Accepts 1 to 5. At the stated 40 ns per code, the proposed midpoint 3 is 120 ns.
        CheckRegisterRange(Katahdin.LOOP_1_DE_PW, 1, 5, "Fixed pulse width 'on' time during diode emulation for loop 1. The resolution is 40ns - 80 - 240ns range")
        ' 6 codes at 4 mV gives 24 mV.
        CheckRegisterValue(Katahdin.LOOP_1_LE_TH, 6, "error threshold to go from PS1/PS2 mode to full phase count. 4 mV Q - 24mV")
        ' 24 codes at 0.25 A gives 6 A.
        CheckRegisterValue(Katahdin.LOOP_1_NI_THRESH, 24, "Total current threshold below which it is assumed that the inductor current has a negative component. Resolution 0.25 A - 24 = 6A")
        ' At 60 ns per code, 0 subtracts nothing from the off time.
        CheckRegisterValue(Katahdin.LOOP_1_OFF_TIME_ADJ, 0, "The value subtracts from the diode emulate off time for loop 1, with a resolution of 60 nsec. - User selectable")
        ' By the text, 3 is a 10 us PS3 exit delay.
        CheckRegisterValue(Katahdin.PS3_DELAY_TIME, 3, "This register controls the exit latency for ps3, that is time from receiving the command to exit ps3 to the time the voltage starts slewing. 0 = no delay, 1 = 7usec 2 = 4 usec. 3 = 10 usec - 10us")
        ' 0 shuts isense down in PS3. The VR12.5 Server DDR list expects 1.
        CheckRegisterValue(Katahdin.PS3_ISENSE_SHUTDOWN_DISABLE, 0, "When the value is set to 0 isense will be shutdown during ps3 mode. When the value is set to 1 - isense will not be shutdown during ps3 mode - Shut down Isense")
        ' 0 lets the low-speed ADC shut down in PS4.
        CheckRegisterValue(Katahdin.LSADC_SHUTDOWN_IN_PS4, 0, "Low speed adc shutdown prevention in PS4 mode. 0 - LSADC gets shutdown during PS4, 1 - LSADC does not get shutdown during PS4 - Shutdown LSADC")
        ' 1 enables PS4, which the two entries that follow refine.
        CheckRegisterValue(Katahdin.PS4_ENABLE_REG, 1, "0 - PS4 behavior is disabled, 1 - PS4 behavior is enabled - Enable")
        ' 1 selects multi-slave exit from PS4.
        CheckRegisterValue(Katahdin.PS4_SINGLE_MULTI_OUT_REG, 1, "0 - VR is in single slave mode, when set in single slave mode the VR will come out of ps4 mode as soon as a clock is dectected on the svid clock input . 1 - VR is in multi slave mode, when set in multi slave mode the VR will come out of ps4 mode after the address is detected during the svid communication - Multi-Slave mode")
        ' 0 makes PS4 DVID down to 0 V before entering low power.
        CheckRegisterValue(Katahdin.PS4_DVID_OR_DECAY_REG, 0, "0 - When a ps4 command is given we will dvid down to 0V before going to the low power state, 1 - When a ps4 command is given we will tristate the pwm's, go to low power state and let the controller decay down - DVID to 0V")
        ' 0 turns off the check of populated rails.
        CheckRegisterValue(Katahdin.POPULATED_CHECK_NVM, 0, "Enable to check which rails are populated and set the number of rails accordingly - Disabled")
        ' 0 turns off the forced minimum off time of about 60 ns.
        CheckRegisterValue(Katahdin.LOOP_1_FORCE_OFF_TIME, 0, "Forces a minimum off time of ~60ns between pulses of a phase - Disabled")
        ' 0 selects no phase multiplication, so PWM stays out of active trilevel mode.
        CheckRegisterValue(Katahdin.LOOP_1_PHASE_MULT, 0, "0,2 - no multiplication, 1 - phase doubling, 3 - phase quadrupling. If set to 3, PWM changes to Active trilevel mode. Effective switching period is independent of phase_mult. Not used in briveria mode - No multiplication")
        ' The VR12.5 Server DDR list expects 3 here instead of 4.
        CheckRegisterValue(Katahdin.LOOP_1_START_MIN_PULSE_WIDTH, 4, "Minimum pulse width for Vout < 250mV (to make start up monotonic) - 60ns")
        ' Both pull-ups, alert and clock/data, are expected off.
        CheckRegisterValue(Katahdin.ENAB_VID_A_PULLUP, 0, "A 1 enables a ~50K pull-up on the Alert signal - Disable")
        CheckRegisterValue(Katahdin.ENAB_VID_C_D_PULLUP, 0, "A 1 enables a ~50K pull-up on the clock and data signals - Disable")
        ' This list expects I2C_TAKE_ADDR_FROM_EXT at 0. With a correct board, CheckMisc then adds
        ' no PSI_PIN_MODE row of its own.
        CheckRegisterValue(Katahdin.PSI_PIN_MODE, 1, "The definition is 0 - psi is only in listen mode only, psi pads will act as an input only. 1 - psi#1 and psi#2 are active in 3588 mode (in 3571 mode psi#1 will only be active). 2 - psi#2 is not active 3 -pad_19 is in write protect mode, psi#1 is not active. 4 - driver fault on psi#1 is not acive. 5 - driver fault on psi#2 is not active. All other values - psi pins are not active - PSI#1 and PSI#2 are active")
        ' 0 keeps the VR_HOT pin as plain vr_hot.
        CheckRegisterValue(Katahdin.VR_HOT_MODE, 0, "The functionality of the VR_HOT pin. 0 - vr_hot. 1 - vr_hot or Icritical. 2 - vr_hot or OCP. 3 - Icritical - VR_HOT only")
        ' 0 selects NTC temperature sensing.
        CheckRegisterValue(Katahdin.TSENSE_METHOD, 0, "Temperature sense method. 0 = NTC, 1 = diode, 2 = Kineo, 3 = Disable - NTC")
        ' 131 is 0x83, the code given in the text.
        CheckRegisterValue(Katahdin.LOOP_1_VBOOT, 131, "The Vboot voltage during start-up of loop 1. Values are in VID resolution - 0x83h = 1.800V")
    End Sub
    ''' <summary>
    ''' Recommended settings for VR12.5 Server DDR. Compared with VR12.6, this list has no
    ''' LOOP_1_ICC_MAX or LOOP_1_LL_REG check. It needs exact Kd and Ki values and expects the
    ''' address from the external resistor, VR12.5 mode, loadline off, PS4 off and PSI listen mode.
    ''' With I2C_TAKE_ADDR_FROM_EXT at 1 and PSI_PIN_MODE at 0, this list agrees with the extra PSI
    ''' check in CheckMisc.
    ''' </summary>
    Private Sub CheckIntelVR125ServerDDR()
        ' The first nine entries are the same as in the VR12.6 list.
        CheckRegisterRange(Katahdin.DB_DURATION, 1, 3, "Maximum duration of diode braking = (db_duration + 1)*666ns - Reg Setting Range: 0 - 7")
        CheckRegisterRange(Katahdin.LOOP_1_D_BOOST, 4, 10, "ATA differential term. Resolution is 2^3 - Reg Setting Range: 0 - 15")
        CheckRegisterRange(Katahdin.LOOP_1_P_BOOST, 4, 8, "ATA proportional term (0 disables ATA). Resolution is 2^-2 - Reg Setting Range: 0 - 15")
        CheckRegisterValue(Katahdin.LOOP_1_FC_SLOPE_TH, 2, "slope threshold when ATA will start. 12 mV/us Q - Reg Setting Range: 0 - 7")
        CheckRegisterValue(Katahdin.LOOP_1_DIODE_BRAKE, 0, "During load release, enable diode braking for loop 1. - On only if it is necessary")
        CheckRegisterValue(Katahdin.LOOP_1_FC_SHAPE, 3, "ATA response non-linear shaping term. (approx resolution is 3%) - Reg Setting Range: 0 - 7 (0 - 21%)")
        CheckRegisterRange(Katahdin.LOOP_1_FC_HTH, 5, 8, "undershoot threshold when ATA will start. 4 mV Q. - Reg Setting Range: 0 -15 (0-56mV, setting of 15 will disable ATA undershoot control)")
        CheckRegisterRange(Katahdin.LOOP_1_ERR_LTH, 13, 15, "overshoot threshold when ATA will start. 4 mV Q. - Reg Setting Range: 0 -15 (8-64mV, setting of 0 will disable ATA overshoot control)")
        CheckRegisterValue(Katahdin.TRUNC_EN, 1, "Overshoot threshold beyond which PWM pulses are not issued. A value of 0 disables the feature. 4 mV Q - Set it to 1 for reduced overshoot")
        ' In this mode the field must be exactly 0, while both VR12.6 lists accept 4 to 8.
        CheckRegisterValue(Katahdin.LOOP_1_V_LIFT_ERR_TH, 0, "added voltage offset during load oscillation. 2 mV Q - Disable")
        CheckRegisterValue(Katahdin.ALERT_ON_SLEW_RATE_MODE, 1, "Sets alert according to slew rate and not according to DAC. 0=according to DAC. 1=according to slew rate. - Set it based on the actual slew rate")
        CheckRegisterValue(Katahdin.ALWAYS_DECAY_DOWN, 0, "0=don't automatically decay. 1=automatically decay when commanded to go to a lower voltage - Off, do not decay down.")
        ' An exact 0 here, while both VR12.6 lists also accept 1 through CheckValueOrRange. A
        ' reading of 1 is listed in this mode with 0 proposed.
        CheckRegisterValue(Katahdin.DVID_BB_DELAY, 0, "This determines how long body braking is disabled after an active DVID event. Delay - ((reg_value+1)*64+63)/96 us - Reg Setting Range: 0 - 3")
        CheckRegisterValue(Katahdin.REDUCE_DVID_SPEED_BY_10X, 0, "If the bit is set, reduce the DVID rate (slow or fast) by a factor of 10. rst:0 - ")
        CheckRegisterValue(Katahdin.DVID_ALERT_MODE, 1, "Enable setting the alert when the DAC gets to the target voltage instead of the output voltage reaching the target.. 0 - Disable. 1 - Enable - Enabled")
        CheckRegisterValue(Katahdin.LOOP_1_DVID_DELAY, 0, "The time delay from when the loop 1 DAC is stable to the check of the target voltage. This Register setting will also affect VR_Ready at start-up and SVID Alert timing when dvid_alert_mode is 0. Resolution is 2.66usec, 0 means 2.66usec. rst:0000 - User Selectable")
        CheckRegisterValue(Katahdin.LOOP_1_C_DOWN, 0, "Load capacitance. Unit 50 uF. Used in dvid down compensation - Use only if the output voltage settles down slower during DVID down ")
        CheckRegisterValue(Katahdin.LOOP_1_C_UP, 0, "Load capacitance. Unit 50 uF. Used in dvid up compensation - Use only if the output voltage settles down slower during DVID up")
        CheckRegisterValue(Katahdin.LOOP_1_LL_BW, 7, "Load line bandwidth. Value = (4+loop_x_ll_bw[1:0]) * 2^(loop_x_ll_bw[3:2]-9). BW = (c * 48e6)/(pi * (4 - 4*c - c^2)^0.5). - 7 = 211.83kHz")
        ' 2 here, against 8 in both VR12.6 lists.
        CheckRegisterValue(Katahdin.LOOP_1_SR_FAST, 2, "Controls the slew rate for the VR on loop 1 - 20mV/us")
        ' With SR_FAST at 20 mV/us per the text above, the 1/4 factor gives a 5 mV/us slow ramp.
        CheckRegisterValue(Katahdin.LOOP_1_SR_SLOW, 1, "Control for loop 1 to slow the ramp rate by a factor. 0 - 1/2, 1 - 1/4, 2 - 1/8, 3 - 1/16. - 1/4 of SR Fast")
        ' 0 here, while the VR12.6 list expects 1 and the VR12.6+ list does not check this field.
        CheckRegisterValue(Katahdin.DRIVER_FAULT_EN, 0, "Driver faults are enabled when set to 1 - Disabled")
        CheckRegisterValue(Katahdin.DELAY_OCP, 0, "Delay OCP reaction by 10 us for fast and 20 us for slow OCP. 0 = disable, 1 = enable - Do not delay for Intel")
        ' At 2 A per code, 15 gives the 30 A per phase stated in the text.
        CheckRegisterValue(Katahdin.LOOP_1_OCP_THR, 15, "The per-phase overcurrent threshold (the number of phases scale during phase multiplication). Values are in 2A resolution. - User selectable, typ 30A per phase")
        CheckRegisterValue(Katahdin.LOOP_1_SLOW_IPH_MAX, 0, "The per phase over-current threshold for the heavily filtered loop current reading on loop 1. Values are in 2A resolution. Slow ocp is disabled when value is 0 - Disabled")
        CheckRegisterValue(Katahdin.OC_EN, 1, "Enable overcurrent (OCP) fault - Enable")
        CheckRegisterValue(Katahdin.OCP_MODE, 0, "0=shutdown immediately, 1=shutdown after 2 tries, 2=continuous hiccup, 3=shutdown after 2 tries at startup/shutdown immediately during operation - Shutdown immediately")
        CheckRegisterValue(Katahdin.PI_FAULT_EN, 0, "Enable phase current fault. If any phase has too high/low current, the loop is shutdown - Disable")
        ' Same OTP margin as VR12.6: with TEMP_MAX 36 the shutdown point is 110 C.
        CheckRegisterValue(Katahdin.OVTP_THRESH, 10, "Over temperature protection (OTP) threshold above VR_HOT setting. If the temperature exceeds setting, the VR shuts down. Values are in 1 degree C resolution - 10 deg above VR_HOT")
        CheckRegisterValue(Katahdin.OTP_EN, 1, "Enable over-temperature protection (OTP). - Enable")
        CheckRegisterValue(Katahdin.TEMP_MAX, 36, "The maximum temperature that the platform supports and the level that VR-hot asserts. This value should be added to 64C. Values are in 1 degree C resolution - 100 deg - 64 deg = 36 deg (24 hex)")
        CheckRegisterValue(Katahdin.EN_OVP_ON_DISABLE, 1, "Enable OVP when the chip is disbaled. 0 - Disable. 1 - Enable - Enable")
        CheckRegisterValue(Katahdin.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Disable VCPU high when input voltage is not present. 0 - Enable VCPU High all the time. 1 - Disable VCPU High when input voltage is not present - Enable fault always")
        CheckRegisterValue(Katahdin.FIX_OVP_THRESH, 0, "Sets the Fixed Over-Voltage Protection (Fixed-OVP) threshold. 0=2.5V, 1=1.2V, 2=1.275V, 3=1.35V - 2.5V")
        CheckRegisterValue(Katahdin.LOOP_1_C_COMP_OVP_EN, 1, "Enable the common compartor. 1 - use the common comparator for OVP. 0 - use the ADC for OVP (248 mV). - Enable")
        CheckRegisterValue(Katahdin.VCPU_HIGH_RELEASE_EN, 1, "Enable the release of the low-side FETs if the output voltage is below 0.5V after a VCPU high fault. 0 - Don't release. 1 - Release - Release")
        ' 4 is 250 mV on the scale in the text, against 400 mV in the VR12.6 lists. UVP_THRESH
        ' below follows the same pattern.
        CheckRegisterValue(Katahdin.OVP_THRESH, 4, "0=50mV 1=100mV 2=150mV 3=200mV 4=250mV 5=300mV 6=350mV 7=400mV. - 250mV")
        CheckRegisterValue(Katahdin.VCPU_HIGH_EN, 1, "Enable VCPU high fault. - Enable")
        CheckRegisterValue(Katahdin.DISABLE_VCPU_LOW_ON_START_UP, 0, "when set the vcpu low fault is disabled during startup - Enable Vcpu_fault during startup")
        CheckRegisterValue(Katahdin.LOOP_1_C_COMP_UVP_EN, 1, "Enable the common compartor. 1 - use the common comparator for UVP. 0 - use the ADC for UVP (248 mV). - Use common comparator")
        CheckRegisterValue(Katahdin.AVP_EN_4UVP_LOOP_1, 0, "Excludes the loadline term on Verror for comparator UVP on loop 1 - Loadline is factored in to UVP threshold")
        CheckRegisterValue(Katahdin.VCPU_LOW_EN, 1, "Enable VCPU low fault - Enable")
        ' UVP follows OVP at 4, 250 mV, by the same table.
        CheckRegisterValue(Katahdin.UVP_THRESH, 4, "0=50mV 1=100mV 2=150mV 3=200mV 4=250mV 5=300mV 6=350mV 7=400mV - 250mV")
        CheckRegisterValue(Katahdin.V12_HIGH_EN, 1, "Enable Vin high fault - Enable")
        CheckRegisterValue(Katahdin.V12_LOW_EN, 1, "Enable Vin low fault - Enable")
        CheckRegisterValue(Katahdin.GPR_USR19, 0, "General Purpose Register - User selectable")
        CheckRegisterValue(Katahdin.GPR_USR20, 0, "General Purpose Register - User selectable")
        CheckRegisterValue(Katahdin.ADDR_16_MODE, 0, "The total number of bins supported for I2C and SVID addressing. 0 - 12 bins. 1 - 16 bins - User selectable based on the system requirements")
        ' Expecting 1 here means CheckMisc also requires PSI_PIN_MODE to be 0, which matches the
        ' PSI_PIN_MODE line of this list.
        CheckRegisterValue(Katahdin.I2C_TAKE_ADDR_FROM_EXT, 1, "Defines if the address is NVM only or NVM + offset from ext. resistor. 1 - NVM + ext resistor. 0 - NVM only. - Use NVM + Offset R")
        CheckRegisterValue(Katahdin.I2C_LOCK, 0, "A logic 1 locks i2c_address and i2c_enable registers - User selectable")
        CheckRegisterValue(Katahdin.I2C_ADDRESS, 0, "The chip I2C address. In test mode, the chip also accepts a default value of 0x14. locked by the I2C address lock - User selectable")
        CheckRegisterValue(Katahdin.I2C_HIGH_SPEED_MODE, 0, "Enable working with hold time for high speed I2C. 0 - support normal mode and fast mode (100 - 400 KHz). 1 - support high speed I2C (1MHz) - User selectable")
        CheckRegisterValue(Katahdin.LOOP_1_SVID_LOCAL_ADDR, 0, "SVID local Address - Default is 2 for VDDR")
        CheckRegisterValue(Katahdin.ALERT_ON_0V_REG, 0, "0 - Do not alert on 0V, 1 - Alert is asserted when the vid reaches 0 V - Disabled")
        CheckRegisterValue(Katahdin.AUTO_ALERT, 0, "Set the alert between 384us to 784us after the previous alert was cleared. 0 - Disable. 1 - Enable - Disabled")
        CheckRegisterValue(Katahdin.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Enable clear of the gamer command when the CPU issue a 0V command. 0 - Disable. 1 - Enable - Always clear Gamer, Enable")
        CheckRegisterValue(Katahdin.V12_CLEAR_REGISTER_ENABLE, 1, "Reset all the read write register on the SVID interface when the 12V is low. 0 - Disable. 1 - Enable. - Enabled")
        CheckRegisterValue(Katahdin.DECAY_ALERT_MODE, 1, "The SVID alert behavior in case of a SetVID Decay. 0 - don't set the alert. 1 - set the alert - Enabled for VR12.5")
        CheckRegisterValue(Katahdin.DONT_STOP_DAC, 1, "Prevent the DAC from stopping at 15mv until the loop catches up. Must be 1 to avoid long wait times before start. 0 - Enable DAC stop. 1 - Prevent DAC stop - Enabled")
        CheckRegisterValue(Katahdin.EARLY_CLEAR_ENABLE, 1, "Clear the SVID alert two cycles earlier. 0 - Disable. 1 - Enable - Enabled")
        CheckRegisterValue(Katahdin.SLOW_END_DVID_ENABLE, 0, "A logic 1 enables a slower rate at the end of a DVID (1/2 at 3 and 4 steps before the end and 1/4 at 2 and 1 step from the end) - Disabled")
        CheckRegisterValue(Katahdin.EN_HALF_DRV_PAD_2, 0, "When set to high, the SVC pad will only use half of the driver strength - Disabled")
        CheckRegisterValue(Katahdin.EN_HALF_DRV_PAD_3, 0, "When set to high, the SVD pad will only use half of the driver strength - Disabled")
        CheckRegisterValue(Katahdin.EN_HALF_DRV_PAD_1, 0, "When set to high, the SVT pad will only use half of the driver strength - Disabled")
        CheckRegisterValue(Katahdin.LOOP_1_LOCK_VID, 0, "A logic 1 locks the SVID interface from changing the current VID and PS setting for loop 1. This gets unlocked if the CPU sends SetPS(0) or cycles the enable. 0 = unlock. 1 = lock - Off")
        CheckRegisterValue(Katahdin.LOOP_1_VOUTMAX, 255, "The maximum VID that the VR accepts on the SVID interface for loop 1 - 0xFF =3.04V (VR12.5)")
        CheckRegisterValue(Katahdin.LOOP_1_VR_READY_0V, 0, "This bit determines the behavior of loop 1 VRRDY when a SetVID=00h is issued. 0 - shutdown. 1 - stays ready - Shut down")
        ' 1 takes the SVID address from NVM plus the external resistor. Both VR12.6 lists expect
        ' 0.
        CheckRegisterValue(Katahdin.SVID_TAKE_ADDR_FROM_EXT, 1, "Defines if the address is NVM only or NVM + offset from ext. resistor. 1 - NVM + ext resistor. 0 - NVM only. - Use NVM + Offset R")
        CheckRegisterValue(Katahdin.SVID_POWER_STATE_READ_MODE, 1, "this bit sets the svid power state mode. 0 - read the VR power state after all overrides. 1 - read the cpu commanded power state - Report CPU commanded PS")
        CheckRegisterValue(Katahdin.TIMEOUT_VALUE, 6, "This value multiplied by 8*(96Mhz clock cycle) = 83.34 ns resolution, in which the SVID communcation link will be reset if the SVID clock remains high. The SVID master can hold the clock high for this long to restart the SVID link. If set to 0.5usec (6) and the chip is in test mode the timeout value is 20usec. The values 00 and 01 are forbidden - Default to 0.50004us")
        CheckRegisterValue(Katahdin.VR125_ALERT_ON_STARTUP_REG, 1, "Alert on startup. 0 - No alert on startup, 1 - Alert gets asserted on startup - Enable")
        CheckRegisterValue(Katahdin.VR125_SERVER_BW, 1, "Support higher bandwidths on output current reporting for VR 12.5 server platform. 0 - VR12.5 server not supported, output current averaging window is 1 -2 ms. 1 - VR12.5 server supported, output current averaging is 85 us - Set to 1")
        CheckRegisterValue(Katahdin.DISABLE_PS_IN_DVID, 1, "If set to 1 ps command during dvid will be rejected. If set to 0 PS command is accepted during dvid in vr12.5 and rejected in vr12 - Ignore always, Setting = 1")
        CheckRegisterValue(Katahdin.VR125_VBOOT_VALUE_REG, 0, "Boot Value. 00 - 0V, 01 - 1.65V, 10 - 1.7V, 11 - 1.75V - Set to 0")
        CheckRegisterValue(Katahdin.VR125_TRANSLATE_REG, 0, "0 - will go to the nvm vboot value during VR12.5 mode. 1- we will boot up to the boot voltage specified in the vr125_vboot_value regsiter - Set to 0")
        ' Exactly one of the two mode bits is expected set: VR12.5 here, VR12.6 in the other two
        ' lists.
        CheckRegisterValue(Katahdin.VR125_MODE_NVM_REG, 1, "1 - VR12.5 mode is enabled, 0 - Not in VR12.5 mode - Set to 1")
        ' VR12.6 mode is expected off, the reverse of the other two lists.
        CheckRegisterValue(Katahdin.VR126_MODE_REG, 0, "1 - VR12.6 mode is enabled, 0 - Not in VR12.6 mode - Set to 0")
        CheckRegisterValue(Katahdin.LOADLINE_TRIM, 0, "2s complement loadline trim for loop1. Resolution is 5% - Set to 0")
        ' Loadline off: 0 here against 1 in both VR12.6 lists.
        CheckRegisterValue(Katahdin.LOOP_1_LL_EN, 0, "Load line enable on loop 1 - Disable")
        ' 0 gives no gamer-mode loadline change. It is compared exactly, as in the other lists.
        CheckRegisterValue(Katahdin.LOOP_1_MANUAL_LL_SCALE, 0, "allow loadline change when in gamer mode, 0 no change, 1 - -20%, 2 - -40%, 3 disable loadline - Disable")
        CheckRegisterValue(Katahdin.SMB_DEL_SKEW, 0, "Extra delay added to the SMB clock line before it reaches the core. 00-0.56ns. 01-1.8ns. 10-2.7ns. 11-4.5ns - 0.56ns")
        CheckRegisterValue(Katahdin.SMB_FILTER_CORNER, 1, "Time constant of the RC filter on both the SMB clock and data signals. 00 -time constant=0.1ns. 01- time constant=1.4ns. 10-time constant=2.44ns. 11-time constant=4.5ns - 1.4ns")
        CheckRegisterValue(Katahdin.SMB_GLITCH_EATER_DEL, 1, "The maximum glitch pulse width that will be blocked for both SMB clock and data. 00-1.2ns. 01-2.4ns. 10-3.3ns. 11-5ns - 2.4ns")
        CheckRegisterValue(Katahdin.SMB_TCO_DELAY_MODE, 0, "Enable adding the glitch-eater delay to the SMB data time to clock out (TCO). 0-data is clocked out on the pre-glitch-eater-clock. 1-data is clocked out on the post-glitcher-eater-clock - 0")
        CheckRegisterValue(Katahdin.SVID_GLITCH_EATER_DEL, 1, "The maximum glitch pulse width that will be blocked for both SVID clock and data. 00-1.2ns. 01-2.4ns. 10-3.3ns. 11-5ns - 2.4nS")
        CheckRegisterValue(Katahdin.SVID_FILTER_CORNER, 1, "Time constant of the RC filter on both the SVID clock and data signals. 00 -time constant=0.1ns. 01- time constant=1.4ns. 10-time constant=2.44ns. 11-time constant=4.5ns - 1.4nS")
        CheckRegisterValue(Katahdin.SVID_DEL_SKEW, 0, "Extra delay added to the SVID clock line before it reaches the core. 00-0.56ns. 01-1.8ns. 10-2.7ns. 11-4.5ns - Disable")
        CheckRegisterValue(Katahdin.SVID_TCO_DELAY_MODE, 0, "Enable adding the glitch-eater delay to the SVID data time to clock out (TCO). 0-data is clocked out on the pre-glitch-eater-clock. 1-data is clocked out on the post-glitcher-eater-clock - Disable")
        CheckRegisterValue(Katahdin.LOOP_1_LOW_PBAL_EN, 1, "Enable phase balancing on loop 1. 0 - Disable. 1 - Enable - Enable")
        CheckRegisterValue(Katahdin.PH1_GAIN, 0, "This register is used for the phase current imbalance feature. Phase 1 will have 1/(1-(1/64)*ph1_gain) more current than a phase with no gain. ph1_gain is always positive - 0% / Disabled")
        CheckRegisterValue(Katahdin.PH2_GAIN, 0, "This register is used for the phase current imbalance feature. Phase 2 will have 1/(1-(1/64)*ph2_gain) more current than a phase with no gain. ph2_gain is always positive - 0% / Disabled")
        CheckRegisterValue(Katahdin.PH3_GAIN, 0, "This register is used for the phase current imbalance feature. Phase 3 will have 1/(1-(1/64)*ph3_gain) more current than a phase with no gain. ph3_gain is always positive - 0% / Disabled")
        CheckRegisterValue(Katahdin.PI_SCALE_FACTOR, 0, "Scales phase current to change the low speed phase balance gain. Scale factor = 1 - pi_scale_factor/8 - Set to 0")
        CheckRegisterValue(Katahdin.BYPASS_POLE2, 0, "If 1, pole2 is bypassed. The control block has only one programmable pole, pole1 - Don’t bypass")
        ' Kd and Ki are exact values here, while both VR12.6 lists accept a range.
        CheckRegisterValue(Katahdin.LOOP_1_KD, 38, "Single-phase differentiation coefficient for loop 1. Value = (4+loop_1_kd[1:0]) * 2^(loop_1_kd[5:2]-10). - Kd = 1C-28h")
        CheckRegisterValue(Katahdin.LOOP_1_KI, 11, "Single-phase integration coefficient for loop 1. Value = (4+loop_1_ki[1:0]) * 2^(loop_1_ki[5:2]-23). - Ki = 10-16h")
        CheckRegisterValue(Katahdin.LOOP_1_KI_BW, 1, "Voltage error for the I term. 0 = use filtered voltage error for the I term, 1 = use unfiltered voltage error for the I term - Use Unfiltered")
        ' 23 is 0x17: bits [1:0] = 3 and [5:2] = 5, so Kp = 7 * 2^(5 - 13), about 0.0273, just
        ' below the 0.03125 of the VR12.6 value 24.
        CheckRegisterValue(Katahdin.LOOP_1_KP, 23, "Single-phase proportional coefficient for loop 1. Value = (4+loop_1_kp[1:0]) * 2^(loop_1_kp[5:2]-13). - Kp = 16-1Ch")
        ' Same pole1 value as the VR12.6 lists, about 367 kHz.
        CheckRegisterValue(Katahdin.LOOP_1_KPOLE1, 10, "Single-phase pole1 coefficient for loop 1. c = (4+loop_x_kpole1[1:0]) * 2^(loop_x_kpole1[3:2]-9). Bandwidth = (c * 48e6)/(pi * (4 - 4*c - c^2)^0.5). - Range 07 -0Bh")
        ' 9 is binary 1001: bits [1:0] = 1 and [3:2] = 2, so c = 5 * 2^-6 = 0.078125. The
        ' bandwidth is about 1.875e6 / (pi * 1.919), roughly 311 kHz, lower than the VR12.6 value
        ' 15.
        CheckRegisterValue(Katahdin.LOOP_1_KPOLE2, 9, "Single-phase pole2 coefficient for loop 1. c = (4+loop_x_kpole2[1:0]) * 2^(loop_x_kpole2[3:2]-8). Bandwidth = (c * 24e6)/(pi * (4 - 4*c - c^2)^0.5). - Range 07 -0Bh")
        CheckRegisterValue(Katahdin.LOOP_1_AUTO_PS_MODE, 0, "Logic 1 enables automatic power state mode on loop 1. - Disable")
        CheckRegisterValue(Katahdin.LOOP_1_PHASE2_DELTA, 0, "Value when added to loop_1_phase1_thresh gives loop_1_phase2_thresh, the current threshold above which it is 3 phase operation. 2A/code - User selectable")
        CheckRegisterValue(Katahdin.LOOP_1_P_ACTIVE_PSI, 0, "Replaces p_active in PS1 mode for loop 1. - 0 = 1 phase in PS1 Mode")
        ' 0 here, against 1 in both VR12.6 lists.
        CheckRegisterValue(Katahdin.LOW_POWER_ON_DISABLE, 0, "Enable low power when the chip is disabled (by powering down the digital core). 0 - Do not go to low power mode when the chip is disabled. 1 - Go to low power mode when the chip is disabled - Do not go to low power since I2C is turned off")
        CheckRegisterValue(Katahdin.LOOP_1_P_ACTIVE_MIN, 0, "Personality bit which determines the minimum number of phases during PS0. 0 - one phase. 1 - two phases - 1 phase")
        CheckRegisterValue(Katahdin.LOOP_1_DE_THRESH, 3, "Error threshold to start a pulse during diode emulation for loop 1. The resolution is 3mv - 9mV")
        CheckRegisterRange(Katahdin.LOOP_1_DE_PW, 1, 5, "Fixed pulse width 'on' time during diode emulation for loop 1. The resolution is 40ns - 80 - 240ns range")
        CheckRegisterValue(Katahdin.LOOP_1_LE_TH, 6, "error threshold to go from PS1/PS2 mode to full phase count. 4 mV Q - 24mV")
        CheckRegisterValue(Katahdin.LOOP_1_NI_THRESH, 24, "Total current threshold below which it is assumed that the inductor current has a negative component. Resolution 0.25 A - 24 = 6A")
        CheckRegisterValue(Katahdin.LOOP_1_OFF_TIME_ADJ, 0, "The value subtracts from the diode emulate off time for loop 1, with a resolution of 60 nsec. - User selectable")
        CheckRegisterValue(Katahdin.PS3_DELAY_TIME, 3, "This register controls the exit latency for ps3, that is time from receiving the command to exit ps3 to the time the voltage starts slewing. 0 = no delay, 1 = 7usec 2 = 4 usec. 3 = 10 usec - 10us")
        ' 1 keeps isense running in PS3, against 0 in the VR12.6 lists.
        CheckRegisterValue(Katahdin.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "When the value is set to 0 isense will be shutdown during ps3 mode. When the value is set to 1 - isense will not be shutdown during ps3 mode - Isense does not shutdown")
        CheckRegisterValue(Katahdin.LSADC_SHUTDOWN_IN_PS4, 0, "Low speed adc shutdown prevention in PS4 mode. 0 - LSADC gets shutdown during PS4, 1 - LSADC does not get shutdown during PS4 - Not Applicable")
        ' PS4 is off in this mode, so the next two PS4 fields are marked Not Applicable but are
        ' still compared exactly.
        CheckRegisterValue(Katahdin.PS4_ENABLE_REG, 0, "0 - PS4 behavior is disabled, 1 - PS4 behavior is enabled - Disable")
        CheckRegisterValue(Katahdin.PS4_SINGLE_MULTI_OUT_REG, 0, "0 - VR is in single slave mode, when set in single slave mode the VR will come out of ps4 mode as soon as a clock is dectected on the svid clock input . 1 - VR is in multi slave mode, when set in multi slave mode the VR will come out of ps4 mode after the address is detected during the svid communication - Not Applicable")
        CheckRegisterValue(Katahdin.PS4_DVID_OR_DECAY_REG, 1, "0 - When a ps4 command is given we will dvid down to 0V before going to the low power state, 1 - When a ps4 command is given we will tristate the pwm's, go to low power state and let the controller decay down - Not Applicable")
        CheckRegisterValue(Katahdin.POPULATED_CHECK_NVM, 0, "Enable to check which rails are populated and set the number of rails accordingly - Disabled")
        CheckRegisterValue(Katahdin.LOOP_1_FORCE_OFF_TIME, 0, "Forces a minimum off time of ~60ns between pulses of a phase - Disabled")
        CheckRegisterValue(Katahdin.LOOP_1_PHASE_MULT, 0, "0,2 - no multiplication, 1 - phase doubling, 3 - phase quadrupling. If set to 3, PWM changes to Active trilevel mode. Effective switching period is independent of phase_mult. Not used in briveria mode - No multiplication")
        ' 3 here, while both VR12.6 lists expect 4.
        CheckRegisterValue(Katahdin.LOOP_1_START_MIN_PULSE_WIDTH, 3, "Minimum pulse width for Vout < 250mV (to make start up monotonic) - 50ns")
        CheckRegisterValue(Katahdin.ENAB_VID_A_PULLUP, 0, "A 1 enables a ~50K pull-up on the Alert signal - Disable")
        CheckRegisterValue(Katahdin.ENAB_VID_C_D_PULLUP, 0, "A 1 enables a ~50K pull-up on the clock and data signals - Disable")
        ' 0 selects listen mode, the same value CheckMisc requires when the external-address bit
        ' is 1.
        CheckRegisterValue(Katahdin.PSI_PIN_MODE, 0, "The definition is 0 - psi is only in listen mode only, psi pads will act as an input only. 1 - psi#1 and psi#2 are active in 3588 mode (in 3571 mode psi#1 will only be active). 2 - psi#2 is not active 3 -pad_19 is in write protect mode, psi#1 is not active. 4 - driver fault on psi#1 is not acive. 5 - driver fault on psi#2 is not active. All other values - psi pins are not active - Listen mode")
        CheckRegisterValue(Katahdin.VR_HOT_MODE, 0, "The functionality of the VR_HOT pin. 0 - vr_hot. 1 - vr_hot or Icritical. 2 - vr_hot or OCP. 3 - Icritical - VR_HOT only")
        CheckRegisterValue(Katahdin.TSENSE_METHOD, 0, "Temperature sense method. 0 = NTC, 1 = diode, 2 = Kineo, 3 = Disable - NTC")
        ' 86 is 0x56, the code given in the text.
        CheckRegisterValue(Katahdin.LOOP_1_VBOOT, 86, "The Vboot voltage during start-up of loop 1. Values are in VID resolution - 0x56h = 1.35V")
    End Sub

    ''' <summary>
    ''' Recommended settings for VR12.6+. This list is the VR12.6 list except for the following: no
    ''' DRIVER_FAULT_EN check; OCP threshold 14, ICC_MAX 95 and loadline 60; Kd range 24 to 32; and
    ''' Vboot 121.
    ''' </summary>
    Private Sub CheckIntelVR126Plus()
        ' Entries follow the VR12.6 list order, so rows from the two VR12.6 modes come out in
        ' matching order.
        CheckRegisterRange(Katahdin.DB_DURATION, 1, 3, "Maximum duration of diode braking = (db_duration + 1)*666ns - Reg Setting Range: 0 - 7")
        CheckRegisterRange(Katahdin.LOOP_1_D_BOOST, 4, 10, "ATA differential term. Resolution is 2^3 - Reg Setting Range: 0 - 15")
        CheckRegisterRange(Katahdin.LOOP_1_P_BOOST, 4, 8, "ATA proportional term (0 disables ATA). Resolution is 2^-2 - Reg Setting Range: 0 - 15")
        CheckRegisterValue(Katahdin.LOOP_1_FC_SLOPE_TH, 2, "slope threshold when ATA will start. 12 mV/us Q - Reg Setting Range: 0 - 7")
        ' An exact 0, as in the VR12.6 list.
        CheckRegisterValue(Katahdin.LOOP_1_DIODE_BRAKE, 0, "During load release, enable diode braking for loop 1. - Off")
        CheckRegisterValue(Katahdin.LOOP_1_FC_SHAPE, 3, "ATA response non-linear shaping term. (approx resolution is 3%) - Reg Setting Range: 0 - 7 (0 - 21%)")
        CheckRegisterRange(Katahdin.LOOP_1_FC_HTH, 5, 8, "undershoot threshold when ATA will start. 4 mV Q. - Reg Setting Range: 0 -15 (0-56mV, setting of 15 will disable ATA undershoot control)")
        CheckRegisterRange(Katahdin.LOOP_1_ERR_LTH, 13, 15, "overshoot threshold when ATA will start. 4 mV Q. - Reg Setting Range: 0 -15 (8-64mV, setting of 0 will disable ATA overshoot control)")
        CheckRegisterValue(Katahdin.TRUNC_EN, 1, "Overshoot threshold beyond which PWM pulses are not issued. A value of 0 disables the feature. 4 mV Q - Set it to 1 for reduced overshoot")
        ' The range and proposal are the same as in VR12.6: 4 to 8, with 6 proposed.
        CheckRegisterRange(Katahdin.LOOP_1_V_LIFT_ERR_TH, 4, 8, "added voltage offset during load oscillation. 2 mV Q - Disable")
        CheckRegisterValue(Katahdin.ALERT_ON_SLEW_RATE_MODE, 1, "Sets alert according to slew rate and not according to DAC. 0=according to DAC. 1=according to slew rate. - Set it based on the actual slew rate")
        CheckRegisterValue(Katahdin.ALWAYS_DECAY_DOWN, 0, "0=don't automatically decay. 1=automatically decay when commanded to go to a lower voltage - Off, do not decay down.")
        ' The same rule as VR12.6: 0 or 1 pass, while 2 or 3 are listed with 1 proposed.
        CheckValueOrRange(Katahdin.DVID_BB_DELAY, 0, 1, 1, "This determines how long body braking is disabled after an active DVID event. Delay - ((reg_value+1)*64+63)/96 us - Reg Setting Range: 0 - 3")
        CheckRegisterValue(Katahdin.REDUCE_DVID_SPEED_BY_10X, 0, "If the bit is set, reduce the DVID rate (slow or fast) by a factor of 10. rst:0 - ")
        CheckRegisterValue(Katahdin.DVID_ALERT_MODE, 1, "Enable setting the alert when the DAC gets to the target voltage instead of the output voltage reaching the target.. 0 - Disable. 1 - Enable - Enabled")
        CheckRegisterValue(Katahdin.LOOP_1_DVID_DELAY, 0, "The time delay from when the loop 1 DAC is stable to the check of the target voltage. This Register setting will also affect VR_Ready at start-up and SVID Alert timing when dvid_alert_mode is 0. Resolution is 2.66usec, 0 means 2.66usec. rst:0000 - User Selectable")
        CheckRegisterValue(Katahdin.LOOP_1_C_DOWN, 0, "Load capacitance. Unit 50 uF. Used in dvid down compensation - Use only if the output voltage settles down slower during DVID down ")
        CheckRegisterValue(Katahdin.LOOP_1_C_UP, 0, "Load capacitance. Unit 50 uF. Used in dvid up compensation - Use only if the output voltage settles down slower during DVID up")
        CheckRegisterValue(Katahdin.LOOP_1_LL_BW, 7, "Load line bandwidth. Value = (4+loop_x_ll_bw[1:0]) * 2^(loop_x_ll_bw[3:2]-9). BW = (c * 48e6)/(pi * (4 - 4*c - c^2)^0.5). - 7 = 211.83kHz")
        CheckRegisterValue(Katahdin.LOOP_1_SR_FAST, 8, "Controls the slew rate for the VR on loop 1 - 50mV/us")
        CheckRegisterValue(Katahdin.LOOP_1_SR_SLOW, 1, "Control for loop 1 to slow the ramp rate by a factor. 0 - 1/2, 1 - 1/4, 2 - 1/8, 3 - 1/16. - 1/4 of SR Fast")
        ' DELAY_OCP follows SR_SLOW directly here, because this list has no DRIVER_FAULT_EN check.
        CheckRegisterValue(Katahdin.DELAY_OCP, 0, "Delay OCP reaction by 10 us for fast and 20 us for slow OCP. 0 = disable, 1 = enable - Do not delay for Intel")
        CheckRegisterValue(Katahdin.LOOP_1_OCP_THR, 14, "The per-phase overcurrent threshold (the number of phases scale during phase multiplication). Values are in 2A resolution. - 120A")
        ' At 1 A per code, 95 gives 95 A.
        CheckRegisterValue(Katahdin.LOOP_1_ICC_MAX, 95, "The maximum total Icc the platform supports for loop 1.Note:In AMD mode this is the Icritical value. Values are in 1A resolution - 95A")
        CheckRegisterValue(Katahdin.LOOP_1_SLOW_IPH_MAX, 0, "The per phase over-current threshold for the heavily filtered loop current reading on loop 1. Values are in 2A resolution. Slow ocp is disabled when value is 0 - Disabled")
        CheckRegisterValue(Katahdin.OC_EN, 1, "Enable overcurrent (OCP) fault - Enable")
        CheckRegisterValue(Katahdin.OCP_MODE, 0, "0=shutdown immediately, 1=shutdown after 2 tries, 2=continuous hiccup, 3=shutdown after 2 tries at startup/shutdown immediately during operation - Shutdown immediately")
        CheckRegisterValue(Katahdin.PI_FAULT_EN, 0, "Enable phase current fault. If any phase has too high/low current, the loop is shutdown - Disable")
        CheckRegisterValue(Katahdin.OVTP_THRESH, 10, "Over temperature protection (OTP) threshold above VR_HOT setting. If the temperature exceeds setting, the VR shuts down. Values are in 1 degree C resolution - 10 deg above VR_HOT")
        CheckRegisterValue(Katahdin.OTP_EN, 1, "Enable over-temperature protection (OTP). - Enable")
        CheckRegisterValue(Katahdin.TEMP_MAX, 36, "The maximum temperature that the platform supports and the level that VR-hot asserts. This value should be added to 64C. Values are in 1 degree C resolution - 100 deg - 64 deg = 36 deg (24 hex)")
        CheckRegisterValue(Katahdin.EN_OVP_ON_DISABLE, 1, "Enable OVP when the chip is disbaled. 0 - Disable. 1 - Enable - Enable")
        CheckRegisterValue(Katahdin.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Disable VCPU high when input voltage is not present. 0 - Enable VCPU High all the time. 1 - Disable VCPU High when input voltage is not present - Enable fault always")
        CheckRegisterValue(Katahdin.FIX_OVP_THRESH, 0, "Sets the Fixed Over-Voltage Protection (Fixed-OVP) threshold. 0=2.5V, 1=1.2V, 2=1.275V, 3=1.35V - 2.5V")
        CheckRegisterValue(Katahdin.LOOP_1_C_COMP_OVP_EN, 1, "Enable the common compartor. 1 - use the common comparator for OVP. 0 - use the ADC for OVP (248 mV). - Enable")
        CheckRegisterValue(Katahdin.VCPU_HIGH_RELEASE_EN, 1, "Enable the release of the low-side FETs if the output voltage is below 0.5V after a VCPU high fault. 0 - Don't release. 1 - Release - Release")
        ' OVP and UVP thresholds are 7, or 400 mV, as in the VR12.6 list.
        CheckRegisterValue(Katahdin.OVP_THRESH, 7, "0=50mV 1=100mV 2=150mV 3=200mV 4=250mV 5=300mV 6=350mV 7=400mV. - 400mV")
        CheckRegisterValue(Katahdin.VCPU_HIGH_EN, 1, "Enable VCPU high fault. - Enable")
        CheckRegisterValue(Katahdin.DISABLE_VCPU_LOW_ON_START_UP, 0, "when set the vcpu low fault is disabled during startup - Enable Vcpu_fault during startup")
        CheckRegisterValue(Katahdin.LOOP_1_C_COMP_UVP_EN, 1, "Enable the common compartor. 1 - use the common comparator for UVP. 0 - use the ADC for UVP (248 mV). - Use common comparator")
        CheckRegisterValue(Katahdin.AVP_EN_4UVP_LOOP_1, 0, "Excludes the loadline term on Verror for comparator UVP on loop 1 - Loadline is factored in to UVP threshold")
        CheckRegisterValue(Katahdin.VCPU_LOW_EN, 1, "Enable VCPU low fault - Enable")
        CheckRegisterValue(Katahdin.UVP_THRESH, 7, "0=50mV 1=100mV 2=150mV 3=200mV 4=250mV 5=300mV 6=350mV 7=400mV - 400mV")
        CheckRegisterValue(Katahdin.V12_HIGH_EN, 1, "Enable Vin high fault - Enable")
        CheckRegisterValue(Katahdin.V12_LOW_EN, 1, "Enable Vin low fault - Enable")
        CheckRegisterValue(Katahdin.GPR_USR19, 0, "General Purpose Register - User selectable")
        CheckRegisterValue(Katahdin.GPR_USR20, 0, "General Purpose Register - User selectable")
        CheckRegisterValue(Katahdin.ADDR_16_MODE, 0, "The total number of bins supported for I2C and SVID addressing. 0 - 12 bins. 1 - 16 bins - User selectable based on the system requirements")
        ' 0 takes the address from NVM only. With a correct board, CheckMisc's extra PSI check
        ' does not run.
        CheckRegisterValue(Katahdin.I2C_TAKE_ADDR_FROM_EXT, 0, "Defines if the address is NVM only or NVM + offset from ext. resistor. 1 - NVM + ext resistor. 0 - NVM only. - Use NVM only")
        CheckRegisterValue(Katahdin.I2C_LOCK, 0, "A logic 1 locks i2c_address and i2c_enable registers - User selectable")
        CheckRegisterValue(Katahdin.I2C_ADDRESS, 0, "The chip I2C address. In test mode, the chip also accepts a default value of 0x14. locked by the I2C address lock - User selectable")
        CheckRegisterValue(Katahdin.I2C_HIGH_SPEED_MODE, 0, "Enable working with hold time for high speed I2C. 0 - support normal mode and fast mode (100 - 400 KHz). 1 - support high speed I2C (1MHz) - User selectable")
        CheckRegisterValue(Katahdin.LOOP_1_SVID_LOCAL_ADDR, 0, "SVID local Address - Default is 0 for VCORE")
        CheckRegisterValue(Katahdin.ALERT_ON_0V_REG, 0, "0 - Do not alert on 0V, 1 - Alert is asserted when the vid reaches 0 V - Disabled")
        CheckRegisterValue(Katahdin.AUTO_ALERT, 0, "Set the alert between 384us to 784us after the previous alert was cleared. 0 - Disable. 1 - Enable - Disabled")
        CheckRegisterValue(Katahdin.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Enable clear of the gamer command when the CPU issue a 0V command. 0 - Disable. 1 - Enable - Always clear Gamer, Enable")
        CheckRegisterValue(Katahdin.V12_CLEAR_REGISTER_ENABLE, 1, "Reset all the read write register on the SVID interface when the 12V is low. 0 - Disable. 1 - Enable. - Enabled")
        CheckRegisterValue(Katahdin.DECAY_ALERT_MODE, 1, "The SVID alert behavior in case of a SetVID Decay. 0 - don't set the alert. 1 - set the alert - Enabled for VR12.6")
        CheckRegisterValue(Katahdin.DONT_STOP_DAC, 1, "Prevent the DAC from stopping at 15mv until the loop catches up. Must be 1 to avoid long wait times before start. 0 - Enable DAC stop. 1 - Prevent DAC stop - Enabled")
        CheckRegisterValue(Katahdin.EARLY_CLEAR_ENABLE, 1, "Clear the SVID alert two cycles earlier. 0 - Disable. 1 - Enable - Enabled")
        CheckRegisterValue(Katahdin.SLOW_END_DVID_ENABLE, 0, "A logic 1 enables a slower rate at the end of a DVID (1/2 at 3 and 4 steps before the end and 1/4 at 2 and 1 step from the end) - Disabled")
        CheckRegisterValue(Katahdin.EN_HALF_DRV_PAD_2, 0, "When set to high, the SVC pad will only use half of the driver strength - Disabled")
        CheckRegisterValue(Katahdin.EN_HALF_DRV_PAD_3, 0, "When set to high, the SVD pad will only use half of the driver strength - Disabled")
        CheckRegisterValue(Katahdin.EN_HALF_DRV_PAD_1, 0, "When set to high, the SVT pad will only use half of the driver strength - Disabled")
        CheckRegisterValue(Katahdin.LOOP_1_LOCK_VID, 0, "A logic 1 locks the SVID interface from changing the current VID and PS setting for loop 1. This gets unlocked if the CPU sends SetPS(0) or cycles the enable. 0 = unlock. 1 = lock - Off")
        CheckRegisterValue(Katahdin.LOOP_1_VOUTMAX, 255, "The maximum VID that the VR accepts on the SVID interface for loop 1 - 0xFF =3.04V (VR12.6)")
        CheckRegisterValue(Katahdin.LOOP_1_VR_READY_0V, 0, "This bit determines the behavior of loop 1 VRRDY when a SetVID=00h is issued. 0 - shutdown. 1 - stays ready - Shut down")
        CheckRegisterValue(Katahdin.SVID_TAKE_ADDR_FROM_EXT, 0, "Defines if the address is NVM only or NVM + offset from ext. resistor. 1 - NVM + ext resistor. 0 - NVM only. - NVM Only")
        CheckRegisterValue(Katahdin.SVID_POWER_STATE_READ_MODE, 1, "this bit sets the svid power state mode. 0 - read the VR power state after all overrides. 1 - read the cpu commanded power state - Report CPU commanded PS")
        CheckRegisterValue(Katahdin.TIMEOUT_VALUE, 6, "This value multiplied by 8*(96Mhz clock cycle) = 83.34 ns resolution, in which the SVID communcation link will be reset if the SVID clock remains high. The SVID master can hold the clock high for this long to restart the SVID link. If set to 0.5usec (6) and the chip is in test mode the timeout value is 20usec. The values 00 and 01 are forbidden - Default to 0.50004us")
        CheckRegisterValue(Katahdin.VR125_ALERT_ON_STARTUP_REG, 1, "Alert on startup. 0 - No alert on startup, 1 - Alert gets asserted on startup - Enable")
        CheckRegisterValue(Katahdin.VR125_SERVER_BW, 1, "Support higher bandwidths on output current reporting for VR 12.5 server platform. 0 - VR12.5 server not supported, output current averaging window is 1 -2 ms. 1 - VR12.5 server supported, output current averaging is 85 us - Set to 1")
        CheckRegisterValue(Katahdin.DISABLE_PS_IN_DVID, 1, "If set to 1 ps command during dvid will be rejected. If set to 0 PS command is accepted during dvid in vr12.5 and rejected in vr12 - Ignore always, Setting = 1")
        CheckRegisterValue(Katahdin.VR125_VBOOT_VALUE_REG, 0, "Boot Value. 00 - 0V, 01 - 1.65V, 10 - 1.7V, 11 - 1.75V - Set to 0")
        CheckRegisterValue(Katahdin.VR125_TRANSLATE_REG, 0, "0 - will go to the nvm vboot value during VR12.5 mode. 1- we will boot up to the boot voltage specified in the vr125_vboot_value regsiter - Set to 0")
        CheckRegisterValue(Katahdin.VR125_MODE_NVM_REG, 0, "1 - VR12.5 mode is enabled, 0 - Not in VR12.5 mode - Set to 0")
        CheckRegisterValue(Katahdin.VR126_MODE_REG, 1, "1 - VR12.6 mode is enabled, 0 - Not in VR12.6 mode - Set to 1")
        CheckRegisterValue(Katahdin.LOADLINE_TRIM, 0, "2s complement loadline trim for loop1. Resolution is 5% - Set to 0")
        ' 60 * 0.025 mOhm gives 1.5 mOhm.
        CheckRegisterValue(Katahdin.LOOP_1_LL_REG, 60, "Register that denotes the loadline slope for loop 1. 0.025*value mohm - Set to 1.5mΩ")
        CheckRegisterValue(Katahdin.LOOP_1_LL_EN, 1, "Load line enable on loop 1 - Enable")
        CheckRegisterValue(Katahdin.LOOP_1_MANUAL_LL_SCALE, 0, "allow loadline change when in gamer mode, 0 no change, 1 - -20%, 2 - -40%, 3 disable loadline - User selectable")
        CheckRegisterValue(Katahdin.SMB_DEL_SKEW, 0, "Extra delay added to the SMB clock line before it reaches the core. 00-0.56ns. 01-1.8ns. 10-2.7ns. 11-4.5ns - 0.56ns")
        CheckRegisterValue(Katahdin.SMB_FILTER_CORNER, 1, "Time constant of the RC filter on both the SMB clock and data signals. 00 -time constant=0.1ns. 01- time constant=1.4ns. 10-time constant=2.44ns. 11-time constant=4.5ns - 1.4ns")
        CheckRegisterValue(Katahdin.SMB_GLITCH_EATER_DEL, 1, "The maximum glitch pulse width that will be blocked for both SMB clock and data. 00-1.2ns. 01-2.4ns. 10-3.3ns. 11-5ns - 2.4ns")
        CheckRegisterValue(Katahdin.SMB_TCO_DELAY_MODE, 0, "Enable adding the glitch-eater delay to the SMB data time to clock out (TCO). 0-data is clocked out on the pre-glitch-eater-clock. 1-data is clocked out on the post-glitcher-eater-clock - 0")
        CheckRegisterValue(Katahdin.SVID_GLITCH_EATER_DEL, 1, "The maximum glitch pulse width that will be blocked for both SVID clock and data. 00-1.2ns. 01-2.4ns. 10-3.3ns. 11-5ns - 2.4nS")
        CheckRegisterValue(Katahdin.SVID_FILTER_CORNER, 1, "Time constant of the RC filter on both the SVID clock and data signals. 00 -time constant=0.1ns. 01- time constant=1.4ns. 10-time constant=2.44ns. 11-time constant=4.5ns - 1.4nS")
        CheckRegisterValue(Katahdin.SVID_DEL_SKEW, 0, "Extra delay added to the SVID clock line before it reaches the core. 00-0.56ns. 01-1.8ns. 10-2.7ns. 11-4.5ns - Disable")
        CheckRegisterValue(Katahdin.SVID_TCO_DELAY_MODE, 0, "Enable adding the glitch-eater delay to the SVID data time to clock out (TCO). 0-data is clocked out on the pre-glitch-eater-clock. 1-data is clocked out on the post-glitcher-eater-clock - Disable")
        CheckRegisterValue(Katahdin.LOOP_1_LOW_PBAL_EN, 1, "Enable phase balancing on loop 1. 0 - Disable. 1 - Enable - Enable")
        CheckRegisterValue(Katahdin.PH1_GAIN, 0, "This register is used for the phase current imbalance feature. Phase 1 will have 1/(1-(1/64)*ph1_gain) more current than a phase with no gain. ph1_gain is always positive - 0% / Disabled")
        CheckRegisterValue(Katahdin.PH2_GAIN, 0, "This register is used for the phase current imbalance feature. Phase 2 will have 1/(1-(1/64)*ph2_gain) more current than a phase with no gain. ph2_gain is always positive - 0% / Disabled")
        CheckRegisterValue(Katahdin.PH3_GAIN, 0, "This register is used for the phase current imbalance feature. Phase 3 will have 1/(1-(1/64)*ph3_gain) more current than a phase with no gain. ph3_gain is always positive - 0% / Disabled")
        CheckRegisterValue(Katahdin.PI_SCALE_FACTOR, 0, "Scales phase current to change the low speed phase balance gain. Scale factor = 1 - pi_scale_factor/8 - Set to 0")
        CheckRegisterValue(Katahdin.BYPASS_POLE2, 0, "If 1, pole2 is bypassed. The control block has only one programmable pole, pole1 - Don’t bypass")
        ' Wider than the VR12.6 range, so the proposed value is 28 rather than 29.
        CheckRegisterRange(Katahdin.LOOP_1_KD, 24, 32, "Single-phase differentiation coefficient for loop 1. Value = (4+loop_1_kd[1:0]) * 2^(loop_1_kd[5:2]-10). - Kd = 18 - 20h")
        ' Same Ki range as VR12.6, so an outside reading is listed with 24.
        CheckRegisterRange(Katahdin.LOOP_1_KI, 22, 26, "Single-phase integration coefficient for loop 1. Value = (4+loop_1_ki[1:0]) * 2^(loop_1_ki[5:2]-23). - Ki = 16-1Ah")
        CheckRegisterValue(Katahdin.LOOP_1_KI_BW, 1, "Voltage error for the I term. 0 = use filtered voltage error for the I term, 1 = use unfiltered voltage error for the I term - Use Unfiltered")
        ' Same Kp value as VR12.6, 0.03125.
        CheckRegisterValue(Katahdin.LOOP_1_KP, 24, "Single-phase proportional coefficient for loop 1. Value = (4+loop_1_kp[1:0]) * 2^(loop_1_kp[5:2]-13). - Kp = 16-1Ch")
        ' Same pole1 value as VR12.6, about 367 kHz.
        CheckRegisterValue(Katahdin.LOOP_1_KPOLE1, 10, "Single-phase pole1 coefficient for loop 1. c = (4+loop_x_kpole1[1:0]) * 2^(loop_x_kpole1[3:2]-9). Bandwidth = (c * 48e6)/(pi * (4 - 4*c - c^2)^0.5). - Range 07-0Dh")
        ' Same pole2 value as VR12.6, about 953 kHz.
        CheckRegisterValue(Katahdin.LOOP_1_KPOLE2, 15, "Single-phase pole2 coefficient for loop 1. c = (4+loop_x_kpole2[1:0]) * 2^(loop_x_kpole2[3:2]-8). Bandwidth = (c * 24e6)/(pi * (4 - 4*c - c^2)^0.5). - Range 0A-0Fh")
        CheckRegisterValue(Katahdin.LOOP_1_AUTO_PS_MODE, 0, "Logic 1 enables automatic power state mode on loop 1. - Disable")
        CheckRegisterValue(Katahdin.LOOP_1_PHASE2_DELTA, 0, "Value when added to loop_1_phase1_thresh gives loop_1_phase2_thresh, the current threshold above which it is 3 phase operation. 2A/code - User selectable")
        CheckRegisterValue(Katahdin.LOOP_1_P_ACTIVE_PSI, 0, "Replaces p_active in PS1 mode for loop 1. - 0 = 1 phase in PS1 Mode")
        CheckRegisterValue(Katahdin.LOW_POWER_ON_DISABLE, 1, "Enable low power when the chip is disabled (by powering down the digital core). 0 - Do not go to low power mode when the chip is disabled. 1 - Go to low power mode when the chip is disabled - Go to Low Power Mode on Disable")
        CheckRegisterValue(Katahdin.LOOP_1_P_ACTIVE_MIN, 0, "Personality bit which determines the minimum number of phases during PS0. 0 - one phase. 1 - two phases - 1 phase")
        CheckRegisterValue(Katahdin.LOOP_1_DE_THRESH, 3, "Error threshold to start a pulse during diode emulation for loop 1. The resolution is 3mv - 9mV")
        CheckRegisterRange(Katahdin.LOOP_1_DE_PW, 1, 5, "Fixed pulse width 'on' time during diode emulation for loop 1. The resolution is 40ns - 80 - 240ns range")
        CheckRegisterValue(Katahdin.LOOP_1_LE_TH, 6, "error threshold to go from PS1/PS2 mode to full phase count. 4 mV Q - 24mV")
        CheckRegisterValue(Katahdin.LOOP_1_NI_THRESH, 24, "Total current threshold below which it is assumed that the inductor current has a negative component. Resolution 0.25 A - 24 = 6A")
        CheckRegisterValue(Katahdin.LOOP_1_OFF_TIME_ADJ, 0, "The value subtracts from the diode emulate off time for loop 1, with a resolution of 60 nsec. - User selectable")
        CheckRegisterValue(Katahdin.PS3_DELAY_TIME, 3, "This register controls the exit latency for ps3, that is time from receiving the command to exit ps3 to the time the voltage starts slewing. 0 = no delay, 1 = 7usec 2 = 4 usec. 3 = 10 usec - 10us")
        CheckRegisterValue(Katahdin.PS3_ISENSE_SHUTDOWN_DISABLE, 0, "When the value is set to 0 isense will be shutdown during ps3 mode. When the value is set to 1 - isense will not be shutdown during ps3 mode - Shut down Isense")
        CheckRegisterValue(Katahdin.LSADC_SHUTDOWN_IN_PS4, 0, "Low speed adc shutdown prevention in PS4 mode. 0 - LSADC gets shutdown during PS4, 1 - LSADC does not get shutdown during PS4 - Shutdown LSADC")
        ' PS4 is on, with the same three PS4 values as the VR12.6 list.
        CheckRegisterValue(Katahdin.PS4_ENABLE_REG, 1, "0 - PS4 behavior is disabled, 1 - PS4 behavior is enabled - Enable")
        CheckRegisterValue(Katahdin.PS4_SINGLE_MULTI_OUT_REG, 1, "0 - VR is in single slave mode, when set in single slave mode the VR will come out of ps4 mode as soon as a clock is dectected on the svid clock input . 1 - VR is in multi slave mode, when set in multi slave mode the VR will come out of ps4 mode after the address is detected during the svid communication - Multi-Slave mode")
        CheckRegisterValue(Katahdin.PS4_DVID_OR_DECAY_REG, 0, "0 - When a ps4 command is given we will dvid down to 0V before going to the low power state, 1 - When a ps4 command is given we will tristate the pwm's, go to low power state and let the controller decay down - DVID to 0V")
        CheckRegisterValue(Katahdin.POPULATED_CHECK_NVM, 0, "Enable to check which rails are populated and set the number of rails accordingly - Disabled")
        CheckRegisterValue(Katahdin.LOOP_1_FORCE_OFF_TIME, 0, "Forces a minimum off time of ~60ns between pulses of a phase - Disabled")
        CheckRegisterValue(Katahdin.LOOP_1_PHASE_MULT, 0, "0,2 - no multiplication, 1 - phase doubling, 3 - phase quadrupling. If set to 3, PWM changes to Active trilevel mode. Effective switching period is independent of phase_mult. Not used in briveria mode - No multiplication")
        CheckRegisterValue(Katahdin.LOOP_1_START_MIN_PULSE_WIDTH, 4, "Minimum pulse width for Vout < 250mV (to make start up monotonic) - 60ns")
        CheckRegisterValue(Katahdin.ENAB_VID_A_PULLUP, 0, "A 1 enables a ~50K pull-up on the Alert signal - Disable")
        CheckRegisterValue(Katahdin.ENAB_VID_C_D_PULLUP, 0, "A 1 enables a ~50K pull-up on the clock and data signals - Disable")
        ' Same PSI mode as VR12.6, with the same possible second row from CheckMisc.
        CheckRegisterValue(Katahdin.PSI_PIN_MODE, 1, "The definition is 0 - psi is only in listen mode only, psi pads will act as an input only. 1 - psi#1 and psi#2 are active in 3588 mode (in 3571 mode psi#1 will only be active). 2 - psi#2 is not active 3 -pad_19 is in write protect mode, psi#1 is not active. 4 - driver fault on psi#1 is not acive. 5 - driver fault on psi#2 is not active. All other values - psi pins are not active - PSI#1 and PSI#2 are active")
        CheckRegisterValue(Katahdin.VR_HOT_MODE, 0, "The functionality of the VR_HOT pin. 0 - vr_hot. 1 - vr_hot or Icritical. 2 - vr_hot or OCP. 3 - Icritical - VR_HOT only")
        CheckRegisterValue(Katahdin.TSENSE_METHOD, 0, "Temperature sense method. 0 = NTC, 1 = diode, 2 = Kineo, 3 = Disable - NTC")
        CheckRegisterValue(Katahdin.LOOP_1_VBOOT, 121, "The Vboot voltage during start-up of loop 1. Values are in VID resolution - 0x83h = 1.700V")
    End Sub

    ''' <summary>
    ''' Flags SVID local address 14 or 15 (0xE or 0xF) as reserved for broadcasting and proposes 0.
    ''' Other values add no row.
    ''' </summary>
    Private Sub VR12IsLoop1SvidAddressEF()
        Dim svid_addr As Integer
        Dim checkerData As stCheckerList

        ' This reading decides whether a row is added.
        svid_addr = GetRegisterValue(SelectedDeviceIndex, Katahdin.LOOP_1_SVID_LOCAL_ADDR)

        ' Only 14 and 15 add a row. Any other reading, including 0, passes.
        If svid_addr = 14 Or svid_addr = 15 Then
            checkerData = New stCheckerList
            checkerData.Register = Katahdin.LOOP_1_SVID_LOCAL_ADDR
            ' The field is read a second time for the row instead of reusing svid_addr. Both reads
            ' target the same field of the selected device.
            checkerData.Value = GetRegisterValue(SelectedDeviceIndex, Katahdin.LOOP_1_SVID_LOCAL_ADDR)
            ' The proposal is the literal text "0". The generic helpers build theirs from an
            ' integer with ToString.
            checkerData.NewValue = "0"
            ' Hex gives a single digit for 14 and 15, so the text reads 0xE or 0xF.
            checkerData.Explained = "SVID address 0x" + Hex(svid_addr) + " is reserved for broadcasting"
            ' An empty Warning leaves the row writable by Fix All and togglable for Fix X.
            checkerData.Warning = ""

            ' The row is appended in the same way as in CheckRegisterValue.
            CheckerList(TotalCheckerList) = checkerData
            ' After this, TotalCheckerList again equals the number of rows held.
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' These four values are the same ones all three mode lists expect. Running this after a mode
    ''' check would list a wrong field twice.
    ''' </summary>
    Private Sub CheckSvidNoiseUtility()
        ' By the tables in the mode lists, 1 blocks SVID glitches up to 2.4 ns.
        CheckRegisterValue(Katahdin.SVID_GLITCH_EATER_DEL, 1, "Recommended SVID_GLITCH_EATER_DEL value")
        ' 0 is the smallest skew setting, which the mode lists label as disabled.
        CheckRegisterValue(Katahdin.SVID_DEL_SKEW, 0, "Recommended SVID_DEL_SKEW value")
        ' 1 gives a 1.4 ns SVID filter time constant.
        CheckRegisterValue(Katahdin.SVID_FILTER_CORNER, 1, "Recommended SVID_FILTER_CORNER value")
        ' 0 clocks SVID data out on the pre-glitch-eater clock.
        CheckRegisterValue(Katahdin.SVID_TCO_DELAY_MODE, 0, "Recommended SVID_TCO_DELAY_MODE value")
    End Sub

    ''' <summary>
    ''' These checks apply to every mode and run after the mode list, so their rows come last.
    ''' </summary>
    Private Sub CheckMisc()
        ' The reason text here is shorter than in the mode lists, so the two rows for this field
        ' can be told apart by the Explained column.
        CheckRegisterValue(Katahdin.DONT_STOP_DAC, 1, "recommended value")
        ' Any nonzero reading is listed with 0 proposed, not only a reading of 1.
        CheckRegisterValue(Katahdin.LOOP_1_P_ACTIVE_PSI, 0, "loop_1_p_active_psi cannot be 1")
        ' LOOP_1_SAMPLE_VALUE is checked only here, never in the mode lists.
        CheckRegisterValue(Katahdin.LOOP_1_SAMPLE_VALUE, 1, "must be set to 1")

        ' The condition uses the value read from the device during this check, not a value
        ' proposed in an earlier row. If I2C_TAKE_ADDR_FROM_EXT is itself listed for change, this
        ' check still follows the old value.
        If GetRegisterValue(SelectedDeviceIndex, Katahdin.I2C_TAKE_ADDR_FROM_EXT) = 1 Then
            ' Runs only when the external-address bit reads 1. Then PSI_PIN_MODE must be exactly
            ' 0, or a row is added.
            CheckRegisterValue(Katahdin.PSI_PIN_MODE, 0, "PSI Pin Mode shares a pin with ADDR_PROT.")    'No logical check for this one
        End If
    End Sub
    ''' <summary>
    ''' Reads the field from the selected device and adds a row only when it differs from
    ''' correctValue. The reason text becomes the Explained column. A matching value adds nothing.
    ''' </summary>
    Private Sub CheckRegisterValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        ' Val holds the raw field value as returned for the selected device.
        Dim Val As Integer
        Dim checkerData As stCheckerList

        ' Every check reads from the device at SelectedDeviceIndex, so changing that index between
        ' a check and a fix writes the listed values to a different device.
        Val = GetRegisterValue(SelectedDeviceIndex, register)
        ' An exact comparison: any other value, larger or smaller, adds a row.
        If Val <> correctValue Then
            checkerData = New stCheckerList
            checkerData.Register = register
            ' The reading is kept so the view can show the current value beside the proposal.
            checkerData.Value = Val
            ' The proposal is stored as text, which the Fix buttons later pass unchanged to
            ' UpdateRegisterValue.
            checkerData.NewValue = correctValue.ToString
            checkerData.Explained = reason
            ' An empty Warning keeps the row open to both Fix buttons. "W" would exclude it from
            ' Fix All and from the click toggle.
            checkerData.Warning = ""

            ' The row goes into the next free slot and the count is then advanced. The list order
            ' therefore follows the order of the calls.
            CheckerList(TotalCheckerList) = checkerData
            ' After this, TotalCheckerList again equals the number of rows, which the view-filling
            ' loops use as their upper bound.
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' Both bounds are inclusive, so values from min to max pass. An out-of-range value is listed
    ''' with the range midpoint as the proposal.
    ''' </summary>
    Private Sub CheckRegisterRange(ByVal register As stRegisterList, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim Val As Integer
        Dim checkerData As stCheckerList

        ' The field is read once per call, so a field checked by two calls is read twice.
        Val = GetRegisterValue(SelectedDeviceIndex, register)
        ' Both bounds are inclusive. For LOOP_1_DE_PW (1 to 5), the values 1 through 5 pass, and 0
        ' or 6 are listed with 3 proposed.
        If Val < min Or Val > max Then
            checkerData = New stCheckerList
            checkerData.Register = register
            ' The out-of-range reading is kept for the Val column.
            checkerData.Value = Val
            ' The proposed value is the midpoint of the inclusive range, and integer division
            ' rounds down. For example, 4 and 10 give 7, 13 and 15 give 14, 4 and 8 give 6, and 26
            ' and 32 give 29.
            checkerData.NewValue = ((min + max) \ 2).ToString
            ' The reason text is stored as given. The range itself appears only in that text, if
            ' it was written there.
            checkerData.Explained = reason
            checkerData.Warning = ""

            CheckerList(TotalCheckerList) = checkerData
            ' Appended as in CheckRegisterValue, so the view order follows the call order.
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' Accepts either one exact value or anything within an inclusive range. This suits fields
    ''' where a lone value outside the range, such as 0, is also allowed.
    ''' </summary>
    Private Sub CheckValueOrRange(ByVal register As stRegisterList, ByVal value As Integer, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim Val As Integer
        Dim checkerData As stCheckerList

        ' The field is read once and used for both tests below.
        Val = GetRegisterValue(SelectedDeviceIndex, register)
        ' A row is added only when the value differs from the single accepted value and also lies
        ' outside the range. For DVID_BB_DELAY (value 0, range 1 to 1), a reading of 0 or 1
        ' passes, while 2 or 3 is listed.
        If Val <> value And (Val < min Or Val > max) Then
            checkerData = New stCheckerList
            checkerData.Register = register
            ' The reading that failed both tests is kept for the Val column.
            checkerData.Value = Val
            ' The proposal is the range midpoint, never the single accepted value. For
            ' DVID_BB_DELAY this gives (1 + 1) \ 2 = 1.
            checkerData.NewValue = ((min + max) \ 2).ToString
            ' The reason text is stored as given.
            checkerData.Explained = reason
            checkerData.Warning = ""

            CheckerList(TotalCheckerList) = checkerData
            ' The row is appended in the same way as in CheckRegisterValue.
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' Records each designer column width as a fraction of the list width, once the list has its
    ''' initial size.
    ''' </summary>
    Private Sub KatahdinChecker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' columnWidthCoefficient has seven slots, indices 0 to 6, one for each of the seven
        ' columns the rows fill.
        For i = 0 To lvwChecker.Columns.Count - 1
            ' Each column's width is stored as a fraction of the list width, which is later used
            ' to rescale the columns. For example, Register is 190 / 699, about 0.272. The seven
            ' designer widths add up to 670 of 699, so the columns fill about 96% of the list.
            columnWidthCoefficient(i) = lvwChecker.Columns(i).Width / lvwChecker.Size.Width
        Next

        ' The flag is set only after the fractions are stored. SizeChanged events raised earlier,
        ' during InitializeComponent and before Load, therefore leave the widths alone instead of
        ' scaling them by zero.
        formLoaded = True
    End Sub

    ''' <summary>
    ''' Each width is recomputed from its stored fraction, not from its previous width, so repeated
    ''' resizing does not build up rounding drift.
    ''' </summary>
    Private Sub lvwChecker_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwChecker.SizeChanged
        Dim i As Integer

        ' formLoaded is never set back to False, so after Load every resize rescales the columns.
        If formLoaded Then
            For i = 0 To lvwChecker.Columns.Count - 1
                ' The Single result is converted to the integer Width. For example, the Register
                ' fraction 0.272 on a 900-pixel list gives a column of about 245.
                lvwChecker.Columns(i).Width = columnWidthCoefficient(i) * lvwChecker.Size.Width
            Next
        End If
    End Sub
End Class
