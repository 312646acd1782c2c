' Compares a two-loop controller's register fields against one fixed reference configuration for a
' VR13-mode VDD/VPP setup. The single method is a straight run of calls to CheckRegisterValue (one
' expected value), CheckRegisterRange (a low and a high bound) and CheckValueOrRange (an exact
' value or a low/high pair). Each call also passes a note that explains the expected setting. No
' result is read and nothing branches, so every check runs whatever earlier checks found. Order
' only groups the checks: chip-wide fields first, then the L0 loop, then the L1 loop. Many PMBus
' command values are written in the standard LINEAR11 or VOUT_MODE formats, traced in the comments
' below.
Partial Public Class AcadiaR2Checker
    Inherits System.Windows.Forms.Form

#Region "IR3520731, VR13, VDD VPP VR, APPROVED"

    ''' <summary>
    ''' Private, so only members of this partial form class can start it. To add a check, add one
    ''' more call with the register enum member, the expected value or bounds, and a note. Nothing
    ''' here depends on call order.
    ''' </summary>
    Private Sub CheckIR3520731VDDVPPVR13()

        ' The chip-wide block comes first. FIXED_OVP_THRESH 0 is the 2.6V crowbar, and the L1
        ' PMBus VOUT_MAX checked later, &H29A, also works out to about 2.6V.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VCPU_HIGH_RELEASE_EN, 1, "Set to 1 to prevent ring below GND with OVP crowbar")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VAUX_UV_EN, 1, "Set to 1 if VAUXSENSE is used")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VCC_UV_EN, 1, "Set to 1 to enable")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.FIXED_OVP_THRESH, 0, "Set to 0 for 2.6V OVP")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IMON_MAX_CODE, 2, "Max IMON current is 128A")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_NO_CML_ON_BUS_SCAN, 1, "set to 1 to prevent CML FLT")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.COMP_PWR_DN_DISABLE, 0, "0 = comparator pwr dwn in PS3")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.GLOBAL_FAULT_EN, 0, "0 = individual loop fault")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.POR_SLEEP_MODE_EN, 0, "Sleep mode not enabled")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.TELEMETRY_BW, 7, "Set Telemetry BW to 104Hz")
        ' &H50 is 80 decimal, so the note's 160W gives 2W per count. SVID_PIN_ALERT_THRESH below
        ' expects the same &H50, so a change to the power budget needs both values changed
        ' together.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_PWR_IN_MAX, &H50, "50h = 160W")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_1_READ_IOUT_SCALE, 1, "Set to 1 for 0.25A PMBus resolution, 255A range")
        ' The PHASE_ACTIVE fields hold the phase count minus one, as the notes show: 0 means 1
        ' phase and 2 means 3 phases. Loop 2 stays single-phase in every state, which matches
        ' L1_HSPB_THRESH being set to 31 later to turn off phase balancing.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_2_PHASE_ACTIVE_PS1, 0, "1 phase in PS1")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_2_PHASE_ACTIVE_MAX, 0, "1 phase")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE_ACTIVE_PS1, 0, "1 phase in PS1")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE_ACTIVE_MAX, 2, "3 phases for loop1")
        ' Arguments pair with the note: 0 is the disabled value, and 4 and 10 are the bounds for
        ' 8A and 20A. That is 2A per count, so a 12A add threshold would be 6. Six loop 1 fields
        ' and two loop 2 fields use the same rule.
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE1_THRESH, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE2_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE3_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE4_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE5_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE6_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_2_PHASE1_THRESH, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_2_PHASE2_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS3_EXIT_LATENCY, 0, "set to 0 for no delay")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.EN_IOUT_OC_ON_CAT_FAULT, 0, "only set to 1 if CATFLT is enabled and OCP sets CATFLT")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.DELAY_OCP, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.INPUT_CURRENT_SCALE, 0, "Set to 0, only valid with external sense")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IIN_OC_WARN_ON_VRHOT_DISABLE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VRHOT_MODE, 0, "0 = only TEMP MAX asserts VR_HOT")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_HYSTERESIS_EN, 1, "Always set to 1 to enable Hysteresis")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_CLK_HALF_DRV_EN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_DATA_HALF_DRV_EN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_ALERT_HALF_DRV_EN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_TIMEOUT_VALUE, 6, "Always set to 6")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_AUTO_ALERT, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_POWER_STATE_READ_MODE, 1, "Always set to 1 ")
        ' The note makes this field depend on VR125_MODE_NVM also being 1, which is checked a few
        ' calls later. Both must be edited together.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_DISABLE_PS_IN_DVID, 1, "Always set to 1, VR125_mode_nvm must = 1 also")
        ' IMVP8_MODE 0 with VR13_MODE 1 selects the VR13 mode named in the region. The notes on
        ' L0_SVID_SLEW_RATE_SLOW_DFLT and L0_SVID_VID_STEP_SEL tie their values to this mode.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IMVP8_MODE, 0, "Set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VR13_MODE, 1, "Set to 1 for VR13 MODE")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VR125_LOOP_2_ADDR_ACTIVE, 0, "Set to 1 for loop2 SVID address active")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VR125_MODE_NVM, 1, "Always set to 1")
        ' Uses the same &H50 as SVID_PWR_IN_MAX. The note says the device falls back to the total
        ' input power maximum when enable goes low, so both fields describe the same 160W budget.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_PIN_ALERT_THRESH, &H50, "Set to 50h, will default to total_input_power_max on enable low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS3_SLOW_CLK_DISABLE, 0, "Set to 0 to reduce CLK in PS3")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "Set to 1 to avoid ISENSE issues in PS3")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_ACK_RESPONSE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_ALLOW_LSADC_SHUTDOWN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_DVID_OR_DECAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_ENABLE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_ALLOW_SLEEP_MODE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_MFR_ID, &H4952, "4952h = ASCII for 'I' and 'R'")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_TIMEOUT_DISABLE, 0, "0 = do not disable PMBUS time out")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_SALERT_DISABLE, 0, "0= SMBALERT# is active")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_PEC_MODE, 0, "0 = automatic mode")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_ALLCALL_ADDR_1, 2, "Set ALLCALL to 0Eh for DDR rail")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_ALLCALL_ADDR_2, 2, "Set ALLCALL to 0Eh for DDR rail")
        ' The two loops get local SVID addresses 0 and 1. Keep them distinct so that each loop
        ' keeps its own address.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_LOCAL_ADDR_1, 0, "loop1 address = 00h")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_LOCAL_ADDR_2, 1, "loop2 address = 01h")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PWM_EN_ATS_LOOP_2, 0, "0 = normal tri-state PWM output")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PWM_EN_ATS_LOOP_1, 0, "0 = normal tri-state PWM output")
        ' The five tri-state boost enables (MOD8, MOD7, MOD6, MOD5 and MOD14) are all expected at
        ' 1. Adding or removing a module means adding or removing its call here.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD8, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD7, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD6, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD5, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD14, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_TRI_STATE_1SHOT_DEL, 0, "Set to 0 for 10nS ")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2A_SWCAP_REG_FREQ_SEL, 1, "1= 48MHz regulator")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.DISABLE_OUTPUT, 0, "loop2 and 1 are operational")
        ' EN_DELAY_MODE 1 starts loop 2 from the common enable, and EN_DELAY_TIME 0 adds no
        ' stagger. Together they make both loops start on the same enable edge.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.EN_DELAY_MODE, 1, "loop2 enabled from common enable")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.EN_DELAY_TIME, 0, "no delay")

        'VACC UV thresholds-VAUX
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VAUX_UV_HTH, &H90, "4.5V start")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VAUX_UV_LTH, &H80, "4.0V stop")

        'Level threshold SVID + other
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_SVID_ALL_LVT_THRESH, 1, "Set to LVT level")
        ' Each input pin has its own threshold field. SVID, IMON/SMBALERT/CATFLT and ENABLE expect
        ' the LVT level (1), while VRHOT and VRRDY expect TTL (0).
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.ENABLE_POC_FLAG, 1, "Enable phase overcurrent flag")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_VRHOT_LVT_THRESH, 0, "Set to TTL")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_VRRDY_LVT_THRESH, 0, "Set to TTL")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH, 1, "Set to LVT level")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_ENABLE_LVT_THRESH, 1, "Set to LVT level")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.FAULT_PIN_POLARITY, 0, "set to 0 for active hignh")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.I2C_USE_ADDR_OFFSET, 1, "Set to 1 to enable offset")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.I2C_ADD_DOUT_HOLD, 0, "set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.I2C_ADD_DIN_HOLD, 1, "Set to 1 for additional hold time")

        ' 261 is &H105 and is checked as one exact value. Any change to the pin list in the note
        ' means a new exact number here.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PACKAGE_CONFIG, 261, "VAUX, TSEN2, PROG, ID, IMON, SMBALERT")

        ' Input current uses the internal calculation (IIN_CONFIG_SELECT 2). PI_CAL_CORRECT_EN and
        ' PI_IIN_OUTPUT_AMP_GAIN are expected at 0 to go with it, and INPUT_CURRENT_SCALE was
        ' already held at 0 because its note limits it to external sense.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PI_CAL_CORRECT_EN, 0, "Set to 0 with internal calculation")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IIN_GAIN_ADJ, 1, "set to gain of 10")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PI_IIN_OUTPUT_AMP_GAIN, 0, "Set to 0 with internal calculation")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IIN_CONFIG_SELECT, 2, "Use internal calculation")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.BCC_TIME, 0, "Set to 0 for Traveler and Voyager PS")


        ' LOOP 0

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_OVP_THRESH_EN, 1, "enable relative threshold")
        ' The notes give a relative threshold code of 7 as 400mV. OVP and UVP use the same code on
        ' L0 here and on L1 later.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_OVP_THRESH, 7, "set threshold to 400mV")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_UVP_THRESH_EN, 1, "enable relative threshold")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_UVP_THRESH, 7, "set threshold to 400mV")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_SLEW_RATE_SLOW_DFLT, 1, "Set to 1 for VR13 MODE")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_TSEN_FAULT_SHUTDOWN, 1, "Shutdown output with TOUT pin high")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_TSEN_FAULT_EN, 1, "Report TOUT high on STATUS_MFR_SPECIFIC [1]")

        ' The PID bounds differ per loop. L0 uses KP 30–39, KD 38–50, KPOLE1 5–10 and KPOLE2 6–11,
        ' while L1 uses KP 26–39, KD 38–53, KPOLE1 2–5 and KPOLE2 2–6. Copying one loop's block
        ' onto the other would change what is accepted.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KP, 30, 39, "Range of usual P setting")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KI, 25, 40, "Range of usual I setting")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KD, 38, 50, "Range of usual D setting")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KPOLE1, 5, 10, "Range of usual kpole 1 setting")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KPOLE2, 6, 11, "Range of usual kpole 2 setting")

        'DCR SENSE SECTION

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_TC_OFFSET, 0, "Set to 0 with RDSON sense")
        'RDS SENSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DIODE_EMU_X2, 0, "Always = 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DIODE_EMU_PW, 3, "Set to 3 for good ripple in DE")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_DIODE_EMU_THRESH, 1, 4, "Usual range ")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DE_OFF_TIME_ADJ, 8, "Set to 8 to adjust for tri-state RC")
        ' Any value from 9 to 255 passes, so the 100A in the note is not enforced exactly. The L0
        ' overcurrent fault limit below is written against this ICCMAX.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_ICC_MAX, 9, 255, "ICCMAX = 100A and ICCMAX Range is 9-255 A")

        'DCR SENSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DCR_SENSE, 0, "set to 0 for RDSON sense")

        ' L0 runs in SVID mode (0), unlike L1, which is set to 1. L0's start voltage therefore
        ' comes from L0_SVID_VBOOT, and L0_CMD_VOUT_COMMAND only applies in PMBus mode, as its
        ' note says.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SEL_SVID_OR_PMBUS, 0, "Set to 0 for SVID mode")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_LE_TH, 9, 11, "normal range ")

        'New L0 SVID controls
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VBOOT, &HBF, "Set to 1.2V for loop1")
        ' These alert options decide when the SVID alert fires on L0: on the DAC target, in decay,
        ' per the slew-rate calculation and at the end of the VBOOT ramp, but not on a 0V command.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DVID_ALERT_MODE, 1, "1= alert on DAC, not VOUT")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_ALERT_IN_DECAY, 1, "1 = alert on DECAY")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_ALERT_ON_0V, 0, "0 = do not alert on 0V command")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_ALERT_ON_SLEW_RATE, 1, "1= set alert per slew rate calculation")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_ALERT_ON_STARTUP, 1, "1 = set alert at end of VBOOT ramp")


        ' 0 selects the 5mV VID step that the note ties to VR13 mode. It has to agree with
        ' VR13_MODE above.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VID_STEP_SEL, 0, "loop1 = 5mV set for VR13")

        ' The notes say several SVID fields (LOCK_VID, VR_READY_0V, VOUT_MAX, VOUT_OFFSET,
        ' SLEW_RATE_SLOW) revert to their defaults when enable goes low. The check reads the
        ' stored setting, so each expected value equals that default.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_LOCK_VID, 0, "set to 0, will default to 0 on enable low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VR_READY_0V, 0, "set to 0, will default to 0 on enable low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_VR_SETTLED_AT_0, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DVID_SLOW_RAMP_AT_END, 1, "Always set to 1 ")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DVID_BODY_BRAKE_DELAY, 3, "do not want BBrake at end of DVID")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DVID_DELAY, 0, "Always set to 0")

        'change to FB for now
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VOUT_MAX, 251, "Will default to FB on enable low")

        ' A fast slew code of 3 gives 25mV/µs on L0, while L1 uses 0 for 10mV/µs. The trailing
        ' notes on SLEW_RATE_SLOW say it scales with the two low bits of this field, so the slow
        ' rate changes whenever this changes.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_SLEW_RATE_FAST, 3, "set rate to 25mV/usec for loop1 VR13")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_FINE_OFFSET, 15, "Set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VOUT_OFFSET, 0, "Set to 0, will default to 0 with enable low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_EXIT_LATENCY, 15, "maintain HSPBAL for max time")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_REDUCE_DVID_SPEED, 0, "do not alter DVID speed")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_SLEW_RATE_SLOW, 1, "set to 1, will default to 1 with enable low") 'Note that it scales with SVID_SLEW_RATE_FAST[1:0]
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_ENTER_LATENCY, 0, "enter HSPBAL as soon as possible")

        'SVID CONTROLS
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_AUTO_PS_MODE, 0, "do not enable auto PS")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PS_OVERRIDE, 0, "do not overide PS")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PS_OVERRIDE_VAL, 0, "set overide PS to 0")
        ' FC_P 0 pairs with L0_CMD_VOUT_DROOP 0. Both follow from running without a load line, and
        ' L1_FC_P is held at 0 for the same reason.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_FC_P, 0, "disable with no LL")

        ' L0 keeps high-side phase balancing active from 2A. L1 sets its threshold to 31 to turn
        ' it off because that loop has one phase.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_THRESH, 2, "2A threshold")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_ERR_TH, 1, "maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_FREQ_TH, 1, "maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_C_COMP_OVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_C_COMP_UVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_EN_OVP_ON_DISABLE, 1, "Enable OVP with ENABLE pin low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_LSPB_EN, 1, "Enable LSPBAL")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_MIN_PULSE_WIDTH, 3, "set min PW to 30nS")
        ' L0 accepts a V_LIFT from 0 to 11, but L1 is checked for an exact 0 with the note "no
        ' load line". The two loops differ here on purpose in what passes.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_V_LIFT, 0, 11, "Normal Range")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_DB_DURATION, 0, 5, "Normal Range")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_LOADLINE_BW, 7, 14, "Normal range")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_FC_SLOPE_TH, 1, "Set to min slope")
        ' Both loops accept the same 97–152 band for the inductance reciprocal.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_INDUCTANCE_RECIPROCAL, 97, 152, "normal range")

        ' The notes imply different scales. PHASE_CURRENT_LIMIT 160 is 80A, so 0.5A per count,
        ' while PSI_OC_LIMIT 15 is 30A, so 2A per count. Convert each field with its own step.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PHASE_CURRENT_LIMIT, 160, "80A phase limit")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PSI_OC_EN, 0, "Start all phase, no OCP fault")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PSI_OC_LIMIT, 15, "30A PS1 limit")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_TEMPERATURE_OFFSET, 0, "no offset")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_VMAX_VALUE, 15, "2.55V max")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DUTYC_NOM, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISNS_D_GAIN, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PI_FAULT_EN, 1, "enable phase fault")

        ' 20–28 maps to 5A–7A, so 0.25A per count; for example, 24 is 6A.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_INDUCTOR_NI_THRESH, 20, 28, "normally 5A to 7A")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_VAUX_B1, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISNS_VAUX_GAIN1, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_VAUX_B2, 0, "no adjustment")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISNS_VAUX_GAIN2, 0, "no adjustment")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_BBRK_FREQ_TH, 3, "469KHz")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISYN_P, 6, "normal setting")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISYN_IG_WINDOW, 0, "normal setting")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISYN_I, 1, "normal setting")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_IOUT_CALC_METHOD, 0, "measured except short off times")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PWM_NEG_DLY, 0, "10nS falling edge delay")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DR_BLADE_MODE, 0, "only set to 1 with DR_BLADE PS")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PWM_POS_DLY, 2, "set to 40nS delay")

        ' OPERATION &H80 has only bit 7 set, which turns the output on through the PMBus OPERATION
        ' command.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_OPERATION, &H80, "output on with operation command")

        ' &H16 sets bits 4, 2 and 1 and clears bit 0. In PMBus ON_OFF_CONFIG, a clear bit 0 turns
        ' the output off through TOFF_DELAY and TOFF_FALL, which is the soft stop in the note. L1
        ' checks both of those commands.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_ON_OFF_CONFIG, &H16, "Soft stop enabled")

        ' In VOUT_MODE &H18, the top three bits are 0 (linear mode) and the exponent bits 11000
        ' give −8, so one LSB is 1/256 V, about 3.9mV. VOUT_COMMAND &H133 = 307/256 ≈ 1.199V.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_COMMAND, &H133, "1.2V if in PMBUS mode")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_TRIM, 0, "0 = no trim")
        ' &H280 = 640/256 = 2.5V under the −8 exponent set by VOUT_MODE.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_MAX, &H280, "Set to 2.5V")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_MARGIN_HIGH, 0, "Set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_MARGIN_LOW, 0, "Set to 0")
        ' In LINEAR11, &HE808 has exponent bits 11101 (−3) and mantissa 8, so 8 × 2^−3 = 1mV/µs.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_TRANSITION_RATE, &HE808, "only applies to PMBUS mode")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_DROOP, 0, "0mOhm LL")
        ' The exponent bits are zero, so the raw 500 and 800 read directly as kHz.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        ' In LINEAR11 with exponent −2 (0.25V steps), &HF024 has mantissa 36 (9V) and &HF028 has
        ' mantissa 40 (10V). VIN_OFF's &HF022 and &HF026 give 8.5V and 9.5V. All bounds share one
        ' exponent, so the raw codes rise with voltage.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VIN_OFF, &HF022, &HF026, "normal turn off is 8.5V to 9.5V")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")

        ' Exponent +1 as on loop L1: 2103 (0837h) is 55 x 2 = 110A and 2105 is 57 x 2 = 114A.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_IOUT_OC_FAULT_LIMIT, 2103, 2105, "110% to 115% of ICCMAX")

        ' All fault responses, here and for both loops, are checked as exact codes. A different
        ' response or retry policy means a new exact value, not a range.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")

        ' Exponent bits are zero, so &H7D is 125°C and &H64 is 100°C. The warning sits 25°C below
        ' the shutdown limit and should stay below it.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_OT_FAULT_LIMIT, &H7D, "125C Over Temp shut down")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_OT_WARN_LIMIT, &H64, "100C VR_HOT flag")

        ' In LINEAR11 with exponent −4 (1/16 V), &HE0E0 has mantissa 224 for 14.0V and &HE0EC has
        ' mantissa 236 for 14.75V.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")

        'Loop 1
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_OVP_THRESH_EN, 1, "enable relative threshold")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_OVP_THRESH, 7, "set threshold to 400mV")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_UVP_THRESH_EN, 1, "enable relative threshold")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_UVP_THRESH, 7, "set threshold to 400mV")


        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_TSEN_FAULT_SHUTDOWN, 1, "Shutdown output with TOUT pin high")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_TSEN_FAULT_EN, 1, "Report TOUT high on STATUS_MFR_SPECIFIC [1]")


        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KP, 26, 39, "Range of usual P setting")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KI, 25, 40, "Range of usual I setting")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KD, 38, 53, "Range of usual D setting")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KPOLE1, 2, 5, "Range of usual kpole 1 setting")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KPOLE2, 2, 6, "Range of usual kpole 2 setting")

        'DCR SENSE SECTION

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_TC_OFFSET, 0, "Set to 0 with RDSON sense")

        'RDS SENSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DIODE_EMU_X2, 0, "Always = 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DIODE_EMU_PW, 3, "Set to 3 for good ripple in DE")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_DIODE_EMU_THRESH, 1, 4, "Usual range ")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DE_OFF_TIME_ADJ, 8, "Set to 8 to adjust for tri-state RC")
        ' The note names 18A for VPP, but any value from 9 to 255 passes. The L1 overcurrent limit
        ' below is tied to this ICCMAX.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_ICC_MAX, 9, 255, "ICCMAX = 18A for VPP and ICCMAX Range is 9-255 A")

        'DCR SENSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DCR_SENSE, 0, "set to 0 for RDSON sense")

        ' With SVID disabled, L1's voltage comes from L1_CMD_VOUT_COMMAND (2.5V below). That is
        ' why this loop also checks margins and TON/TOFF timing.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SEL_SVID_OR_PMBUS, 1, "Set to 1 to disable SVID mode")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_LE_TH, 9, 11, "normal range ")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DVID_BODY_BRAKE_DELAY, 3, "do not want BBrake at end of DVID")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DVID_DELAY, 0, "Always set to 0")

        'change to FB for now
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_VOUT_MAX, 251, "Will default to FB on enable low")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_SLEW_RATE_FAST, 0, "set rate to 10mV/usec")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_FINE_OFFSET, 15, "Set to 0")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_VOUT_OFFSET, 0, "Set to 0, will default to 0 with enable low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_HSPB_EXIT_LATENCY, 15, "maintain HSPBAL for max time")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_REDUCE_DVID_SPEED, 0, "do not alter DVID speed")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_SLEW_RATE_SLOW, 1, "set to 1, will default to 1 with enable low") 'Note that it scales with SVID_SLEW_RATE_FAST[1:0]
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_HSPB_ENTER_LATENCY, 0, "enter HSPBAL as soon as possible")

        'SVID CONTROLS
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_AUTO_PS_MODE, 0, "do not enable auto PS")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PS_OVERRIDE, 0, "do not overide PS")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PS_OVERRIDE_VAL, 0, "set overide PS to 0")

        ' The FC_D, FC_HTH and FC_SHAPE ranges are checked only for L1. The L0 block has no
        ' matching calls.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_FC_D, 4, 10, "normal range")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_FC_HTH, 10, 14, "normal range")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_FC_SHAPE, 3, 5, "normal range")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_FC_P, 0, "ATA should be disabled for no LL")


        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_HSPB_THRESH, 31, "disable HSBPAL with 1 phase")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_C_COMP_OVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_C_COMP_UVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_EN_OVP_ON_DISABLE, 1, "Enable OVP with ENABLE pin low")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_LSPB_EN, 1, "Enable LSPBAL")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_MIN_PULSE_WIDTH, 3, "set min PW to 30nS") 'vpp

        ' This exact 0 replaces the 0–11 range used on L0. It agrees with L1_CMD_VOUT_DROOP 0.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_V_LIFT, 0, "no load line")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_LOADLINE_BW, 7, 14, "Normal range")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_FC_SLOPE_TH, 1, "Set to min slope")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_INDUCTANCE_RECIPROCAL, 97, 152, "normal range")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PHASE_CURRENT_LIMIT, 160, "80A phase limit")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PSI_OC_EN, 0, "Start all phase, no OCP fault")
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

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_OPERATION, &H80, "output on with operation command")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_ON_OFF_CONFIG, &H16, "Soft stop enabled")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        ' Under the 2^−8 scale: &H280 = 640/256 = 2.5V, &H29A = 666/256 ≈ 2.602V, &H28D = 653/256
        ' ≈ 2.551V and &H273 = 627/256 ≈ 2.449V. Keep the order margin low < command < margin high
        ' < max when editing.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_COMMAND, &H280, "set VOUT = 2.5V")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_TRIM, 0, "0 = no trim")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_MAX, &H29A, "Set to 2.6V")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_MARGIN_HIGH, &H28D, "Set to 2.55V")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_MARGIN_LOW, &H273, "Set to 2.45V")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_TRANSITION_RATE, &HE808, "only applies to PMBUS mode")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_DROOP, 0, "0m LL")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V")
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VIN_OFF, &HF022, &HF026, "normal turn off is 8.5V to 9.5V")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")

        ' Worked as in the L0 note with exponent +1: 2059 is &H080B, mantissa 11, giving 22A; 2060
        ' is &H080C, mantissa 12, giving 24A.
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_IOUT_OC_FAULT_LIMIT, 2059, 2060, "120% to 130% of ICCMAX")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")

        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_OT_FAULT_LIMIT, &H7D, "125C Over Temp shut down")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_OT_WARN_LIMIT, &H64, "100C VR_HOT flag")

        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")

        ' In LINEAR11, &HF800 has exponent −1 and mantissa 0, giving 0ms. &HF004 has exponent −2
        ' and mantissa 4, giving 1ms. &HF008 gives 2ms, so the TON_MAX limit is twice the rise
        ' time and a normal ramp ends before it.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_TON_DELAY, &HF800, "Set to 0msec")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_TON_RISE, &HF004, "Set to 1msec rise time")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_TON_MAX_FAULT_LIMIT, &HF008, "set to 2msec")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")

        ' These use the same codes as TON, giving a 0ms delay and a 1ms fall. They are the timings
        ' used by the soft stop selected through ON_OFF_CONFIG &H16.
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_TOFF_DELAY, &HF800, "0msec delay")
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")


    End Sub

#End Region

End Class
