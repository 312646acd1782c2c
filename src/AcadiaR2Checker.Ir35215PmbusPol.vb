' Checks the IR3521541PMBUS POL configuration by walking the AcadiaR2 register set and passing
' each field, with its expected setting and a note, to one of three helpers elsewhere in the
' partial AcadiaR2Checker form. Single-value calls pass one expected number. Range calls pass a
' lower and an upper bound. Mixed calls pass one allowed value followed by a bound pair.
' Device-wide fields come first, then the L0 block, which the notes tie to loop 1, then the L1
' block, tied to loop 2, and each note string travels with its own check.
Partial Public Class AcadiaR2Checker
    Inherits Form

#Region "IR3521541PMBUS POL"
    ''' <summary>
    ''' Takes no arguments and returns nothing; its whole effect is the sequence of helper calls, so
    ''' adding a register check means adding one call with the field, its expected value or bounds,
    ''' and a note. Expected numbers are written in decimal even where the note quotes hex or
    ''' PMBus-encoded quantities, so the conversions in the comments below are needed to read them.
    ''' </summary>
    Private Sub CheckIR3521541PMBUSPOL()
        ' The With expression is evaluated once, and every leading-dot field below resolves
        ' against AcadiaR2RegisterList.AcadiaR2.
        With AcadiaR2RegisterList.AcadiaR2

            ' Device-wide settings: mostly single-value checks on enable bits and mode selects
            ' that are shared by both loops.
            CheckRegisterValue(.VCPU_HIGH_RELEASE_EN, 1, "Set to 1 to prevent ring below GND with OVP crowbar")
            CheckRegisterValue(.VAUX_UV_EN, 1, "Set to 1 if VAUXSENSE is used")
            CheckRegisterValue(.VCC_UV_EN, 1, "Set to 1 to enable")
            CheckRegisterValue(.FIXED_OVP_THRESH, 0, "Set to 0 for 2.6V OVP")
            CheckRegisterValue(.IMON_MAX_CODE, 2, "Max IMON current is 128A")
            CheckRegisterValue(.PMB_NO_CML_ON_BUS_SCAN, 1, "set to 1 to prevent CML FLT")
            CheckRegisterValue(.COMP_PWR_DN_DISABLE, 0, "0 = comparator pwr dwn in PS3")
            CheckRegisterValue(.GLOBAL_FAULT_EN, 0, "0 = individual loop fault")
            CheckRegisterValue(.POR_SLEEP_MODE_EN, 0, "Sleep mode not enabled")
            CheckRegisterValue(.TELEMETRY_BW, 7, "Set Telemetry BW to 104Hz")
            ' 80 in decimal is 50h, the hex value the note quotes.
            CheckRegisterValue(.SVID_PWR_IN_MAX, 80, "50h = 160W")
            CheckRegisterValue(.LOOP_1_READ_IOUT_SCALE, 1, "Set to 1 for 0.25A PMBus resolution, 255A range")
            ' The PHASE_ACTIVE fields count from zero by the notes: 0 means one phase and 3 means
            ' four phases, so the active count is the value plus one.
            CheckRegisterValue(.LOOP_2_PHASE_ACTIVE_PS1, 0, "1 phase in PS1")
            CheckRegisterValue(.LOOP_2_PHASE_ACTIVE_MAX, 0, "1 phase")
            CheckRegisterValue(.LOOP_1_PHASE_ACTIVE_PS1, 0, "1 phase in PS1")
            CheckRegisterValue(.LOOP_1_PHASE_ACTIVE_MAX, 3, "4 phases for loop1")
            ' Mixed checks accept 0, which the note calls disable, or a value from 4 to 10. The
            ' note's 8A to 20A implies 2A per count (4×2=8, 10×2=20). The same bounds are used for
            ' all six loop 1 thresholds and both loop 2 thresholds.
            CheckValueOrRange(.LOOP_1_PHASE1_THRESH, 0, 4, 10, "disable or 8A to 20A add threshold")
            CheckValueOrRange(.LOOP_1_PHASE2_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
            CheckValueOrRange(.LOOP_1_PHASE3_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
            CheckValueOrRange(.LOOP_1_PHASE4_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
            CheckValueOrRange(.LOOP_1_PHASE5_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
            CheckValueOrRange(.LOOP_1_PHASE6_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
            CheckValueOrRange(.LOOP_2_PHASE1_THRESH, 0, 4, 10, "disable or 8A to 20A add threshold")
            CheckValueOrRange(.LOOP_2_PHASE2_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
            CheckRegisterValue(.PS3_EXIT_LATENCY, 0, "set to 0 for no delay")
            CheckRegisterValue(.EN_IOUT_OC_ON_CAT_FAULT, 0, "only set to 1 if CATFLT is enabled and OCP sets CATFLT")
            CheckRegisterValue(.DELAY_OCP, 0, "Always set to 0")
            CheckRegisterValue(.INPUT_CURRENT_SCALE, 0, "Set to 0, only valid with external sense")
            CheckRegisterValue(.IIN_OC_WARN_ON_VRHOT_DISABLE, 0, "Always set to 0")
            CheckRegisterValue(.VRHOT_MODE, 0, "0 = only TEMP MAX asserts VR_HOT")
            CheckRegisterValue(.SVID_HYSTERESIS_EN, 1, "Always set to 1 to enable Hysteresis")
            CheckRegisterValue(.SVID_CLK_HALF_DRV_EN, 0, "Always set to 0")
            CheckRegisterValue(.SVID_DATA_HALF_DRV_EN, 0, "Always set to 0")
            CheckRegisterValue(.SVID_ALERT_HALF_DRV_EN, 0, "Always set to 0")
            CheckRegisterValue(.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")
            CheckRegisterValue(.SVID_TIMEOUT_VALUE, 6, "Always set to 6")
            CheckRegisterValue(.SVID_AUTO_ALERT, 0, "Always set to 0")
            CheckRegisterValue(.SVID_POWER_STATE_READ_MODE, 1, "Always set to 1 ")
            CheckRegisterValue(.SVID_DISABLE_PS_IN_DVID, 1, "Always set to 1, VR125_mode_nvm must = 1 also")
            CheckRegisterValue(.IMVP8_MODE, 0, "Set to 0")
            ' 18770 in decimal is 4952h.
            CheckRegisterValue(.PMB_MFR_ID, 18770, "4952h = ASCII for 'I' and 'R'")
            CheckRegisterValue(.PMB_TIMEOUT_DISABLE, 0, "0 = do not disable PMBUS time out")
            CheckRegisterValue(.PMB_SALERT_DISABLE, 0, "0= SMBALERT# is active")
            CheckRegisterValue(.PMB_PEC_MODE, 0, "0 = automatic mode")
            CheckRegisterValue(.PWM_EN_ATS_LOOP_2, 0, "0 = normal tri-state PWM output")
            CheckRegisterValue(.PWM_EN_ATS_LOOP_1, 0, "0 = normal tri-state PWM output")
            CheckRegisterValue(.D2P_PWM_EN_TRI_STATE_BOOST_MOD8, 1, "Set to 1 to enable tri-state boost")
            CheckRegisterValue(.D2P_PWM_EN_TRI_STATE_BOOST_MOD7, 1, "Set to 1 to enable tri-state boost")
            CheckRegisterValue(.D2P_PWM_EN_TRI_STATE_BOOST_MOD6, 1, "Set to 1 to enable tri-state boost")
            CheckRegisterValue(.D2P_PWM_EN_TRI_STATE_BOOST_MOD5, 1, "Set to 1 to enable tri-state boost")
            CheckRegisterValue(.D2P_PWM_EN_TRI_STATE_BOOST_MOD14, 1, "Set to 1 to enable tri-state boost")
            CheckRegisterValue(.D2P_PWM_TRI_STATE_1SHOT_DEL, 0, "Set to 0 for 10nS ")
            CheckRegisterValue(.D2A_SWCAP_REG_FREQ_SEL, 1, "1= 48MHz regulator")
            CheckRegisterValue(.DISABLE_OUTPUT, 0, "loop2 and 1 are operational")
            CheckRegisterValue(.EN_DELAY_MODE, 1, "loop2 enabled from common enable")
            CheckRegisterValue(.EN_DELAY_TIME, 0, "no delay")
            ' The notes imply 1/32 V per count: 144/32 = 4.5V and 128/32 = 4.0V, which leaves 0.5V
            ' between the start and stop thresholds.
            CheckRegisterValue(.VAUX_UV_HTH, 144, "4.5V start")
            CheckRegisterValue(.VAUX_UV_LTH, 128, "4.0V stop")
            CheckRegisterValue(.D2P_SVID_ALL_LVT_THRESH, 1, "Set to LVT level")
            CheckRegisterValue(.ENABLE_POC_FLAG, 1, "Enable phase overcurrent flag")
            CheckRegisterValue(.D2P_VRHOT_LVT_THRESH, 0, "Set to TTL")
            CheckRegisterValue(.D2P_VRRDY_LVT_THRESH, 0, "Set to TTL")
            CheckRegisterValue(.D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH, 1, "Set to LVT level")
            CheckRegisterValue(.D2P_ENABLE_LVT_THRESH, 1, "Set to LVT level")
            CheckRegisterValue(.FAULT_PIN_POLARITY, 0, "set to 0 for active hignh")
            CheckRegisterValue(.I2C_USE_ADDR_OFFSET, 1, "Set to 1 to enable offset")
            CheckRegisterValue(.I2C_ADD_DOUT_HOLD, 0, "set to 0")
            CheckRegisterValue(.I2C_ADD_DIN_HOLD, 1, "Set to 1 for additional hold time")
            ' 261 in decimal is 105h.
            CheckRegisterValue(.PACKAGE_CONFIG, 261, "VAUX, TSEN2, PROG, ID, IMON, SMBALERT")
            CheckRegisterValue(.PI_CAL_CORRECT_EN, 0, "Set to 0 with internal calculation")
            CheckRegisterValue(.IIN_GAIN_ADJ, 1, "set to gain of 10")
            CheckRegisterValue(.PI_IIN_OUTPUT_AMP_GAIN, 0, "Set to 0 with internal calculation")
            CheckRegisterValue(.IIN_CONFIG_SELECT, 2, "Use internal calculation")
            CheckRegisterValue(.BCC_TIME, 0, "Set to 0 for Traveler and Voyager PS")

            ' L0 block begins. The L1 notes name loop2, so this block holds the other loop's
            ' settings (ICCMAX 100A). Most of its fixed values are repeated in the L1 block, so a
            ' change to a shared setting usually needs the matching L1 call changed too.
            CheckRegisterValue(.L0_RELATIVE_OVP_THRESH_EN, 1, "enable relative threshold")
            CheckRegisterValue(.L0_RELATIVE_OVP_THRESH, 7, "set threshold to 400mV")
            CheckRegisterValue(.L0_RELATIVE_UVP_THRESH_EN, 1, "enable relative threshold")
            CheckRegisterValue(.L0_RELATIVE_UVP_THRESH, 7, "set threshold to 400mV")
            CheckRegisterValue(.L0_SVID_SLEW_RATE_SLOW_DFLT, 1, "Set to 1 for VR13 MODE")
            CheckRegisterValue(.L0_TSEN_FAULT_SHUTDOWN, 1, "Shutdown output with TOUT pin high")
            CheckRegisterValue(.L0_TSEN_FAULT_EN, 1, "Report TOUT high on STATUS_MFR_SPECIFIC [1]")
            ' Compensation terms are bounded rather than fixed. L1 uses different bounds for the
            ' same terms (KP floor 26, KD up to 53, KPOLE ranges 2 to 5 and 2 to 6), so values
            ' cannot be copied between the blocks.
            CheckRegisterRange(.L0_KP, 30, 39, "Range of usual P setting")
            CheckRegisterRange(.L0_KI, 25, 40, "Range of usual I setting")
            CheckRegisterRange(.L0_KD, 38, 50, "Range of usual D setting")
            CheckRegisterRange(.L0_KPOLE1, 5, 10, "Range of usual kpole 1 setting")
            CheckRegisterRange(.L0_KPOLE2, 6, 11, "Range of usual kpole 2 setting")
            CheckRegisterValue(.L0_TC_OFFSET, 0, "Set to 0 with RDSON sense")
            CheckRegisterValue(.L0_DIODE_EMU_X2, 0, "Always = 0")
            CheckRegisterValue(.L0_DIODE_EMU_PW, 3, "Set to 3 for good ripple in DE")
            CheckRegisterRange(.L0_DIODE_EMU_THRESH, 1, 4, "Usual range ")
            CheckRegisterValue(.L0_DE_OFF_TIME_ADJ, 8, "Set to 8 to adjust for tri-state RC")
            ' The 9 to 255 bound covers the whole ICCMAX range in the note, not the 100A design
            ' value, so any legal ICCMAX passes. The 100A figure shows up in the IOUT_OC fault
            ' limit range further down instead.
            CheckRegisterRange(.L0_ICC_MAX, 9, 255, "ICCMAX = 100A and ICCMAX Range is 9-255 A")
            CheckRegisterValue(.L0_DCR_SENSE, 0, "set to 0 for RDSON sense")
            CheckRegisterValue(.L0_SEL_SVID_OR_PMBUS, 1, "Set to 1 to disable SVID mode")
            CheckRegisterRange(.L0_LE_TH, 9, 11, "normal range ")

            CheckRegisterValue(.L0_HSPB_EXIT_LATENCY, 15, "maintain HSPBAL for max time")
            CheckRegisterValue(.L0_REDUCE_DVID_SPEED, 0, "do not alter DVID speed")
            CheckRegisterValue(.L0_SVID_SLEW_RATE_SLOW, 1, "set to 1, will default to 1 with enable low")
            CheckRegisterValue(.L0_HSPB_ENTER_LATENCY, 0, "enter HSPBAL as soon as possible")
            CheckRegisterValue(.L0_AUTO_PS_MODE, 0, "do not enable auto PS")
            CheckRegisterValue(.L0_PS_OVERRIDE, 0, "do not overide PS")
            CheckRegisterValue(.L0_PS_OVERRIDE_VAL, 0, "set overide PS to 0")
            CheckRegisterValue(.L0_FC_P, 0, "disable with no LL")

            ' HSPB_THRESH 2 matches the note's 2A one count per amp, unlike the phase add
            ' thresholds above, which step in 2A counts.
            CheckRegisterValue(.L0_HSPB_THRESH, 2, "2A threshold")
            CheckRegisterValue(.L0_HSPB_ERR_TH, 1, "maximize HSPBAL effectiveness")
            CheckRegisterValue(.L0_HSPB_FREQ_TH, 1, "maximize HSPBAL effectiveness")
            CheckRegisterValue(.L0_C_COMP_OVP_EN, 1, "Enable comparator")
            CheckRegisterValue(.L0_C_COMP_UVP_EN, 1, "Enable comparator")
            CheckRegisterValue(.L0_EN_OVP_ON_DISABLE, 1, "Enable OVP with ENABLE pin low")
            CheckRegisterValue(.L0_LSPB_EN, 1, "Enable LSPBAL")
            CheckRegisterValue(.L0_MIN_PULSE_WIDTH, 3, "set min PW to 30nS")

            CheckRegisterRange(.L0_V_LIFT, 0, 11, "Normal Range")
            CheckRegisterRange(.L0_DB_DURATION, 0, 5, "Normal Range")
            CheckRegisterRange(.L0_LOADLINE_BW, 7, 14, "Normal range")
            CheckRegisterValue(.L0_FC_SLOPE_TH, 1, "Set to min slope")
            CheckRegisterRange(.L0_INDUCTANCE_RECIPROCAL, 97, 152, "normal range")
            ' PHASE_CURRENT_LIMIT and PSI_OC_LIMIT are both exact checks, but their notes imply
            ' different scales: 160 for 80A is 0.5A per count, and 15 for 30A is 2A per count.
            ' Each field needs its own conversion.
            CheckRegisterValue(.L0_PHASE_CURRENT_LIMIT, 160, "80A phase limit")
            CheckRegisterValue(.L0_PSI_OC_EN, 0, "Start all phase, no OCP fault")
            CheckRegisterValue(.L0_PSI_OC_LIMIT, 15, "30A PS1 limit")
            CheckRegisterValue(.L0_TEMPERATURE_OFFSET, 0, "no offset")
            CheckRegisterValue(.L0_VMAX_VALUE, 15, "2.55V max")
            CheckRegisterValue(.L0_DUTYC_NOM, 0, "no adjustment")
            CheckRegisterValue(.L0_ISNS_D_GAIN, 0, "no adjustment")
            CheckRegisterValue(.L0_PI_FAULT_EN, 1, "enable phase fault")
            ' Bounds 20 and 28 against the note's 5A and 7A imply 0.25A per count.
            CheckRegisterRange(.L0_INDUCTOR_NI_THRESH, 20, 28, "normally 5A to 7A")
            CheckRegisterValue(.L0_VAUX_B1, 0, "no adjustment")
            CheckRegisterValue(.L0_ISNS_VAUX_GAIN1, 0, "no adjustment")
            CheckRegisterValue(.L0_VAUX_B2, 0, "no adjustment")
            CheckRegisterValue(.L0_ISNS_VAUX_GAIN2, 0, "no adjustment")

            CheckRegisterValue(.L0_BBRK_FREQ_TH, 3, "469KHz")
            CheckRegisterValue(.L0_ISYN_P, 6, "normal setting")
            CheckRegisterValue(.L0_ISYN_IG_WINDOW, 0, "normal setting")
            CheckRegisterValue(.L0_ISYN_I, 1, "normal setting")
            CheckRegisterValue(.L0_IOUT_CALC_METHOD, 0, "measured except short off times")
            CheckRegisterValue(.L0_PWM_NEG_DLY, 0, "10nS falling edge delay")
            CheckRegisterValue(.L0_DR_BLADE_MODE, 0, "only set to 1 with DR_BLADE PS")
            CheckRegisterValue(.L0_PWM_POS_DLY, 2, "set to 40nS delay")
            ' 128 is 80h, only bit 7 of the OPERATION byte set.
            CheckRegisterValue(.L0_CMD_OPERATION, 128, "output on with operation command")
            ' 22 is 16h (binary 10110): bits 4, 2 and 1 are set and bit 0 is clear. In PMBus
            ' ON_OFF_CONFIG a clear bit 0 makes turn-off use the programmed TOFF_DELAY and
            ' TOFF_FALL, which is the soft stop in the note.
            CheckRegisterValue(.L0_CMD_ON_OFF_CONFIG, 22, "Soft stop enabled")
            ' 24 is 18h. The top three bits 000 select linear VOUT mode, and the low five bits
            ' 11000 are −8 in two's complement, so one VOUT count is 2^−8 V, about 3.906 mV.
            CheckRegisterValue(.L0_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
            ' Using the 2^−8 V step, 307/256 = 1.199V, and the VOUT_MAX of 640 gives 640/256 =
            ' 2.5V.
            CheckRegisterValue(.L0_CMD_VOUT_COMMAND, 307, "1.2V if in PMBUS mode")
            CheckRegisterValue(.L0_CMD_VOUT_TRIM, 0, "0 = no trim")
            CheckRegisterValue(.L0_CMD_VOUT_MAX, 640, "Set to 2.5V")
            CheckRegisterValue(.L0_CMD_VOUT_MARGIN_HIGH, 0, "Set to 0")
            CheckRegisterValue(.L0_CMD_VOUT_MARGIN_LOW, 0, "Set to 0")
            ' 59400 is E808h in PMBus Linear11: the exponent 11101 is −3 and the mantissa is 8, so
            ' the value is 8×2^−3 = 1.0 in this command's PMBus unit of mV/µs.
            CheckRegisterValue(.L0_CMD_VOUT_TRANSITION_RATE, 59400, "only applies to PMBUS mode")
            CheckRegisterValue(.L0_CMD_VOUT_DROOP, 0, "0mOhm LL")
            CheckRegisterRange(.L0_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
            ' VIN values are Linear11. 61476 = F024h has exponent −2 and mantissa 36, giving
            ' 36×0.25 = 9V, and 61480 = F028h gives 40×0.25 = 10V. The VIN_OFF bounds 61474 and
            ' 61478 (F022h, F026h) decode the same way to 8.5V and 9.5V.
            CheckRegisterRange(.L0_CMD_VIN_ON, 61476, 61480, "normal turn on is 9V to 10V")
            CheckRegisterRange(.L0_CMD_VIN_OFF, 61474, 61478, "normal turn off is 8.5V to 9.5V")
            CheckRegisterValue(.L0_CMD_VOUT_OV_FAULT_RESPONSE, 128, "OVP shutdown enabled")
            CheckRegisterValue(.L0_CMD_VOUT_UV_FAULT_RESPONSE, 128, "UVP shutdown enabled")
            ' 2103 = 0837h has exponent 1 and mantissa 55, giving 55×2 = 110A. 2108 = 083Ch gives
            ' 60×2 = 120A. That is 110% to 120% of the 100A ICCMAX.
            CheckRegisterRange(.L0_CMD_IOUT_OC_FAULT_LIMIT, 2103, 2108, "110% to 120% of ICCMAX")
            ' 192 is C0h and the other fault responses use 128, which is 80h. They differ only in
            ' bit 6, and the lower retry bits are zero in both.
            CheckRegisterValue(.L0_CMD_IOUT_OC_FAULT_RESPONSE, 192, "Shut down, 0 retries")
            CheckRegisterValue(.L0_CMD_OT_FAULT_LIMIT, 125, "125C Over Temp shut down")
            CheckRegisterValue(.L0_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")
            CheckRegisterValue(.L0_CMD_OT_WARN_LIMIT, 100, "100C VR_HOT flag")
            ' 57568 = E0E0h has exponent −4 and mantissa 224, giving 224/16 = 14V. 57580 = E0ECh
            ' gives 236/16 = 14.75V.
            CheckRegisterRange(.L0_CMD_VIN_OV_FAULT_LIMIT, 57568, 57580, "14V to 14.7V input OVP limit")
            CheckRegisterValue(.L0_CMD_VIN_OV_FAULT_RESPONSE, 128, "VIN OV shut down")
            ' 63488 = F800h has exponent −1 and mantissa 0, so the time is exactly 0. 61444 =
            ' F004h is 4×0.25 = 1 ms, and 61448 = F008h is 8×0.25 = 2 ms.
            CheckRegisterValue(.L0_CMD_TON_DELAY, 63488, "Set to 0msec")
            CheckRegisterValue(.L0_CMD_TON_RISE, 61444, "Set to 1msec rise time")
            CheckRegisterValue(.L0_CMD_TON_MAX_FAULT_LIMIT, 61448, "set to 2msec")
            CheckRegisterValue(.L0_CMD_TON_MAX_FAULT_RESPONSE, 128, "Shut down with TON MAX FAULT limit")
            CheckRegisterValue(.L0_CMD_TOFF_DELAY, 63488, "0msec delay")
            CheckRegisterValue(.L0_CMD_TOFF_FALL, 61444, "Set to 1msec fall time")

            ' L1 block begins. Its ICCMAX note names loop2, the single-phase loop set by
            ' LOOP_2_PHASE_ACTIVE_MAX = 0. It follows the L0 layout but adds SVID and DVID fields,
            ' fixes V_LIFT at 0, and sets HSPB_THRESH to 31 where L0 uses 2.
            CheckRegisterValue(.L1_RELATIVE_OVP_THRESH_EN, 1, "enable relative threshold")
            CheckRegisterValue(.L1_RELATIVE_OVP_THRESH, 7, "set threshold to 400mV")
            CheckRegisterValue(.L1_RELATIVE_UVP_THRESH_EN, 1, "enable relative threshold")
            CheckRegisterValue(.L1_RELATIVE_UVP_THRESH, 7, "set threshold to 400mV")

            CheckRegisterValue(.L1_TSEN_FAULT_SHUTDOWN, 1, "Shutdown output with TOUT pin high")
            CheckRegisterValue(.L1_TSEN_FAULT_EN, 1, "Report TOUT high on STATUS_MFR_SPECIFIC [1]")
            CheckRegisterRange(.L1_KP, 26, 39, "Range of usual P setting")
            CheckRegisterRange(.L1_KI, 25, 40, "Range of usual I setting")
            CheckRegisterRange(.L1_KD, 38, 53, "Range of usual D setting")
            CheckRegisterRange(.L1_KPOLE1, 2, 5, "Range of usual kpole 1 setting")
            CheckRegisterRange(.L1_KPOLE2, 2, 6, "Range of usual kpole 2 setting")
            CheckRegisterValue(.L1_TC_OFFSET, 0, "Set to 0 with RDSON sense")
            CheckRegisterValue(.L1_DIODE_EMU_X2, 0, "Always = 0")
            CheckRegisterValue(.L1_DIODE_EMU_PW, 3, "Set to 3 for good ripple in DE")
            CheckRegisterRange(.L1_DIODE_EMU_THRESH, 1, 4, "Usual range ")
            CheckRegisterValue(.L1_DE_OFF_TIME_ADJ, 8, "Set to 8 to adjust for tri-state RC")
            CheckRegisterRange(.L1_ICC_MAX, 9, 255, "ICCMAX = 32A for loop2 and ICCMAX Range is 9-255 A")
            CheckRegisterValue(.L1_DCR_SENSE, 0, "set to 0 for RDSON sense")
            CheckRegisterValue(.L1_SEL_SVID_OR_PMBUS, 1, "Set to 1 to disable SVID mode")
            CheckRegisterRange(.L1_LE_TH, 9, 11, "normal range ")
            ' These DVID and SVID fields have no L0 counterpart in this method.
            CheckRegisterValue(.L1_DVID_BODY_BRAKE_DELAY, 3, "do not want BBrake at end of DVID")
            CheckRegisterValue(.L1_DVID_DELAY, 0, "Always set to 0")
            CheckRegisterValue(.L1_SVID_VOUT_MAX, 251, "Will default to FB on enable low")
            CheckRegisterValue(.L1_SVID_SLEW_RATE_FAST, 0, "set rate to 10mV/usec")
            CheckRegisterValue(.L1_SVID_FINE_OFFSET, 15, "Set to 0")
            CheckRegisterValue(.L1_SVID_VOUT_OFFSET, 0, "Set to 0, will default to 0 with enable low")
            CheckRegisterValue(.L1_HSPB_EXIT_LATENCY, 15, "maintain HSPBAL for max time")
            CheckRegisterValue(.L1_REDUCE_DVID_SPEED, 0, "do not alter DVID speed")
            CheckRegisterValue(.L1_SVID_SLEW_RATE_SLOW, 1, "set to 1, will default to 1 with enable low")
            CheckRegisterValue(.L1_HSPB_ENTER_LATENCY, 0, "enter HSPBAL as soon as possible")
            CheckRegisterValue(.L1_AUTO_PS_MODE, 0, "do not enable auto PS")
            CheckRegisterValue(.L1_PS_OVERRIDE, 0, "do not overide PS")
            CheckRegisterValue(.L1_PS_OVERRIDE_VAL, 0, "set overide PS to 0")

            ' L1 bounds FC_D, FC_HTH and FC_SHAPE, while FC_P is fixed at 0 in both blocks.
            CheckRegisterRange(.L1_FC_D, 4, 10, "normal range")
            CheckRegisterRange(.L1_FC_HTH, 10, 14, "normal range")
            CheckRegisterRange(.L1_FC_SHAPE, 3, 5, "normal range")
            CheckRegisterValue(.L1_FC_P, 0, "ATA should be disabled for no LL")

            CheckRegisterValue(.L1_HSPB_THRESH, 31, "disable HSBPAL with 1 phase")
            CheckRegisterValue(.L1_C_COMP_OVP_EN, 1, "Enable comparator")
            CheckRegisterValue(.L1_C_COMP_UVP_EN, 1, "Enable comparator")
            CheckRegisterValue(.L1_EN_OVP_ON_DISABLE, 1, "Enable OVP with ENABLE pin low")
            CheckRegisterValue(.L1_LSPB_EN, 1, "Enable LSPBAL")
            CheckRegisterValue(.L1_MIN_PULSE_WIDTH, 3, "set min PW to 30nS")

            ' Fixed at 0 here, where L0 accepts any value from 0 to 11.
            CheckRegisterValue(.L1_V_LIFT, 0, "no load line")
            CheckRegisterRange(.L1_LOADLINE_BW, 7, 14, "Normal range")
            CheckRegisterValue(.L1_FC_SLOPE_TH, 1, "Set to min slope")
            CheckRegisterRange(.L1_INDUCTANCE_RECIPROCAL, 97, 152, "normal range")
            CheckRegisterValue(.L1_PHASE_CURRENT_LIMIT, 160, "80A phase limit")
            CheckRegisterValue(.L1_PSI_OC_EN, 0, "Start all phase, no OCP fault")
            CheckRegisterValue(.L1_PSI_OC_LIMIT, 15, "30A PS1 limit")
            CheckRegisterValue(.L1_TEMPERATURE_OFFSET, 0, "no offset")
            CheckRegisterValue(.L1_VMAX_VALUE, 15, "2.55V max")
            CheckRegisterValue(.L1_DUTYC_NOM, 0, "no adjustment")
            CheckRegisterValue(.L1_ISNS_D_GAIN, 0, "no adjustment")
            CheckRegisterValue(.L1_PI_FAULT_EN, 1, "enable phase fault")
            CheckRegisterRange(.L1_INDUCTOR_NI_THRESH, 20, 28, "normally 5A to 7A")
            CheckRegisterValue(.L1_VAUX_B1, 0, "no adjustment")
            CheckRegisterValue(.L1_ISNS_VAUX_GAIN1, 0, "no adjustment")
            CheckRegisterValue(.L1_VAUX_B2, 0, "no adjustment")
            CheckRegisterValue(.L1_ISNS_VAUX_GAIN2, 0, "no adjustment")

            CheckRegisterValue(.L1_BBRK_FREQ_TH, 3, "469KHz")
            CheckRegisterValue(.L1_ISYN_P, 6, "normal setting")
            CheckRegisterValue(.L1_ISYN_IG_WINDOW, 0, "normal setting")
            CheckRegisterValue(.L1_ISYN_I, 1, "normal setting")
            CheckRegisterValue(.L1_IOUT_CALC_METHOD, 0, "measured except short off times")
            CheckRegisterValue(.L1_PWM_NEG_DLY, 0, "10nS falling edge delay")
            CheckRegisterValue(.L1_DR_BLADE_MODE, 0, "only set to 1 with DR_BLADE PS")
            CheckRegisterValue(.L1_PWM_POS_DLY, 2, "set to 40nS delay")
            CheckRegisterValue(.L1_CMD_OPERATION, 128, "output on with operation command")
            CheckRegisterValue(.L1_CMD_ON_OFF_CONFIG, 22, "Soft stop enabled")
            CheckRegisterValue(.L1_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
            ' 640/256 = 2.5V. The margins 653 and 627 give 2.551V and 2.449V, and VOUT_MAX 666
            ' gives 2.602V, so the target sits between the margins and below the maximum.
            CheckRegisterValue(.L1_CMD_VOUT_COMMAND, 640, "set VOUT = 2.5V")
            CheckRegisterValue(.L1_CMD_VOUT_TRIM, 0, "0 = no trim")
            CheckRegisterValue(.L1_CMD_VOUT_MAX, 666, "Set to 2.6V")
            CheckRegisterValue(.L1_CMD_VOUT_MARGIN_HIGH, 653, "Set to 2.55V")
            CheckRegisterValue(.L1_CMD_VOUT_MARGIN_LOW, 627, "Set to 2.45V")
            CheckRegisterValue(.L1_CMD_VOUT_TRANSITION_RATE, 59400, "only applies to PMBUS mode")
            CheckRegisterValue(.L1_CMD_VOUT_DROOP, 0, "0m LL")
            CheckRegisterRange(.L1_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
            CheckRegisterRange(.L1_CMD_VIN_ON, 61476, 61480, "normal turn on is 9V to 10V")
            CheckRegisterRange(.L1_CMD_VIN_OFF, 61474, 61478, "normal turn off is 8.5V to 9.5V")
            CheckRegisterValue(.L1_CMD_VOUT_OV_FAULT_RESPONSE, 128, "OVP shutdown enabled")
            CheckRegisterValue(.L1_CMD_VOUT_UV_FAULT_RESPONSE, 128, "UVP shutdown enabled")
            ' 2065 = 0811h has exponent 1 and mantissa 17, giving 34A. 2067 = 0813h gives 19×2 =
            ' 38A.
            CheckRegisterRange(.L1_CMD_IOUT_OC_FAULT_LIMIT, 2065, 2067, "110% to 120% of ICCMAX")
            CheckRegisterValue(.L1_CMD_IOUT_OC_FAULT_RESPONSE, 192, "Shut down, 0 retries")
            CheckRegisterValue(.L1_CMD_OT_FAULT_LIMIT, 125, "125C Over Temp shut down")
            CheckRegisterValue(.L1_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")
            CheckRegisterValue(.L1_CMD_OT_WARN_LIMIT, 100, "100C VR_HOT flag")
            CheckRegisterRange(.L1_CMD_VIN_OV_FAULT_LIMIT, 57568, 57580, "14V to 14.7V input OVP limit")
            CheckRegisterValue(.L1_CMD_VIN_OV_FAULT_RESPONSE, 128, "VIN OV shut down")
            ' The timing fields use the same Linear11 codes as the L0 block, so identical numbers
            ' mean identical milliseconds.
            CheckRegisterValue(.L1_CMD_TON_DELAY, 63488, "Set to 0msec")
            CheckRegisterValue(.L1_CMD_TON_RISE, 61444, "Set to 1msec rise time")
            CheckRegisterValue(.L1_CMD_TON_MAX_FAULT_LIMIT, 61448, "set to 2msec")
            CheckRegisterValue(.L1_CMD_TON_MAX_FAULT_RESPONSE, 128, "Shut down with TON MAX FAULT limit")
            CheckRegisterValue(.L1_CMD_TOFF_DELAY, 63488, "0msec delay")
            CheckRegisterValue(.L1_CMD_TOFF_FALL, 61444, "Set to 1msec fall time")

        End With
    End Sub
#End Region

End Class
