' Checks a two-loop voltage regulator's register settings against one fixed expected profile. A
' single method makes a long, flat series of calls to check helpers on this form. Each call names
' a register from the AcadiaR1RegisterList.AcadiaR1 enumeration, then gives one of three things:
' an exact expected value, a low and high bound, or one allowed value followed by a bound pair. A
' note string comes last in every call. Shared device settings come first, then the L0_ registers
' the code labels Loop 1, then the matching L1_ set for Loop 2. No call feeds a value into
' another, so reordering them only changes the order in which the helpers run.
Partial Public Class AcadiaR1Checker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing, so any outcome lives in whatever the helpers record.
    ''' Most expected numbers are raw register codes rather than engineering units, and the notes
    ''' translate some of them. Registers whose names contain CMD_ hold PMBus command values and
    ''' follow PMBus data formats, which are worked through at those calls.
    ''' </summary>
    Private Sub CheckIR35215Voyager61165WVR13Server()
        'Checking device settings for Loop 1

        'Misc settings

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VCPU_HIGH_RELEASE_EN, 1, "Set to 1 to prevent ring below GND with OVP crowbar")
        ' Pairs with the VAUX_UV_HTH and VAUX_UV_LTH checks further down, which hold the start and
        ' stop thresholds this enable makes relevant.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VAUX_UV_EN, 1, "Set to 1 if VAUXSENSE is used")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VCC_UV_EN, 1, "Set to 1 to enable")
        ' Expected 0 here while each loop also enables a relative OVP threshold (L0_ and
        ' L1_RELATIVE_OVP_THRESH_EN = 1), so the profile contains both a fixed and a relative
        ' overvoltage setting.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.FIXED_OVP_THRESH, 0, "Set to 0 for 2.6V OVP")
        ' The 255A range in this note is the same range quoted for LOOP_1_READ_IOUT_SCALE a few
        ' calls down, so the two expectations describe one current range and are best changed
        ' together.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IMON_MAX_CODE, 3, "Max IMON current is 255A")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_NO_CML_ON_BUS_SCAN, 1, "set to 1 to prevent CML FLT")

        ' Together with PS3_SLOW_CLK_DISABLE = 0 and PS3_ISENSE_SHUTDOWN_DISABLE = 1 further down,
        ' this is one of the PS3 behaviours the profile fixes.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.COMP_PWR_DN_DISABLE, 0, "0 = comparator pwr dwn in PS3")

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.GLOBAL_FAULT_EN, 0, "0 = individual loop fault")

        ' Sleep mode stays off at power-on, which fits the PS4 sleep and shutdown bits being
        ' expected 0 later on.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.POR_SLEEP_MODE_EN, 0, "Sleep mode not enabled")


        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.TELEMETRY_BW, 7, "Set Telemetry BW to 104Hz")
        ' 200 decimal is C8 hex, the form the note uses. By the note's 400W, one code is 2W (200 ×
        ' 2 = 400). The same 200 is expected again for SVID_PIN_ALERT_THRESH.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_PWR_IN_MAX, 200, "C8h = 400W")
        ' Only loop 1's IOUT scale is checked; no loop 2 counterpart appears in this method.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_1_READ_IOUT_SCALE, 1, "Set to 1 for 0.25A PMBus resolution, 255A range")
        ' Phase counts are stored as one less than the number of phases. Per the notes on these
        ' four calls, 0 means 1 phase and 5 means 6 phases.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_2_PHASE_ACTIVE_PS1, 0, "1 phase in PS1")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_2_PHASE_ACTIVE_MAX, 0, "1 phase")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE_ACTIVE_PS1, 0, "1 phase in PS1")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE_ACTIVE_MAX, 5, "6 phases for loop1")
        ' CheckValueOrRange takes one standalone allowed value, 0 for the disabled setting, and
        ' then a low and high bound of 4 and 10. Going by the note, one code is 2A: 4 × 2 = 8A and
        ' 10 × 2 = 20A. Loop 1 gets a threshold for phase 1 and deltas for phases 2 to 6, six
        ' checks to match the six phases set by LOOP_1_PHASE_ACTIVE_MAX = 5.
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE1_THRESH, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE2_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE3_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE4_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE5_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE6_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        ' Loop 2 reuses the same rule of 0 or 4 to 10 for its first threshold and its second-phase
        ' delta.
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_2_PHASE1_THRESH, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_2_PHASE2_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS3_EXIT_LATENCY, 0, "set to 0 for no delay")

        ' Expected 0 here. The note allows 1 only when CATFLT is enabled and OCP sets CATFLT.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.EN_IOUT_OC_ON_CAT_FAULT, 0, "only set to 1 if CATFLT is enabled and OCP sets CATFLT")

        ' DELAY_OCP, IIN_OC_WARN_ON_VRHOT_DISABLE and VRHOT_MODE are all expected 0. With
        ' VRHOT_MODE at 0, per its note, only TEMP MAX asserts VR_HOT.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.DELAY_OCP, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.INPUT_CURRENT_SCALE, 0, "Set to 0, only valid with external sense")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IIN_OC_WARN_ON_VRHOT_DISABLE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VRHOT_MODE, 0, "0 = only TEMP MAX asserts VR_HOT")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_HYSTERESIS_EN, 1, "Always set to 1 to enable Hysteresis")

        ' The SVID pad bits are all expected cleared: clock, data and alert half-drive, plus the
        ' pad output mode.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_CLK_HALF_DRV_EN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_DATA_HALF_DRV_EN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_ALERT_HALF_DRV_EN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_TIMEOUT_VALUE, 6, "Always set to 6")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_AUTO_ALERT, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_POWER_STATE_READ_MODE, 1, "Always set to 1 ")
        ' The note ties this bit to VR125_MODE_NVM, which is checked for 1 a few calls later.
        ' Changing one expectation without the other breaks the pairing the note describes.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_DISABLE_PS_IN_DVID, 1, "Always set to 1, VR125_mode_nvm must = 1 also")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IMVP8_MODE, 0, "Set to 0")
        ' IMVP8_MODE = 0 just above and VR13_MODE = 1 here mean the profile accepts only the VR13
        ' mode bit set, not the IMVP8 one.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VR13_MODE, 1, "Set to 1 for VR13 MODE")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VR125_LOOP_2_ADDR_ACTIVE, 1, "Set to 1 for loop2 SVID address active")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VR125_MODE_NVM, 1, "Always set to 1")
        ' 200 (C8h) is the same code as SVID_PWR_IN_MAX above. Per the note, the register falls
        ' back to total_input_power_max when enable is low, so a readback taken in that state may
        ' not show 200.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_PIN_ALERT_THRESH, 200, "Set to C8h, will default to total_input_power_max on enable low")

        ' The PS3 pair allows the slow clock (0) but disables current-sense shutdown (1). Together
        ' with COMP_PWR_DN_DISABLE = 0 and PS3_EXIT_LATENCY = 0 earlier, these set the PS3
        ' behaviour.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS3_SLOW_CLK_DISABLE, 0, "Set to 0 to reduce CLK in PS3")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "Set to 1 to avoid ISENSE issues in PS3")

        ' All five PS4 controls are expected 0, so every PS4 feature named in this profile stays
        ' off.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS4_ACK_RESPONSE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS4_ALLOW_LSADC_SHUTDOWN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS4_DVID_OR_DECAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS4_ENABLE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS4_ALLOW_SLEEP_MODE, 0, "Always set to 0")
        ' 18770 decimal equals 4952 hex, the notation used in the note.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_MFR_ID, 18770, "4952h = ASCII for 'I' and 'R'")
        ' The PMBus bus options keep the timeout, keep SMBALERT# active and leave PEC in automatic
        ' mode, each by expecting 0.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_TIMEOUT_DISABLE, 0, "0 = do not disable PMBUS time out")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_SALERT_DISABLE, 0, "0= SMBALERT# is active")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_PEC_MODE, 0, "0 = automatic mode")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_ALLCALL_ADDR_1, 1, "Set ALLCALL to 0Fh for CPU rail")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_ALLCALL_ADDR_2, 1, "Set ALLCALL to 0Fh for CPU rail")
        ' Loop 1 expects local SVID address 0 and loop 2 expects 1, so the two loops answer at
        ' different addresses. VR125_LOOP_2_ADDR_ACTIVE = 1 above keeps loop 2's address active.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_LOCAL_ADDR_1, 0, "loop1 address = 00h")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_LOCAL_ADDR_2, 1, "loop2 address = 01h")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PWM_EN_ATS_LOOP_2, 0, "0 = normal tri-state PWM output")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PWM_EN_ATS_LOOP_1, 0, "0 = normal tri-state PWM output")
        ' Five tri-state boost bits are checked, MOD8, MOD7, MOD6, MOD5 and MOD14, and each is
        ' expected 1.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD8, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD7, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD6, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD5, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD14, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_TRI_STATE_1SHOT_DEL, 0, "Set to 0 for 10nS ")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2A_SWCAP_REG_FREQ_SEL, 1, "1= 48MHz regulator")
        ' Together with EN_DELAY_MODE = 1 and EN_DELAY_TIME = 0 below, this expects both loops to
        ' run, with loop 2 following the common enable and no added delay.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.DISABLE_OUTPUT, 0, "loop2 and 1 are operational")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.EN_DELAY_MODE, 1, "loop2 enabled from common enable")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.EN_DELAY_TIME, 0, "no delay")
        ' The start threshold (144) sits above the stop threshold (128), which gives hysteresis.
        ' Per the notes, 144 is 4.5V and 128 is 4.0V, so 16 codes span 0.5V, or 31.25mV per code.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VAUX_UV_HTH, 144, "4.5V start")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VAUX_UV_LTH, 128, "4.0V stop")
        ' These five selectors use 1 for the LVT level and 0 for TTL, as their notes state. VRHOT
        ' and VRRDY are the two expected at TTL.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_SVID_ALL_LVT_THRESH, 1, "Set to LVT level")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.ENABLE_POC_FLAG, 1, "Enable phase overcurrent flag")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_VRHOT_LVT_THRESH, 0, "Set to TTL")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_VRRDY_LVT_THRESH, 0, "Set to TTL")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH, 1, "Set to LVT level")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_ENABLE_LVT_THRESH, 1, "Set to LVT level")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.FAULT_PIN_POLARITY, 0, "set to 0 for active hignh")
        ' The I2C settings expect the address offset on and the extra data-in hold on, with the
        ' data-out hold off.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.I2C_USE_ADDR_OFFSET, 1, "Set to 1 to enable offset")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.I2C_ADD_DOUT_HOLD, 0, "set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.I2C_ADD_DIN_HOLD, 1, "Set to 1 for additional hold time")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PACKAGE_CONFIG, 261, "VAUX, TSEN2, PROG, ID, IMON, SMBALERT")
        ' The input-current settings work as a set. IIN_CONFIG_SELECT = 2 picks the internal
        ' calculation, and PI_CAL_CORRECT_EN and PI_IIN_OUTPUT_AMP_GAIN are both expected 0 to go
        ' with it. INPUT_CURRENT_SCALE = 0 earlier is likewise tied to not using external sense.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PI_CAL_CORRECT_EN, 0, "Set to 0 with internal calculation")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IIN_GAIN_ADJ, 1, "set to gain of 10")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PI_IIN_OUTPUT_AMP_GAIN, 0, "Set to 0 with internal calculation")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IIN_CONFIG_SELECT, 2, "Use internal calculation")

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.BCC_TIME, 0, "Set to 0 for Traveler and Voyager PS")

        'Device Settings for Loop 1 only

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_RELATIVE_OVP_THRESH_EN, 1, "enable relative threshold")
        ' Relative OVP and UVP thresholds use the same code, 7 (400mV per the notes). The L1_
        ' block repeats these four checks with identical values.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_RELATIVE_OVP_THRESH, 7, "set threshold to 400mV")

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_RELATIVE_UVP_THRESH_EN, 1, "enable relative threshold")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_RELATIVE_UVP_THRESH, 7, "set threshold to 400mV")

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_SLEW_RATE_SLOW_DFLT, 1, "Set to 1 for VR13 MODE")

        ' Both the shutdown and the status reporting on the TOUT pin are enabled; loop 2 mirrors
        ' this pair.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_TSEN_FAULT_SHUTDOWN, 1, "Shutdown output with TOUT pin high")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_TSEN_FAULT_EN, 1, "Report TOUT high on STATUS_MFR_SPECIFIC [1]")

        ' Compensation settings get CheckRegisterRange bounds instead of exact values, so any code
        ' in the usual window is accepted. Loop 2 uses different windows: KP 26 to 39 against 30
        ' to 39, KD 38 to 53 against 38 to 50, and lower pole windows of 2 to 5 and 2 to 6 against
        ' 5 to 10 and 6 to 11.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KP, 30, 39, "Range of usual P setting")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KI, 25, 40, "Range of usual I setting")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KD, 38, 50, "Range of usual D setting")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KPOLE1, 5, 10, "Range of usual kpole 1 setting")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KPOLE2, 6, 11, "Range of usual kpole 2 setting")

        ' The up and down capacitance windows differ by one code at the top, 70 against 71. Only
        ' loop 1 has these two checks.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_DVID_CAP_UP, 20, 70, "Range of output capacitance")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_DVID_CAP_DOWN, 20, 71, "Range of output capacitance")
        ' Goes with L0_DCR_SENSE = 0 further down, which also selects RDSON sensing, so the two
        ' expectations change together.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_TC_OFFSET, 0, "Set to 0 with RDSON sense")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DIODE_EMU_X2, 0, "Always = 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DIODE_EMU_PW, 3, "Set to 3 for good ripple in DE")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_DIODE_EMU_THRESH, 1, 4, "Usual range ")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DE_OFF_TIME_ADJ, 8, "Set to 8 to adjust for tri-state RC")

        ' ICC_MAX is checked as a plain amp count. The loop 1 output overcurrent window further
        ' down is measured against it: 250A to 262A, about 110% to 115% of 228A.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ICC_MAX, 228, "ICCMAX = 228A for 165W SKU")

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DCR_SENSE, 0, "set to 0 for RDSON sense")

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SEL_SVID_OR_PMBUS, 0, "Set to 0 for SVID mode")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_LE_TH, 9, 11, "normal range ")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_VBOOT, 121, "Set to 1.7V for loop1 in VR13")
        ' For loop 1's SVID alerts, the alert on DAC, in decay, on the slew-rate calculation and
        ' at the end of the VBOOT ramp are all expected on, and only the 0V-command alert is off.
        ' Loop 2 expects the same five values.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DVID_ALERT_MODE, 1, "1= alert on DAC, not VOUT")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_IN_DECAY, 1, "1 = alert on DECAY")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_0V, 0, "0 = do not alert on 0V command")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_SLEW_RATE, 1, "1= set alert per slew rate calculation")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_STARTUP, 1, "1 = set alert at end of VBOOT ramp")
        ' Loop 1 expects step select 1 and loop 2 expects 0, which per their notes gives the two
        ' loops different VID step sizes (10mV and 5mV).
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_VID_STEP_SEL, 1, "loop1 = 10mV set for VR13")
        ' The expectations for LOCK_VID, VR_READY_0V, VOUT_OFFSET and SLEW_RATE_SLOW are the
        ' values the notes say the device takes when enable is low, so a readback in that state
        ' still matches them.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_LOCK_VID, 0, "set to 0, will default to 0 on enable low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_VR_READY_0V, 0, "set to 0, will default to 0 on enable low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_VR_SETTLED_AT_0, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DVID_SLOW_RAMP_AT_END, 1, "Always set to 1 ")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DVID_BODY_BRAKE_DELAY, 3, "do not want BBrake at end of DVID")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DVID_DELAY, 0, "Always set to 0")
        ' The note says this register defaults to FB when enable is low, so a readback in that
        ' state may not show 251.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_VOUT_MAX, 251, "Will default to FB on enable low")
        ' Fast slew code 3 on loop 1 against 0 on loop 2 gives the 25mV/µs and 10mV/µs rates the
        ' notes name.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_SLEW_RATE_FAST, 3, "set rate to 25mV/usec for loop1 VR13")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_FINE_OFFSET, 0, "Set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_VOUT_OFFSET, 0, "Set to 0, will default to 0 with enable low")
        ' Exit latency 15 pairs with enter latency 0 a few calls down, so HSPBAL is entered at
        ' once and held as long as possible.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_EXIT_LATENCY, 15, "maintain HSPBAL for max time")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_REDUCE_DVID_SPEED, 0, "do not alter DVID speed")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_SLEW_RATE_SLOW, 1, "set to 1, will default to 1 with enable low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_ENTER_LATENCY, 0, "enter HSPBAL as soon as possible")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_AUTO_PS_MODE, 0, "do not enable auto PS")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PS_OVERRIDE, 0, "do not overide PS")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PS_OVERRIDE_VAL, 0, "set overide PS to 0")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_FC_D, 4, 10, "normal range")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_FC_HTH, 10, 14, "normal range")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_FC_SHAPE, 3, 5, "normal range")
        ' Loop 1 enables HSPBAL at a 2A threshold on its six phases. Loop 2 expects 31 for this
        ' register to disable it on a single phase.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_THRESH, 2, "2A threshold")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_ERR_TH, 1, "maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_FREQ_TH, 1, "maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_C_COMP_OVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_C_COMP_UVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_EN_OVP_ON_DISABLE, 1, "Enable OVP with ENABLE pin low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_LSPB_EN, 1, "Enable LSPBAL")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_MIN_PULSE_WIDTH, 3, "set min PW to 30nS")
        ' Loop 1 allows V_LIFT and DB_DURATION anywhere in their windows. Loop 2 fixes V_LIFT at 0
        ' and has no DB_DURATION check, which matches its zero droop.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_V_LIFT, 0, 11, "Normal Range")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_DB_DURATION, 0, 5, "Normal Range")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_LOADLINE_BW, 7, 14, "Normal range")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_FORCE_OFF_TIME, 0, "Do not force off time")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_FC_SLOPE_TH, 1, "Set to min slope")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_INDUCTANCE_RECIPROCAL, 97, 152, "normal range")
        ' With the note's 80A, code 160 implies 0.5A per code (160 × 0.5 = 80).
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PHASE_CURRENT_LIMIT, 160, "80A phase limit")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PSI_OC_EN, 0, "Start all phase, no OCP fault")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PSI_OC_LIMIT, 15, "30A PS1 limit")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_TEMPERATURE_OFFSET, 0, "no offset")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_VMAX_VALUE, 15, "2.55V max")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DUTYC_NOM, 0, "no adjustment")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ISNS_D_GAIN, 0, "no adjustment")
        ' The phase fault enable is expected on for both loops.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PI_FAULT_EN, 1, "enable phase fault")
        ' By the note, the window 20 to 28 spans 5A to 7A, which is 0.25A per code (20 × 0.25 = 5
        ' and 28 × 0.25 = 7).
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_INDUCTOR_NI_THRESH, 20, 28, "normally 5A to 7A")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_VAUX_B1, 0, "no adjustment")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ISNS_VAUX_GAIN1, 0, "no adjustment")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_VAUX_B2, 0, "no adjustment")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ISNS_VAUX_GAIN2, 0, "no adjustment")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_BBRK_FREQ_TH, 3, "469KHz")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ISYN_P, 6, "normal setting")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ISYN_IG_WINDOW, 0, "normal setting")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ISYN_I, 1, "normal setting")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_IOUT_CALC_METHOD, 0, "measured except short off times")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PWM_NEG_DLY, 0, "10nS falling edge delay")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DR_BLADE_MODE, 0, "only set to 1 with DR_BLADE PS")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PWM_POS_DLY, 2, "set to 40nS delay")
        ' OPERATION 128 is 80h, which sets only the top bit, the PMBus output-on bit.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_OPERATION, 128, "output on with operation command")
        ' ON_OFF_CONFIG 22 is 16h, with bits 4, 2 and 1 set and bit 0 clear. Under PMBus, a clear
        ' bit 0 turns the output off using its programmed delay and fall time rather than at once,
        ' which fits the soft-stop note.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_ON_OFF_CONFIG, 22, "Soft stop enabled")
        ' VOUT_MODE 24 is 18h. The top three bits are 0, which is PMBus linear mode, and the low
        ' five bits, 11000, are the two's-complement exponent -8. One output-voltage step is
        ' therefore 2^-8 V, about 3.906mV, and VOUT_COMMAND, VOUT_MAX and the margins below are
        ' read with this step.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        ' 307 × 2^-8 V = 1.1992V, which rounds to the note's 1.2V.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_COMMAND, 307, "1.2V if in PMBUS mode")
        ' Trim and both margin commands expect 0, so the commanded output is not shifted by trim
        ' or margining.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_TRIM, 0, "0 = no trim")
        ' 640 × 2^-8 V = 2.5V exactly.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_MAX, 640, "Set to 2.5V")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_MARGIN_HIGH, 0, "Set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_MARGIN_LOW, 0, "Set to 0")
        ' 59400 is E808h in PMBus linear11 form. The top five bits, 11101, give exponent -3 and
        ' the low eleven bits give mantissa 8, so the rate is 8 × 2^-3 = 1.0mV/µs.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_TRANSITION_RATE, 59400, "only applies to PMBUS mode")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_DROOP, 46, "0.9mOhm LL")
        ' In linear11 with exponent 0 the raw value is the frequency itself, so 500 to 800 reads
        ' directly as kHz.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        ' VIN_ON is linear11. 61476 is F024h, with exponent 11110 = -2 and mantissa 36, so 36 ×
        ' 0.25 = 9.0V. 61480 (F028h) gives 40 × 0.25 = 10.0V. Raw codes that share one exponent
        ' order the same way as the voltages they encode, but bounds with different exponents
        ' would not.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VIN_ON, 61476, 61480, "normal turn on is 9V to 10V")
        ' In the same format, 61474 (F022h) gives 34 × 0.25 = 8.5V and 61478 (F026h) gives 38 ×
        ' 0.25 = 9.5V, so the off window sits 0.5V below the on window.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VIN_OFF, 61474, 61478, "normal turn off is 8.5V to 9.5V")
        ' 128 is 80h, which sets only bit 7 of the PMBus fault response byte: shut down, with the
        ' retry field at zero.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_OV_FAULT_RESPONSE, 128, "OVP shutdown enabled")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_UV_FAULT_RESPONSE, 128, "UVP shutdown enabled")
        ' The OC limit is linear11. 2173 is 087Dh, with exponent 1 and mantissa 125, so 125 × 2 =
        ' 250A; 2179 (0883h) gives 131 × 2 = 262A. Against ICC_MAX of 228A that is about 109.6%
        ' and 114.9%.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_IOUT_OC_FAULT_LIMIT, 2173, 2179, "110% to 115% of ICCMAX")
        ' 192 is C0h, which sets bits 7 and 6 of the response byte and leaves the retry bits at
        ' zero, matching the note's 0 retries.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_IOUT_OC_FAULT_RESPONSE, 192, "Shut down, 0 retries")
        ' Temperature limits use exponent 0, so 125 and 100 are degrees directly, leaving 25
        ' degrees between the warning and the shutdown.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_OT_FAULT_LIMIT, 125, "125C Over Temp shut down")
        ' The OT, VOUT OV, VOUT UV and VIN OV responses all expect 128, while the IOUT OC response
        ' alone expects 192.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_OT_WARN_LIMIT, 100, "100C VR_HOT flag")
        ' 57568 is E0E0h, with exponent 11100 = -4 and mantissa 224, so 224 / 16 = 14.0V. 57580
        ' (E0ECh) gives 236 / 16 = 14.75V.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VIN_OV_FAULT_LIMIT, 57568, 57580, "14V to 14.7V input OVP limit")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VIN_OV_FAULT_RESPONSE, 128, "VIN OV shut down")

        'Checking device settings for Loop 2

        'Device Settings for Loop 2 only

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_RELATIVE_OVP_THRESH_EN, 1, "enable relative threshold")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_RELATIVE_OVP_THRESH, 7, "set threshold to 400mV")

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_RELATIVE_UVP_THRESH_EN, 1, "enable relative threshold")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_RELATIVE_UVP_THRESH, 7, "set threshold to 400mV")

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_SLEW_RATE_SLOW_DFLT, 1, "Set to 1 for VR13 MODE")

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_TSEN_FAULT_SHUTDOWN, 1, "Shutdown output with TOUT pin high")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_TSEN_FAULT_EN, 1, "Report TOUT high on STATUS_MFR_SPECIFIC [1]")

        ' Of the five compensation windows, KI is the only one with the same bounds, 25 to 40, on
        ' both loops.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_KP, 26, 39, "Range of usual P setting")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_KI, 25, 40, "Range of usual I setting")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_KD, 38, 53, "Range of usual D setting")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_KPOLE1, 2, 5, "Range of usual kpole 1 setting")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_KPOLE2, 2, 6, "Range of usual kpole 2 setting")

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_TC_OFFSET, 0, "Set to 0 with RDSON sense")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DIODE_EMU_X2, 0, "Always = 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DIODE_EMU_PW, 3, "Set to 3 for good ripple in DE")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_DIODE_EMU_THRESH, 1, 4, "Usual range ")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DE_OFF_TIME_ADJ, 8, "Set to 8 to adjust for tri-state RC")

        ' 25A is the ICC_MAX that the loop 2 overcurrent window below is measured against.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ICC_MAX, 25, "ICCMAX = 25A for VSA")

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DCR_SENSE, 0, "set to 0 for RDSON sense")

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SEL_SVID_OR_PMBUS, 0, "Set to 0 for SVID mode")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_LE_TH, 9, 11, "normal range ")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_VBOOT, 141, "Set to 0.95V for loop2 (VSA)")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DVID_ALERT_MODE, 1, "1= alert on DAC, not VOUT")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_IN_DECAY, 1, "1 = alert on DECAY")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_0V, 0, "0 = do not alert on 0V command")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_SLEW_RATE, 1, "1= set alert per slew rate calculation")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_STARTUP, 1, "1 = set alert at end of VBOOT ramp")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_VID_STEP_SEL, 0, "loop2 = 5mV set for VR13")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_LOCK_VID, 0, "set to 0, will default to 0 on enable low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_VR_READY_0V, 0, "set to 0, will default to 0 on enable low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_VR_SETTLED_AT_0, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DVID_SLOW_RAMP_AT_END, 1, "Always set to 1 ")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DVID_BODY_BRAKE_DELAY, 3, "do not want BBrake at end of DVID")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_VOUT_MAX, 251, "Will default to FB on enable low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_SLEW_RATE_FAST, 0, "set rate to 10mV/usec for loop2 VR13")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_FINE_OFFSET, 0, "Set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_VOUT_OFFSET, 0, "Set to 0, will default to 0 with enable low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_HSPB_EXIT_LATENCY, 15, "maintain HSPBAL for max time")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_REDUCE_DVID_SPEED, 0, "do not alter DVID speed")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_SLEW_RATE_SLOW, 1, "set to 1, will default to 1 with enable low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_HSPB_ENTER_LATENCY, 0, "enter HSPBAL as soon as possible")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_AUTO_PS_MODE, 0, "do not enable auto PS")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PS_OVERRIDE, 0, "do not overide PS")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PS_OVERRIDE_VAL, 0, "set overide PS to 0")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_FC_D, 4, 10, "normal range")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_FC_HTH, 10, 14, "normal range")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_FC_SHAPE, 3, 5, "normal range")
        ' Only loop 2 checks FC_P. The expected 0 goes with the zero droop at L1_CMD_VOUT_DROOP,
        ' since the note ties it to having no load line.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_FC_P, 0, "ATA should be disabled for no LL")
        ' 31 disables HSPBAL here, where loop 1 expects 2.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_HSPB_THRESH, 31, "disable HSBPAL with 1 phase")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_C_COMP_OVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_C_COMP_UVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_EN_OVP_ON_DISABLE, 1, "Enable OVP with ENABLE pin low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_LSPB_EN, 1, "Enable LSPBAL")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_MIN_PULSE_WIDTH, 3, "set min PW to 30nS")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_V_LIFT, 0, "no load line")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_LOADLINE_BW, 7, 14, "Normal range")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_FORCE_OFF_TIME, 0, "Do not force off time")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_FC_SLOPE_TH, 1, "Set to min slope")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_INDUCTANCE_RECIPROCAL, 97, 152, "normal range")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PHASE_CURRENT_LIMIT, 128, "80A phase limit")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PSI_OC_EN, 0, "Start all phase, no OCP fault")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PSI_OC_LIMIT, 15, "30A PS1 limit")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_TEMPERATURE_OFFSET, 0, "no offset")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_VMAX_VALUE, 15, "2.55V max")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DUTYC_NOM, 0, "no adjustment")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ISNS_D_GAIN, 0, "no adjustment")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PI_FAULT_EN, 1, "enable phase fault")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_INDUCTOR_NI_THRESH, 20, 28, "normally 5A to 7A")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_VAUX_B1, 0, "no adjustment")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ISNS_VAUX_GAIN1, 0, "no adjustment")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_VAUX_B2, 0, "no adjustment")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ISNS_VAUX_GAIN2, 0, "no adjustment")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_BBRK_FREQ_TH, 3, "469KHz")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ISYN_P, 6, "normal setting")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ISYN_IG_WINDOW, 0, "normal setting")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ISYN_I, 1, "normal setting")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_IOUT_CALC_METHOD, 0, "measured except short off times")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PWM_NEG_DLY, 0, "10nS falling edge delay")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DR_BLADE_MODE, 0, "only set to 1 with DR_BLADE PS")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PWM_POS_DLY, 2, "set to 40nS delay")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_OPERATION, 128, "output on with operation command")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_ON_OFF_CONFIG, 22, "Soft stop enabled")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_COMMAND, 307, "1.2V if in PMBUS mode")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_TRIM, 0, "0 = no trim")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_MAX, 640, "Set to 2.5V")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_MARGIN_HIGH, 0, "Set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_MARGIN_LOW, 0, "Set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_TRANSITION_RATE, 59400, "only applies to PMBUS mode")
        ' Zero droop here matches L1_V_LIFT = 0 and L1_FC_P = 0 above.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_DROOP, 0, "0m LL")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VIN_ON, 61476, 61480, "normal turn on is 9V to 10V")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VIN_OFF, 61474, 61478, "normal turn off is 8.5V to 9.5V")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_OV_FAULT_RESPONSE, 128, "OVP shutdown enabled")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_UV_FAULT_RESPONSE, 128, "UVP shutdown enabled")
        ' 2062 is 080Eh, with exponent 1 and mantissa 14, so 28A; 2063 gives mantissa 15, so 30A.
        ' Against ICC_MAX of 25A that is 112% and 120%. The window is two codes wide, against
        ' seven codes for loop 1.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_IOUT_OC_FAULT_LIMIT, 2062, 2063, "110% to 120% of ICCMAX")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_IOUT_OC_FAULT_RESPONSE, 192, "Shut down, 0 retries")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_OT_FAULT_LIMIT, 125, "125C Over Temp shut down")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_OT_WARN_LIMIT, 100, "100C VR_HOT flag")
        ' Same 14.0V to 14.75V input overvoltage window as loop 1.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VIN_OV_FAULT_LIMIT, 57568, 57580, "14V to 14.7V input OVP limit")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VIN_OV_FAULT_RESPONSE, 128, "VIN OV shut down")

    End Sub

End Class
