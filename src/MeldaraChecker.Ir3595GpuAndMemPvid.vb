' Validates the configuration registers of the selected device against two fixed expected
' profiles, one in CheckIR3595GPUPVID and one in CheckIR3595MEMPVID. Each register goes to a
' checker call that takes one of four forms: an exact value, a range, a single value plus a range,
' or a value to avoid, each with a short note. Both routines read the shared
' GlobalVariables.SelectedDeviceIndex and its Device entry, so the selection must be set before
' either is called. The profiles share most checks and differ in the start DVID, VID pin
' translation, the four main VID entries and the loop-1 Vboot rule. Second-loop registers are
' checked only when the device reports exactly two loops.
Partial Public Class MeldaraChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the loop-1 control checks first, then the device-wide settings, then the loop-2 block
    ''' when the device has two loops. In this profile the four main VID entries only have to avoid
    ''' 0, and Vboot only has to lie in 51 to 255 when it is non-zero. This matches the "Go to
    ''' Vboot" start and the untranslated VID pins that are checked below.
    ''' </summary>
    Private Sub CheckIR3595GPUPVID()
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_D_BOOST, 0, 4, "Recommended Range")
        ' Each value-or-range call passes one standalone value before the range bounds, and the
        ' note names that value as the disabled setting. For FC_HTH that value is 15, above its
        ' range of 5 to 7. For ERR_LTH it is 0, below its range of 9 to 15. A value of 8 for
        ' FC_HTH matches neither form.
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_TRUNC_EN, 0, "Always 0")


        ' The device-wide settings follow and are checked once per call, whatever the loop count.
        CheckRegisterValue(MeldaraRegisterList.Meldara.DEVICE_PERSONALITIES, 2, "GPU")
        CheckRegisterValue(MeldaraRegisterList.Meldara.APPLICATION_MODE, 1, "Parallel Interface")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VOUT_SCALE, 0, "Don't Scale")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_HALF_Q, 1, "Always 1")
        ' LOOP_2_HALF_Q is checked here, outside the two-loop guard, so a single-loop device is
        ' still checked on it. CheckIR3595MEMPVID checks it only inside its guard.
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.POPULATED_CHECK_NVM, 0, "Always 0")

        ' The expected 0 here goes with the "Go to Vboot" note. The MEM profile expects 1 for a
        ' PVID start, so this is one of the few registers where the two profiles disagree.
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_GPU_START_DVID, 0, "Go to Vboot")

        CheckRegisterValue(MeldaraRegisterList.Meldara.ENABLE_CLEAR_REGISTER_ENABLE, 0, "Don't Clear")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_CLEAR_REGISTER_ENABLE, 0, "Don't Clear")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DRIVER_FAULT_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V3_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PI_FAULT_EN, 1, "Shutdown Loop")
        CheckRegisterValue(MeldaraRegisterList.Meldara.SURGE_CURRENT_LIMIT, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.OTP_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_HIGH_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_HIGH_EN, 1, "Enable")

        CheckRegisterValue(MeldaraRegisterList.Meldara.DISABLE_VCPU_LOW_ON_START_UP, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.EN_OVP_ON_DISABLE, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_HIGH_RELEASE_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VIN_DIV_MODE, 0, "Always 1/14 Ratio")

        ' CheckInvalidRegisterValue receives 0, which the note names as the value to avoid, so any
        ' non-zero VID code passes in this profile. The MEM profile instead requires four exact
        ' codes.
        CheckInvalidRegisterValue(MeldaraRegisterList.Meldara.GPU_MAIN_VID_VALUE_0, 0, "Set to Non 0 VID")
        CheckInvalidRegisterValue(MeldaraRegisterList.Meldara.GPU_MAIN_VID_VALUE_1, 0, "Set to Non 0 VID")
        CheckInvalidRegisterValue(MeldaraRegisterList.Meldara.GPU_MAIN_VID_VALUE_2, 0, "Set to Non 0 VID")
        CheckInvalidRegisterValue(MeldaraRegisterList.Meldara.GPU_MAIN_VID_VALUE_3, 0, "Set to Non 0 VID")

        ' Translation is expected to be off here. The MEM profile expects 1 and pairs it with a
        ' fixed Vboot of 120.
        CheckRegisterValue(MeldaraRegisterList.Meldara.VBOOT_TRANS_ENABLE, 0, "Don't Translate VID Pins")
        CheckRegisterValue(MeldaraRegisterList.Meldara.CLEAR_GAMER_WITH_0_V_ENABLE, 0, "Always Disable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DONT_RESTART_GAMER_ON_0_V, 1, "Always Ignore Command")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PSI_PIN_MODE, 1, "Set for ADDR/PROT")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_OFF_TIME_ADJ, 8, "Recommended Value")

        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_DE_THRESH, 1, 4, "Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_LE_TH, 10, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_DE_PW, 1, 4, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_NI_THRESH, 14, 24, "Recommended Range")

        ' Loop 1 checks the first phase threshold and the deltas for phases 2 to 7 with the same
        ' 0-or-4-to-7 rule, and the note gives that range in amps.
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE2_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE3_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE4_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE5_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE6_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE7_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckRegisterValue(MeldaraRegisterList.Meldara.MIN_PULSE_WIDTH, 3, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PWM_EN_ATS, 0, "Typical Driver Mode")

        ' The protection sections and both halves of the user password are all expected to be 0.
        CheckRegisterValue(MeldaraRegisterList.Meldara.WRITE_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.READ_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.USR_PASSWORD_LSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.USR_PASSWORD_MSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.TELEMETRY_BW, 7, "Recommended Value")

        ' Vboot is read straight from the device through UsbCommandModule, and the range check
        ' runs only for a non-zero value. A value of 0 produces no check at all, 40 is checked
        ' against 51 to 255, and 120 is checked and lies within that range. Loop 2 states its
        ' Vboot rule instead as a value-or-range call with 0 as the standalone value.
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_VBOOT) <> 0 Then
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_VBOOT, 51, 255, "Legal Vboot.")
        End If

        ' The guard tests for exactly 2, so a device that reports 1 loop, or any other count,
        ' skips every loop-2 register.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops = 2 Then
            ' The loop-2 checks mirror loop 1 with the same limits, so keep both blocks and both
            ' routines in step when a limit changes.
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_P_BOOST, 3, 8, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_D_BOOST, 0, 4, "Recommended Range")
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_FC_SLOPE_TH, 2, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_FC_SHAPE, 0, 3, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_DIODE_BRAKE, 0, "Always 0")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_TRUNC_EN, 0, "Always 0")

            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_C_COMP_OVP_EN, 1, "Always 1")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_C_COMP_UVP_EN, 1, "Always 1")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_DUTYC_ADJ, 5, "Typical Iin Adjustment")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_VID_OFFSET, 15, "For 0V Offset")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_OFF_TIME_ADJ, 8, "Recommended Value")

            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_DE_THRESH, 1, 4, "Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_LE_TH, 10, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_DE_PW, 1, 4, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_NI_THRESH, 14, 24, "Recommended Range")

            ' Only the first phase threshold is checked for loop 2; the per-phase deltas are
            ' checked on loop 1 alone.
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")

            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_VBOOT, 0, 51, 255, "Legal Vboot")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors CheckIR3595GPUPVID except for the settings that give a fixed PVID start: start DVID
    ''' 1, VID pin translation on, four exact main VID codes, and Vboot fixed at 120. Here
    ''' LOOP_2_HALF_Q is checked only inside the two-loop block.
    ''' </summary>
    Private Sub CheckIR3595MEMPVID()
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_D_BOOST, 0, 4, "Recommended Range")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_TRUNC_EN, 0, "Always 0")


        ' DEVICE_PERSONALITIES is expected to be 2, with the note "GPU", in this profile as well,
        ' so both routines accept the same personality value.
        CheckRegisterValue(MeldaraRegisterList.Meldara.DEVICE_PERSONALITIES, 2, "GPU")
        CheckRegisterValue(MeldaraRegisterList.Meldara.APPLICATION_MODE, 1, "Parallel Interface")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VOUT_SCALE, 0, "Don't Scale")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.POPULATED_CHECK_NVM, 0, "Always 0")

        ' The expected 1 selects the PVID start named in the note, where the GPU profile expects
        ' 0.
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_GPU_START_DVID, 1, "Go to PVID")

        CheckRegisterValue(MeldaraRegisterList.Meldara.ENABLE_CLEAR_REGISTER_ENABLE, 0, "Don't Clear")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_CLEAR_REGISTER_ENABLE, 0, "Don't Clear")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DRIVER_FAULT_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V3_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PI_FAULT_EN, 1, "Shutdown Loop")
        CheckRegisterValue(MeldaraRegisterList.Meldara.SURGE_CURRENT_LIMIT, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.OTP_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_HIGH_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_HIGH_EN, 1, "Enable")

        CheckRegisterValue(MeldaraRegisterList.Meldara.DISABLE_VCPU_LOW_ON_START_UP, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.EN_OVP_ON_DISABLE, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_HIGH_RELEASE_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VIN_DIV_MODE, 0, "Always 1/14 Ratio")


        ' Each entry must equal one exact code, and the notes give the voltage each code is meant
        ' to produce. The voltages rise from 1V at entry 0 to 1.5V at entry 3, and the codes rise
        ' with them from 151 to 251.
        CheckRegisterValue(MeldaraRegisterList.Meldara.GPU_MAIN_VID_VALUE_0, 151, "1V")
        CheckRegisterValue(MeldaraRegisterList.Meldara.GPU_MAIN_VID_VALUE_1, 191, "1.2V")
        CheckRegisterValue(MeldaraRegisterList.Meldara.GPU_MAIN_VID_VALUE_2, 221, "1.35V")
        CheckRegisterValue(MeldaraRegisterList.Meldara.GPU_MAIN_VID_VALUE_3, 251, "1.5V")

        ' Translation is expected to be on here. It goes with the exact Vboot of 120 checked near
        ' the end of this routine, whose note ties that value to enabling translation.
        CheckRegisterValue(MeldaraRegisterList.Meldara.VBOOT_TRANS_ENABLE, 1, "Translate PVID Pins")
        CheckRegisterValue(MeldaraRegisterList.Meldara.CLEAR_GAMER_WITH_0_V_ENABLE, 0, "Always Disable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DONT_RESTART_GAMER_ON_0_V, 1, "Always Ignore Command")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PSI_PIN_MODE, 1, "Set for ADDR/PROT")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_OFF_TIME_ADJ, 8, "Recommended Value")

        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_DE_THRESH, 1, 4, "Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_LE_TH, 10, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_DE_PW, 1, 4, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_NI_THRESH, 14, 24, "Recommended Range")

        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE2_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE3_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE4_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE5_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE6_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE7_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckRegisterValue(MeldaraRegisterList.Meldara.MIN_PULSE_WIDTH, 3, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PWM_EN_ATS, 0, "Typical Driver Mode")

        CheckRegisterValue(MeldaraRegisterList.Meldara.WRITE_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.READ_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.USR_PASSWORD_LSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.USR_PASSWORD_MSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.TELEMETRY_BW, 7, "Recommended Value")

        ' Unlike the GPU profile, Vboot is checked against one exact value with no exemption for
        ' zero, so 0 or any value other than 120 does not match.
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VBOOT, 120, "Set VID Value to enable Translate.")
        ' Uses the same exact-two test as the GPU routine, so single-loop devices skip this whole
        ' block, including the LOOP_2_HALF_Q check inside it.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops = 2 Then
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_P_BOOST, 3, 8, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_D_BOOST, 0, 4, "Recommended Range")
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_FC_SLOPE_TH, 2, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_FC_SHAPE, 0, 3, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_DIODE_BRAKE, 0, "Always 0")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_TRUNC_EN, 0, "Always 0")
            ' Loop 2's half-Q setting is checked inside the guard here, unlike in the GPU routine.
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_HALF_Q, 1, "Always 1")

            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_C_COMP_OVP_EN, 1, "Always 1")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_C_COMP_UVP_EN, 1, "Always 1")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_DUTYC_ADJ, 5, "Typical Iin Adjustment")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_VID_OFFSET, 15, "For 0V Offset")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_OFF_TIME_ADJ, 8, "Recommended Value")

            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_DE_THRESH, 1, 4, "Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_LE_TH, 10, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_DE_PW, 1, 4, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_NI_THRESH, 14, 24, "Recommended Range")

            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")

            ' Loop 2 keeps the zero-or-51-to-255 Vboot form in both profiles, so only loop 1's
            ' Vboot rule differs between them.
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_VBOOT, 0, 51, 255, "Legal Vboot")
        End If
    End Sub

End Class
