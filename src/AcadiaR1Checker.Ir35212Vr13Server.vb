' Compares a stored register configuration for a two-loop voltage regulator against one fixed
' server profile, one field at a time. The single routine here makes a long, unconditional series
' of calls to three helpers of this form class. CheckRegisterValue gets one expected number,
' CheckRegisterRange gets a lower and an upper bound, and CheckValueOrRange gets one allowed value
' followed by a bound pair. Each call also passes a note that explains the expected setting. The
' routine keeps no state and returns nothing, so any pass or fail reporting comes from those
' helpers. Fields are visited as device-wide settings first, then the L0_ set, then the L1_ set;
' the notes tie L0_ to what they call loop1 and L1_ to loop2.
Partial Public Class AcadiaR1Checker
    Inherits System.Windows.Forms.Form


#Region "IR3521251165 SAPPHIRE_PPV_WVR13_SERVER"
    ''' <summary>
    ''' Nothing in this routine branches on a result, so the order of the calls only sets the order
    ''' in which the helpers see the fields. To change the profile, edit the expected numbers in
    ''' place. To cover another field, add one more call naming a member of
    ''' AcadiaR1RegisterList.AcadiaR1.
    ''' </summary>
    Private Sub CheckIR3521251165WVR13Server()
        ' The first block covers device-wide settings. Their names carry no L0_ or L1_ prefix,
        ' though a few still name LOOP_1 or LOOP_2 directly.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VCPU_HIGH_RELEASE_EN, 1, "Set to 1 to prevent ring below GND with OVP crowbar")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VAUX_UV_EN, 1, "Set to 1 if VAUXSENSE is used")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VCC_UV_EN, 1, "Set to 1 to enable")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.FIXED_OVP_THRESH, 0, "Set to 0 for 2.6V OVP")
        ' The 255A maximum named here is the same range that the LOOP_1_READ_IOUT_SCALE note
        ' gives, so the two expectations describe one current range.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IMON_MAX_CODE, 3, "Max IMON current is 255A")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_NO_CML_ON_BUS_SCAN, 1, "set to 1 to prevent CML FLT")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.COMP_PWR_DN_DISABLE, 0, "0 = comparator pwr dwn in PS3")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.GLOBAL_FAULT_EN, 0, "0 = individual loop fault")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.POR_SLEEP_MODE_EN, 0, "Sleep mode not enabled")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.TELEMETRY_BW, 7, "Set Telemetry BW to 104Hz")
        ' 200 decimal is the C8h in the note, so by the note one count is 2W (200 × 2W = 400W).
        ' The SVID_PIN_ALERT_THRESH check further down expects the same 200.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_PWR_IN_MAX, 200, "C8h = 400W")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_1_READ_IOUT_SCALE, 1, "Set to 1 for 0.25A PMBus resolution, 255A range")
        ' Phase-count fields store the count minus one: 0 means one phase and 3 means four, as the
        ' notes on these four checks show. Loop 2 is held to a single phase in both states, while
        ' loop 1 goes from four phases at maximum to one in PS1.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_2_PHASE_ACTIVE_PS1, 0, "1 phase in PS1")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_2_PHASE_ACTIVE_MAX, 0, "1 phase")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE_ACTIVE_PS1, 0, "1 phase in PS1")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE_ACTIVE_MAX, 3, "4 phases for loop1")
        ' Each phase add threshold or delta is given a lone allowed value 0 and a bound pair 4 and
        ' 10. The note reads 0 as disabled and 4 to 10 as 8A to 20A, which makes one count 2A (4 ×
        ' 2A = 8A, 10 × 2A = 20A). The same arguments are used for six loop 1 entries and two loop
        ' 2 entries.
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE1_THRESH, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE2_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE3_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE4_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE5_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE6_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_2_PHASE1_THRESH, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_2_PHASE2_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS3_EXIT_LATENCY, 0, "set to 0 for no delay")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.EN_IOUT_OC_ON_CAT_FAULT, 0, "only set to 1 if CATFLT is enabled and OCP sets CATFLT")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.DELAY_OCP, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.INPUT_CURRENT_SCALE, 0, "Set to 0, only valid with external sense")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IIN_OC_WARN_ON_VRHOT_DISABLE, 0, "Always set to 0")
        ' VRHOT_MODE is expected at 0, which by its note leaves the temperature maximum as the
        ' only VR_HOT source. That ties it to the OT_WARN_LIMIT checks of 100 in both loop blocks.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VRHOT_MODE, 0, "0 = only TEMP MAX asserts VR_HOT")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_HYSTERESIS_EN, 1, "Always set to 1 to enable Hysteresis")
        ' The clock, data and alert half-drive bits and the pad output mode all expect 0. Together
        ' with hysteresis on, they fix one SVID pad configuration.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_CLK_HALF_DRV_EN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_DATA_HALF_DRV_EN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_ALERT_HALF_DRV_EN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_TIMEOUT_VALUE, 6, "Always set to 6")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_AUTO_ALERT, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_POWER_STATE_READ_MODE, 1, "Always set to 1 ")
        ' The note makes this field depend on VR125_MODE_NVM, which is checked a few calls later
        ' with the same expected 1. Changing one expectation without the other breaks the pairing
        ' the note describes.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_DISABLE_PS_IN_DVID, 1, "Always set to 1, VR125_mode_nvm must = 1 also")
        ' IMVP8_MODE 0 and VR13_MODE 1 select the VR13 profile. The slow-slew defaults, VID step
        ' sizes, boot codes and fast slew rates in both loop blocks carry notes that refer to this
        ' mode.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IMVP8_MODE, 0, "Set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VR13_MODE, 1, "Set to 1 for VR13 MODE")
        ' Enabling the loop 2 SVID address pairs with the SVID_LOCAL_ADDR_2 check below, which
        ' expects 1.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VR125_LOOP_2_ADDR_ACTIVE, 1, "Set to 1 for loop2 SVID address active")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VR125_MODE_NVM, 1, "Always set to 1")
        ' This check expects the same 200 (C8h) as SVID_PWR_IN_MAX. The note says the field
        ' reverts to the total input power maximum when enable is low.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_PIN_ALERT_THRESH, 200, "Set to C8h, will default to total_input_power_max on enable low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS3_SLOW_CLK_DISABLE, 0, "Set to 0 to reduce CLK in PS3")
        ' ISENSE shutdown in PS3 is expected disabled (1) while the slow PS3 clock stays allowed
        ' (0 on the disable bit). The two PS3 settings are independent bits with opposite expected
        ' values.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "Set to 1 to avoid ISENSE issues in PS3")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS4_ACK_RESPONSE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS4_ALLOW_LSADC_SHUTDOWN, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS4_DVID_OR_DECAY, 0, "Always set to 0")
        ' Every PS4 control in this group expects 0, PS4_ENABLE included, so no PS4 behaviour is
        ' expected anywhere in the profile.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS4_ENABLE, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS4_ALLOW_SLEEP_MODE, 0, "Always set to 0")
        ' 18770 decimal is 4952h. Split into its two bytes, 49h and 52h, it gives the
        ' two-character code that the note states.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_MFR_ID, 18770, "4952h = ASCII for 'I' and 'R'")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_TIMEOUT_DISABLE, 0, "0 = do not disable PMBUS time out")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_SALERT_DISABLE, 0, "0= SMBALERT# is active")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_PEC_MODE, 0, "0 = automatic mode")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_ALLCALL_ADDR_1, 1, "Set ALLCALL to 0Fh for CPU rail")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_ALLCALL_ADDR_2, 1, "Set ALLCALL to 0Fh for CPU rail")
        ' The local addresses follow the notes: 0 for loop1 and 1 for loop2. Loop 2's address is
        ' only meaningful together with the VR125_LOOP_2_ADDR_ACTIVE check above.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_LOCAL_ADDR_1, 0, "loop1 address = 00h")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_LOCAL_ADDR_2, 1, "loop2 address = 01h")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PWM_EN_ATS_LOOP_2, 0, "0 = normal tri-state PWM output")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PWM_EN_ATS_LOOP_1, 0, "0 = normal tri-state PWM output")
        ' Tri-state boost is expected on (1) for the MOD8, MOD7, MOD6, MOD5 and MOD14 fields.
        ' These are the only module fields checked here.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD8, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD7, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD6, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD5, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD14, 1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_TRI_STATE_1SHOT_DEL, 0, "Set to 0 for 10nS ")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2A_SWCAP_REG_FREQ_SEL, 1, "1= 48MHz regulator")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.DISABLE_OUTPUT, 0, "loop2 and 1 are operational")
        ' EN_DELAY_MODE 1 with EN_DELAY_TIME 0 means, per the notes, that loop2 starts from the
        ' common enable with no added delay.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.EN_DELAY_MODE, 1, "loop2 enabled from common enable")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.EN_DELAY_TIME, 0, "no delay")
        ' By the two notes, these VAUX thresholds count in 1/32 V steps: 144 / 32 = 4.5V to start
        ' and 128 / 32 = 4.0V to stop. The start count is the higher of the two, which leaves 0.5V
        ' of hysteresis.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VAUX_UV_HTH, 144, "4.5V start")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VAUX_UV_LTH, 128, "4.0V stop")
        ' SVID, IMON/SMBALERT/CATFLT and ENABLE inputs expect LVT (1), while VRHOT and VRRDY
        ' expect TTL (0). Each pin group has its own expected level.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_SVID_ALL_LVT_THRESH, 1, "Set to LVT level")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.ENABLE_POC_FLAG, 1, "Enable phase overcurrent flag")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_VRHOT_LVT_THRESH, 0, "Set to TTL")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_VRRDY_LVT_THRESH, 0, "Set to TTL")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH, 1, "Set to LVT level")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_ENABLE_LVT_THRESH, 1, "Set to LVT level")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.FAULT_PIN_POLARITY, 0, "set to 0 for active hignh")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.I2C_USE_ADDR_OFFSET, 1, "Set to 1 to enable offset")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.I2C_ADD_DOUT_HOLD, 0, "set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.I2C_ADD_DIN_HOLD, 1, "Set to 1 for additional hold time")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PACKAGE_CONFIG, 566, "VAUX,PROG,TSEN2,FAULT,FAULT1,SMBALERT,RESETn") '1000110110 = 566
        ' IIN_CONFIG_SELECT 2 picks internal calculation by its note. PI_CAL_CORRECT_EN and
        ' PI_IIN_OUTPUT_AMP_GAIN both expect 0 for that same case, so these three expectations
        ' move together.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PI_CAL_CORRECT_EN, 0, "Set to 0 with internal calculation")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IIN_GAIN_ADJ, 1, "set to gain of 10")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PI_IIN_OUTPUT_AMP_GAIN, 0, "Set to 0 with internal calculation")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IIN_CONFIG_SELECT, 2, "Use internal calculation")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.BCC_TIME, 0, "Set to 0 for Traveler and Voyager PS")

        ' From here the L0_ block begins. Its VBOOT and VID step notes name it loop1, the
        ' four-phase rail with an ICCMAX of 228A.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_RELATIVE_OVP_THRESH_EN, 1, "enable relative threshold")
        ' The relative OVP and UVP thresholds both expect code 7, which the notes read as 400mV on
        ' each side.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_RELATIVE_OVP_THRESH, 7, "set threshold to 400mV")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_RELATIVE_UVP_THRESH_EN, 1, "enable relative threshold")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_RELATIVE_UVP_THRESH, 7, "set threshold to 400mV")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_SLEW_RATE_SLOW_DFLT, 1, "Set to 1 for VR13 MODE")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_TSEN_FAULT_SHUTDOWN, 1, "Shutdown output with TOUT pin high")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_TSEN_FAULT_EN, 1, "Report TOUT high on STATUS_MFR_SPECIFIC [1]")
        ' Control-loop gains and poles are checked against bounds instead of one value, because
        ' the notes describe them as usual ranges.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KP, 30, 39, "Range of usual P setting")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KI, 25, 40, "Range of usual I setting")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KD, 38, 50, "Range of usual D setting")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KPOLE1, 5, 10, "Range of usual kpole 1 setting")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KPOLE2, 6, 11, "Range of usual kpole 2 setting")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_DVID_CAP_UP, 20, 70, "Range of output capacitance")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_DVID_CAP_DOWN, 20, 71, "Range of output capacitance")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_TC_OFFSET, 0, "Set to 0 with RDSON sense")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DIODE_EMU_X2, 0, "Always = 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DIODE_EMU_PW, 3, "Set to 3 for good ripple in DE")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_DIODE_EMU_THRESH, 1, 4, "Usual range ")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DE_OFF_TIME_ADJ, 8, "Set to 8 to adjust for tri-state RC")
        ' The overcurrent fault-limit bounds in the PMBus section of this block are worked out
        ' from this 228A figure. If ICCMAX changes, those bounds must be recomputed.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ICC_MAX, 228, "ICCMAX = 228A for 165W SKU")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DCR_SENSE, 0, "set to 0 for RDSON sense")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SEL_SVID_OR_PMBUS, 0, "Set to 0 for SVID mode")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_LE_TH, 9, 11, "normal range ")
        ' Code 121 fits a VID table with code 1 at 0.5V and 10mV per step: 0.5V + 120 × 0.01V =
        ' 1.7V. This matches the 10mV step that L0_SVID_VID_STEP_SEL selects below.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_VBOOT, 121, "Set to 1.7V for loop1 in VR13")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DVID_ALERT_MODE, 1, "1= alert on DAC, not VOUT")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_IN_DECAY, 1, "1 = alert on DECAY")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_0V, 0, "0 = do not alert on 0V command")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_SLEW_RATE, 1, "1= set alert per slew rate calculation")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_STARTUP, 1, "1 = set alert at end of VBOOT ramp")
        ' Step select 1 gives 10mV here, while the L1_ block expects 0 for 5mV. Each loop's boot
        ' code only gives the voltage in its note under its own step size.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_VID_STEP_SEL, 1, "loop1 = 10mV set for VR13")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_LOCK_VID, 0, "set to 0, will default to 0 on enable low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_VR_READY_0V, 0, "set to 0, will default to 0 on enable low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_VR_SETTLED_AT_0, 1, "Always set to 1")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DVID_SLOW_RAMP_AT_END, 1, "Always set to 1 ")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DVID_BODY_BRAKE_DELAY, 3, "do not want BBrake at end of DVID")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DVID_DELAY, 0, "Always set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_VOUT_MAX, 251, "Will default to FB on enable low")
        ' Fast slew code 3 is read as 25mV/µs for this loop, while the L1_ block expects code 0,
        ' read as 10mV/µs.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_SLEW_RATE_FAST, 3, "set rate to 25mV/usec for loop1 VR13")


        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_FINE_OFFSET, 0, "Set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_VOUT_OFFSET, 0, "Set to 0, will default to 0 with enable low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_EXIT_LATENCY, 15, "maintain HSPBAL for max time")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_REDUCE_DVID_SPEED, 0, "do not alter DVID speed")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_SLEW_RATE_SLOW, 1, "set to 1, will default to 1 with enable low")
        ' 00 is the same integer literal as 0 in Visual Basic; the leading zero has no effect.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_ENTER_LATENCY, 00, "enter HSPBAL as soon as possible")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_AUTO_PS_MODE, 00, "do not enable auto PS")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PS_OVERRIDE, 00, "do not overide PS")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PS_OVERRIDE_VAL, 00, "set overide PS to 0")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_FC_D, 4, 10, "normal range")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_FC_HTH, 10, 14, "normal range")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_FC_SHAPE, 3, 5, "normal range")
        ' A 2A HSPB threshold keeps phase balancing active on this multi-phase loop. The L1_ block
        ' instead expects 31, which its note says disables it for one phase.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_THRESH, 2, "2A threshold")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_ERR_TH, 1, "maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_FREQ_TH, 1, "maximize HSPBAL effectiveness")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_C_COMP_OVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_C_COMP_UVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_EN_OVP_ON_DISABLE, 1, "Enable OVP with ENABLE pin low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_LSPB_EN, 1, "Enable LSPBAL")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_MIN_PULSE_WIDTH, 3, "set min PW to 30nS")
        ' V_LIFT may range from 0 to 11 on this loop, which has a load line. The L1_ block pins it
        ' to exactly 0 because that rail has none.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_V_LIFT, 0, 11, "Normal Range")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_DB_DURATION, 0, 5, "Normal Range")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_LOADLINE_BW, 7, 14, "Normal range")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_FORCE_OFF_TIME, 0, "Do not force off time")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_FC_SLOPE_TH, 1, "Set to min slope")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_INDUCTANCE_RECIPROCAL, 97, 152, "normal range")
        ' By the note, 160 counts are 80A, so one count is 0.5A.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PHASE_CURRENT_LIMIT, 160, "80A phase limit")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PSI_OC_EN, 0, "Start all phase, no OCP fault")
        ' By the note, 15 counts are 30A in PS1, so this limit uses 2A per count, a different
        ' scale from the phase current limit.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PSI_OC_LIMIT, 15, "30A PS1 limit")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_TEMPERATURE_OFFSET, 0, "no offset")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_VMAX_VALUE, 15, "2.55V max")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DUTYC_NOM, 0, "no adjustment")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ISNS_D_GAIN, 0, "no adjustment")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PI_FAULT_EN, 1, "enable phase fault")
        ' 20 to 28 counts read as 5A to 7A, so one count is 0.25A (20 × 0.25A = 5A, 28 × 0.25A =
        ' 7A).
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
        ' 128 is 80h. In the PMBus OPERATION command, that value turns the output on.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_OPERATION, 128, "output on with operation command")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_ON_OFF_CONFIG, 22, "Soft stop enabled")
        ' 24 is 18h. In PMBus VOUT_MODE, the top three bits 000 select linear mode and the low
        ' five bits 11000 are -8 in two's complement. One count is therefore 2^-8 V, about 3.9mV.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        ' Under that exponent, 307 / 256 = 1.199V, the 1.2V in the note.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_COMMAND, 307, "1.2V if in PMBUS mode")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_TRIM, 0, "0 = no trim")
        ' 640 / 256 = 2.5V under the same -8 exponent.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_MAX, 640, "Set to 2.5V")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_MARGIN_HIGH, 0, "Set to 0")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_MARGIN_LOW, 0, "Set to 0")
        ' 59400 is E808h in PMBus LINEAR11 form. The exponent bits 11101 are -3 and the mantissa
        ' is 8, so the value is 8 × 2^-3 = 1.0.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_TRANSITION_RATE, 59400, "only applies to PMBUS mode")
        ' 46 is the load-line setting read as 0.9mOhm. The L1_ block expects 0 here, which matches
        ' its zero V_LIFT and FC_P.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_DROOP, 46, "0.9mOhm LL")
        ' The raw bounds 500 and 800 have a zero exponent in LINEAR11 (top five bits 00000), so
        ' the raw number equals the kHz value.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        ' LINEAR11 with exponent -2 (top bits 11110): 61476 is F024h, mantissa 36, so 36 / 4 = 9V.
        ' 61480 is F028h, mantissa 40, so 40 / 4 = 10V.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VIN_ON, 61476, 61480, "normal turn on is 9V to 10V")
        ' 61474 is F022h, giving 34 / 4 = 8.5V, and 61478 is F026h, giving 38 / 4 = 9.5V. Each
        ' bound sits 0.5V below the matching VIN_ON bound, so turn-off stays under turn-on.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VIN_OFF, 61474, 61478, "normal turn off is 8.5V to 9.5V")
        ' 128 is 80h and sets only bit 7 of the response byte. The overcurrent response of 192
        ' (C0h) sets bit 6 as well.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_OV_FAULT_RESPONSE, 128, "OVP shutdown enabled")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_UV_FAULT_RESPONSE, 128, "UVP shutdown enabled")
        ' LINEAR11 with exponent +1: 2173 is 087Dh, mantissa 125, so 125 × 2 = 250A, about 110% of
        ' 228A. 2179 gives mantissa 131, so 262A, about 115%.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_IOUT_OC_FAULT_LIMIT, 2173, 2179, "110% to 115% of ICCMAX")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_IOUT_OC_FAULT_RESPONSE, 192, "Shut down, 0 retries")
        ' 125 and 100 have a zero LINEAR11 exponent, so they read directly as °C. The warning
        ' limit sits 25°C below the fault limit.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_OT_FAULT_LIMIT, 125, "125C Over Temp shut down")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_OT_WARN_LIMIT, 100, "100C VR_HOT flag")
        ' LINEAR11 with exponent -4 (top bits 11100): 57568 is E0E0h, mantissa 224, so 224 / 16 =
        ' 14V. 57580 is E0ECh, mantissa 236, so 236 / 16 = 14.75V.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VIN_OV_FAULT_LIMIT, 57568, 57580, "14V to 14.7V input OVP limit")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VIN_OV_FAULT_RESPONSE, 128, "VIN OV shut down")


        ' Ensure the below register set is different for loop 1 for a dual rail config

        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_RELATIVE_OVP_THRESH_EN, 1, "enable relative threshold")
        ' The L1_ block repeats the L0_ field list for the single-phase rail. Its notes call this
        ' rail loop2 and VSA.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_RELATIVE_OVP_THRESH, 7, "set threshold to 400mV")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_RELATIVE_UVP_THRESH_EN, 1, "enable relative threshold")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_RELATIVE_UVP_THRESH, 7, "set threshold to 400mV")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_SLEW_RATE_SLOW_DFLT, 1, "Set to 1 for VR13 MODE")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_TSEN_FAULT_SHUTDOWN, 1, "Shutdown output with TOUT pin high")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_TSEN_FAULT_EN, 1, "Report TOUT high on STATUS_MFR_SPECIFIC [1]")
        ' Gain bounds differ from the L0_ block: KP may go down to 26 instead of 30, KD up to 53,
        ' and both pole settings use lower ranges.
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
        ' The L1_CMD_IOUT_OC_FAULT_LIMIT bounds below are derived from this 25A.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ICC_MAX, 25, "ICCMAX = 25A for VSA")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DCR_SENSE, 0, "set to 0 for RDSON sense")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SEL_SVID_OR_PMBUS, 0, "Set to 0 for SVID mode")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_LE_TH, 9, 11, "normal range ")
        ' Code 141 fits a table with code 1 at 0.25V and 5mV per step: 0.25V + 140 × 0.005V =
        ' 0.95V. This depends on the 5mV step select checked just after.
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
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_HSPB_ENTER_LATENCY, 00, "enter HSPBAL as soon as possible")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_AUTO_PS_MODE, 00, "do not enable auto PS")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PS_OVERRIDE, 00, "do not overide PS")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PS_OVERRIDE_VAL, 00, "set overide PS to 0")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_FC_D, 4, 10, "normal range")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_FC_HTH, 10, 14, "normal range")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_FC_SHAPE, 3, 5, "normal range")
        ' Only this block checks FC_P. Its 0 goes with the zero droop and zero V_LIFT expected for
        ' this rail.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_FC_P, 0, "ATA should be disabled for no LL")
        ' 31 disables HSPB here, which by the note suits the single phase that
        ' LOOP_2_PHASE_ACTIVE_MAX 0 sets up.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_HSPB_THRESH, 31, "disable HSBPAL with 1 phase")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_C_COMP_OVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_C_COMP_UVP_EN, 1, "Enable comparator")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_EN_OVP_ON_DISABLE, 1, "Enable OVP with ENABLE pin low")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_LSPB_EN, 1, "Enable LSPBAL")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_MIN_PULSE_WIDTH, 3, "set min PW to 30nS")
        ' Here an exact 0 is expected instead of the 0 to 11 range used for L0_V_LIFT.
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
        ' 00 equals 0, which means no droop.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_DROOP, 00, "0m LL")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VIN_ON, 61476, 61480, "normal turn on is 9V to 10V")
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VIN_OFF, 61474, 61478, "normal turn off is 8.5V to 9.5V")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_OV_FAULT_RESPONSE, 128, "OVP shutdown enabled")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_UV_FAULT_RESPONSE, 128, "UVP shutdown enabled")
        ' LINEAR11 with exponent +1: 2062 gives mantissa 14, so 28A, and 2063 gives mantissa 15,
        ' so 30A. Against the 25A ICCMAX that is 112% to 120%, a much narrower window than the L0_
        ' one.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_IOUT_OC_FAULT_LIMIT, 2062, 2063, "110% to 120% of ICCMAX")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_IOUT_OC_FAULT_RESPONSE, 192, "Shut down, 0 retries")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_OT_FAULT_LIMIT, 125, "125C Over Temp shut down")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_OT_WARN_LIMIT, 100, "100C VR_HOT flag")
        ' This uses the same input OV bounds as the L0_ block, 14V to 14.75V, so both loops are
        ' held to one input limit.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VIN_OV_FAULT_LIMIT, 57568, 57580, "14V to 14.7V input OVP limit")
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VIN_OV_FAULT_RESPONSE, 128, "VIN OV shut down")

    End Sub
#End Region

End Class
