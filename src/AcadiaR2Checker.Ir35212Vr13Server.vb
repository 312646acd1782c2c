Partial Public Class AcadiaR2Checker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks every controller setting for the 165 W VR13 server design. Each call compares one
    ''' register with a fixed value, a range, or (CheckValueOrRange) a value or a range, and carries
    ''' the note that explains the intended setting. No call depends on another. They are grouped as
    ''' global settings, then the L0 block, then the L1 block.
    ''' </summary>
    Private Sub CheckIR3521251165WVR13Server()

        '***Voyager-PS 165W VR13 SKU with Loadline**********************************************************
        '***************************************************************************************************

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VCPU_HIGH_RELEASE_EN, 1, "Set to 1 to prevent ring below GND with OVP crowbar")
        ' Expected at 1 because the design uses the VAUX sense input. The 4.5 V start and 4.0 V
        ' stop levels checked as VAUX_UV_HTH and VAUX_UV_LTH near the end of the global block
        ' belong to the same feature, so a board without VAUXSENSE would need all three
        ' expectations changed together.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VAUX_UV_EN, 1, "Set to 1 if VAUXSENSE is used")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VCC_UV_EN, 1, "Set to 1 to enable")
        ' The note puts this fixed OVP at 2.6 V, above the 2.55 V VMAX_VALUE and 2.5 V VOUT_MAX
        ' named in each loop block. The per-loop relative thresholds (code 7, 400 mV) are checked
        ' separately, so changing one limit means rereading the others.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.FIXED_OVP_THRESH, 0, "Set to 0 for 2.6V OVP")
        ' Code 3 is tied by its note to a 255 A IMON maximum. That is the same 255 A range that
        ' LOOP_1_READ_IOUT_SCALE = 1 names a few lines below, so the two expectations describe one
        ' scale and should be edited as a pair.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IMON_MAX_CODE, 3, "Max IMON current is 255A")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_NO_CML_ON_BUS_SCAN, 1, "set to 1 to prevent CML FLT")
        ' The field is a disable bit, so the expected 0 leaves the comparator power-down active.
        ' That is what the note calls power-down in PS3.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.COMP_PWR_DN_DISABLE, 0, "0 = comparator pwr dwn in PS3")
        ' With the global fault flag at 0, each loop answers faults on its own. The L0 and L1
        ' blocks each check their own OV, UV, OC, OT and VIN OV fault responses rather than
        ' sharing one.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.GLOBAL_FAULT_EN, 0, "0 = individual loop fault")
        ' Sleep is off at power-on, and PS4_ALLOW_SLEEP_MODE is also expected at 0 further down,
        ' so neither sleep setting passes as enabled.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.POR_SLEEP_MODE_EN, 0, "Sleep mode not enabled")
        ' Only code 7 passes. The note gives its meaning as 104 Hz, and no other code-to-bandwidth
        ' pair appears here, so another bandwidth cannot be derived from 7.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.TELEMETRY_BW, 7, "Set Telemetry BW to 104Hz")
        ' 200 is C8h, the hex value in the note. SVID_PIN_ALERT_THRESH is checked against the same
        ' 200.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_PWR_IN_MAX, 200, "C8h = 400W")
        ' At 0.25 A per count, the 255 A range in the note spans 255 / 0.25 = 1020 counts. That
        ' range matches the 255 A IMON_MAX_CODE setting above.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_1_READ_IOUT_SCALE, 1, "Set to 1 for 0.25A PMBus resolution, 255A range")
        ' The phase-count fields store the count minus one: per the notes, 0 means 1 phase and 4
        ' means 5 phases. Loop 2 is held to one phase both in PS1 and at maximum, which is the
        ' single phase that L1_HSPB_THRESH = 31 refers to when it disables HSPBAL.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_2_PHASE_ACTIVE_PS1, 0, "1 phase in PS1")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_2_PHASE_ACTIVE_MAX, 0, "1 phase")
        ' Loop 1 drops to a single phase in PS1 (code 0) while running up to five phases at full
        ' load (code 4 on the next line).
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE_ACTIVE_PS1, 0, "1 phase in PS1")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE_ACTIVE_MAX, 4, "5 phases for loop1")
        ' Per the note, 0 disables the add threshold. Otherwise 4 through 10 maps to 8 A through
        ' 20 A, which is 2 A per count. The same bounds apply to every phase threshold and delta
        ' of both loops below.
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE1_THRESH, 0, 4, 10, "disable or 8A to 20A add threshold")
        ' Loop 1 checks one absolute add threshold (PHASE1_THRESH) followed by deltas for phases 2
        ' through 6, each under the same disable-or-8-to-20 A rule. At 2 A per count, 6 is 12 A
        ' and lies inside the band, 0 is the disable value, and 2 (4 A) is neither.
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE2_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE3_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE4_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE5_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE6_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        ' Loop 2 has only its threshold and one delta checked, in line with its single active
        ' phase.
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_2_PHASE1_THRESH, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_2_PHASE2_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS3_EXIT_LATENCY, 0, "set to 0 for no delay")
        ' Expected at 0 because the note only allows 1 when CATFLT is enabled and OCP sets CATFLT.
        ' A design that routes OCP to CATFLT would change this expectation.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.EN_IOUT_OC_ON_CAT_FAULT, 0, "only set to 1 if CATFLT is enabled and OCP sets CATFLT")
        ' Marked "Always" in the note, like IIN_OC_WARN_ON_VRHOT_DISABLE two lines down, so no
        ' design variant is meant to pass with another value.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.DELAY_OCP, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.INPUT_CURRENT_SCALE, 0, "Set to 0, only valid with external sense")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IIN_OC_WARN_ON_VRHOT_DISABLE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VRHOT_MODE, 0, "0 = only TEMP MAX asserts VR_HOT")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_HYSTERESIS_EN, 1, "Always set to 1 to enable Hysteresis")
        ' The three half-drive enables for the SVID clock, data and alert lines are all expected
        ' at 0, so half drive is off on each line.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_CLK_HALF_DRV_EN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_DATA_HALF_DRV_EN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_ALERT_HALF_DRV_EN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")
        ' Unlike the neighbouring on/off bits, this is a multi-bit code. The note fixes it at 6
        ' without a unit, so it is checked as an exact match rather than a range.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_TIMEOUT_VALUE, 6, "Always set to 6")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_AUTO_ALERT, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_POWER_STATE_READ_MODE, 1, "Always set to 1 ")
        ' The note ties this bit to VR125_MODE_NVM, which is checked to be 1 further down. Both
        ' must hold together.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_DISABLE_PS_IN_DVID, 1, "Always set to 1, VR125_mode_nvm must = 1 also")
        ' IMVP8_MODE at 0 and VR13_MODE at 1 select VR13 operation together. The VID step sizes,
        ' slew rates and default slow-slew bits checked in both loop blocks are noted as VR13
        ' settings, so switching mode means revisiting them too.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IMVP8_MODE, 0, "Set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VR13_MODE, 1, "Set to 1 for VR13 MODE")
        ' Loop2's SVID address is made active here. SVID_LOCAL_ADDR_2 below sets it to 01h, while
        ' loop1 uses 00h.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VR125_LOOP_2_ADDR_ACTIVE, 1, "Set to 1 for loop2 SVID address active")
        ' Required by SVID_DISABLE_PS_IN_DVID above, whose note makes its own value of 1
        ' conditional on this bit also being 1.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VR125_MODE_NVM, 1, "Always set to 1")
        ' Same C8h as SVID_PWR_IN_MAX.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_PIN_ALERT_THRESH, 200, "Set to C8h, will default to total_input_power_max on enable low")
        ' Both PS3 fields are disable bits with opposite expectations. Slow-clock disable at 0
        ' keeps the reduced clock in PS3, while ISENSE shutdown disable at 1 keeps ISENSE from
        ' shutting down in PS3.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS3_SLOW_CLK_DISABLE, 0, "Set to 0 to reduce CLK in PS3")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "Set to 1 to avoid ISENSE issues in PS3")
        ' All five PS4 fields, PS4_ENABLE included, are expected at 0, so every PS4 behaviour
        ' checked here stays off.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_ACK_RESPONSE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_ALLOW_LSADC_SHUTDOWN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_DVID_OR_DECAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_ENABLE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_ALLOW_SLEEP_MODE, 0, "Always set to 0")
        ' 18770 is 4952h. Its high byte 49h and low byte 52h are the ASCII codes the note names.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_MFR_ID, 18770, "4952h = ASCII for 'I' and 'R'")
        ' A 0 in each of these three PMBus fields is the active choice per the notes: the timeout
        ' stays on, SMBALERT# stays active, and PEC is in automatic mode.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_TIMEOUT_DISABLE, 0, "0 = do not disable PMBUS time out")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_SALERT_DISABLE, 0, "0= SMBALERT# is active")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_PEC_MODE, 0, "0 = automatic mode")
        ' Both loops expect the same all-call code 1, which the note ties to the 0Fh CPU-rail
        ' all-call address. Only the local addresses below differ between the loops.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_ALLCALL_ADDR_1, 1, "Set ALLCALL to 0Fh for CPU rail")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_ALLCALL_ADDR_2, 1, "Set ALLCALL to 0Fh for CPU rail")
        ' Loop 1 answers at 00h and loop 2 at 01h. The 01h address is paired with
        ' VR125_LOOP_2_ADDR_ACTIVE, which is expected at 1 earlier.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_LOCAL_ADDR_1, 0, "loop1 address = 00h")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_LOCAL_ADDR_2, 1, "loop2 address = 01h")
        ' Both loops expect 0, the normal tri-state PWM output named in the notes.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PWM_EN_ATS_LOOP_2, 0, "0 = normal tri-state PWM output")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PWM_EN_ATS_LOOP_1, 0, "0 = normal tri-state PWM output")
        ' Tri-state boost is expected on for PWM modules 8, 7, 6, 5 and 14, with one check per
        ' module. A module not listed here is not checked at all.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD8, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD7, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD6, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD5, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD14, 1, "Set to 1 to enable tri-state boost")
        ' Code 0 is the 10 nS one-shot delay named in the note, and only that code passes.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_TRI_STATE_1SHOT_DEL, 0, "Set to 0 for 10nS ")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2A_SWCAP_REG_FREQ_SEL, 1, "1= 48MHz regulator")
        ' DISABLE_OUTPUT at 0 leaves both loops operational. EN_DELAY_MODE 1 with EN_DELAY_TIME 0
        ' then brings loop 2 up from the common enable with no added delay.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.DISABLE_OUTPUT, 0, "loop2 and 1 are operational")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.EN_DELAY_MODE, 1, "loop2 enabled from common enable")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.EN_DELAY_TIME, 0, "no delay")
        ' 144 / 32 = 4.5 V, and VAUX_UV_LTH gives 128 / 32 = 4.0 V, so both use 32 counts per
        ' volt. HTH must stay above LTH to keep the 0.5 V gap between start and stop.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VAUX_UV_HTH, 144, "4.5V start")
        ' At 32 counts per volt each count is 31.25 mV, so only multiples of that step are exact.
        ' For example, 4.0 V is 128, while 4.1 V would be 131.2 and has to be rounded to a whole
        ' count.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VAUX_UV_LTH, 128, "4.0V stop")
        ' Input thresholds are split by pin. The SVID, IMON/SMBALERT/CATFLT and ENABLE inputs
        ' expect the LVT level (1), while VRHOT and VRRDY expect TTL (0).
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_SVID_ALL_LVT_THRESH, 1, "Set to LVT level")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.ENABLE_POC_FLAG, 1, "Enable phase overcurrent flag")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_VRHOT_LVT_THRESH, 0, "Set to TTL")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_VRRDY_LVT_THRESH, 0, "Set to TTL")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH, 1, "Set to LVT level")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_ENABLE_LVT_THRESH, 1, "Set to LVT level")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.FAULT_PIN_POLARITY, 0, "set to 0 for active hignh")
        ' Among the I2C settings, the address offset and the input hold are expected on (1) and
        ' the output hold is expected off (0).
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.I2C_USE_ADDR_OFFSET, 1, "Set to 1 to enable offset")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.I2C_ADD_DOUT_HOLD, 0, "set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.I2C_ADD_DIN_HOLD, 1, "Set to 1 for additional hold time")
        ' One exact code covers the whole pin assignment, and the note lists the functions it
        ' selects. Any other package code fails the comparison, even one that differs in a single
        ' pin function.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PACKAGE_CONFIG, 566, "VAUX,PROG,TSEN2,FAULT,FAULT1,SMBALERT,RESETn")
        ' Input current uses the internal calculation: IIN_CONFIG_SELECT expects 2, while this
        ' field and PI_IIN_OUTPUT_AMP_GAIN are 0 "with internal calculation". Together with
        ' INPUT_CURRENT_SCALE at 0 in the global block, these fields describe one mode and change
        ' together.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PI_CAL_CORRECT_EN, 0, "Set to 0 with internal calculation")
        ' Code 1 gives the gain of 10 named in the note. This is the only code-to-gain pair given.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IIN_GAIN_ADJ, 1, "set to gain of 10")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PI_IIN_OUTPUT_AMP_GAIN, 0, "Set to 0 with internal calculation")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IIN_CONFIG_SELECT, 2, "Use internal calculation")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.BCC_TIME, 0, "Set to 0 for Traveler and Voyager PS")
        '=======begin loop0 setup
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_OVP_THRESH_EN, 1, "enable relative threshold")
        ' Code 7 gives the 400 mV relative threshold only when the enable bit just above is 1. The
        ' notes in the L0 block call this loop "loop1".
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_OVP_THRESH, 7, "set threshold to 400mV")
        ' The UVP side mirrors the OVP side: enable bit 1 and code 7 for a 400 mV relative
        ' threshold.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_UVP_THRESH_EN, 1, "enable relative threshold")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_UVP_THRESH, 7, "set threshold to 400mV")
        ' Expected at 1 for VR13 mode, matching VR13_MODE in the global block.
        ' L0_SVID_SLEW_RATE_SLOW is also checked at 1 further down.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_SLEW_RATE_SLOW_DFLT, 1, "Set to 1 for VR13 MODE")
        ' Both TSEN bits are on, so a high TOUT pin shuts the loop output down and is reported in
        ' STATUS_MFR_SPECIFIC bit 1, per the notes.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_TSEN_FAULT_SHUTDOWN, 1, "Shutdown output with TOUT pin high")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_TSEN_FAULT_EN, 1, "Report TOUT high on STATUS_MFR_SPECIFIC [1]")

        ' The PID terms are checked as bands of usual settings, so any tuning inside a band
        ' passes. The L0 bounds differ from L1: KP is 30–39 here against 26–39, and KD is 38–50
        ' against 38–53.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KP, 30, 39, "Range of usual P setting")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KI, 25, 40, "Range of usual I setting")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KD, 38, 50, "Range of usual D setting")

        ' KPOLE1 5–10 and KPOLE2 6–11 sit above loop 2's 2–5 and 2–6, so copying ranges between
        ' blocks would reject values the other block accepts.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KPOLE1, 5, 10, "Range of usual kpole 1 setting")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KPOLE2, 6, 11, "Range of usual kpole 2 setting")

        ' The up and down capacitance bands differ by one at the top (70 against 71). No DVID
        ' capacitance fields are checked in the L1 block.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_DVID_CAP_UP, 20, 70, "Range of output capacitance")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_DVID_CAP_DOWN, 20, 71, "Range of output capacitance")


        ' TC_OFFSET 0 and DCR_SENSE 0 both follow from RDSON current sensing, per their notes, so
        ' moving to DCR sensing would change both expectations.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_TC_OFFSET, 0, "Set to 0 with RDSON sense")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DIODE_EMU_X2, 0, "Always = 0")
        ' The diode-emulation settings are pulse width 3, threshold band 1–4 and off-time adjust
        ' 8, and the L1 block repeats the same three values.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DIODE_EMU_PW, 3, "Set to 3 for good ripple in DE")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_DIODE_EMU_THRESH, 1, 4, "Usual range ")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DE_OFF_TIME_ADJ, 8, "Set to 8 to adjust for tri-state RC")

        ' The range only bounds the field to 9 through 255 and does not pin the 228 A named in the
        ' note. L0_CMD_IOUT_OC_FAULT_LIMIT below is sized from that 228 A.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_ICC_MAX, 9, 255, "ICCMAX = 228A for 165W SKU and ICCMAX Range is 9-255 A")


        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DCR_SENSE, 0, "set to 0 for RDSON sense")
        ' SVID mode is selected. Per their notes, VOUT_COMMAND and VOUT_TRANSITION_RATE further
        ' down only apply in PMBus mode, yet they are still checked at fixed values.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SEL_SVID_OR_PMBUS, 0, "Set to 0 for SVID mode")

        ' LE_TH uses the same 9–11 band in both loops.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_LE_TH, 9, 11, "normal range ")

        ' With the 10 mV VID step chosen by L0_SVID_VID_STEP_SEL = 1, 121 gives 0.50 V + 120 × 10
        ' mV = 1.70 V. What this code means depends on that step setting, so the two must change
        ' together.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VBOOT, 121, "Set to 1.7V for loop1 in VR13")
        ' Per the notes, the alert bits make the loop raise the SVID alert on the DAC rather than
        ' VOUT, during decay, by the slew-rate calculation, and at the end of the VBOOT ramp, but
        ' not on a 0 V command.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DVID_ALERT_MODE, 1, "1= alert on DAC, not VOUT")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_ALERT_IN_DECAY, 1, "1 = alert on DECAY")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_ALERT_ON_0V, 0, "0 = do not alert on 0V command")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_ALERT_ON_SLEW_RATE, 1, "1= set alert per slew rate calculation")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_ALERT_ON_STARTUP, 1, "1 = set alert at end of VBOOT ramp")
        ' This step selection sets what L0_SVID_VBOOT = 121 means: 1.70 V with 10 mV steps. With
        ' loop 2's 5 mV step, the same code would read as 0.25 V + 120 × 5 mV = 0.85 V.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VID_STEP_SEL, 1, "loop1 = 10mV set for VR13")
        ' Lock VID and VR-ready-at-0V are both expected at 0, and per the notes both fall back to
        ' 0 when enable is low, so the checked value equals that reset state.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_LOCK_VID, 0, "set to 0, will default to 0 on enable low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VR_READY_0V, 0, "set to 0, will default to 0 on enable low")
        ' Both are "Always 1" per the notes. The slow ramp at DVID end is on, while body brake at
        ' DVID end is kept off by delay code 3 two lines down.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_VR_SETTLED_AT_0, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DVID_SLOW_RAMP_AT_END, 1, "Always set to 1 ")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DVID_BODY_BRAKE_DELAY, 3, "do not want BBrake at end of DVID")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DVID_DELAY, 0, "Always set to 0")
        ' 251 is expected in both loops. The note says the field falls back to FB on enable low,
        ' and it gives no volt value for the code.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VOUT_MAX, 251, "Will default to FB on enable low")
        ' Fast slew code 3 gives 25 mV/µs here, while loop 2 expects code 0 for 10 mV/µs. These
        ' are the only two code-to-rate pairs given.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_SLEW_RATE_FAST, 3, "set rate to 25mV/usec for loop1 VR13")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_FINE_OFFSET, 15, "Set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VOUT_OFFSET, 0, "Set to 0, will default to 0 with enable low")
        ' Exit latency 15 keeps HSPBAL for the longest time, and enter latency 0 below enters it
        ' at once, per their notes.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_EXIT_LATENCY, 15, "maintain HSPBAL for max time")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_REDUCE_DVID_SPEED, 0, "do not alter DVID speed")
        ' Slow slew is expected at 1, the same value the note says it returns to on enable low,
        ' and consistent with L0_SVID_SLEW_RATE_SLOW_DFLT = 1.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_SLEW_RATE_SLOW, 1, "set to 1, will default to 1 with enable low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_ENTER_LATENCY, 0, "enter HSPBAL as soon as possible")
        ' Auto PS and PS override are both off. The override value is also pinned to 0, so a
        ' leftover nonzero value fails even though override is disabled.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_AUTO_PS_MODE, 0, "do not enable auto PS")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PS_OVERRIDE, 0, "do not overide PS")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PS_OVERRIDE_VAL, 0, "set overide PS to 0")

        ' FC_D, FC_HTH and FC_SHAPE use the same normal bands in both loops: 4–10, 10–14 and 3–5.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_FC_D, 4, 10, "normal range")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_FC_HTH, 10, 14, "normal range")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_FC_SHAPE, 3, 5, "normal range")

        ' HSPBAL uses a 2 A threshold on this multi-phase loop, whereas loop 2 expects 31 to
        ' switch HSPBAL off.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_THRESH, 2, "2A threshold")
        ' Error and frequency thresholds of 1 are given as the settings that maximise HSPBAL. The
        ' L1 block checks neither field.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_ERR_TH, 1, "maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_FREQ_TH, 1, "maximize HSPBAL effectiveness")
        ' Both OVP and UVP comparators are enabled, and OVP stays armed even with the ENABLE pin
        ' low.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_C_COMP_OVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_C_COMP_UVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_EN_OVP_ON_DISABLE, 1, "Enable OVP with ENABLE pin low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_LSPB_EN, 1, "Enable LSPBAL")
        ' Code 3 is the 30 nS minimum pulse width per the note, and L1 expects the same code.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_MIN_PULSE_WIDTH, 3, "set min PW to 30nS")

        ' L0 runs a loadline (0.9 mOhm droop below) and accepts a voltage lift anywhere in 0–11,
        ' while L1 has no loadline and pins V_LIFT at 0.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_V_LIFT, 0, 11, "Normal Range")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_DB_DURATION, 0, 5, "Normal Range")

        ' The loadline bandwidth band 7–14 is the same in both loops.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_LOADLINE_BW, 7, 14, "Normal range")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_FC_SLOPE_TH, 1, "Set to min slope")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_INDUCTANCE_RECIPROCAL, 97, 152, "normal range")

        ' 160 counts for 80 A is 0.5 A per count.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PHASE_CURRENT_LIMIT, 160, "80A phase limit")
        ' The PSI OC fault is disabled, yet the 30 A PS1 limit is still checked two lines below.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PSI_OC_EN, 0, "Start all phase, no OCP fault")
        ' 15 counts for 30 A is 2 A per count.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PSI_OC_LIMIT, 15, "30A PS1 limit")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_TEMPERATURE_OFFSET, 0, "no offset")
        ' Per the notes, the output limits stack as 2.5 V for VOUT_MAX, 2.55 V for this code 15,
        ' and 2.6 V for the fixed OVP in the global block.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_VMAX_VALUE, 15, "2.55V max")
        ' The duty-cycle and D-gain adjustments are both 0, meaning no adjustment per their notes.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DUTYC_NOM, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISNS_D_GAIN, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PI_FAULT_EN, 1, "enable phase fault")

        ' 20 through 28 for 5 A through 7 A is 0.25 A per count.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_INDUCTOR_NI_THRESH, 20, 28, "normally 5A to 7A")

        ' The VAUX B1/B2 terms and their gains are all 0, so no VAUX-based adjustment is expected,
        ' per the notes.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_VAUX_B1, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISNS_VAUX_GAIN1, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_VAUX_B2, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISNS_VAUX_GAIN2, 0, "no adjustment")
        ' Code 3 is 469 kHz for the body-brake frequency threshold, and L1 expects the same code.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_BBRK_FREQ_TH, 3, "469KHz")
        ' ISYN P 6, window 0 and I 1 form the normal setting, repeated unchanged in L1.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISYN_P, 6, "normal setting")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISYN_IG_WINDOW, 0, "normal setting")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISYN_I, 1, "normal setting")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_IOUT_CALC_METHOD, 0, "measured except short off times")
        ' Falling-edge delay code 0 is 10 nS and rising-edge code 2 is 40 nS, per the notes. The
        ' two fields have different code points, so one field's times cannot be read from the
        ' other's codes.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PWM_NEG_DLY, 0, "10nS falling edge delay")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DR_BLADE_MODE, 0, "only set to 1 with DR_BLADE PS")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PWM_POS_DLY, 2, "set to 40nS delay")
        ' 128 is 80h, which sets bit 7 of OPERATION, the bit that turns the output on.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_OPERATION, 128, "output on with operation command")
        ' 22 is 16h. Bit 0 is clear, which selects the programmed turn-off (soft stop) rather than
        ' an immediate off.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_ON_OFF_CONFIG, 22, "Soft stop enabled")
        ' 24 is 18h. With bits 7:5 zero, VOUT_MODE selects linear mode, and bits 4:0 (11000b) are
        ' the two's-complement exponent -8. One VOUT count is therefore 2^-8 V, and VOUT_COMMAND
        ' and VOUT_MAX of this loop are scaled by it.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        ' 307 × 2^-8 V is about 1.199 V, the 1.2 V in the note, using the -8 exponent from
        ' VOUT_MODE.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_COMMAND, 307, "1.2V if in PMBUS mode")
        ' VOUT_TRIM and both margins are 0, so the PMBus output settings carry no trim and no
        ' margin levels.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_TRIM, 0, "0 = no trim")
        ' 640 × 2^-8 V = 2.5 V exactly.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_MAX, 640, "Set to 2.5V")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_MARGIN_HIGH, 0, "Set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_MARGIN_LOW, 0, "Set to 0")
        ' LINEAR11: 59400 is E808h, exponent -3 and mantissa 8, so 8 / 8 = 1 mV/µs.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_TRANSITION_RATE, 59400, "only applies to PMBUS mode")
        ' 46 is the code for the 0.9 mOhm loadline named in the note. L1 expects 0 here for no
        ' loadline.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_DROOP, 46, "0.9mOhm LL")

        ' LINEAR11 with exponent 0, so the raw numbers are the frequency in kHz directly: 500 is
        ' 01F4h and 800 is 0320h.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")

        ' VIN_ON is a PMBus LINEAR11 word. The top five bits are a signed exponent and the low
        ' eleven bits a signed mantissa. 61476 is F024h, exponent -2 and mantissa 36, so 36 × 0.25
        ' = 9.0 V. 61480 is F028h, 40 × 0.25 = 10.0 V. New bounds must keep that exponent, or the
        ' volts shift by powers of two.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VIN_ON, 61476, 61480, "normal turn on is 9V to 10V")
        ' Same LINEAR11 encoding as VIN_ON. 61474 is F022h, 34 × 0.25 = 8.5 V, and 61478 is F026h,
        ' 38 × 0.25 = 9.5 V.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VIN_OFF, 61474, 61478, "normal turn off is 8.5V to 9.5V")
        ' 128 is 80h: response bits 7:6 = 10 select shutdown, and the retry bits 5:3 are zero.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_OV_FAULT_RESPONSE, 128, "OVP shutdown enabled")
        ' The UV response of 128 uses the same 80h encoding as the OV response above: shutdown
        ' with the retry bits zero.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_UV_FAULT_RESPONSE, 128, "UVP shutdown enabled")

        ' LINEAR11 with exponent +1, so each count is 2 A. 2173 is 087Dh, 125 × 2 = 250 A, and
        ' 2179 is 0883h, 131 × 2 = 262 A. Against the 228 A ICCMAX in the L0_ICC_MAX note that is
        ' about 110% to 115%, so these bounds must be recomputed if ICCMAX changes.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_IOUT_OC_FAULT_LIMIT, 2173, 2179, "110% to 115% of ICCMAX")

        ' 192 is C0h: bits 7:6 = 11, and retry bits 5:3 are zero, which is the "0 retries" in the
        ' note.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_IOUT_OC_FAULT_RESPONSE, 192, "Shut down, 0 retries")
        ' LINEAR11 with exponent 0, so 125 is 125 °C.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_OT_FAULT_LIMIT, 125, "125C Over Temp shut down")
        ' The OT response is also 80h, shutdown, which differs from the C0h used for the OC
        ' response above.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")
        ' 100 °C sits below the 125 °C fault limit, so the warning is raised before the
        ' over-temperature shutdown.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_OT_WARN_LIMIT, 100, "100C VR_HOT flag")

        ' LINEAR11 with exponent -4. 57568 is E0E0h, 224 / 16 = 14.0 V, and 57580 is E0ECh, 236 /
        ' 16 = 14.75 V.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VIN_OV_FAULT_LIMIT, 57568, 57580, "14V to 14.7V input OVP limit")

        ' The VIN OV fault also shuts down with 80h. The L1 block that follows repeats these PMBus
        ' responses with the same codes.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VIN_OV_FAULT_RESPONSE, 128, "VIN OV shut down")
        '=======begin loop1 Setup=====================
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_OVP_THRESH_EN, 1, "enable relative threshold")
        ' Same pairing of threshold code with enable bit as in L0. The notes in the L1 block call
        ' this loop "loop2".
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_OVP_THRESH, 7, "set threshold to 400mV")
        ' UVP mirrors OVP on loop 2 as well: enable bit 1 and code 7 for 400 mV.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_UVP_THRESH_EN, 1, "enable relative threshold")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_UVP_THRESH, 7, "set threshold to 400mV")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_SLEW_RATE_SLOW_DFLT, 1, "Set to 1 for VR13 MODE")
        ' Same TOUT shutdown and status reporting as on L0.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_TSEN_FAULT_SHUTDOWN, 1, "Shutdown output with TOUT pin high")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_TSEN_FAULT_EN, 1, "Report TOUT high on STATUS_MFR_SPECIFIC [1]")

        ' L1's KP lower bound is 26, below L0's 30. KI 25–40 matches L0, and KD reaches 53 against
        ' L0's 50.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KP, 26, 39, "Range of usual P setting")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KI, 25, 40, "Range of usual I setting")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KD, 38, 53, "Range of usual D setting")

        ' The pole bands here, 2–5 and 2–6, sit below L0's 5–10 and 6–11 and overlap them only at
        ' 5 and at 6.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KPOLE1, 2, 5, "Range of usual kpole 1 setting")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KPOLE2, 2, 6, "Range of usual kpole 2 setting")

        ' RDSON sensing again: TC_OFFSET and DCR_SENSE are 0, as on L0.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_TC_OFFSET, 0, "Set to 0 with RDSON sense")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DIODE_EMU_X2, 0, "Always = 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DIODE_EMU_PW, 3, "Set to 3 for good ripple in DE")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_DIODE_EMU_THRESH, 1, 4, "Usual range ")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DE_OFF_TIME_ADJ, 8, "Set to 8 to adjust for tri-state RC")

        ' As for L0, only 9 through 255 is enforced here. The 25 A in the note is what
        ' L1_CMD_IOUT_OC_FAULT_LIMIT is sized from.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_ICC_MAX, 9, 255, "ICCMAX = 25A for VSA and ICCMAX Range is 9-255 A")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DCR_SENSE, 0, "set to 0 for RDSON sense")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SEL_SVID_OR_PMBUS, 0, "Set to 0 for SVID mode")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_LE_TH, 9, 11, "normal range ")

        ' With the 5 mV step chosen by L1_SVID_VID_STEP_SEL = 0, 141 gives 0.25 V + 140 × 5 mV =
        ' 0.95 V.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_VBOOT, 141, "Set to 0.95V for loop2 (VSA)")
        ' The alert bits match L0 exactly.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DVID_ALERT_MODE, 1, "1= alert on DAC, not VOUT")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_ALERT_IN_DECAY, 1, "1 = alert on DECAY")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_ALERT_ON_0V, 0, "0 = do not alert on 0V command")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_ALERT_ON_SLEW_RATE, 1, "1= set alert per slew rate calculation")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_ALERT_ON_STARTUP, 1, "1 = set alert at end of VBOOT ramp")
        ' Code 0 selects 5 mV VID steps on this loop, against 1 (10 mV) on L0. L1_SVID_VBOOT = 141
        ' above depends on this step.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_VID_STEP_SEL, 0, "loop2 = 5mV set for VR13")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_LOCK_VID, 0, "set to 0, will default to 0 on enable low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_VR_READY_0V, 0, "set to 0, will default to 0 on enable low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_VR_SETTLED_AT_0, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DVID_SLOW_RAMP_AT_END, 1, "Always set to 1 ")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DVID_BODY_BRAKE_DELAY, 3, "do not want BBrake at end of DVID")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_VOUT_MAX, 251, "Will default to FB on enable low")
        ' Code 0 gives 10 mV/µs here, against code 3 for 25 mV/µs on L0.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_SLEW_RATE_FAST, 0, "set rate to 10mV/usec for loop2 VR13")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_FINE_OFFSET, 15, "Set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_VOUT_OFFSET, 0, "Set to 0, will default to 0 with enable low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_HSPB_EXIT_LATENCY, 15, "maintain HSPBAL for max time")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_REDUCE_DVID_SPEED, 0, "do not alter DVID speed")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_SLEW_RATE_SLOW, 1, "set to 1, will default to 1 with enable low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_HSPB_ENTER_LATENCY, 0, "enter HSPBAL as soon as possible")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_AUTO_PS_MODE, 0, "do not enable auto PS")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PS_OVERRIDE, 0, "do not overide PS")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PS_OVERRIDE_VAL, 0, "set overide PS to 0")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_FC_D, 4, 10, "normal range")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_FC_HTH, 10, 14, "normal range")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_FC_SHAPE, 3, 5, "normal range")

        ' The L0 block checks no FC_P field, so only loop 2 has this check. Here it is pinned to
        ' 0, per the note, because there is no loadline.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_FC_P, 0, "ATA should be disabled for no LL")
        ' 31 disables HSPBAL on L1, matching the single active phase set by
        ' LOOP_2_PHASE_ACTIVE_MAX.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_HSPB_THRESH, 31, "disable HSBPAL with 1 phase")
        ' OVP and UVP comparators and OVP with ENABLE low are all expected on, as on L0.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_C_COMP_OVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_C_COMP_UVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_EN_OVP_ON_DISABLE, 1, "Enable OVP with ENABLE pin low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_LSPB_EN, 1, "Enable LSPBAL")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_MIN_PULSE_WIDTH, 3, "set min PW to 30nS")
        ' L1 runs with no loadline, so V_LIFT, L1_FC_P and L1_CMD_VOUT_DROOP are all 0 together.
        ' Changing one alone breaks that pairing.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_V_LIFT, 0, "no load line")
        ' The loadline bandwidth keeps the 7–14 band even though this loop has no loadline.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_LOADLINE_BW, 7, 14, "Normal range")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_FC_SLOPE_TH, 1, "Set to min slope")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_INDUCTANCE_RECIPROCAL, 97, 152, "normal range")

        ' This is the same 160 code (80 A) as L0. With one active phase it sits well above loop
        ' 2's 28–30 A output fault window.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PHASE_CURRENT_LIMIT, 160, "80A phase limit")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PSI_OC_EN, 0, "Start all phase, no OCP fault")
        ' The 30 A PS1 limit code 15 is shared with L0, while the L1_ICC_MAX note gives loop 2 a
        ' 25 A ICCMAX.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PSI_OC_LIMIT, 15, "30A PS1 limit")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_TEMPERATURE_OFFSET, 0, "no offset")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_VMAX_VALUE, 15, "2.55V max")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DUTYC_NOM, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_ISNS_D_GAIN, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PI_FAULT_EN, 1, "enable phase fault")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_INDUCTOR_NI_THRESH, 20, 28, "normally 5A to 7A")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_VAUX_B1, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_ISNS_VAUX_GAIN1, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_VAUX_B2, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_ISNS_VAUX_GAIN2, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_BBRK_FREQ_TH, 3, "469KHz")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_ISYN_P, 6, "normal setting")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_ISYN_IG_WINDOW, 0, "normal setting")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_ISYN_I, 1, "normal setting")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_IOUT_CALC_METHOD, 0, "measured except short off times")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PWM_NEG_DLY, 0, "10nS falling edge delay")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DR_BLADE_MODE, 0, "only set to 1 with DR_BLADE PS")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PWM_POS_DLY, 2, "set to 40nS delay")
        ' From OPERATION through VIN_OV_FAULT_RESPONSE, L1 expects the same PMBus codes as L0 with
        ' two exceptions: VOUT_DROOP is 0 and the output OC limit window is 2062–2063.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_OPERATION, 128, "output on with operation command")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_ON_OFF_CONFIG, 22, "Soft stop enabled")
        ' VOUT_MODE is the same 18h, so 307 and 640 below again mean about 1.2 V and exactly 2.5
        ' V.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_COMMAND, 307, "1.2V if in PMBUS mode")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_TRIM, 0, "0 = no trim")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_MAX, 640, "Set to 2.5V")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_MARGIN_HIGH, 0, "Set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_MARGIN_LOW, 0, "Set to 0")
        ' This is the same E808h transition rate as L0. Like VOUT_COMMAND, it only applies in
        ' PMBus mode, and this loop is set to SVID mode.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_TRANSITION_RATE, 59400, "only applies to PMBUS mode")
        ' Zero droop here, against L0's 46 for 0.9 mOhm.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_DROOP, 0, "0m LL")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")

        ' The VIN on/off windows use the same LINEAR11 words as L0: 9–10 V to turn on and 8.5–9.5
        ' V to turn off, so each on bound is 0.5 V above the matching off bound.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VIN_ON, 61476, 61480, "normal turn on is 9V to 10V")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VIN_OFF, 61474, 61478, "normal turn off is 8.5V to 9.5V")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_OV_FAULT_RESPONSE, 128, "OVP shutdown enabled")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_UV_FAULT_RESPONSE, 128, "UVP shutdown enabled")

        ' Same LINEAR11 encoding with 2 A counts. 2062 is 080Eh, 14 × 2 = 28 A, and 2063 is 080Fh,
        ' 15 × 2 = 30 A, measured against the 25 A ICCMAX in the L1_ICC_MAX note.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_IOUT_OC_FAULT_LIMIT, 2062, 2063, "110% to 120% of ICCMAX")

        ' C0h means shutdown with 0 retries, as on L0.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_IOUT_OC_FAULT_RESPONSE, 192, "Shut down, 0 retries")
        ' The 125 °C shutdown, 80h response and 100 °C warning are the same thermal settings as
        ' L0.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_OT_FAULT_LIMIT, 125, "125C Over Temp shut down")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_OT_WARN_LIMIT, 100, "100C VR_HOT flag")

        ' By the LINEAR11 words with exponent -4, this window runs from 14 V to 14.75 V, the same
        ' as L0. The note rounds the top to 14.7 V.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VIN_OV_FAULT_LIMIT, 57568, 57580, "14V to 14.7V input OVP limit")

        ' Same 80h shutdown response to input overvoltage as L0.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VIN_OV_FAULT_RESPONSE, 128, "VIN OV shut down")

    End Sub
End Class
