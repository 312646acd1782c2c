' Audits a device's register settings against two fixed profiles: one whose DEVICE_PERSONALITIES
' entry expects 3 and is labelled a CPU, and one that expects 2 and is labelled GPU. Each profile
' hands every register to one of three checker helpers held elsewhere in the form. Nothing is
' computed here, so every expected number, bound and label is a literal in its call. Each helper
' takes a MeldaraB register, then one expected number or a set of bounds, then a text label. The
' two profiles share almost every entry, so a change to a shared register usually has to be made
' in both methods.
Partial Public Class MeldaraChecker
    Inherits System.Windows.Forms.Form

#Region "IR3595B"

    ''' <summary>
    ''' Walks the CPU profile from top to bottom. The calls pass no values to one another, so
    ''' reordering them changes only the sequence in which the helpers run. The entries that differ
    ''' from the GPU profile are DEVICE_PERSONALITIES, LOOP_1_GPU_START_DVID and LOOP_2_VBOOT, and
    ''' there is no PWM_MOVING_AVG_EN entry at all; APPLICATION_MODE differs only in its label.
    ''' </summary>
    Private Sub CheckIR3595BCPUPVID()
        ' CheckRegisterRange takes a lower bound and then an upper one. Here 3 and 8 bracket
        ' LOOP_1_P_BOOST, and the same pair is repeated for loop 2 below, so the limits for the
        ' two loops must be changed together.
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_D_BOOST, 0, 4, "Recommended Range")
        ' CheckValueOrRange takes one standalone value before its pair of bounds. The standalone
        ' 15 lies outside 5 to 7, so the two arguments describe separate alternatives. For
        ' LOOP_1_ERR_LTH on the next line, the standalone 0 likewise sits below its 9-to-15 pair.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        ' CheckRegisterValue takes one exact expected number plus a label. The label text does not
        ' follow the number: "Recommended Value" is paired with 2 here, with 8 for OFF_TIME_ADJ
        ' and with 7 for TELEMETRY_BW.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_TRUNC_EN, 0, "Always 0")
        ' Loop 2 repeats loop 1's block from P_BOOST through TRUNC_EN with the same bounds and
        ' values, entry for entry.
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_D_BOOST, 0, 4, "Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_TRUNC_EN, 0, "Always 0")
        ' The expected 3 is what separates this profile from the GPU one, which expects 2 for the
        ' same register.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DEVICE_PERSONALITIES, 3, "IBM CPU")
        ' The expected 0 is the same as in the GPU profile; only the label differs, so the two
        ' methods cannot be told apart by this entry's number.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.APPLICATION_MODE, 0, "Always 0 in IBM mode")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_VOUT_SCALE, 0, "Don't Scale")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.POPULATED_CHECK_NVM, 0, "Always 0")
        ' LOOP_1_GPU_START_DVID expects 1 here but 0 in the GPU profile, while
        ' LOOP_2_GPU_START_DVID on the next line expects 0 in both.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_GPU_START_DVID, 1, "Set to transition to PVID after startup")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_GPU_START_DVID, 0, "Always 0")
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
        ' The label and the expected number are separate arguments: VIN_DIV_MODE is expected to be
        ' 0 even though its label names a ratio.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VIN_DIV_MODE, 0, "Always 1/14 Ratio")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VBOOT_TRANS_ENABLE, 0, "Don't Translate VID Pins")
        ' The GPU profile checks PWM_MOVING_AVG_EN just before this entry; this profile has no
        ' such check.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.CLEAR_GAMER_WITH_0_V_ENABLE, 0, "Always Disable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DONT_RESTART_GAMER_ON_0_V, 1, "Always Ignore Command")
        ' DUTYC_ADJ expects 5 and VID_OFFSET expects 15 for both loops, and the same numbers
        ' appear in the GPU profile.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PSI_PIN_MODE, 1, "Set for ADDR/PROT")
        ' Loop tuning from OFF_TIME_ADJ through NI_THRESH mixes exact checks with ranges, and the
        ' block is repeated for loop 2 with identical numbers.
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
        ' Each phase entry accepts 0 as the standalone value and 4 to 7 as the range. The label
        ' quotes 8A to 14A while the bounds are 4 and 7, so the bounds are raw register codes, not
        ' amperes.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE2_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE3_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE4_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE5_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE6_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_1_PHASE7_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        ' Loop 2 has only PHASE1_THRESH checked, whereas loop 1 also checks the PHASE2 through
        ' PHASE7 deltas.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.MIN_PULSE_WIDTH, 3, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PWM_EN_ATS, 0, "Typical Driver Mode")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.READ_PROTECT_MODE, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.READ_PROTECT_SECTION, 0, "Recommended Value")
        ' Both password halves are expected to be 0, in line with READ_PROTECT_MODE and
        ' READ_PROTECT_SECTION at 0 just above.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.USR_PASSWORD_LSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.USR_PASSWORD_MSB, 0, "Recommended Value")
        ' Of all the CheckValueOrRange entries, only this one has numbers that differ by profile.
        ' Here the standalone 254 lies above the 2-to-191 range, while the GPU profile uses 0 with
        ' 51 to 255. For example, a LOOP_2_VBOOT of 200 is neither 254 nor within 2 to 191 here,
        ' but it falls inside the GPU range.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_VBOOT, 254, 2, 191, "Legal Vboot")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.NULL_BELOW_200MV, 0, "Always 0")
        ' TELEMETRY_BW ends both profiles with the same expected 7, just as NULL_BELOW_200MV
        ' expects 0 in both.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.TELEMETRY_BW, 7, "Recommended Value")

    End Sub

    ''' <summary>
    ''' Walks the GPU profile, mirroring the CPU method entry for entry with four exceptions:
    ''' personality 2, LOOP_1_GPU_START_DVID at 0, an added PWM_MOVING_AVG_EN check, and a different
    ''' LOOP_2_VBOOT set. It therefore makes one more call than the CPU method.
    ''' </summary>
    Private Sub CheckIR3595BGPUPWM()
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
        ' Expects 2 where the CPU profile expects 3 for the same register.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DEVICE_PERSONALITIES, 2, "GPU")
        ' The number matches the CPU profile's 0; only the label text changes.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.APPLICATION_MODE, 0, "PWM Interface")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_VOUT_SCALE, 0, "Don't Scale")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.POPULATED_CHECK_NVM, 0, "Always 0")
        ' Expects 0 where the CPU profile expects 1; loop 2 stays at 0 in both profiles.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_GPU_START_DVID, 0, "Go to Vboot")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_GPU_START_DVID, 0, "Always 0")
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
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.VBOOT_TRANS_ENABLE, 0, "Don't Translate VID Pins")
        ' Present only in this profile; the CPU method has no PWM_MOVING_AVG_EN entry, so enabling
        ' averaging matters only for this check.
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.PWM_MOVING_AVG_EN, 1, "Average PWM")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.CLEAR_GAMER_WITH_0_V_ENABLE, 0, "Always Disable")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DONT_RESTART_GAMER_ON_0_V, 1, "Always Ignore Command")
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
        ' The phase entries are identical in both profiles: standalone 0, bounds 4 and 7.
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
        ' The standalone 0 sits below the 51-to-255 pair, so values 1 through 50 are outside both
        ' the single value and the bounds. The CPU profile uses 254 with 2 to 191 for this
        ' register instead.
        CheckValueOrRange(MeldaraBRegisterList.MeldaraB.LOOP_2_VBOOT, 0, 51, 255, "Legal Vboot")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.NULL_BELOW_200MV, 0, "Always 0")
        CheckRegisterValue(MeldaraBRegisterList.MeldaraB.TELEMETRY_BW, 7, "Recommended Value")

    End Sub

#End Region

End Class
