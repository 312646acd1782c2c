' Checks a RockyR2 device's register settings against expected values for one board setup: loops C
' and D combined, loop A on an external driver, and the LDO left enabled. One method makes one
' call per register to the CheckRegisterValue, CheckRegisterRange, CheckRegisterValues and
' CheckRegisterRangeGreaterOrEqual helpers. Each call passes a register from the
' RockyR2RegisterList.RockyR2 enumeration, the expected value or bounds, and a message describing
' the intended setting. The output-voltage limits are computed from the shared fields
' L0_voutCommand through L3_voutCommand when each call runs, so those fields must already hold the
' commanded voltages in volts. Option Strict Off lets those limit expressions pass the string "0"
' to PadLeft where a Char is expected.
Option Strict Off

Imports System.Math

Partial Public Class RockyR2Checker
    Inherits System.Windows.Forms.Form

#Region "Check Functions"

    ''' <summary>
    ''' Runs every check in a fixed order: device-wide settings, then the L0, L1 and L2 blocks, two
    ''' L3 registers, and finally the LDO. The shown code uses no helper's result, so no check
    ''' depends on an earlier one. The order only decides the sequence in which registers reach the
    ''' helpers.
    ''' </summary>
    Private Sub Check12VIn3LoopsLDOExternalDriveOnACPlusDActive()
        ' The I2C and PMBus addresses are separate registers, each matched to one exact value; the
        ' I2C_TAKE_ADDR_FROM_EXT check further down expects the address offset to be enabled as
        ' well.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_DEVICE_ADDR, &H10, "default I2C address")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_DEVICE_ADDR, &H40, "default PMBus address")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PAD_INPUT_THRESH_SEL_FOR_ENABLE_PINS, &H0, "enable pin set to TTL level")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PAD_INPUT_THRESH_SEL, &H0, "Sync pin set to TTL level")
        ' A 0 here is the external-drive setting for loop A. Several loop A entries in the L0
        ' block are worded for that mode: the NI threshold scale, the ECS gain and a BCC width of
        ' 0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.SW_A_USE_INTERNAL_DRIVER, &H0, "enable External Drive on Loop A")
        ' Pairs with LOW_SPEED_PBAL_EN below, whose message names C+D balance; the L3 block near
        ' the end checks only two registers.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.COMBINE_OUTPUTS_C_D, &H1, "Loop C and D are 1 loop")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.TELEMETRY_BW, &H7, "Set BW to 126Hz")
        ' The message names code 3 as the target, yet the bounds passed also admit values up to
        ' &H5.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.EXT_DR_MIN_PW, &H3, &H5, "Set min on time to 3 (40nS)")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.ICS_OCP_RETRY_LIMIT, &H0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.D2A_IRS_DISABLE_INTERNAL_REGULATOR, &H0, "set to 0 if internal regulator is used")
        ' Both undervoltage lockouts, for VDRV and VCC, are expected to be enabled and share the
        ' same message.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VCPU_HIGH_RELEASE_EN, &H1, "enable LSFET release at 250mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VDRV_UV_EN, &H1, "Enable UVLO")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VCC_UV_EN, &H1, "Enable UVLO")
        ' All four protection registers, read and write mode and section, are expected at 0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.WRITE_PROTECT_MODE, &H0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.READ_PROTECT_MODE, &H0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.WRITE_PROTECT_SECTION, &H0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.READ_PROTECT_SECTION, &H0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.ECS_OVERRIDE_OFFSET, &H0, "Do not override the offset")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LOW_SPEED_PBAL_EN, &H1, "C+D balance is enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_IIN_BIAS_CURRENT, &H0, "no bias current offset")
        ' With 0 here, the message says a fault disables only the loop that faulted rather than
        ' every output.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.GLOBAL_FAULT_EN, &H0, "only the faulted loop is disabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.SST_OFF_AT_0V, &H0, "Regulating at 0V,  STATUS 'OFF' bit not asserted")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.CYA_SST_ENABLE_STARTUP_SAMPLE_PULSES, &H0, "always = 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_SCL_DEGLITCH_EN, &H1, "enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_SDA_DEGLITCH_EN, &H1, "enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_TAKE_ADDR_FROM_EXT, &H1, "enable address offset")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_ADD_DOUT_HOLD, &H0, "no added hold time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_HIGH_SPEED_MODE, &H0, "< 400K CLK supported")
        ' Each identification value is split across a _0 and a _1 register. In all three pairs the
        ' _1 half is expected to be 0, and both halves carry the same message string.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_ID_0, &H4952, "ASCII='IXLAVO'")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_ID_1, &H0, "ASCII='IXLAVO'")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_0, &H52, "Product ID is 52h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_1, &H0, "Product ID is 52h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_REVISION_0, &H2, "Si Revision is 2h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_REVISION_1, &H0, "Si Revision is 2h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_PEC_MODE, &H0, "Set to automatic")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_TIMEOUT_DISABLE, &H0, "always = 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_NAK_WHILE_NVM_BUSY, &H1, "NAK commands during NVM read and write")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_NO_CML_ON_BUS_SCAN, &H1, "No CML with 1 byte transaction ")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_PAGE_PLUS_LATCH_NEW_PAGE, &H1, "Set to 1 to enable tri-state boost")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.AUTO_LOW_POWER_EN, &H0, "disable auto low power")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.DISABLE_OUTPUT, &H0, "no outputs disabled ")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_IIN_OFFSET, &H0, "No Offset")
        ' The compensation checks give decimal windows of KPOLE1 4 to 8, KP &H1E to &H28 (30 to
        ' 40), KI &H23 to &H2F (35 to 47), LE_TH 10 to 15 and KPWM 2 to 4. KD is then pinned to 0
        ' for PI-only control.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KPOLE1, &H4, &H8, "Normal range for kpole 1 setting is 4 to 8h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KP, &H1E, &H28, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KI, &H23, &H2F, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_KD, &H0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_LE_TH, &HA, &HF, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KPWM, &H2, &H4, "Normal range for Kpwm is 2 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_VIN_UVP_EN, &H1, "Enable Input under voltage protection")
        ' The diode-emulation threshold and the pulse width checked two lines down share the same
        ' 0 to 4 window.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DIODE_EMU_THRESH, &H0, &H4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_FIXED_OVP_THRESH, &H1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DIODE_EMU_PW, &H0, &H4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_POST_DE_PW, &H2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        ' This range uses the same &H4 to &H8 codes as L1/L2, but the message gives a different
        ' LSB weight for loop A in external mode.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_INDUCTOR_NI_THRESH, &H4, &H8, "0.25A per LSB in Loop A EXT mode---1A to 2A ")
        ' The 1 A to 2 A in the NI message above follows from its 0.25 A per LSB: &H4 x 0.25 A = 1
        ' A and &H8 x 0.25 A = 2 A.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_D2A_PWS_DRV_SEL, &H0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_D2A_ECS_GAIN, &H0, "set loop A external ISEN gain to 10")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_PHASE_PULLDN_EN, &H1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_MIN_OFF_TIME, &H0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_D2A_LV_EN, &H1, "Enable Low VIN divider")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_ECS_NULL_BELOW_200MV, &H1, "null external IOUT sense with VOUT > 200mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_DUTYC_ADJ, &H0, "set to 0")
        ' DE_OFF_TIME_ADJ reuses the 4 to 8 window of KPOLE1.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DE_OFF_TIME_ADJ, &H4, &H8, "Normal range for de_off_time_adj is 4 to 8")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_DAC_RESOLUTION, &H0, "Set DAC resolution to 5mV")
        ' FINE_CST_ADJ is expected at &HF in all four loops, including the lone L3 entry.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_IOUT_OC_LIMIT_EXT, &H0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_BCC_FREQ, &H1, "23KHz charging frequency")
        ' Loop A alone expects a width of 0 here, per the EXT A message, while BCC_FREQ stays at 1
        ' as in the other loops.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_BCC_WIDTH, &H0, "disable with EXT A")
        ' &H80 sets only bit 7 of the PMBus OPERATION byte, the on bit, with every margin bit
        ' clear.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_OPERATION, &H80, "output on with operation command")
        ' In PMBus ON_OFF_CONFIG terms, &H16 (binary 10110) sets bits 4, 2 and 1 and clears bits 3
        ' and 0. The control pin is required and active high, and OPERATION is not required. The
        ' cleared bit 0 makes turn-off follow TOFF_DELAY and TOFF_FALL, which is the soft stop in
        ' the message.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_ON_OFF_CONFIG, &H16, "On with Enable pin only, soft stop enabled")
        ' &H18 selects PMBus VOUT_MODE linear mode with the five-bit two's-complement exponent
        ' 11000, which is -8. One count is therefore 2^-8 V = 0.00390625 V, the divisor used in
        ' every VOUT limit formula below.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_TRIM, &H0, "0 = no trim")
        ' Turns a voltage into VOUT_MODE counts. CLng(1.5 * L0_voutCommand / 0.00390625) gives the
        ' count, rounding to nearest with ties to even. The \ 256 and Mod 256 steps split it into
        ' high and low bytes, each Hex string is padded to two digits, and CInt parses "&H" plus
        ' the joined text, which returns the count itself. For 1.0 V the count is 384, the bytes
        ' are "01" and "80", and &H0180 = 384. The same expression is passed for both bound
        ' arguments.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_MAX, CInt("&H" + Hex(CLng(1.5 * L0_voutCommand / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng(1.5 * L0_voutCommand / 0.00390625) Mod 256&).PadLeft(2, "0")), CInt("&H" + Hex(CLng(1.5 * L0_voutCommand / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng(1.5 * L0_voutCommand / 0.00390625) Mod 256&).PadLeft(2, "0")), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        ' Read as PMBus LINEAR11 (five-bit exponent, eleven-bit mantissa), &HE801 to &HE808 have
        ' exponent -3 and mantissas 1 to 8. That is 0.125 to 1.0 mV/us.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")
        ' Two values are accepted: &HE808 and 59396, which is &HE804 written in decimal. In
        ' LINEAR11 these decode to 8/8 = 1.0 and 4/8 = 0.5, the second being the 2:1 divider case
        ' the message warns about.
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_SCALE_LOOP, &HE808, 59396, "If set to E804, prompt user to verify 2:1 divider on board")
        ' The bounds are plain integers. A LINEAR11 word with zero in its top five bits has
        ' exponent 0, so 500 and 800 read directly as kHz.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        ' Exponent -2 (top bits F0) with mantissas &H24 = 36 and &H28 = 40 gives 9 V and 10 V. The
        ' VIN_OFF window on the next line uses &H20 = 32 and &H26 = 38, which is 8 V and 9.5 V.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OFF, &HF020, &HF026, "normal turn off is 8.0V to 9.5V")
        ' &HE800 has a zero mantissa, so it encodes 0 whatever its exponent. The L1 and L2 blocks
        ' expect &HD000 instead, also 0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_IOUT_CAL_OFFSET, &HE800, "No Offset")
        ' Uses the same byte split and round trip on the count for VOUT_COMMAND + 0.4 V. For 1.0
        ' V, 1.4 / 0.00390625 = 358.4; CLng gives 358, the bytes are "01" and "66", and the bound
        ' is &H0166.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_FAULT_LIMIT, CInt("&H" + Hex(CLng((0.4 + L0_voutCommand) / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng((0.4 + L0_voutCommand) / 0.00390625) Mod 256&).PadLeft(2, "0")), CInt("&H" + Hex(CLng((0.4 + L0_voutCommand) / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng((0.4 + L0_voutCommand) / 0.00390625) Mod 256&).PadLeft(2, "0")), "Recommend VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' VOUT_MAX and the OV fault limit go through CheckRegisterRangeGreaterOrEqual, but the
        ' warn limit goes to the single-value check. Its expected value is the one rounded 120%
        ' count: 1.2 / 0.00390625 = 307.2, which CLng turns into 307 = &H0133 for a 1.0 V command.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_WARN_LIMIT, CInt("&H" + Hex(CLng(1.2 * L0_voutCommand / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng(1.2 * L0_voutCommand / 0.00390625) Mod 256&).PadLeft(2, "0")), "Recommend 120% of VOUT_COMMAND")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        ' &HC0 sets bits 7 and 6 of the fault-response byte, where the other responses expect &H80
        ' with bit 7 only. The retry field in bits 5 to 3 is 0 in both.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        ' Like the frequency, the temperature limits are plain integers with a zero exponent. The
        ' fault window of 115 to 135 and the warn window of 90 to 110 therefore read directly in
        ' degrees C.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_OT_FAULT_LIMIT, 115, 135, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_OT_WARN_LIMIT, 90, 110, "OT WARN flag usually set betwnn 90C and 110C")
        ' Exponent -4 (top bits E0) with mantissas &HE0 = 224 and &HEC = 236 gives 14.0 V and
        ' 14.75 V.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        ' &HF004 is exponent -2 with mantissa 4, which is 1.0, the 1 ms in the message. TOFF_FALL
        ' below uses the same word, and TOFF_DELAY's &HF800 has mantissa 0, which is 0 ms.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TON_MAX_FAULT_LIMIT, &HF004, "set fault time to 1msec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TOFF_DELAY, &HF800, "0msec delay")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_MFR_TPGDLY, &H0, "No delay to assert PG")
        ' FCCM is expected at 1 in each of the L0, L1 and L2 blocks.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_MFR_FCCM, &H1, "Force continuous current mode operation")
        ' This L1 block repeats the L0 checks, with these differences: NI threshold at 31 mA per
        ' LSB, no ECS gain check, BCC_WIDTH 1, and IOUT_CAL_OFFSET &HD000.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_IIN_OFFSET, &H0, "No Offset")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KPOLE1, &H4, &H8, "Normal range for kpole 1 setting is 4 to 8h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KP, &H1E, &H28, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KI, &H23, &H2F, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_KD, &H0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_LE_TH, &HA, &HF, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KPWM, &H2, &H4, "Normal range for Kpwm is 2 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_VIN_UVP_EN, &H1, "Enable Input under voltage protection")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DIODE_EMU_THRESH, &H0, &H4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_FIXED_OVP_THRESH, &H1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DIODE_EMU_PW, &H0, &H4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_POST_DE_PW, &H2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        ' At 31 mA per LSB, the same &H4 to &H8 codes span 124 mA to 248 mA. For loop A in
        ' external mode they span 1 A to 2 A.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_INDUCTOR_NI_THRESH, &H4, &H8, "31mA per LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_D2A_PWS_DRV_SEL, &H0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_PHASE_PULLDN_EN, &H1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_MIN_OFF_TIME, &H0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_D2A_LV_EN, &H1, "Enable Low VIN divider")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_ECS_NULL_BELOW_200MV, &H1, "null external IOUT sense with VOUT > 200mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_DUTYC_ADJ, &H0, "set to 0")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DE_OFF_TIME_ADJ, &H4, &H8, "Normal range for de_off_time_adj is 4 to 8")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_DAC_RESOLUTION, &H0, "Set DAC resolution to 5mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_IOUT_OC_LIMIT_EXT, &H0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_BCC_FREQ, &H1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_BCC_WIDTH, &H1, "Enable 20nS charge time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_OPERATION, &H80, "output on with operation command")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_ON_OFF_CONFIG, &H16, "On with Enable pin only, soft stop enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_TRIM, &H0, "0 = no trim")
        ' Same conversion as the L0 VOUT_MAX check, but from L1_voutCommand. For example, 1.8 V
        ' gives 1.5 x 1.8 / 0.00390625 = 691.2; CLng gives 691, the bytes are "02" and "B3", and
        ' the bound is &H02B3 = 691.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_MAX, CInt("&H" + Hex(CLng(1.5 * L1_voutCommand / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng(1.5 * L1_voutCommand / 0.00390625) Mod 256&).PadLeft(2, "0")), CInt("&H" + Hex(CLng(1.5 * L1_voutCommand / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng(1.5 * L1_voutCommand / 0.00390625) Mod 256&).PadLeft(2, "0")), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_SCALE_LOOP, &HE808, 59396, "If set to E804, prompt user to verify 2:1 divider on board")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VIN_OFF, &HF020, &HF026, "normal turn off is 8.0V to 9.5V")
        ' &HD000 has exponent -6 and a zero mantissa, so it still decodes to 0, consistent with
        ' the "No Offset" message also used for L0's &HE800.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_FAULT_LIMIT, CInt("&H" + Hex(CLng((0.4 + L1_voutCommand) / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng((0.4 + L1_voutCommand) / 0.00390625) Mod 256&).PadLeft(2, "0")), CInt("&H" + Hex(CLng((0.4 + L1_voutCommand) / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng((0.4 + L1_voutCommand) / 0.00390625) Mod 256&).PadLeft(2, "0")), "Suggest VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' If the count reached &H10000, the high byte would print as three hex digits, because
        ' PadLeft only pads and never trims; the parsed value would still equal the count.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_WARN_LIMIT, CInt("&H" + Hex(CLng(1.2 * L1_voutCommand / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng(1.2 * L1_voutCommand / 0.00390625) Mod 256&).PadLeft(2, "0")), "Recommend 120% of VOUT_COMMAND")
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
        ' The L2 block repeats the L1 block register for register with the same expected values.
        ' Only the voutCommand field behind its computed limits differs, so keeping the two blocks
        ' aligned means editing both.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_IIN_OFFSET, &H0, "No Offset")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KPOLE1, &H4, &H8, "Normal range for kpole 1 setting is 4 to 8h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KP, &H1E, &H28, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KI, &H23, &H2F, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_KD, &H0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_LE_TH, &HA, &HF, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KPWM, &H2, &H4, "Normal range for Kpwm is 2 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_VIN_UVP_EN, &H1, "Enable Input under voltage protection")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_DIODE_EMU_THRESH, &H0, &H4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_FIXED_OVP_THRESH, &H1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_DIODE_EMU_PW, &H0, &H4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_POST_DE_PW, &H2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_INDUCTOR_NI_THRESH, &H4, &H8, "31mA per LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_D2A_PWS_DRV_SEL, &H0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_PHASE_PULLDN_EN, &H1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_MIN_OFF_TIME, &H0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_D2A_LV_EN, &H1, "Enable Low VIN divider")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_ECS_NULL_BELOW_200MV, &H1, "null external IOUT sense with VOUT > 200mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_DUTYC_ADJ, &H0, "set to 0")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_DE_OFF_TIME_ADJ, &H4, &H8, "Normal range for de_off_time_adj is 4 to 8")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_DAC_RESOLUTION, &H0, "Set DAC resolution to 5mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_IOUT_OC_LIMIT_EXT, &H0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_BCC_FREQ, &H1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_BCC_WIDTH, &H1, "Enable 20nS charge time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_OPERATION, &H80, "output on with operation command")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_ON_OFF_CONFIG, &H16, "On with Enable pin only, soft stop enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_TRIM, &H0, "0 = no trim")
        ' Reads L2_voutCommand at call time. If that field is 0, this limit and the two other
        ' computed L2 limits all become 0, parsed from "&H0000".
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_MAX, CInt("&H" + Hex(CLng(1.5 * L2_voutCommand / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng(1.5 * L2_voutCommand / 0.00390625) Mod 256&).PadLeft(2, "0")), CInt("&H" + Hex(CLng(1.5 * L2_voutCommand / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng(1.5 * L2_voutCommand / 0.00390625) Mod 256&).PadLeft(2, "0")), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_SCALE_LOOP, &HE808, 59396, "If set to E804, prompt user to verify 2:1 divider on board")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VIN_OFF, &HF020, &HF026, "normal turn off is 8.0V to 9.5V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_FAULT_LIMIT, CInt("&H" + Hex(CLng((0.4 + L2_voutCommand) / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng((0.4 + L2_voutCommand) / 0.00390625) Mod 256&).PadLeft(2, "0")), CInt("&H" + Hex(CLng((0.4 + L2_voutCommand) / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng((0.4 + L2_voutCommand) / 0.00390625) Mod 256&).PadLeft(2, "0")), "Suggest VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_WARN_LIMIT, CInt("&H" + Hex(CLng(1.2 * L2_voutCommand / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng(1.2 * L2_voutCommand / 0.00390625) Mod 256&).PadLeft(2, "0")), "Recommend 120% of VOUT_COMMAND")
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
        ' Only two L3 registers are checked: the fine CST adjust and the OV warn limit. The warn
        ' limit is computed from L3_voutCommand exactly as for the other loops.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_OV_WARN_LIMIT, CInt("&H" + Hex(CLng(1.2 * L3_voutCommand / 0.00390625) \ 256&).PadLeft(2, "0") + Hex(CLng(1.2 * L3_voutCommand / 0.00390625) Mod 256&).PadLeft(2, "0")), "Recommend 120% of VOUT_COMMAND")
        'LDO Checks
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_AAF_EN, &H0, "bypass anti-aliasing filter")
        ' Among the LDO's VOUT registers only VOUT_MODE is checked, again at &H18. No VOUT_MAX, OV
        ' fault limit, OV warn limit or transition rate is checked.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_IREPORT_DISABLE, &H0, "current reporting enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_DISABLE, &H0, "Do not disable LDO")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_OPERATION, &H80, "output on with operation command")
        ' &H17 differs from the loops' &H16 only in bit 0. In PMBus ON_OFF_CONFIG a set bit 0
        ' turns the output off as fast as possible instead of following TOFF_DELAY and TOFF_FALL,
        ' so this message has no soft-stop wording.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_ON_OFF_CONFIG, &H17, "On with Enable pin only")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' This is the same &HC0 response byte the loops expect; only the message wording differs.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "OCP shutdown enabled")
        ' The LDO uses the same temperature fault and warn windows as each switching loop.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.LDO_CMD_OT_FAULT_LIMIT, 115, 135, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.LDO_CMD_OT_WARN_LIMIT, 90, 110, "OT WARN flag usually set betwnn 90C and 110C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        ' The power-good delay is expected at 0, as in every loop block.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_MFR_TPGDLY, &H0, "No delay to assert PG")
    End Sub
#End Region

End Class
