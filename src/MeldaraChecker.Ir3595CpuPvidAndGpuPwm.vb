' Compares the selected device's register settings against fixed expected values and bounds for
' two configurations: one with DEVICE_PERSONALITIES 3 and a DVID start, and one with
' DEVICE_PERSONALITIES 2 and a PWM interface. Each method runs a flat sequence of check calls
' against the device at GlobalVariables.SelectedDeviceIndex. There are only two branches: the
' LOOP_1_VBOOT bounds check is skipped when the register holds that mode's don't-care value, and
' the loop 2 block runs only when the device reports exactly two loops. The two methods repeat
' most entries word for word, so a shared limit has to be edited in both.
Imports System.Math

Partial Public Class MeldaraChecker
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Checks the DVID-start configuration in this order: loop 1 tuning, fixed fault and start-up
    ''' settings, loop 1 phase settings, miscellaneous settings, loop 1 VBOOT, then loop 2. Calls
    ''' come in three shapes: one exact expected value, a low and high bound, or a lone value
    ''' followed by a low and high bound. The last argument is the text that goes with each check.
    ''' </summary>
    Private Sub CheckIR3595CPUPVID()

        'Specific Loop 1 Checks
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_D_BOOST, 0, 4, "Recommended Range")
        ' For FC_HTH the lone value 15 lies above the bounds 5 to 7, while for ERR_LTH on the next
        ' line the lone value 0 lies below 9 to 15. In both cases the label pairs the lone value
        ' with "Disabled".
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        ' DIODE_BRAKE and TRUNC_EN are expected to be 0 here for loop 1 and again for loop 2 in
        ' the two-loop block.
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_TRUNC_EN, 0, "Always 0")

        'Fixed Values
        CheckRegisterValue(MeldaraRegisterList.Meldara.DEVICE_PERSONALITIES, 3, "IBM CPU") 'IBM CPU
        ' APPLICATION_MODE is expected to be 0 in both methods; only the label text differs
        ' between them.
        CheckRegisterValue(MeldaraRegisterList.Meldara.APPLICATION_MODE, 0, "Always 0 in IBM mode")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VOUT_SCALE, 0, "Don't Scale")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.POPULATED_CHECK_NVM, 0, "Always 0")
        ' GPU_START_DVID is expected to be 1 here but 0 in the PWM method, which makes it one of
        ' the few settings that separate the two configurations. Loop 2's copy is expected to be 0
        ' in both methods.
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_GPU_START_DVID, 1, "Set to transition to PVID after startup")
        CheckRegisterValue(MeldaraRegisterList.Meldara.ENABLE_CLEAR_REGISTER_ENABLE, 0, "Don't Clear")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_CLEAR_REGISTER_ENABLE, 0, "Don't Clear")
        ' Every enable flag from DRIVER_FAULT_EN through V12_HIGH_EN is expected to be 1, the same
        ' as in the PWM method.
        CheckRegisterValue(MeldaraRegisterList.Meldara.DRIVER_FAULT_EN, 1, "Enable") 'Inhibits
        CheckRegisterValue(MeldaraRegisterList.Meldara.V3_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PI_FAULT_EN, 1, "Shutdown Loop")
        CheckRegisterValue(MeldaraRegisterList.Meldara.SURGE_CURRENT_LIMIT, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.OTP_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_HIGH_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_HIGH_EN, 1, "Enable")
        ' The start-up and protection flags down to the loop 1 C_COMP pair mix expected 0s and 1s,
        ' and each is checked as a single fixed value with no range.
        CheckRegisterValue(MeldaraRegisterList.Meldara.DISABLE_VCPU_LOW_ON_START_UP, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.EN_OVP_ON_DISABLE, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_HIGH_RELEASE_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VIN_DIV_MODE, 0, "Always 1/14 Ratio")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VBOOT_TRANS_ENABLE, 0, "Don't Translate VID Pins")
        ' CLEAR_GAMER_WITH_0_V_ENABLE is expected to be 0 and DONT_RESTART_GAMER_ON_0_V to be 1,
        ' with the same values in the PWM method.
        CheckRegisterValue(MeldaraRegisterList.Meldara.CLEAR_GAMER_WITH_0_V_ENABLE, 0, "Always Disable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DONT_RESTART_GAMER_ON_0_V, 1, "Always Ignore Command")
        ' DUTYC_ADJ 5 and VID_OFFSET 15 are repeated for loop 2, so changing one loop's
        ' expectation without the other leaves the two loops checked against different values.
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PSI_PIN_MODE, 1, "Set for ADDR/PROT")

        'LOOP_1
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_OFF_TIME_ADJ, 8, "Recommended Value")
        ' These loop 1 phase settings are checked in full only for loop 1. The loop 2 block checks
        ' its PHASE1_THRESH but none of the PHASE2 to PHASE7 deltas.
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_DE_THRESH, 1, 4, "Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_LE_TH, 10, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_DE_PW, 1, 4, "Recommended Range")
        ' NI_THRESH has the widest bounds of the loop settings, 14 to 24, and the loop 2 block
        ' repeats them.
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_NI_THRESH, 14, 24, "Recommended Range")
        ' Each phase entry passes 0 as the lone value and 4 to 7 as bounds. The amperes in the
        ' label are text only; no conversion from register counts is done here.
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE2_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE3_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE4_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE5_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE6_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE7_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        ' MIN_PULSE_WIDTH and PWM_EN_ATS have no loop 2 counterpart in either method.
        CheckRegisterValue(MeldaraRegisterList.Meldara.MIN_PULSE_WIDTH, 3, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PWM_EN_ATS, 0, "Typical Driver Mode")

        'Misc
        CheckRegisterValue(MeldaraRegisterList.Meldara.WRITE_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.READ_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.USR_PASSWORD_LSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.USR_PASSWORD_MSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.TELEMETRY_BW, 7, "Recommended Value")

        'If LOOP_1_VBOOT is 0xFE (254), skip coming checks.  254 should be used with the DVID interface as a don't care.
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_VBOOT) = 254 Then
        Else
            ' The empty Then branch above is the skip. 254 lies above the upper bound 191, so
            ' without the branch a device using the don't-care value would be handed to a range of
            ' 2 to 191. For example, a VBOOT of 254 reaches no check, while a VBOOT of 200 reaches
            ' this call and is above 191.
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_VBOOT, 2, 191, "Legal Vboot.")
        End If

        ' Only a loop count of exactly 2 runs this block. Any other count, including one above 2,
        ' skips it and leaves just the loop 1 and shared checks.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops = 2 Then

            'Specific Loop 2 Checks
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_P_BOOST, 3, 8, "Recommended Range")
            ' The loop 2 tuning entries mirror loop 1's with the same values and bounds.
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_D_BOOST, 0, 4, "Recommended Range")
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_FC_SLOPE_TH, 2, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_FC_SHAPE, 0, 3, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_DIODE_BRAKE, 0, "Always 0")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_TRUNC_EN, 0, "Always 0")

            ' Loop 2 has no personality, protection-enable or miscellaneous entries; those
            ' registers are checked once above.
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_HALF_Q, 1, "Always 1")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_GPU_START_DVID, 0, "Always 0")  'Set to 0 because of how we use start function.  Register does not exist in meldara.
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_C_COMP_OVP_EN, 1, "Always 1")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_C_COMP_UVP_EN, 1, "Always 1")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_DUTYC_ADJ, 5, "Typical Iin Adjustment")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_VID_OFFSET, 15, "For 0V Offset") 'LOOP_2 V_OFF_SET for 0 output voltage
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_OFF_TIME_ADJ, 8, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_DE_THRESH, 1, 4, "Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_LE_TH, 10, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_DE_PW, 1, 4, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_NI_THRESH, 14, 24, "Recommended Range")
            ' PHASE1_THRESH is the only phase setting checked for loop 2.
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
            ' For loop 2, the skip value 254 and the bounds 2 to 191 go into one call instead of
            ' the If/Else used for loop 1. The don't-care handling for loop 2 therefore depends on
            ' that call accepting the lone value.
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_VBOOT, 254, 2, 191, "Legal Vboot")

        End If

    End Sub





    ''' <summary>
    ''' Checks the PWM configuration in the same section order as the DVID method. It differs by
    ''' expecting DEVICE_PERSONALITIES 2 and GPU_START_DVID 0, adding PWM_MOVING_AVG_EN 1, and using
    ''' a VBOOT don't-care value of 0 with bounds 51 to 255.
    ''' </summary>
    Private Sub CheckIR3595GPUPWM()

        'Specific Loop 1 Checks
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_D_BOOST, 0, 4, "Recommended Range")
        ' Same lone values and bounds as the DVID method: 15 with 5 to 7, and 0 with 9 to 15.
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_TRUNC_EN, 0, "Always 0")

        'Fixed Values
        CheckRegisterValue(MeldaraRegisterList.Meldara.DEVICE_PERSONALITIES, 2, "GPU")
        ' The expected value 0 is the same as in the DVID method; only the label differs.
        CheckRegisterValue(MeldaraRegisterList.Meldara.APPLICATION_MODE, 0, "PWM Interface")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VOUT_SCALE, 0, "Don't Scale")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.POPULATED_CHECK_NVM, 0, "Always 0")
        ' Expected to be 0 here and 1 in the DVID method.
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_GPU_START_DVID, 0, "Go to Vboot")  'Set to copy VBOOT to VID after startup
        CheckRegisterValue(MeldaraRegisterList.Meldara.ENABLE_CLEAR_REGISTER_ENABLE, 0, "Don't Clear")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_CLEAR_REGISTER_ENABLE, 0, "Don't Clear")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DRIVER_FAULT_EN, 1, "Enable") 'Inhibits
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
        CheckRegisterValue(MeldaraRegisterList.Meldara.VBOOT_TRANS_ENABLE, 0, "Don't Translate VID Pins")
        ' PWM_MOVING_AVG_EN is checked only in this method; the DVID method never reads it.
        CheckRegisterValue(MeldaraRegisterList.Meldara.PWM_MOVING_AVG_EN, 1, "Average PWM")

        CheckRegisterValue(MeldaraRegisterList.Meldara.CLEAR_GAMER_WITH_0_V_ENABLE, 0, "Always Disable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DONT_RESTART_GAMER_ON_0_V, 1, "Always Ignore Command")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        ' The same DUTYC_ADJ and VID_OFFSET values are expected again for loop 2 further down.
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PSI_PIN_MODE, 1, "Set for ADDR/PROT")

        'LOOP_1
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_OFF_TIME_ADJ, 8, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_DE_THRESH, 1, 4, "Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_LE_TH, 10, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_DE_PW, 1, 4, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_NI_THRESH, 14, 24, "Recommended Range")
        ' Same seven phase entries as the DVID method, each with 0 as the lone value and 4 to 7 as
        ' bounds.
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE2_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE3_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE4_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE5_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE6_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE7_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckRegisterValue(MeldaraRegisterList.Meldara.MIN_PULSE_WIDTH, 3, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PWM_EN_ATS, 0, "Typical Driver Mode")

        'Misc
        CheckRegisterValue(MeldaraRegisterList.Meldara.WRITE_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.READ_PROTECT_SECTION, 0, "Recommended Value")
        ' The password halves are checked separately, and each is expected to be 0.
        CheckRegisterValue(MeldaraRegisterList.Meldara.USR_PASSWORD_LSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.USR_PASSWORD_MSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.TELEMETRY_BW, 7, "Recommended Value")

        'If LOOP_1_VBOOT is 0, skip coming checks.  0 should be used with the PWM interface as a don't care.
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_VBOOT) = 0 Then
        Else
            ' Here the don't-care value is 0, which lies below the lower bound 51, so the empty
            ' Then branch keeps a zero VBOOT from reaching this range. A VBOOT of 50 is not
            ' skipped and falls below 51.
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_VBOOT, 51, 255, "Legal Vboot.")
        End If

        ' As in the DVID method, the loop 2 block runs only for a loop count of exactly 2.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops = 2 Then

            'Specific Loop 2 Checks
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_P_BOOST, 3, 8, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_D_BOOST, 0, 4, "Recommended Range")
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_FC_SLOPE_TH, 2, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_FC_SHAPE, 0, 3, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_DIODE_BRAKE, 0, "Always 0")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_TRUNC_EN, 0, "Always 0")

            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_HALF_Q, 1, "Always 1")
            ' Loop 2's copy is expected to be 0 in both methods, unlike loop 1's, which differs
            ' between them.
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_GPU_START_DVID, 0, "Always 0")  'Set to 0 because of how we use start function.  Register does not exist in meldara.
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_C_COMP_OVP_EN, 1, "Always 1")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_C_COMP_UVP_EN, 1, "Always 1")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_DUTYC_ADJ, 5, "Typical Iin Adjustment")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_VID_OFFSET, 15, "For 0V Offset") 'LOOP_2 V_OFF_SET for 0V output voltage
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_OFF_TIME_ADJ, 8, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_DE_THRESH, 1, 4, "Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_LE_TH, 10, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_DE_PW, 1, 4, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_NI_THRESH, 14, 24, "Recommended Range")
            ' Loop 2 phase checking stops at PHASE1_THRESH here as well.
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
            ' The loop 2 VBOOT call uses the lone value 0 with bounds 51 to 255, the same numbers
            ' loop 1 uses above, but in a single call rather than an If/Else.
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_VBOOT, 0, 51, 255, "Legal Vboot")

        End If

    End Sub

End Class
