' Holds three register-checking routines for Meldara B parts, one per board configuration. Each
' routine is a fixed, unbranched sequence of calls that compares registers named in
' MeldaraBRegisterList.MeldaraB against expected settings. Every call passes a register, then the
' expectation and a text label, to one of three helpers. CheckRegisterValue takes one exact value,
' CheckRegisterRange takes a lower and an upper bound, and CheckValueOrRange takes a single value
' followed by bounds. The routines take no arguments and keep no state of their own, so whatever
' is read or reported happens inside those helpers.
Partial Public Class MeldaraChecker
    Inherits System.Windows.Forms.Form

#Region "Meldara B VR Checking Functions"

    ''' <summary>
    ''' Checks a two-loop configuration. Besides the loop 1 and global settings shared with the
    ''' IR3590B routines, it checks each loop 2 counterpart against the same numbers, plus
    ''' LOOP_2_PHASE1_THRESH and LOOP_2_VBOOT. It differs from them in three ways: it expects 0 in
    ''' both clear-register enables, it never checks INDIVIDUAL_MODE, and it expects 1 for
    ''' LOOP_1_VOUT_SCALE like CheckIR3590BVout. When a loop 1 check is added here, the list's
    ''' pattern is to add the matching loop 2 check beside it.
    ''' </summary>
    Private Sub CheckIR3595BVout1()

        ' The argument order for CheckRegisterRange is register, lower bound, upper bound, label,
        ' so P_BOOST is checked against 3 and 8.
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_D_BOOST, 0, 4, "Recommended Range")
        ' CheckValueOrRange puts a single value before the bounds. For FC_HTH, a reading of 15
        ' equals the single value (the "Disabled" case) and 6 lies between 5 and 7, while 10
        ' matches neither. The single value is not a fixed disable code: it is 15 here but 0 for
        ' ERR_LTH on the next line.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        ' CheckRegisterValue takes one exact value. Labels such as "Recommended Value" or "Always
        ' 0" are only text, and the number passed is the only expectation this code supplies.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_TRUNC_EN, 0, "Always 0")
        ' The loop 2 block repeats the loop 1 checks above register for register, with identical
        ' bounds, values and labels. Editing one loop's numbers without the other makes the two
        ' loops be checked differently.
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_D_BOOST, 0, 4, "Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_TRUNC_EN, 0, "Always 0")
        ' DEVICE_PERSONALITIES is expected to be 3 and APPLICATION_MODE to be 0 in all three
        ' routines, so these two settings do not tell the configurations apart.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DEVICE_PERSONALITIES, 3, "IBM CPU")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.APPLICATION_MODE, 0, "Always 0 in IBM mode")
        ' LOOP_1_VOUT_SCALE is expected to be 1 here and in CheckIR3590BVout, but 0 in
        ' CheckIR3590BCPU.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_VOUT_SCALE, 1, "Scale Vout")
        ' Of the three routines, only this one checks LOOP_2_HALF_Q; both IR3590B routines check
        ' loop 1 only.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.POPULATED_CHECK_NVM, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_GPU_START_DVID, 0, "Go to Vboot")
        ' Both clear-register enables are expected at 0 ("Don't Clear") here. The IR3590B routines
        ' expect 1 ("Clear") for the same two registers, so copying lines between routines would
        ' silently flip this expectation.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.ENABLE_CLEAR_REGISTER_ENABLE, 0, "Don't Clear")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.V12_CLEAR_REGISTER_ENABLE, 0, "Don't Clear")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DRIVER_FAULT_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.V3_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PI_FAULT_EN, 1, "Shutdown Loop")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.SURGE_CURRENT_LIMIT, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.OTP_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VCPU_HIGH_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VCPU_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.V12_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.V12_HIGH_EN, 1, "Enable")
        ' In the IR3590B routines, INDIVIDUAL_MODE is checked right after this register; this
        ' routine has no INDIVIDUAL_MODE check at all.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DISABLE_VCPU_LOW_ON_START_UP, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.EN_OVP_ON_DISABLE, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VCPU_HIGH_RELEASE_EN, 1, "Always 1")
        ' Compensation over- and under-voltage enables are checked for both loops, each expected
        ' at 1.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VIN_DIV_MODE, 0, "Always 1/14 Ratio")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VBOOT_TRANS_ENABLE, 0, "Don't Translate VID Pins")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.CLEAR_GAMER_WITH_0_V_ENABLE, 0, "Always Disable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DONT_RESTART_GAMER_ON_0_V, 1, "Always Ignore Command")
        ' Both loops expect DUTYC_ADJ to be 5 and VID_OFFSET to be 15. The loop 2 pair follows
        ' directly after the loop 1 pair rather than sitting in a separate block.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PSI_PIN_MODE, 1, "Set for ADDR/PROT")
        ' This group mixes exact values (OFF_TIME_ADJ 8, LE_TH 10) with ranges (DE_THRESH and
        ' DE_PW 1 to 4, NI_THRESH 14 to 24). Changing a register from a value check to a range
        ' check means switching the helper, not just the numbers.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_OFF_TIME_ADJ, 8, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_DE_THRESH, 1, 4, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_LE_TH, 10, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_DE_PW, 1, 4, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_NI_THRESH, 14, 24, "Recommended Range")
        ' The loop 2 copy of the group above uses identical numbers.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_OFF_TIME_ADJ, 8, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_DE_THRESH, 1, 4, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_LE_TH, 10, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_DE_PW, 1, 4, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_NI_THRESH, 14, 24, "Recommended Range")
        ' Each phase check uses 0 as the single value and 4 to 7 as the range. The amperes in the
        ' label are plain text and are not derived from these numbers anywhere in this code, so
        ' the label and the bounds must be edited together to stay consistent.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE2_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE3_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE4_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE5_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE6_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE7_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        ' For loop 2, only the first phase threshold is checked; none of the loop 2 phase deltas
        ' appear in this routine.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.MIN_PULSE_WIDTH, 3, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PWM_EN_ATS, 0, "Typical Driver Mode")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.READ_PROTECT_MODE, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.READ_PROTECT_SECTION, 0, "Recommended Value")
        ' The password is checked as two separate halves, LSB and MSB, each expected at 0, rather
        ' than as one combined value.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.USR_PASSWORD_LSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.USR_PASSWORD_MSB, 0, "Recommended Value")
        ' LOOP_2_VBOOT is checked against a single value of 0 or a range of 51 to 255. A reading
        ' of 30 matches neither, while 51 and 200 fall in the range. Neither IR3590B routine has a
        ' VBOOT check.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_VBOOT, 0, 51, 255, "Legal Vboot")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.NULL_BELOW_200MV, 0, "Always 0")
        ' TELEMETRY_BW closes the list in all three routines, with the same expected value of 7.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.TELEMETRY_BW, 7, "Recommended Value")

    End Sub

    ''' <summary>
    ''' Checks a single-loop CPU configuration using the same loop 1 and global checks as
    ''' CheckIR3590BVout, except that LOOP_1_VOUT_SCALE is expected at 0. Compared with
    ''' CheckIR3595BVout1, it drops every loop 2 check and LOOP_2_VBOOT, expects 1 in both
    ''' clear-register enables, and adds INDIVIDUAL_MODE.
    ''' </summary>
    Private Sub CheckIR3590BCPU()

        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_D_BOOST, 0, 4, "Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_TRUNC_EN, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DEVICE_PERSONALITIES, 3, "IBM CPU")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.APPLICATION_MODE, 0, "Always 0 in IBM mode")
        ' This is the only expectation that differs from CheckIR3590BVout: 0 here, 1 there.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_VOUT_SCALE, 0, "Don't Scale")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.POPULATED_CHECK_NVM, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_GPU_START_DVID, 0, "Go to Vboot")
        ' Both clear-register enables are expected at 1 here and in CheckIR3590BVout, but at 0 in
        ' CheckIR3595BVout1.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.ENABLE_CLEAR_REGISTER_ENABLE, 1, "Clear")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.V12_CLEAR_REGISTER_ENABLE, 1, "Clear")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DRIVER_FAULT_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.V3_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PI_FAULT_EN, 1, "Shutdown Loop")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.SURGE_CURRENT_LIMIT, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.OTP_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VCPU_HIGH_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VCPU_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.V12_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.V12_HIGH_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DISABLE_VCPU_LOW_ON_START_UP, 0, "Always 0")
        ' INDIVIDUAL_MODE is checked only by the two IR3590B routines, and both expect 1.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.INDIVIDUAL_MODE, 1, "This is only one loop to fault off")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.EN_OVP_ON_DISABLE, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VCPU_HIGH_RELEASE_EN, 1, "Always 1")
        ' Only the loop 1 compensation protections are checked here, since this routine has no
        ' loop 2 entries.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VIN_DIV_MODE, 0, "Always 1/14 Ratio")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VBOOT_TRANS_ENABLE, 0, "Don't Translate VID Pins")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.CLEAR_GAMER_WITH_0_V_ENABLE, 0, "Always Disable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DONT_RESTART_GAMER_ON_0_V, 1, "Always Ignore Command")
        ' Only the loop 1 DUTYC_ADJ and VID_OFFSET appear, with the same values of 5 and 15 that
        ' CheckIR3595BVout1 uses for each of its loops.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PSI_PIN_MODE, 1, "Set for ADDR/PROT")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_OFF_TIME_ADJ, 8, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_DE_THRESH, 1, 4, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_LE_TH, 10, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_DE_PW, 1, 4, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_NI_THRESH, 14, 24, "Recommended Range")
        ' The seven loop 1 phase checks keep the same 0-or-4-to-7 pattern as the other routines.
        ' No loop 2 phase check follows.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE2_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE3_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE4_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE5_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE6_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE7_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        ' Pulse-width, driver-mode, read-protect and password expectations match the other two
        ' routines exactly.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.MIN_PULSE_WIDTH, 3, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PWM_EN_ATS, 0, "Typical Driver Mode")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.READ_PROTECT_MODE, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.READ_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.USR_PASSWORD_LSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.USR_PASSWORD_MSB, 0, "Recommended Value")
        ' NULL_BELOW_200MV and TELEMETRY_BW end the list with the same values as in
        ' CheckIR3595BVout1, but without the LOOP_2_VBOOT check that precedes them there.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.NULL_BELOW_200MV, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.TELEMETRY_BW, 7, "Recommended Value")

    End Sub

    ''' <summary>
    ''' Checks a single-loop configuration that differs from CheckIR3590BCPU only in expecting
    ''' LOOP_1_VOUT_SCALE at 1. The two lists are kept line for line in the same order, so that
    ''' single divergence is easy to spot and to preserve when either list is edited.
    ''' </summary>
    Private Sub CheckIR3590BVout()

        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_D_BOOST, 0, 4, "Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_TRUNC_EN, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DEVICE_PERSONALITIES, 3, "IBM CPU")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.APPLICATION_MODE, 0, "Always 0 in IBM mode")
        ' Expects 1 here, where CheckIR3590BCPU expects 0; this matches the value in
        ' CheckIR3595BVout1.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_VOUT_SCALE, 1, "Scale Vout")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.POPULATED_CHECK_NVM, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_GPU_START_DVID, 0, "Go to Vboot")
        ' Both clear-register enables are expected at 1, matching CheckIR3590BCPU and opposite to
        ' CheckIR3595BVout1.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.ENABLE_CLEAR_REGISTER_ENABLE, 1, "Clear")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.V12_CLEAR_REGISTER_ENABLE, 1, "Clear")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DRIVER_FAULT_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.V3_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PI_FAULT_EN, 1, "Shutdown Loop")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.SURGE_CURRENT_LIMIT, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.OTP_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VCPU_HIGH_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VCPU_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.V12_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.V12_HIGH_EN, 1, "Enable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DISABLE_VCPU_LOW_ON_START_UP, 0, "Always 0")
        ' INDIVIDUAL_MODE is expected at 1, as in CheckIR3590BCPU.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.INDIVIDUAL_MODE, 1, "This is only one loop to fault off")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.EN_OVP_ON_DISABLE, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VCPU_HIGH_RELEASE_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VIN_DIV_MODE, 0, "Always 1/14 Ratio")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VBOOT_TRANS_ENABLE, 0, "Don't Translate VID Pins")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.CLEAR_GAMER_WITH_0_V_ENABLE, 0, "Always Disable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DONT_RESTART_GAMER_ON_0_V, 1, "Always Ignore Command")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PSI_PIN_MODE, 1, "Set for ADDR/PROT")
        ' The off-time, threshold and pulse-width group is the loop 1 version only, with the same
        ' mix of exact values and ranges as the other routines.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_OFF_TIME_ADJ, 8, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_DE_THRESH, 1, 4, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_LE_TH, 10, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_DE_PW, 1, 4, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_NI_THRESH, 14, 24, "Recommended Range")
        ' The phase checks cover loop 1 only, using 0 as the single value and 4 to 7 as the range.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE2_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE3_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE4_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE5_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE6_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE7_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.MIN_PULSE_WIDTH, 3, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PWM_EN_ATS, 0, "Typical Driver Mode")
        ' The read-protect settings and both password halves are each expected at 0, as in the
        ' other routines.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.READ_PROTECT_MODE, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.READ_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.USR_PASSWORD_LSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.USR_PASSWORD_MSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.NULL_BELOW_200MV, 0, "Always 0")
        ' TELEMETRY_BW at 7 closes the list; no VBOOT check precedes it in this routine.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.TELEMETRY_BW, 7, "Recommended Value")

    End Sub

#End Region

End Class
