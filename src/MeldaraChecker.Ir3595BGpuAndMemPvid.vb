' Holds two fixed checklists that compare a MeldaraB register set against expected settings, each
' written as a straight run of helper calls with no branching, loops or shared state of its own.
' CheckIR3595BGPUPVID and CheckIR3595BMEMPVID go through the same registers in the same order, and
' the same numbers are expected for almost every one. They differ in only three places:
' LOOP_1_GPU_START_DVID, the four GPU_MAIN_VID_VALUE registers and VBOOT_TRANS_ENABLE. Each call
' passes a register from MeldaraBRegisterList.MeldaraB, the expected number or numbers, and a text
' label that names the expected setting. Neither routine returns a value, and neither reads the
' outcome of any call it makes.
Partial Public Class MeldaraChecker
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Checklist for the GPU PVID case. Registers whose expected value is fixed go through
    ''' CheckRegisterValue, and banded ones go through CheckRegisterRange with a lower and an upper
    ''' number. Registers that also allow one separate setting go through CheckValueOrRange with
    ''' that single value first. Each call stands on its own, so entries can be added, removed or
    ''' reordered without changing any other check.
    ''' </summary>
    Private Sub CheckIR3595BGPUPVID()
        ' Loop 1 control settings. This block of nine checks is repeated for loop 2 with the same
        ' numbers, so a change to one loop's entry normally needs the matching change in the other
        ' block and in the MEM routine.
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_D_BOOST, 0, 4, "Recommended Range")
        ' CheckValueOrRange takes one value and then a pair of bounds. Going by the label, 15 is
        ' the "Disabled" setting and 5 to 7 is the recommended band. The single value may lie
        ' outside the band, as here (15 against 5–7) and for ERR_LTH below (0 against 9–15).
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        ' DIODE_BRAKE and TRUNC_EN are expected to be exactly 0, as the "Always 0" labels state.
        ' For these checks CheckRegisterValue is used rather than a range.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_TRUNC_EN, 0, "Always 0")

        ' Mirror of the loop 1 block above, with the LOOP_1_ prefix changed to LOOP_2_ and every
        ' number and label kept.
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_D_BOOST, 0, 4, "Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_TRUNC_EN, 0, "Always 0")

        ' Device-wide mode registers. DEVICE_PERSONALITIES is expected to be 2, labelled "GPU", in
        ' both routines. LOOP_1_VOUT_SCALE is checked for loop 1 only, and no loop 2 counterpart
        ' appears in either list.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DEVICE_PERSONALITIES, 2, "GPU")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.APPLICATION_MODE, 1, "Parallel Interface")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_VOUT_SCALE, 0, "Don't Scale")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.POPULATED_CHECK_NVM, 0, "Always 0")

        ' The first entry that differs between the two routines. Here 0 ("Go to Vboot") is
        ' expected, whereas the MEM routine expects 1 ("Go to PVID").
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_GPU_START_DVID, 0, "Go to Vboot")
        ' Clear-register enables are expected to be 0, and the fault and protection enables from
        ' DRIVER_FAULT_EN through V12_HIGH_EN are each expected to be 1. PI_FAULT_EN carries the
        ' label "Shutdown Loop" rather than "Enable".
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

        ' Fixed protection and divider settings, the same in both routines. VIN_DIV_MODE is
        ' expected to be 0, although its label describes a ratio rather than the number.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DISABLE_VCPU_LOW_ON_START_UP, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.EN_OVP_ON_DISABLE, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VCPU_HIGH_RELEASE_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VIN_DIV_MODE, 0, "Always 1/14 Ratio")

        ' CheckInvalidRegisterValue is passed the one value that is not wanted, here 0, per the
        ' label "Set to Non 0 VID". In this routine any non-zero VID in the four
        ' GPU_MAIN_VID_VALUE registers fits that label. The MEM routine instead pins each of the
        ' four to an exact value.
        CheckInvalidRegisterValue(MeldaraBRegisterList.MeldaraB.GPU_MAIN_VID_VALUE_0, 0, "Set to Non 0 VID")
        CheckInvalidRegisterValue(MeldaraBRegisterList.MeldaraB.GPU_MAIN_VID_VALUE_1, 0, "Set to Non 0 VID")
        CheckInvalidRegisterValue(MeldaraBRegisterList.MeldaraB.GPU_MAIN_VID_VALUE_2, 0, "Set to Non 0 VID")
        CheckInvalidRegisterValue(MeldaraBRegisterList.MeldaraB.GPU_MAIN_VID_VALUE_3, 0, "Set to Non 0 VID")
        ' Expected to be 0 here ("Don't Translate VID Pins") but 1 in the MEM routine. This
        ' matches the VID registers above only needing to be non-zero in this routine.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VBOOT_TRANS_ENABLE, 0, "Don't Translate VID Pins")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.CLEAR_GAMER_WITH_0_V_ENABLE, 0, "Always Disable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DONT_RESTART_GAMER_ON_0_V, 1, "Always Ignore Command")

        ' Duty-cycle and VID-offset entries appear for both loops, each with the same value: 5 and
        ' 15. The off-time, DE, LE and NI thresholds follow, also repeated for both loops. Ranges
        ' such as NI_THRESH 14–24 are passed as lower bound first, then upper bound.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PSI_PIN_MODE, 1, "Set for ADDR/PROT")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_OFF_TIME_ADJ, 8, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_DE_THRESH, 1, 4, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_LE_TH, 10, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_DE_PW, 1, 4, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_NI_THRESH, 14, 24, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_OFF_TIME_ADJ, 8, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_DE_THRESH, 1, 4, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_LE_TH, 10, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_DE_PW, 1, 4, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_NI_THRESH, 14, 24, "Recommended Range")

        ' Phase thresholds use 0 as the disabled value and 4 to 7 as the band. The label puts that
        ' band at 8A to 14A, so each count in the band is consistent with 2A (4×2=8, 7×2=14).
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE2_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE3_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE4_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE5_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE6_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE7_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        ' For loop 2 only PHASE1_THRESH is checked, whereas loop 1 lists PHASE1_THRESH plus PHASE2
        ' through PHASE7 deltas.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")

        ' Remaining miscellaneous settings. The read-protect entries and both user password halves
        ' are each expected to be 0, labelled "Recommended Value".
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.MIN_PULSE_WIDTH, 3, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PWM_EN_ATS, 0, "Typical Driver Mode")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.READ_PROTECT_MODE, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.READ_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.USR_PASSWORD_LSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.USR_PASSWORD_MSB, 0, "Recommended Value")
        ' LOOP_2_VBOOT accepts 0 or the band 51 to 255, labelled "Legal Vboot". No Vboot check for
        ' loop 1 appears in either routine.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_VBOOT, 0, 51, 255, "Legal Vboot")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.NULL_BELOW_200MV, 0, "Always 0")
        ' TELEMETRY_BW is the last entry, and its expected value is 7. The MEM routine ends with
        ' the same check.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.TELEMETRY_BW, 7, "Recommended Value")
    End Sub
    ''' <summary>
    ''' Checklist for the memory PVID case. It follows CheckIR3595BGPUPVID line for line and differs
    ''' only in LOOP_1_GPU_START_DVID, the four GPU_MAIN_VID_VALUE entries and VBOOT_TRANS_ENABLE.
    ''' Keeping the two routines in the same order makes a side-by-side comparison of them
    ''' straightforward.
    ''' </summary>
    Private Sub CheckIR3595BMEMPVID()
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_D_BOOST, 0, 4, "Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_TRUNC_EN, 0, "Always 0")

        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_D_BOOST, 0, 4, "Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_TRUNC_EN, 0, "Always 0")

        ' DEVICE_PERSONALITIES is expected to be 2 with the label "GPU" here as well, the same as
        ' in the GPU routine.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DEVICE_PERSONALITIES, 2, "GPU")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.APPLICATION_MODE, 1, "Parallel Interface")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_VOUT_SCALE, 0, "Don't Scale")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.POPULATED_CHECK_NVM, 0, "Always 0")
        ' Expected to be 1 ("Go to PVID"), where the GPU routine expects 0 ("Go to Vboot").
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_GPU_START_DVID, 1, "Go to PVID")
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

        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DISABLE_VCPU_LOW_ON_START_UP, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.EN_OVP_ON_DISABLE, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VCPU_HIGH_RELEASE_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VIN_DIV_MODE, 0, "Always 1/14 Ratio")

        ' The VID registers are pinned to exact codes rather than merely checked for non-zero. The
        ' steps between the codes agree with the labels at 5 mV per count: 151 to 191 is 40 counts
        ' for 1V to 1.2V, and 191 to 221 and 221 to 251 are each 30 counts for 0.15V.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.GPU_MAIN_VID_VALUE_0, 151, "1V")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.GPU_MAIN_VID_VALUE_1, 191, "1.2V")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.GPU_MAIN_VID_VALUE_2, 221, "1.35V")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.GPU_MAIN_VID_VALUE_3, 251, "1.5V")
        ' Expected to be 1 ("Translate PVID Pins"), where the GPU routine expects 0. This fits the
        ' exact VID codes listed just above.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VBOOT_TRANS_ENABLE, 1, "Translate PVID Pins")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.CLEAR_GAMER_WITH_0_V_ENABLE, 0, "Always Disable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DONT_RESTART_GAMER_ON_0_V, 1, "Always Ignore Command")

        ' From here to the end, every entry matches the GPU routine in register, numbers and
        ' label.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PSI_PIN_MODE, 1, "Set for ADDR/PROT")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_OFF_TIME_ADJ, 8, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_DE_THRESH, 1, 4, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_LE_TH, 10, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_DE_PW, 1, 4, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_NI_THRESH, 14, 24, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_OFF_TIME_ADJ, 8, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_DE_THRESH, 1, 4, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_LE_TH, 10, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_DE_PW, 1, 4, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_NI_THRESH, 14, 24, "Recommended Range")

        ' Same phase-threshold pattern as in the GPU routine: disabled at 0 or 4 to 7. Loop 1
        ' covers seven phases, while loop 2 has only PHASE1_THRESH.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE2_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE3_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE4_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE5_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE6_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE7_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")

        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.MIN_PULSE_WIDTH, 3, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PWM_EN_ATS, 0, "Typical Driver Mode")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.READ_PROTECT_MODE, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.READ_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.USR_PASSWORD_LSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.USR_PASSWORD_MSB, 0, "Recommended Value")
        ' Same Vboot rule as in the GPU routine: 0, or 51 through 255.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_VBOOT, 0, 51, 255, "Legal Vboot")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.NULL_BELOW_200MV, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.TELEMETRY_BW, 7, "Recommended Value")
    End Sub
End Class
