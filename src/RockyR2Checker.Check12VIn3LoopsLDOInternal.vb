' Checks a RockyR2 device's register settings against fixed expected values for one board setup:
' internal power stage, loops C and D combined, and an LDO output. The single method of this part
' of the form class runs in a fixed order. It checks device-wide registers first, then identical
' blocks for loops L0, L1 and L2, then one L3 setting, then the LDO registers. Every result goes
' through the CheckRegisterValue, CheckRegisterRange, CheckRegisterValues and
' CheckRegisterRangeGreaterOrEqual helpers. The VOUT limit codes are derived from the
' L0_voutCommand, L1_voutCommand and L2_voutCommand fields, which must hold each loop's set point
' in volts before the method is called.
Imports System.Text

Partial Public Class RockyR2Checker
    Inherits Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; its only effect is the sequence of helper calls. The
    ''' method has no branch or early exit of its own, so a wrong value in one register does not
    ''' skip the checks after it. Each call names one register, then the expected value or bounds,
    ''' then a note that travels with that check.
    ''' </summary>
    Private Sub Check12VIn3LoopsLDOInternalPowerStageOnACPlusDActive()
        'This will check registers against tested, validated set of register data.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_DEVICE_ADDR, &H10, "default I2C address")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_DEVICE_ADDR, &H40, "default PMBus address")

        ' The enable pins and the sync pin use separate threshold registers, so both must read 0
        ' for the setup described in the notes.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PAD_INPUT_THRESH_SEL_FOR_ENABLE_PINS, 0, "enable pin set to TTL level")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PAD_INPUT_THRESH_SEL, 0, "Sync pin set to TTL level")
        ' This register ties the check to the internal power stage named in the method; a board
        ' with an external stage would not match this expected 1.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.SW_A_USE_INTERNAL_DRIVER, 1, "Set to 1 to enable internal power stage")
        ' Loops C and D are expected to be combined, which fits the L3 block further down holding
        ' only a single check.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.COMBINE_OUTPUTS_C_D, 1, "Loop C and D are 1 loop")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.TELEMETRY_BW, 7, "Set BW to 126Hz")
        ' Bounds 3 and 5 are passed here, while the note names 3 alone, so 4 and 5 are also handed
        ' to the range helper as acceptable.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.EXT_DR_MIN_PW, 3, 5, "Set min on time to 3 (40nS)")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.ICS_OCP_RETRY_LIMIT, 0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.D2A_IRS_DISABLE_INTERNAL_REGULATOR, 0, "set to 0 if internal regulator is used")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VCPU_HIGH_RELEASE_EN, 1, "enable LSFET release at 250mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VDRV_UV_EN, 1, "Enable UVLO")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VCC_UV_EN, 1, "Enable UVLO")
        ' The four protection registers from here on are all expected at 0, read and write alike.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.WRITE_PROTECT_MODE, 0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.READ_PROTECT_MODE, 0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.WRITE_PROTECT_SECTION, 0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.READ_PROTECT_SECTION, 0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.ECS_OVERRIDE_OFFSET, 0, "Do not override the offset")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LOW_SPEED_PBAL_EN, 1, "C+D balance is enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_IIN_BIAS_CURRENT, 0, "no bias current offset")
        ' An expected 0 here pairs with the note that a fault disables only its own loop.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.GLOBAL_FAULT_EN, 0, "only the faulted loop is disabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.SST_OFF_AT_0V, 0, "Regulating at 0V,  STATUS 'OFF' bit not asserted")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.CYA_SST_ENABLE_STARTUP_SAMPLE_PULSES, 0, "always = 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_SCL_DEGLITCH_EN, 1, "enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_SDA_DEGLITCH_EN, 1, "enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_TAKE_ADDR_FROM_EXT, 1, "enable address offset")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_ADD_DOUT_HOLD, 0, "no added hold time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_HIGH_SPEED_MODE, 0, "< 400K CLK supported")
        ' Manufacturer ID, model and revision each span a _0 and a _1 register. The _1 half is
        ' expected to be 0 in all three pairs, so the whole identity sits in the _0 registers.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_ID_0, &H4952, "ASCII='IXLAVO'")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_ID_1, &H0, "ASCII='IXLAVO'")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_0, &H52, "Product ID is 52h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_1, &H0, "Product ID is 52h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_REVISION_0, &H2, "Si Revision is 2h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_REVISION_1, &H0, "Si Revision is 2h")
        ' PMBus behaviour flags follow; these four expect 0, 0, 1 and 1 in that order.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_PEC_MODE, &H0, "Set to automatic")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_TIMEOUT_DISABLE, &H0, "always = 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_NAK_WHILE_NVM_BUSY, &H1, "NAK commands during NVM read and write")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_NO_CML_ON_BUS_SCAN, &H1, "No CML with 1 byte transaction ")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_PAGE_PLUS_LATCH_NEW_PAGE, 1, "Set to 1 to enable tri-state boost")

        ' Previous Settings
        CheckRegisterValue(RockyR2RegisterList.RockyR2.AUTO_LOW_POWER_EN, 0, "disable auto low power")
        ' An expected 0 here means no output is disabled at the device level, matching the
        ' per-loop OPERATION checks expecting &H80 later.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.DISABLE_OUTPUT, 0, "no outputs disabled ")

        ' The L0 loop block starts here. The L1 and L2 blocks repeat the same registers in the
        ' same order with the same values and bounds, so changing a limit in one block leaves the
        ' loops out of step unless the other two blocks change with it.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_IIN_OFFSET, 0, "No Offset")
        ' The compensation checks give bounds in decimal while the notes give them in hex.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KPOLE1, 4, 8, "Normal range for kpole 1 setting is 4 to 8h")
        ' For example, 30 = &H1E and 40 = &H28, which matches the note's 1Eh to 28h.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KP, 30, 40, "Normal Range for P is 1Eh to 28h")
        ' For example, 35 = &H23 and 47 = &H2F, matching the note's 23h to 2Fh.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KI, 35, 47, "Normal Range for I is 23h to 2Fh")
        ' KD must be exactly 0, while KP and KI are given ranges, so only the derivative term is
        ' pinned.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_KD, 0, "Set to 0 for PI control")
        ' 10 to 15 decimal is &HA to &HF, the A to F in the note.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_LE_TH, 10, 15, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KPWM, 2, 4, "Normal range for Kpwm is 2 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_VIN_UVP_EN, 1, "Enable Input under voltage protection")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DIODE_EMU_THRESH, 0, 4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_FIXED_OVP_THRESH, 1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DIODE_EMU_PW, 0, 4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_POST_DE_PW, 2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        ' At the noted 31 mA per step, bounds 4 and 8 span 124 mA to 248 mA.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_INDUCTOR_NI_THRESH, 4, 8, "31mA per LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_D2A_PWS_DRV_SEL, 0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_PHASE_PULLDN_EN, 1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_MIN_OFF_TIME, 0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_D2A_LV_EN, 1, "Enable Low VIN divider")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_ECS_NULL_BELOW_200MV, 1, "null external IOUT sense with VOUT > 200mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_DUTYC_ADJ, 0, "set to 0")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DE_OFF_TIME_ADJ, 4, 8, "Normal range for de_off_time_adj is 4 to 8")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_DAC_RESOLUTION, 0, "Set DAC resolution to 5mV")
        ' &HF is 15 decimal, the highest value a 4-bit field can hold.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_IOUT_OC_LIMIT_EXT, 0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_BCC_FREQ, 1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_BCC_WIDTH, 1, "Enable 20nS charge time")

        ' The _CMD_ registers for L0 start here, checked as 16-bit codes rather than small field
        ' values.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_OPERATION, &H80, "output on with operation command")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_ON_OFF_CONFIG, 22, "On with Enable pin only, soft stop enabled")
        ' The VOUT limit formulas below divide by 0.00390625, which is only consistent with the -8
        ' exponent this check expects; changing the expected mode would also mean changing that
        ' divisor in each formula.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_TRIM, &H0, "0 = no trim")
        ' The expected code is 1.5 × VOUT_COMMAND in 2^-8 V steps, where 0.00390625 V is one step
        ' of the -8 exponent in VOUT_MODE &H18. L0_voutCommand is read here in volts, so it must
        ' hold the loop's set point before this method runs. The high byte comes from CLng(x) \
        ' 256 and the low byte from CLng(x) Mod 256. Each byte becomes two hex digits and they are
        ' rejoined, which gives x back as a whole number. For 1.0 V: 1.5 / 0.00390625 = 384 =
        ' &H0180. The same value is passed as both bounds.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_MAX, CInt("&H" & Hex(CLng(1.5 * L0_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.5 * L0_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c)), CInt("&H" & Hex(CLng(1.5 * L0_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.5 * L0_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c)), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        ' A range check between two codes that share the &HE8 high byte, so only the low byte may
        ' vary, from &H01 to &H08.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")
        ' Unlike the range checks, two separate values are passed here: &HE808 and &HE804 are
        ' listed, and nothing between them is passed as a bound.
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        ' Plain decimal bounds of 500 and 800, unlike the coded voltage limits around them.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OFF, &HF020, &HF026, "normal turn off is 8.0V to 9.5V")
        ' The loops expect &HD000 for no offset, while the LDO block expects &HB000 for the same
        ' note.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        ' The code is (VOUT_COMMAND + 0.4 V) in 0.00390625 V steps, built the same way as VOUT_MAX
        ' above, with the same value passed as both bounds. CLng rounds to the nearest whole
        ' number, with halves going to the even one. For 1.0 V: 1.4 / 0.00390625 = 358.4, which
        ' rounds to 358 = &H0166.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_FAULT_LIMIT, CInt("&H" & Hex(CLng((0.4 + L0_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((0.4 + L0_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c)), CInt("&H" & Hex(CLng((0.4 + L0_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((0.4 + L0_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c)), "Recommend VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' The warning limit is 1.2 × VOUT_COMMAND in the same steps, but it goes to
        ' CheckRegisterValue with a single computed code rather than to the greater-or-equal
        ' helper. For 1.0 V: 1.2 / 0.00390625 = 307.2, which rounds to 307 = &H0133.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_WARN_LIMIT, CInt("&H" & Hex(CLng(1.2 * L0_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.2 * L0_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c)), "Recommend 120% of VOUT_COMMAND")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        ' Overcurrent is the one loop fault response expected at &HC0; the other fault responses
        ' in this block expect &H80.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        ' The fault range 115 to 135 starts above the warning range 90 to 110 checked two lines
        ' down, so any pair that passes both checks has its warning below its fault limit.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_OT_FAULT_LIMIT, 115, 135, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_OT_WARN_LIMIT, 90, 110, "OT WARN flag usually set betwnn 90C and 110C")
        ' The two bounds share the &HE0 high byte, so only the low byte may vary, from &HE0 to
        ' &HEC.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        ' TON_MAX_FAULT_LIMIT and TOFF_FALL both expect &HF004, and the notes give both as 1 msec,
        ' while TOFF_DELAY expects &HF800 for 0 msec.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TON_MAX_FAULT_LIMIT, &HF004, "set fault time to 1msec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TOFF_DELAY, &HF800, "0msec delay")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_MFR_TPGDLY, &H0, "No delay to assert PG")
        ' This is the last L0 check; L1 follows with the same order, starting with its IIN offset.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_MFR_FCCM, &H1, "Force continuous current mode operation")

        ' COMMAND 2 FOR L1
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_IIN_OFFSET, 0, "No Offset")
        ' L1 mirrors L0 check for check; only the register prefix and, below, the voltage field
        ' differ.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KPOLE1, 4, 8, "Normal range for kpole 1 setting is 4 to 8h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KP, 30, 40, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KI, 35, 47, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_KD, 0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_LE_TH, 10, 15, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KPWM, 2, 4, "Normal range for Kpwm is 2 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_VIN_UVP_EN, 1, "Enable Input under voltage protection")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DIODE_EMU_THRESH, 0, 4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_FIXED_OVP_THRESH, 1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DIODE_EMU_PW, 0, 4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_POST_DE_PW, 2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_INDUCTOR_NI_THRESH, 4, 8, "31mA per LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_D2A_PWS_DRV_SEL, 0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_PHASE_PULLDN_EN, 1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_MIN_OFF_TIME, 0, "Min offtime = 60nsec")

        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_D2A_LV_EN, 1, "Enable Low VIN divider")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_ECS_NULL_BELOW_200MV, 1, "null external IOUT sense with VOUT > 200mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_DUTYC_ADJ, 0, "set to 0")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DE_OFF_TIME_ADJ, 4, 8, "Normal range for de_off_time_adj is 4 to 8")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_DAC_RESOLUTION, 0, "Set DAC resolution to 5mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_IOUT_OC_LIMIT_EXT, 0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_BCC_FREQ, 1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_BCC_WIDTH, 1, "Enable 20nS charge time")

        ' The L1 PMBus command block starts here; the derived limits in it read L1_voutCommand,
        ' not the L0 field.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_OPERATION, &H80, "output on with operation command")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_ON_OFF_CONFIG, 22, "On with Enable pin only, soft stop enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_TRIM, &H0, "0 = no trim")
        ' For an L1 set point of 0.8 V: 1.5 × 0.8 = 1.2 V, and 1.2 / 0.00390625 = 307.2, which
        ' rounds to 307 = &H0133.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_MAX, CInt("&H" & Hex(CLng(1.5 * L1_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.5 * L1_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c)), CInt("&H" & Hex(CLng(1.5 * L1_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.5 * L1_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c)), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")

        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VIN_OFF, &HF020, &HF026, "normal turn off is 8.0V to 9.5V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        ' For 0.8 V, 0.8 + 0.4 is also 1.2 V, so this code and the VOUT_MAX code above both come
        ' out as 307 = &H0133.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_FAULT_LIMIT, CInt("&H" & Hex(CLng((0.4 + L1_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((0.4 + L1_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c)), CInt("&H" & Hex(CLng((0.4 + L1_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((0.4 + L1_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c)), "Suggest VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' For 0.8 V: 0.96 / 0.00390625 = 245.76, which rounds to 246. The high part gives "00" and
        ' the low part gives "F6", so the code is &H00F6 = 246.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_WARN_LIMIT, CInt("&H" & Hex(CLng(1.2 * L1_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.2 * L1_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c)), "Recommend 120% of VOUT_COMMAND")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_OT_FAULT_LIMIT, 115, 135, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_OT_WARN_LIMIT, 90, 110, "OT WARN flag usually set betwnn 90C and 110C")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_TON_MAX_FAULT_LIMIT, &HF004, "set fault time to 1msec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_TOFF_DELAY, &HF800, "0msec delay")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_MFR_TPGDLY, &H0, "No delay to assert PG")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_MFR_FCCM, &H1, "Force continuous current mode operation")

        ' COMMAND 3 FOR L2
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_IIN_OFFSET, 0, "No Offset")
        ' L2 repeats the L0 and L1 values once more; the L3 check that follows this block is only
        ' a single register.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KPOLE1, 4, 8, "Normal range for kpole 1 setting is 4 to 8h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KP, 30, 40, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KI, 35, 47, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_KD, 0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_LE_TH, 10, 15, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KPWM, 2, 4, "Normal range for Kpwm is 2 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_VIN_UVP_EN, 1, "Enable Input under voltage protection")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_DIODE_EMU_THRESH, 0, 4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_FIXED_OVP_THRESH, 1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_DIODE_EMU_PW, 0, 4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_POST_DE_PW, 2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_INDUCTOR_NI_THRESH, 4, 8, "31mA per LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_D2A_PWS_DRV_SEL, 0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_PHASE_PULLDN_EN, 1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_MIN_OFF_TIME, 0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_D2A_LV_EN, 1, "Enable Low VIN divider")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_ECS_NULL_BELOW_200MV, 1, "null external IOUT sense with VOUT > 200mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_DUTYC_ADJ, 0, "set to 0")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_DE_OFF_TIME_ADJ, 4, 8, "Normal range for de_off_time_adj is 4 to 8")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_DAC_RESOLUTION, 0, "Set DAC resolution to 5mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_IOUT_OC_LIMIT_EXT, 0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_BCC_FREQ, 1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_BCC_WIDTH, 1, "Enable 20nS charge time")

        ' The L2 command block starts here; its derived limits read L2_voutCommand.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_OPERATION, &H80, "output on with operation command")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_ON_OFF_CONFIG, 22, "On with Enable pin only, soft stop enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_TRIM, &H0, "0 = no trim")
        ' If L2_voutCommand were still 0 when this runs, the expected code would be 0, built as
        ' "&H0000". The formula itself gives no sign that the field was never set.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_MAX, CInt("&H" & Hex(CLng(1.5 * L2_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.5 * L2_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c)), CInt("&H" & Hex(CLng(1.5 * L2_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.5 * L2_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c)), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")

        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VIN_OFF, &HF020, &HF026, "normal turn off is 8.0V to 9.5V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        ' With a set point of 0, only the fixed 0.4 V remains: 0.4 / 0.00390625 = 102.4, which
        ' rounds to 102 = &H0066.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_FAULT_LIMIT, CInt("&H" & Hex(CLng((0.4 + L2_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((0.4 + L2_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c)), CInt("&H" & Hex(CLng((0.4 + L2_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((0.4 + L2_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c)), "Suggest VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' With a set point of 0 this expected code is also 0, just as for VOUT_MAX.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_WARN_LIMIT, CInt("&H" & Hex(CLng(1.2 * L2_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.2 * L2_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c)), "Recommend 120% of VOUT_COMMAND")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_OT_FAULT_LIMIT, 115, 135, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_OT_WARN_LIMIT, 90, 110, "OT WARN flag usually set betwnn 90C and 110C")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_TON_MAX_FAULT_LIMIT, &HF004, "set fault time to 1msec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_TOFF_DELAY, &HF800, "0msec delay")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_MFR_TPGDLY, &H0, "No delay to assert PG")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_MFR_FCCM, &H1, "Force continuous current mode operation")

        ' COMMAND 4 FOR L3
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_FINE_CST_ADJ, &HF, "desired for min off time applications")

        ' -------------------------------------------------------
        '       COMMAND 8 FOR LDO
        ' -------------------------------------------------------

        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_AAF_EN, 0, "bypass anti-aliasing filter")
        ' The LDO block checks fewer registers than the switching loops. It has no compensation
        ' settings and no limit derived from a set point, so no voltage field is read here.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_IREPORT_DISABLE, 0, "current reporting enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_DISABLE, 0, "Do not disable LDO")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_OPERATION, &H80, "output on with operation command")
        ' The LDO expects 23 (&H17), while each switching loop expects 22 (&H16); the two differ
        ' only in the lowest bit.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_ON_OFF_CONFIG, 23, "On with Enable pin only")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        ' &HB000 here, compared with &HD000 in each switching loop for the same note.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_IOUT_CAL_OFFSET, &HB000, "No Offset")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' The LDO overcurrent response expects &HC0, the same code the switching loops expect.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "OCP shutdown enabled")
        ' The LDO uses the same over-temperature fault and warning bounds as the loops, so the
        ' warning range still sits below the fault range.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.LDO_CMD_OT_FAULT_LIMIT, 115, 135, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.LDO_CMD_OT_WARN_LIMIT, 90, 110, "OT WARN flag usually set betwnn 90C and 110C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        ' This is the final check; after it the method returns with no summary step of its own.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_MFR_TPGDLY, &H0, "No delay to assert PG")
    End Sub
End Class
