' Checks the configuration of a two-loop Acadia R2 voltage regulator set up for VR13 mode against
' a fixed table of expected register settings. The single method here is a plain list of calls
' into the form's check helpers. Each call names one register field from the
' AcadiaR2RegisterList.AcadiaR2 enumeration, gives what it should hold, and adds a short
' human-readable note. There are three kinds of expectation: an exact value, an inclusive low/high
' band, or "either this value or within this band". The calls are grouped as system configuration,
' PS1 configuration, then Loop 0 and Loop 1 settings. Within each group they run roughly in
' ascending order of the hex address written in the comment above each call.
Partial Public Class AcadiaR2Checker
    Inherits System.Windows.Forms.Form

#Region "IR35217 215W"

    ''' <summary>
    ''' The calls run straight through with no branching, so each one is reached whatever the
    ''' earlier ones found, unless a helper throws. Expected values are written in decimal, while
    ''' the address comments are in hex: for example, 200 for SVID_PWR_IN_MAX is C8h.
    ''' CheckRegisterValue takes a single expected number. CheckRegisterRange takes a lower and an
    ''' upper bound, such as 500 and 800 for switching frequency. CheckValueOrRange takes one
    ''' allowed value and then a band, so the phase thresholds accept 0 or anything from 4 to 10.
    ''' The Loop 0 and Loop 1 blocks mirror each other field by field, but their numbers differ. For
    ''' example, the VOUT_DROOP value is 46 versus 0, and the KP lower bound is 30 versus 26.
    ''' Copying one block over the other therefore changes what is accepted.
    ''' </summary>
    Private Sub CheckIR35215Voyager61165WVR13Server()
        '--- System Configuration Registers ---
        '0xE0h, VCPU_HIGH_RELEASE_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VCPU_HIGH_RELEASE_EN, 1, "Set to 1 to prevent ring below GND with OVP crowbar")

        '0xE5h, VAUX_UV_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VAUX_UV_EN, 1, "Set to 1 if VAUXSENSE is used")

        '0xE5h, VCC_UV_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VCC_UV_EN, 1, "Set to 1 to enable")

        '0xE6h, FIXED_OVP_THRESH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.FIXED_OVP_THRESH, 0, "Set to 0 for 2.6V OVP")

        '0xE6h, IMON_MAX_CODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IMON_MAX_CODE, 3, "Max IMON current is 255A")

        '0xE7h, PMB_NO_CML_ON_BUS_SCAN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_NO_CML_ON_BUS_SCAN, 1, "set to 1 to prevent CML FLT")

        '0xE8h, COMP_PWR_DN_DISABLE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.COMP_PWR_DN_DISABLE, 0, "0 = comparator pwr dwn in PS3")

        '0xE8h, GLOBAL_FAULT_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.GLOBAL_FAULT_EN, 0, "0 = individual loop fault")

        '0xE8h, POR_SLEEP_MODE_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.POR_SLEEP_MODE_EN, 0, "Sleep mode not enabled")

        '0xE9h, TELEMETRY_BW
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.TELEMETRY_BW, 7, "Set Telemetry BW to 104Hz")

        '0xEDh, SVID_PWR_IN_MAX,
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_PWR_IN_MAX, 200, "C8h = 400W")

        '0xEDh, LOOP_1_READ_IOUT_SCALE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_1_READ_IOUT_SCALE, 1, "Set to 1 for 0.25A PMBus resolution, 255A range")

        '0xF1h, LOOP_2_PHASE_ACTIVE_PS1
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_2_PHASE_ACTIVE_PS1, 0, "1 phase in PS1")

        '0xF1h, LOOP_2_PHASE_ACTIVE_MAX
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_2_PHASE_ACTIVE_MAX, 0, "1 phase")

        '0xF4h, LOOP_1_PHASE_ACTIVE_PS1
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE_ACTIVE_PS1, 0, "1 phase in PS1")

        '0xF4h, LOOP_1_PHASE_ACTIVE_MAX
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE_ACTIVE_MAX, 5, "6 phases for loop1")

        '0xF6h, LOOP_1_PHASE1_THRESH
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE1_THRESH, 0, 4, 10, "disable or 8A to 20A add threshold")
        '0xF6h, LOOP_1_PHASE2_DELTA
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE2_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        '0xF6h, LOOP_1_PHASE3_DELTA
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE3_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        '0xF6h, LOOP_1_PHASE4_DELTA
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE4_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        '0xF6h, LOOP_1_PHASE5_DELTA
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE5_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        '0xF6h, LOOP_1_PHASE6_DELTA
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_1_PHASE6_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")

        '0xF7h, LOOP_2_PHASE1_THRESH
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_2_PHASE1_THRESH, 0, 4, 10, "disable or 8A to 20A add threshold")
        '0xF7h, LOOP_2_PHASE2_DELTA
        CheckValueOrRange(AcadiaR2RegisterList.AcadiaR2.LOOP_2_PHASE2_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")

        '0xF8h, PS3_EXIT_LATENCY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS3_EXIT_LATENCY, 0, "set to 0 for no delay")

        '0xFAh, EN_IOUT_OC_ON_CAT_FAULT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.EN_IOUT_OC_ON_CAT_FAULT, 0, "only set to 1 if CATFLT is enabled and OCP sets CATFLT")

        '0xFAh, DELAY_OCP
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.DELAY_OCP, 0, "Always set to 0")

        '0xFAh, INPUT_CURRENT_SCALE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.INPUT_CURRENT_SCALE, 0, "Set to 0, only valid with external sense")

        '0xFAh, IIN_OC_WARN_ON_VRHOT_DISABLE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IIN_OC_WARN_ON_VRHOT_DISABLE, 0, "Always set to 0")

        '0xFAh, VRHOT_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VRHOT_MODE, 0, "0 = only TEMP MAX asserts VR_HOT")

        '0xFBh, SVID_HYSTERESIS_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_HYSTERESIS_EN, 1, "Always set to 1 to enable Hysteresis")

        '0xFBh, SVID_CLK_HALF_DRV_EN,
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_CLK_HALF_DRV_EN, 0, "Always set to 0")

        '0xFBh, SVID_DATA_HALF_DRV_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_DATA_HALF_DRV_EN, 0, "Always set to 0")

        '0xFBh, SVID_ALERT_HALF_DRV_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_ALERT_HALF_DRV_EN, 0, "Always set to 0")

        '0xFBh, D2P_SVID_PAD_OUTPUT_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")

        '0xFBh, SVID_TIMEOUT_VALUE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_TIMEOUT_VALUE, 6, "Always set to 6")

        '0xFDh, SVID_AUTO_ALERT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_AUTO_ALERT, 0, "Always set to 0")

        '0xFDh, SVID_POWER_STATE_READ_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_POWER_STATE_READ_MODE, 1, "Always set to 1 ")

        '0xFDh, SVID_DISABLE_PS_IN_DVID
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_DISABLE_PS_IN_DVID, 1, "Always set to 1, VR125_mode_nvm must = 1 also")

        '0xFDh, IMVP8_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IMVP8_MODE, 0, "Set to 0")

        '0xFDh, VR13_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VR13_MODE, 1, "Set to 1 for VR13 MODE")

        '0xFDh, VR125_LOOP_2_ADDR_ACTIVE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VR125_LOOP_2_ADDR_ACTIVE, 1, "Set to 1 for loop2 SVID address active")

        '0xFDh, VR125_MODE_NVM
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VR125_MODE_NVM, 1, "Always set to 1")

        '0xFDh, SVID_PIN_ALERT_THRESH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_PIN_ALERT_THRESH, 200, "Set to C8h, will default to total_input_power_max on enable low")

        '0xFEh, PS3_SLOW_CLK_DISABLE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS3_SLOW_CLK_DISABLE, 0, "Set to 0 to reduce CLK in PS3")

        '0xFEh, PS3_ISENSE_SHUTDOWN_DISABLE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "Set to 1 to avoid ISENSE issues in PS3")

        '0xFEh, PS4_ACK_RESPONSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_ACK_RESPONSE, 0, "Always set to 0")

        '0xFEh, PS4_ALLOW_LSADC_SHUTDOWN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_ALLOW_LSADC_SHUTDOWN, 0, "Always set to 0")

        '0xFEh, PS4_DVID_OR_DECAY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_DVID_OR_DECAY, 0, "Always set to 0")

        '0xFEh, PS4_ENABLE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_ENABLE, 0, "Always set to 0")

        '0xFEh, PS4_ALLOW_SLEEP_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PS4_ALLOW_SLEEP_MODE, 0, "Always set to 0")

        '0xFFh, PMB_MFR_ID
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_MFR_ID, 18770, "4952h = ASCII for 'I' and 'R'")

        '0xFFh, PMB_TIMEOUT_DISABLE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_TIMEOUT_DISABLE, 0, "0 = do not disable PMBUS time out")

        '0xFFh, PMB_SALERT_DISABLE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_SALERT_DISABLE, 0, "0= SMBALERT# is active")

        '0xFFh, PMB_PEC_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_PEC_MODE, 0, "0 = automatic mode")

        '--- PS1 Configuration Registers ---
        '0x100h, SVID_ALLCALL_ADDR_1
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_ALLCALL_ADDR_1, 1, "Set ALLCALL to 0Fh for CPU rail")

        '0x100h, SVID_ALLCALL_ADDR_2
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_ALLCALL_ADDR_2, 1, "Set ALLCALL to 0Fh for CPU rail")

        '0x100h, SVID_LOCAL_ADDR_1
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_LOCAL_ADDR_1, 0, "loop1 address = 00h")

        '0x100h, SVID_LOCAL_ADDR_2
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.SVID_LOCAL_ADDR_2, 1, "loop2 address = 01h")

        '0x101h, PWM_EN_ATS_LOOP_2
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PWM_EN_ATS_LOOP_2, 0, "0 = normal tri-state PWM output")

        '0x101h, PWM_EN_ATS_LOOP_1
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PWM_EN_ATS_LOOP_1, 0, "0 = normal tri-state PWM output")

        '0x107h, D2P_PWM_EN_TRI_STATE_BOOST_MOD8
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD8, 1, "Set to 1 to enable tri-state boost")

        '0x107h, D2P_PWM_EN_TRI_STATE_BOOST_MOD7
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD7, 1, "Set to 1 to enable tri-state boost")

        '0x107h, D2P_PWM_EN_TRI_STATE_BOOST_MOD6
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD6, 1, "Set to 1 to enable tri-state boost")

        '0x107h, D2P_PWM_EN_TRI_STATE_BOOST_MOD5
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD5, 1, "Set to 1 to enable tri-state boost")

        '0x107h, D2P_PWM_EN_TRI_STATE_BOOST_MOD14
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_EN_TRI_STATE_BOOST_MOD14, 1, "Set to 1 to enable tri-state boost")

        '0x107h, D2P_PWM_TRI_STATE_1SHOT_DEL
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_PWM_TRI_STATE_1SHOT_DEL, 0, "Set to 0 for 10nS ")

        '0x158h, D2A_SWCAP_REG_FREQ_SEL
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2A_SWCAP_REG_FREQ_SEL, 1, "1= 48MHz regulator")

        '0x159h, DISABLE_OUTPUT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.DISABLE_OUTPUT, 0, "loop2 and 1 are operational")

        '0x159h, EN_DELAY_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.EN_DELAY_MODE, 1, "loop2 enabled from common enable")

        '0x159h, EN_DELAY_TIME
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.EN_DELAY_TIME, 0, "no delay")

        '0x160h, VAUX_UV_HTH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VAUX_UV_HTH, 144, "4.5V start")

        '0x160h, VAUX_UV_LTH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.VAUX_UV_LTH, 128, "4.0V stop")

        '0x22Ch, D2P_SVID_ALL_LVT_THRESH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_SVID_ALL_LVT_THRESH, 1, "Set to LVT level")

        '0x22Ch, ENABLE_POC_FLAG
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.ENABLE_POC_FLAG, 1, "Enable phase overcurrent flag")

        '0x22Ch, D2P_VRHOT_LVT_THRESH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_VRHOT_LVT_THRESH, 0, "Set to TTL")

        '0x22Ch, D2P_VRRDY_LVT_THRESH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_VRRDY_LVT_THRESH, 0, "Set to TTL")

        '0x22Ch, D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH, 1, "Set to LVT level")

        '0x22Ch, D2P_ENABLE_LVT_THRESH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.D2P_ENABLE_LVT_THRESH, 1, "Set to LVT level")

        '0x22Ch, FAULT_PIN_POLARITY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.FAULT_PIN_POLARITY, 0, "set to 0 for active hignh")

        '0x22Ch, I2C_USE_ADDR_OFFSET
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.I2C_USE_ADDR_OFFSET, 1, "Set to 1 to enable offset")

        '0x22Ch, I2C_ADD_DOUT_HOLD
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.I2C_ADD_DOUT_HOLD, 0, "set to 0")

        '0x22Ch, I2C_ADD_DIN_HOLD
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.I2C_ADD_DIN_HOLD, 1, "Set to 1 for additional hold time")

        '0x230, PACKAGE_CONFIG
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PACKAGE_CONFIG, 261, "VAUX, TSEN2, PROG, ID, IMON, SMBALERT")

        '0x236h, PI_CAL_CORRECT_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PI_CAL_CORRECT_EN, 0, "Set to 0 with internal calculation")

        '0x237h, IIN_GAIN_ADJ
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IIN_GAIN_ADJ, 1, "set to gain of 10")

        '0x237h, PI_IIN_OUTPUT_AMP_GAIN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PI_IIN_OUTPUT_AMP_GAIN, 0, "Set to 0 with internal calculation")

        '0x237h, IIN_CONFIG_SELECT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.IIN_CONFIG_SELECT, 2, "Use internal calculation")

        '0x360, BCC_TIME
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.BCC_TIME, 0, "Set to 0 for Traveler and Voyager PS")

        '--- Loop (PS1) Configuration Registers ---
        'Loop0
        '0x1200h, L0_RELATIVE_OVP_THRESH_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_OVP_THRESH_EN, 1, "enable relative threshold")

        '0x1200h, L0_RELATIVE_OVP_THRESH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_OVP_THRESH, 7, "set threshold to 400mV")

        '0x1200h, L0_RELATIVE_UVP_THRESH_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_UVP_THRESH_EN, 1, "enable relative threshold")

        '0x1200h, L0_RELATIVE_UVP_THRESH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_RELATIVE_UVP_THRESH, 7, "set threshold to 400mV")

        '0x1203h, L0_SVID_SLEW_RATE_SLOW_DFLT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_SLEW_RATE_SLOW_DFLT, 1, "Set to 1 for VR13 MODE")

        '0x1203h, L0_TSEN_FAULT_SHUTDOWN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_TSEN_FAULT_SHUTDOWN, 1, "Shutdown output with TOUT pin high")

        '0x1203h, L0_TSEN_FAULT_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_TSEN_FAULT_EN, 1, "Report TOUT high on STATUS_MFR_SPECIFIC [1]")

        '0x1204h, L0_KP
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KP, 30, 39, "Range of usual P setting")

        '0x1204h, L0_KI
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KI, 25, 40, "Range of usual I setting")

        '0x1204h, L0_KD
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KD, 38, 50, "Range of usual D setting")

        '0x1205h, L0_KPOLE1
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KPOLE1, 5, 10, "Range of usual kpole 1 setting")

        '0x1205h, L0_KPOLE2
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_KPOLE2, 6, 11, "Range of usual kpole 2 setting")

        '0x1211h, L0_DVID_CAP_UP
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_DVID_CAP_UP, 20, 70, "Range of output capacitance")

        '0x1211h, L0_DVID_CAP_DOWN
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_DVID_CAP_DOWN, 20, 71, "Range of output capacitance")

        '0x1219h, L0_TC_OFFSET
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_TC_OFFSET, 0, "Set to 0 with RDSON sense")

        '0x1250h, L0_DIODE_EMU_X2
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DIODE_EMU_X2, 0, "Always = 0")

        '0x1250h, L0_DIODE_EMU_PW
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DIODE_EMU_PW, 3, "Set to 3 for good ripple in DE")

        '0x1250h, L0_DIODE_EMU_THRESH
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_DIODE_EMU_THRESH, 1, 4, "Usual range ")

        '0x1254h, L0_DE_OFF_TIME_ADJ
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DE_OFF_TIME_ADJ, 8, "Set to 8 to adjust for tri-state RC")

        '0x12A7h, L0_ICC_MAX
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_ICC_MAX, 9, 255, "ICCMAX = 228A for 165W SKU and ICCMAX Range is 9-255 A")

        '0x129Ch, L0_DCR_SENSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DCR_SENSE, 0, "set to 0 for RDSON sense")

        '0x12E1h, L0_SEL_SVID_OR_PMBUS
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SEL_SVID_OR_PMBUS, 0, "Set to 0 for SVID mode")

        '0x12E2h, L0_LE_TH
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_LE_TH, 9, 11, "normal range ")

        '0x12E4h, L0_SVID_VBOOT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VBOOT, 121, "Set to 1.7V for loop1 in VR13")

        '0x12E5h, L0_DVID_ALERT_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DVID_ALERT_MODE, 1, "1= alert on DAC, not VOUT")

        '0x12E5h, L0_SVID_ALERT_IN_DECAY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_ALERT_IN_DECAY, 1, "1 = alert on DECAY")

        '0x12E5h, L0_SVID_ALERT_ON_0V
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_ALERT_ON_0V, 0, "0 = do not alert on 0V command")

        '0x12E5h, L0_SVID_ALERT_ON_SLEW_RATE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_ALERT_ON_SLEW_RATE, 1, "1= set alert per slew rate calculation")

        '0x12E5h, L0_SVID_ALERT_ON_STARTUP
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_ALERT_ON_STARTUP, 1, "1 = set alert at end of VBOOT ramp")

        '0x12E6h, L0_SVID_VID_STEP_SEL
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VID_STEP_SEL, 1, "loop1 = 10mV set for VR13")

        '0x12E6h, L0_SVID_LOCK_VID
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_LOCK_VID, 0, "set to 0, will default to 0 on enable low")

        '0x12E6h, L0_SVID_VR_READY_0V
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VR_READY_0V, 0, "set to 0, will default to 0 on enable low")

        '0x12E6h, L0_VR_SETTLED_AT_0
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_VR_SETTLED_AT_0, 1, "Always set to 1")

        '0x12E6h, L0_DVID_SLOW_RAMP_AT_END
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DVID_SLOW_RAMP_AT_END, 1, "Always set to 1 ")

        '0x12E6h, L0_DVID_BODY_BRAKE_DELAY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DVID_BODY_BRAKE_DELAY, 3, "do not want BBrake at end of DVID")

        '0x12E6h, L0_DVID_DELAY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DVID_DELAY, 0, "Always set to 0")

        '0x12E8h, L0_SVID_VOUT_MAX
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VOUT_MAX, 251, "Will default to FB on enable low")

        '0x12E8h, L0_SVID_SLEW_RATE_FAST
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_SLEW_RATE_FAST, 3, "set rate to 25mV/usec for loop1 VR13")

        '0x12E8h, L0_SVID_FINE_OFFSET
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_FINE_OFFSET, 15, "Set to 0")

        '0x12E8h, L0_SVID_VOUT_OFFSET
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_VOUT_OFFSET, 0, "Set to 0, will default to 0 with enable low")

        '0x12E9h, L0_HSPB_EXIT_LATENCY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_EXIT_LATENCY, 15, "maintain HSPBAL for max time")

        '0x12E9h, L0_REDUCE_DVID_SPEED
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_REDUCE_DVID_SPEED, 0, "do not alter DVID speed")

        '0x12E9h, L0_SVID_SLEW_RATE_SLOW
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_SVID_SLEW_RATE_SLOW, 1, "set to 1, will default to 1 with enable low")

        '0x12EBh, L0_HSPB_ENTER_LATENCY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_ENTER_LATENCY, 0, "enter HSPBAL as soon as possible")

        '0x12EBh, L0_AUTO_PS_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_AUTO_PS_MODE, 0, "do not enable auto PS")

        '0x12EBh, L0_PS_OVERRIDE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PS_OVERRIDE, 0, "do not overide PS")

        '0x12EBh, L0_PS_OVERRIDE_VAL
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PS_OVERRIDE_VAL, 0, "set overide PS to 0")

        '0x12EDh, L0_FC_D
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_FC_D, 4, 10, "normal range")

        '0x12EDh, L0_FC_HTH
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_FC_HTH, 10, 14, "normal range")

        '0x12EDh, L0_FC_SHAPE
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_FC_SHAPE, 3, 5, "normal range")

        '0x12EFh, L0_HSPB_THRESH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_THRESH, 2, "2A threshold")

        '0x12EFh, L0_HSPB_ERR_TH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_ERR_TH, 1, "maximize HSPBAL effectiveness")

        '0x12EFh, L0_HSPB_FREQ_TH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_HSPB_FREQ_TH, 1, "maximize HSPBAL effectiveness")

        '0x12F1h, L0_C_COMP_OVP_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_C_COMP_OVP_EN, 1, "Enable comparator")

        '0x12F1h, L0_C_COMP_UVP_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_C_COMP_UVP_EN, 1, "Enable comparator")

        '0x12F1h, L0_EN_OVP_ON_DISABLE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_EN_OVP_ON_DISABLE, 1, "Enable OVP with ENABLE pin low")

        '0x12F1h, L0_LSPB_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_LSPB_EN, 1, "Enable LSPBAL")

        '0x12F1h, L0_MIN_PULSE_WIDTH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_MIN_PULSE_WIDTH, 3, "set min PW to 30nS")

        '0x12F2h, L0_V_LIFT
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_V_LIFT, 0, 11, "Normal Range")

        '0x12F2h, L0_DB_DURATION
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_DB_DURATION, 0, 5, "Normal Range")

        '0x12F2h, L0_LOADLINE_BW
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_LOADLINE_BW, 7, 14, "Normal range")

        '0x12F3h, L0_FC_SLOPE_TH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_FC_SLOPE_TH, 1, "Set to min slope")

        '0x12F7h, L0_INDUCTANCE_RECIPROCAL
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_INDUCTANCE_RECIPROCAL, 97, 152, "normal range")

        '0x12F8h, L0_PHASE_CURRENT_LIMIT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PHASE_CURRENT_LIMIT, 160, "80A phase limit")

        '0x12FBh, L0_PSI_OC_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PSI_OC_EN, 0, "Start all phase, no OCP fault")

        '0x12FBh, L0_PSI_OC_LIMIT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PSI_OC_LIMIT, 15, "30A PS1 limit")

        '0x12FEh, L0_TEMPERATURE_OFFSET
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_TEMPERATURE_OFFSET, 0, "no offset")

        '0x12FEh, L0_VMAX_VALUE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_VMAX_VALUE, 15, "2.55V max")

        '0x12FEh, L0_DUTYC_NOM
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DUTYC_NOM, 0, "no adjustment")

        '0x12FEh, L0_ISNS_D_GAIN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISNS_D_GAIN, 0, "no adjustment")

        '0x1300h, L0_PI_FAULT_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PI_FAULT_EN, 1, "enable phase fault")

        '0x1307h, L0_INDUCTOR_NI_THRESH
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_INDUCTOR_NI_THRESH, 20, 28, "normally 5A to 7A")

        '0x130Ah, L0_VAUX_B1
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_VAUX_B1, 0, "no adjustment")

        '0x130Ah, L0_ISNS_VAUX_GAIN1
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISNS_VAUX_GAIN1, 0, "no adjustment")

        '0x130Bh, L0_VAUX_B2
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_VAUX_B2, 0, "no adjustment")

        '0x130Bh, L0_ISNS_VAUX_GAIN2
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISNS_VAUX_GAIN2, 0, "no adjustment")

        '0x130Dh, L0_BBRK_FREQ_TH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_BBRK_FREQ_TH, 3, "469KHz")

        '0x1311h, L0_ISYN_P
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISYN_P, 6, "normal setting")

        '0x1311h, L0_ISYN_IG_WINDOW
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISYN_IG_WINDOW, 0, "normal setting")

        '0x1311h, L0_ISYN_I
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_ISYN_I, 1, "normal setting")

        '0x1315h, L0_IOUT_CALC_METHOD
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_IOUT_CALC_METHOD, 0, "measured except short off times")

        '0x1317h, L0_PWM_NEG_DLY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PWM_NEG_DLY, 0, "10nS falling edge delay")

        '0x1317h, L0_DR_BLADE_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_DR_BLADE_MODE, 0, "only set to 1 with DR_BLADE PS")

        '0x1317h, L0_PWM_POS_DLY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_PWM_POS_DLY, 2, "set to 40nS delay")

        '0x1400h, L0_CMD_OPERATION
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_OPERATION, 128, "output on with operation command")

        '0x1401h, L0_CMD_ON_OFF_CONFIG
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_ON_OFF_CONFIG, 22, "Soft stop enabled")

        '0x1401h, L0_CMD_VOUT_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")

        '0x1402h, L0_CMD_VOUT_COMMAND
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_COMMAND, 307, "1.2V if in PMBUS mode")

        '0x1403h, L0_CMD_VOUT_TRIM
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_TRIM, 0, "0 = no trim")

        '0x1404h, L0_CMD_VOUT_MAX
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_MAX, 640, "Set to 2.5V")

        '0x1405h, L0_CMD_VOUT_MARGIN_HIGH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_MARGIN_HIGH, 0, "Set to 0")

        '0x1406h, L0_CMD_VOUT_MARGIN_LOW
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_MARGIN_LOW, 0, "Set to 0")

        '0x1408h, L0_CMD_VOUT_TRANSITION_RATE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_TRANSITION_RATE, 59400, "only applies to PMBUS mode")

        '0x1409h, L0_CMD_VOUT_DROOP
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_DROOP, 46, "0.9mOhm LL")

        '0x140Ah, L0_CMD_FREQUENCY_SWITCH
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")

        '0x140Bh, L0_CMD_VIN_ON
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VIN_ON, 61476, 61480, "normal turn on is 9V to 10V")

        '0x140Ch, L0_CMD_VIN_OFF
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VIN_OFF, 61474, 61478, "normal turn off is 8.5V to 9.5V")

        '0x1410h, L0_CMD_VOUT_OV_FAULT_RESPONSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_OV_FAULT_RESPONSE, 128, "OVP shutdown enabled")

        '0x1411h, L0_CMD_VOUT_UV_FAULT_RESPONSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VOUT_UV_FAULT_RESPONSE, 128, "UVP shutdown enabled")

        '0x1412h, L0_CMD_IOUT_OC_FAULT_LIMIT
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_IOUT_OC_FAULT_LIMIT, 2173, 2179, "110% to 115% of ICCMAX")

        '0x1413h, L0_CMD_IOUT_OC_FAULT_RESPONSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_IOUT_OC_FAULT_RESPONSE, 192, "Shut down, 0 retries")

        '0x1420h, L0_CMD_OT_FAULT_LIMIT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_OT_FAULT_LIMIT, 125, "125C Over Temp shut down")

        '0x1420h, L0_CMD_OT_FAULT_RESPONSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")

        '0x1421h, L0_CMD_OT_WARN_LIMIT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_OT_WARN_LIMIT, 100, "100C VR_HOT flag")

        '0x1440h, L0_CMD_VIN_OV_FAULT_LIMIT
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VIN_OV_FAULT_LIMIT, 57568, 57580, "14V to 14.7V input OVP limit")

        '0x1441h, L0_CMD_VIN_OV_FAULT_RESPONSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L0_CMD_VIN_OV_FAULT_RESPONSE, 128, "VIN OV shut down")

        'Loop1
        '0x1600h, L1_RELATIVE_OVP_THRESH_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_OVP_THRESH_EN, 1, "enable relative threshold")

        '0x1600h, L1_RELATIVE_OVP_THRESH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_OVP_THRESH, 7, "set threshold to 400mV")

        '0x1600h, L1_RELATIVE_UVP_THRESH_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_UVP_THRESH_EN, 1, "enable relative threshold")

        '0x1600h, L1_RELATIVE_UVP_THRESH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_RELATIVE_UVP_THRESH, 7, "set threshold to 400mV")

        '0x1603h, L1_SVID_SLEW_RATE_SLOW_DFLT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_SLEW_RATE_SLOW_DFLT, 1, "Set to 1 for VR13 MODE")

        '0x1603h, L1_TSEN_FAULT_SHUTDOWN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_TSEN_FAULT_SHUTDOWN, 1, "Shutdown output with TOUT pin high")

        '0x1603h, L1_TSEN_FAULT_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_TSEN_FAULT_EN, 1, "Report TOUT high on STATUS_MFR_SPECIFIC [1]")

        '0x1604h, L1_KP
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KP, 26, 39, "Range of usual P setting")

        '0x1604h, L1_KI
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KI, 25, 40, "Range of usual I setting")

        '0x1604h, L1_KD
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KD, 38, 53, "Range of usual D setting")

        '0x1605h, L1_KPOLE1
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KPOLE1, 2, 5, "Range of usual kpole 1 setting")

        '0x1605h, L1_KPOLE2
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_KPOLE2, 2, 6, "Range of usual kpole 2 setting")

        '0x1619h, L1_TC_OFFSET
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_TC_OFFSET, 0, "Set to 0 with RDSON sense")

        '0x1650h, L1_DIODE_EMU_X2
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DIODE_EMU_X2, 0, "Always = 0")

        '0x1650h, L1_DIODE_EMU_PW
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DIODE_EMU_PW, 3, "Set to 3 for good ripple in DE")

        '0x1650h, L1_DIODE_EMU_THRESH
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_DIODE_EMU_THRESH, 1, 4, "Usual range ")

        '0x1654h, L1_DE_OFF_TIME_ADJ
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DE_OFF_TIME_ADJ, 8, "Set to 8 to adjust for tri-state RC")

        '0x16A7h, L1_ICC_MAX
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_ICC_MAX, 9, 255, "ICCMAX = 25A for VSA and ICCMAX Range is 9-255 A")

        '0x169Ch, L1_DCR_SENSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DCR_SENSE, 0, "set to 0 for RDSON sense")

        '0x16E1h, L1_SEL_SVID_OR_PMBUS
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SEL_SVID_OR_PMBUS, 0, "Set to 0 for SVID mode")

        '0x16E2h, L1_LE_TH
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_LE_TH, 9, 11, "normal range ")

        '0x16E4h, L1_SVID_VBOOT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_VBOOT, 141, "Set to 0.95V for loop2 (VSA)")

        '0x16E5h, L1_DVID_ALERT_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DVID_ALERT_MODE, 1, "1= alert on DAC, not VOUT")

        '0x16E5h, L1_SVID_ALERT_IN_DECAY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_ALERT_IN_DECAY, 1, "1 = alert on DECAY")

        '0x16E5h, L1_SVID_ALERT_ON_0V
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_ALERT_ON_0V, 0, "0 = do not alert on 0V command")

        '0x16E5h, L1_SVID_ALERT_ON_SLEW_RATE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_ALERT_ON_SLEW_RATE, 1, "1= set alert per slew rate calculation")

        '0x16E5h, L1_SVID_ALERT_ON_STARTUP
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_ALERT_ON_STARTUP, 1, "1 = set alert at end of VBOOT ramp")

        '0x16E6h, L1_SVID_VID_STEP_SEL
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_VID_STEP_SEL, 0, "loop2 = 5mV set for VR13")

        '0x16E6h, L1_SVID_LOCK_VID
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_LOCK_VID, 0, "set to 0, will default to 0 on enable low")

        '0x16E6h, L1_SVID_VR_READY_0V
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_VR_READY_0V, 0, "set to 0, will default to 0 on enable low")

        '0x16E6h, L1_VR_SETTLED_AT_0
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_VR_SETTLED_AT_0, 1, "Always set to 1")

        '0x16E6h, L1_DVID_SLOW_RAMP_AT_END
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DVID_SLOW_RAMP_AT_END, 1, "Always set to 1 ")

        '0x16E6h, L1_DVID_BODY_BRAKE_DELAY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DVID_BODY_BRAKE_DELAY, 3, "do not want BBrake at end of DVID")

        '0x16E6h, L1_DVID_DELAY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DVID_DELAY, 0, "Always set to 0")

        '0x16E8h, L1_SVID_VOUT_MAX
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_VOUT_MAX, 251, "Will default to FB on enable low")

        '0x16E8h, L1_SVID_SLEW_RATE_FAST
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_SLEW_RATE_FAST, 0, "set rate to 10mV/usec for loop2 VR13")

        '0x16E8h, L1_SVID_FINE_OFFSET
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_FINE_OFFSET, 15, "Set to 0")

        '0x16E8h, L1_SVID_VOUT_OFFSET
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_VOUT_OFFSET, 0, "Set to 0, will default to 0 with enable low")

        '0x16E9h, L1_HSPB_EXIT_LATENCY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_HSPB_EXIT_LATENCY, 15, "maintain HSPBAL for max time")

        '0x16E9h, L1_REDUCE_DVID_SPEED
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_REDUCE_DVID_SPEED, 0, "do not alter DVID speed")

        '0x16E9h, L1_SVID_SLEW_RATE_SLOW
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_SVID_SLEW_RATE_SLOW, 1, "set to 1, will default to 1 with enable low")

        '0x16EBh, L1_HSPB_ENTER_LATENCY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_HSPB_ENTER_LATENCY, 0, "enter HSPBAL as soon as possible")

        '0x16EBh, L1_AUTO_PS_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_AUTO_PS_MODE, 0, "do not enable auto PS")

        '0x16EBh, L1_PS_OVERRIDE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PS_OVERRIDE, 0, "do not overide PS")

        '0x16EBh, L1_PS_OVERRIDE_VAL
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PS_OVERRIDE_VAL, 0, "set overide PS to 0")

        '0x16EDh, L1_FC_D
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_FC_D, 4, 10, "normal range")

        '0x16EDh, L1_FC_HTH
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_FC_HTH, 10, 14, "normal range")

        '0x16EDh, L1_FC_SHAPE
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_FC_SHAPE, 3, 5, "normal range")

        '0x16EEh, L1_FC_P
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_FC_P, 0, "ATA should be disabled for no LL")

        '0x16EFh, L1_HSPB_THRESH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_HSPB_THRESH, 31, "disable HSBPAL with 1 phase")

        '0x16F1h, L1_C_COMP_OVP_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_C_COMP_OVP_EN, 1, "Enable comparator")

        '0x16F1h, L1_C_COMP_UVP_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_C_COMP_UVP_EN, 1, "Enable comparator")

        '0x16F1h, L1_EN_OVP_ON_DISABLE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_EN_OVP_ON_DISABLE, 1, "Enable OVP with ENABLE pin low")

        '0x16F1h, L1_LSPB_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_LSPB_EN, 1, "Enable LSPBAL")

        '0x16F1h, L1_MIN_PULSE_WIDTH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_MIN_PULSE_WIDTH, 3, "set min PW to 30nS")

        '0x16F2h, L1_V_LIFT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_V_LIFT, 0, "no load line")

        '0x16F2h, L1_LOADLINE_BW
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_LOADLINE_BW, 7, 14, "Normal range")

        '0x16F3h, L1_FC_SLOPE_TH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_FC_SLOPE_TH, 1, "Set to min slope")

        '0x16F7h, L1_INDUCTANCE_RECIPROCAL
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_INDUCTANCE_RECIPROCAL, 97, 152, "normal range")

        '0x16F8h, L1_PHASE_CURRENT_LIMIT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PHASE_CURRENT_LIMIT, 160, "80A phase limit")

        '0x16FBh, L1_PSI_OC_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PSI_OC_EN, 0, "Start all phase, no OCP fault")

        '0x16FBh, L1_PSI_OC_LIMIT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PSI_OC_LIMIT, 15, "30A PS1 limit")

        '0x16FEh, L1_TEMPERATURE_OFFSET
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_TEMPERATURE_OFFSET, 0, "no offset")

        '0x16FEh, L1_VMAX_VALUE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_VMAX_VALUE, 15, "2.55V max")

        '0x16FEh, L1_DUTYC_NOM
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DUTYC_NOM, 0, "no adjustment")

        '0x16FEh, L1_ISNS_D_GAIN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_ISNS_D_GAIN, 0, "no adjustment")

        '0x1700h, L1_PI_FAULT_EN
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PI_FAULT_EN, 1, "enable phase fault")

        '0x1707h, L1_INDUCTOR_NI_THRESH
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_INDUCTOR_NI_THRESH, 20, 28, "normally 5A to 7A")

        '0x170Ah, L1_VAUX_B1
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_VAUX_B1, 0, "no adjustment")

        '0x170Ah, L1_ISNS_VAUX_GAIN1
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_ISNS_VAUX_GAIN1, 0, "no adjustment")

        '0x170Bh, L1_VAUX_B2
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_VAUX_B2, 0, "no adjustment")

        '0x170Bh, L1_ISNS_VAUX_GAIN2
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_ISNS_VAUX_GAIN2, 0, "no adjustment")

        '0x170Dh, L1_BBRK_FREQ_TH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_BBRK_FREQ_TH, 3, "469KHz")

        '0x1711h, L1_ISYN_P
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_ISYN_P, 6, "normal setting")

        '0x1711h, L1_ISYN_IG_WINDOW
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_ISYN_IG_WINDOW, 0, "normal setting")

        '0x1711h, L1_ISYN_I
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_ISYN_I, 1, "normal setting")

        '0x1715h, L1_IOUT_CALC_METHOD
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_IOUT_CALC_METHOD, 0, "measured except short off times")

        '0x1717h, L1_PWM_NEG_DLY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PWM_NEG_DLY, 0, "10nS falling edge delay")

        '0x1717h, L1_DR_BLADE_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_DR_BLADE_MODE, 0, "only set to 1 with DR_BLADE PS")

        '0x1717h, L1_PWM_POS_DLY
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_PWM_POS_DLY, 2, "set to 40nS delay")

        '0x1800h, L1_CMD_OPERATION
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_OPERATION, 128, "output on with operation command")

        '0x1801h, L1_CMD_ON_OFF_CONFIG
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_ON_OFF_CONFIG, 22, "Soft stop enabled")

        '0x1801h, L1_CMD_VOUT_MODE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")

        '0x1802h, L1_CMD_VOUT_COMMAND
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_COMMAND, 307, "1.2V if in PMBUS mode")

        '0x1803h, L1_CMD_VOUT_TRIM
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_TRIM, 0, "0 = no trim")

        '0x1804h, L1_CMD_VOUT_MAX
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_MAX, 640, "Set to 2.5V")

        '0x1805h, L1_CMD_VOUT_MARGIN_HIGH
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_MARGIN_HIGH, 0, "Set to 0")

        '0x1806h, L1_CMD_VOUT_MARGIN_LOW
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_MARGIN_LOW, 0, "Set to 0")

        '0x1808h, L1_CMD_VOUT_TRANSITION_RATE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_TRANSITION_RATE, 59400, "only applies to PMBUS mode")

        '0x1809h, L1_CMD_VOUT_DROOP
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_DROOP, 0, "0m LL")

        '0x180Ah, L1_CMD_FREQUENCY_SWITCH
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")

        '0x180Bh, L1_CMD_VIN_ON
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VIN_ON, 61476, 61480, "normal turn on is 9V to 10V")

        '0x180Ch, L1_CMD_VIN_OFF
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VIN_OFF, 61474, 61478, "normal turn off is 8.5V to 9.5V")

        '0x1810h, L1_CMD_VOUT_OV_FAULT_RESPONSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_OV_FAULT_RESPONSE, 128, "OVP shutdown enabled")

        '0x1811h, L1_CMD_VOUT_UV_FAULT_RESPONSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VOUT_UV_FAULT_RESPONSE, 128, "UVP shutdown enabled")

        '0x1812h, L1_CMD_IOUT_OC_FAULT_LIMIT
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_IOUT_OC_FAULT_LIMIT, 2062, 2063, "110% to 120% of ICCMAX")

        '0x1813h, L1_CMD_IOUT_OC_FAULT_RESPONSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_IOUT_OC_FAULT_RESPONSE, 192, "Shut down, 0 retries")

        '0x1820h, L1_CMD_OT_FAULT_LIMIT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_OT_FAULT_LIMIT, 125, "125C Over Temp shut down")

        '0x1820h, L1_CMD_OT_FAULT_RESPONSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")

        '0x1821h, L1_CMD_OT_WARN_LIMIT
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_OT_WARN_LIMIT, 100, "100C VR_HOT flag")

        '0x1840h, L1_CMD_VIN_OV_FAULT_LIMIT
        CheckRegisterRange(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VIN_OV_FAULT_LIMIT, 57568, 57580, "14V to 14.7V input OVP limit")

        '0x1841h, L1_CMD_VIN_OV_FAULT_RESPONSE
        CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.L1_CMD_VIN_OV_FAULT_RESPONSE, 128, "VIN OV shut down")

    End Sub

#End Region

End Class
