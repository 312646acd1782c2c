' Checks the chip's registers against the expected setup for a 12 V input design with four
' switching loops, Loop A externally driven, plus an LDO. The one method walks the registers in a
' fixed order: chip-wide settings first, then one block per loop from L0 to L3, then the LDO. Each
' register goes to one of four helpers, chosen by whether one exact value, a pair of bounds, a
' computed minimum or either of two values is wanted, with a note for the user. The output-voltage
' limits come from the fields L0_voutCommand to L3_voutCommand, which must hold each loop's target
' voltage before this runs.
Partial Public Class RockyR2Checker
    Inherits Form

#Region "12V Applications checkers"
    ''' <summary>
    ''' The L1, L2 and L3 blocks match line for line apart from their prefix. The L0 block differs
    ''' in four Loop A items: the NI threshold scale, an extra ECS gain check, BCC_WIDTH 0 instead
    ''' of 1, and the IOUT_CAL_OFFSET encoding. A change to any shared per-loop setting has to be
    ''' repeated in all four blocks.
    ''' </summary>
    Private Sub Check12VIn4LoopsLDOExternalDriveOnA()
        ' These are base addresses. I2C_TAKE_ADDR_FROM_EXT is expected at 1 further down, and its
        ' note speaks of an address offset.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_DEVICE_ADDR, &H10, "default I2C address")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_DEVICE_ADDR, &H40, "default PMBus address")
        ' Both pad threshold selects expect 0, which the notes tie to TTL levels on the enable and
        ' sync pins.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PAD_INPUT_THRESH_SEL_FOR_ENABLE_PINS, 0, "enable pin set to TTL level")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PAD_INPUT_THRESH_SEL, 0, "Sync pin set to TTL level")
        ' Expecting 0 here marks Loop A as externally driven. The later L0-only expectations (ECS
        ' gain 0, BCC_WIDTH 0, the 0.25 A NI step) assume this setting.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.SW_A_USE_INTERNAL_DRIVER, 0, "enable External Drive on Loop A")
        ' C and D are expected to stay separate outputs. LOW_SPEED_PBAL_EN is still expected at 1
        ' below, and its note describes it as C+D balancing.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.COMBINE_OUTPUTS_C_D, 0, "Loop C and D are separate")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.TELEMETRY_BW, 7, "Set BW to 126Hz")
        ' The bounds 3 to 5 admit the value 3 named in the note and up to two steps above it.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.EXT_DR_MIN_PW, 3, 5, "Set min on time to 3 (40nS)")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.ICS_OCP_RETRY_LIMIT, 0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.D2A_IRS_DISABLE_INTERNAL_REGULATOR, 0, "set to 0 if internal regulator is used")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VCPU_HIGH_RELEASE_EN, 1, "enable LSFET release at 250mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VDRV_UV_EN, 1, "Enable UVLO")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VCC_UV_EN, 1, "Enable UVLO")
        ' All four protect registers, mode and section for both write and read, are expected to be
        ' 0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.WRITE_PROTECT_MODE, 0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.READ_PROTECT_MODE, 0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.WRITE_PROTECT_SECTION, 0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.READ_PROTECT_SECTION, 0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.ECS_OVERRIDE_OFFSET, 0, "Do not override the offset")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LOW_SPEED_PBAL_EN, 1, "C+D balance is enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_IIN_BIAS_CURRENT, 0, "no bias current offset")
        ' GLOBAL_FAULT_EN expects 0, which the note ties to shutting down only the faulted loop
        ' and not every loop.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.GLOBAL_FAULT_EN, 0, "only the faulted loop is disabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.SST_OFF_AT_0V, 0, "Regulating at 0V,  STATUS 'OFF' bit not asserted")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.CYA_SST_ENABLE_STARTUP_SAMPLE_PULSES, 0, "always = 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_SCL_DEGLITCH_EN, 1, "enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_SDA_DEGLITCH_EN, 1, "enabled")
        ' Expected at 1 so the fixed I2C and PMBus addresses above act as bases for an offset, per
        ' the note.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_TAKE_ADDR_FROM_EXT, 1, "enable address offset")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_ADD_DOUT_HOLD, 0, "no added hold time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_HIGH_SPEED_MODE, 0, "< 400K CLK supported")
        ' MFR_ID, MFR_MODEL and MFR_REVISION are each split over a _0 and a _1 register. Each half
        ' is checked on its own, every _1 half is expected to be 0, and the notes describe the
        ' pair as one value.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_ID_0, &H4952, "ASCII='IXLAVO'")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_ID_1, 0, "ASCII='IXLAVO'")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_0, &H52, "Product ID is 52h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_1, &H0, "Product ID is 52h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_REVISION_0, &H2, "Si Revision is 2h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_REVISION_1, &H0, "Si Revision is 2h")
        ' PEC mode, timeout disable, NAK during NVM access, bus-scan CML and page latch are
        ' chip-wide PMBus options, so each is checked once and not per loop.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_PEC_MODE, 0, "Set to automatic")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_TIMEOUT_DISABLE, 0, "always = 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_NAK_WHILE_NVM_BUSY, 1, "NAK commands during NVM read and write")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_NO_CML_ON_BUS_SCAN, 1, "No CML with 1 byte transaction ")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_PAGE_PLUS_LATCH_NEW_PAGE, 1, "Set to 1 to enable tri-state boost")
        ' Auto low power and DISABLE_OUTPUT both expect 0, so the configuration should neither
        ' idle nor switch off any output.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.AUTO_LOW_POWER_EN, 0, "disable auto low power")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.DISABLE_OUTPUT, 0, "no outputs disabled ")
        ' Start of the Loop A block. Every register with the L0_ prefix belongs to it, through
        ' L0_CMD_MFR_FCCM.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_IIN_OFFSET, 0, "No Offset")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KPOLE1, 4, 8, "Normal range for kpole 1 setting is 4 to 8h")
        ' KP and KI bounds are written in decimal. 30 to 40 equals 1Eh to 28h and 35 to 47 equals
        ' 23h to 2Fh, as the notes give them in hex. KD at 0 below completes the PI setup.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KP, 30, 40, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KI, 35, 47, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_KD, &H0, "Set to 0 for PI control")
        ' 10 to 15 in decimal is A to F in hex, matching the note.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_LE_TH, 10, 15, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KPWM, 2, 4, "Normal range for Kpwm is 2 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_VIN_UVP_EN, 1, "Enable Input under voltage protection")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DIODE_EMU_THRESH, 0, 4, "Normal range for DE threshold is 0 to 4")
        ' Code 1 is what the note calls 2.75 V. This fixed threshold is separate from the
        ' VOUT_OV_FAULT_LIMIT derived from VOUT_COMMAND further down.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_FIXED_OVP_THRESH, 1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DIODE_EMU_PW, &H0, 4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_POST_DE_PW, 2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        ' Loop A only: external-drive mode uses a 0.25 A step, so 4 to 8 means 1 A to 2 A here,
        ' while L1 to L3 accept 4 to 8 at 31 mA per step.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_INDUCTOR_NI_THRESH, 4, 8, "0.25A per LSB in Loop A EXT mode---1A to 2A ")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_D2A_PWS_DRV_SEL, 0, "normal drive ~ 0.25Ohm")
        ' Only the L0 block checks an ECS gain. The L1 to L3 blocks have no matching line.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_D2A_ECS_GAIN, 0, "set loop A external ISEN gain to 10")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_PHASE_PULLDN_EN, 1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_MIN_OFF_TIME, 0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_D2A_LV_EN, 1, "Enable Low VIN divider")
        ' ECS_NULL_BELOW_200MV expects 1 in all four loops, including those without an ECS gain
        ' check.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_ECS_NULL_BELOW_200MV, 1, "null external IOUT sense with VOUT > 200mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_DUTYC_ADJ, 0, "set to 0")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DE_OFF_TIME_ADJ, 4, 8, "Normal range for de_off_time_adj is 4 to 8")
        ' DAC_RESOLUTION 0 is what the note calls 5 mV. It is separate from the 2^-8 V step of
        ' VOUT_MODE used in the limit formulas.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_DAC_RESOLUTION, 0, "Set DAC resolution to 5mV")
        ' FINE_CST_ADJ expects 15 in every loop, alongside MIN_OFF_TIME 0, which the note gives as
        ' 60 ns.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_FINE_CST_ADJ, 15, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_IOUT_OC_LIMIT_EXT, 0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_BCC_FREQ, 1, "23KHz charging frequency")
        ' Loop A alone expects BCC_WIDTH 0. L1 to L3 expect 1 ("Enable 20nS charge time") with the
        ' same BCC_FREQ of 1.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_BCC_WIDTH, 0, "disable with EXT A")
        ' 0x80 sets only bit 7 of the PMBus OPERATION byte, the on bit, with every margin bit
        ' clear.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_OPERATION, &H80, "output on with operation command")
        ' 22 is 0x16. The LDO further down expects 23 (0x17), the same value with bit 0 set, and
        ' its note leaves out soft stop. In PMBus, bit 0 of ON_OFF_CONFIG selects immediate
        ' turn-off over the programmed fall.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_ON_OFF_CONFIG, 22, "On with Enable pin only, soft stop enabled")
        ' 24 is 0x18: VOUT_MODE linear mode with a 5-bit exponent of 11000b, which is -8. One
        ' count is therefore 2^-8 V = 0.00390625 V, the divisor in every VOUT limit formula of
        ' this method.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_TRIM, 0, "0 = no trim")
        ' Turns 1.5 × VOUT_COMMAND into counts of 2^-8 V, rounds, then rebuilds the integer from a
        ' high-byte hex string and a two-digit low-byte hex string. For 1.0 V: 1.5 / 0.00390625 =
        ' 384, 384 \ 256 = 1 gives "01", 384 Mod 256 = 128 gives "80", and "&H0180" parses back to
        ' 384. Because the low part is always two digits, the round trip returns the rounded count
        ' for any non-negative voltage. The same number is passed as both bounds.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_MAX, CInt("&H" & Hex(Math.Round((1.5 * L0_voutCommand / 0.00390625)) \ &H100).PadLeft(2, "0") & Hex(Math.Round(1.5 * L0_voutCommand / 0.00390625) Mod &H100).PadLeft(2, "0")), CInt("&H" & Hex(Math.Round((1.5 * L0_voutCommand / 0.00390625)) \ &H100).PadLeft(2, "0") & Hex(Math.Round(1.5 * L0_voutCommand / 0.00390625) Mod &H100).PadLeft(2, "0")), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        ' Read as PMBus linear-11 words (5-bit exponent, 11-bit mantissa), 0xE801 and 0xE808 share
        ' the exponent 11101b = -3. The bounds are therefore 1/8 = 0.125 and 8/8 = 1.0, in the mV
        ' per µs unit of the note.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")

        'NOTE the following done to allow for SCALE Values set for 0.5V output.
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        ' The frequency bounds are plain integers, 500 to 800 in the kHz of the note, unlike the
        ' linear-11 words around them.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        ' Exponent 11110b = -2 gives steps of 0.25 V. 0xF024 has mantissa 36, so 36 × 0.25 = 9 V,
        ' and 0xF028 has mantissa 40, giving 10 V.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V") '9V
        ' Same -2 exponent: mantissa 32 (0xF020) is 8 V and mantissa 38 (0xF026) is 9.5 V.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OFF, &HF020, &HF026, "normal turn off is 8.0V to 9.5V")   '8V
        ' 0xE800 has a zero mantissa with exponent -3, so the offset is 0. L1 to L3 expect 0xD000
        ' and the LDO 0xB000, also zero mantissas with exponents -6 and -10. Only the exact 16-bit
        ' word differs, and this check compares the word.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_IOUT_CAL_OFFSET, &HE800, "No Offset")
        ' Same byte split as VOUT_MAX, using VOUT_COMMAND + 0.4 V. Math.Round rounds the value
        ' behind both bytes. Example: 1.0 V gives 1.4
        ' / 0.00390625 = 358.4, so high byte 1 and low byte 102.4 shown as "66" give "0166", which
        ' is 358.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_FAULT_LIMIT, CInt("&H" & Hex(Math.Round((0.4 + L0_voutCommand) / 0.00390625) \ &H100).PadLeft(2, "0") & Hex(Math.Round((0.4 + L0_voutCommand) / 0.00390625) Mod &H100).PadLeft(2, "0")), CInt("&H" & Hex(Math.Round((0.4 + L0_voutCommand) / 0.00390625) \ &H100).PadLeft(2, "0") & Hex(Math.Round((0.4 + L0_voutCommand) / 0.00390625) Mod &H100).PadLeft(2, "0")), "Recommend VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' Unlike VOUT_MAX and the OV fault limit, the warn limit is an exact-value check. For 1.0
        ' V: 1.2 / 0.00390625 = 307.2, rounded to 307, high byte "01" and low byte "33", giving
        ' 0x0133 = 307. A register one count away does not equal this value.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_WARN_LIMIT, CInt("&H" & Hex(Math.Round((1.2 * L0_voutCommand) / 0.00390625) \ &H100).PadLeft(2, "0") & Hex(Math.Round((1.2 * L0_voutCommand) / 0.00390625) Mod &H100).PadLeft(2, "0")), "Recommend 120% of VOUT_COMMAND")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        ' 0xC0 sets bits 7 and 6. Every other fault response in this method expects 0x80, bit 7
        ' alone.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        ' Temperature bounds are plain integers in °C. The warn range of 90 to 110 sits wholly
        ' below the fault range of 115 to 135.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_OT_FAULT_LIMIT, 115, 135, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_OT_WARN_LIMIT, 90, 110, "OT WARN flag usually set betwnn 90C and 110C")
        ' Exponent 11100b = -4 gives steps of 1/16 V. Mantissa 224 (0xE0E0) is 14 V and mantissa
        ' 236 (0xE0EC) is 14.75 V.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        ' 0xF004 has exponent -2 and mantissa 4, which is 1.0 in the ms unit of the note.
        ' TOFF_FALL expects the same word with the same meaning.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TON_MAX_FAULT_LIMIT, &HF004, "set fault time to 1msec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        ' 0xF800 has exponent 11111b = -1 and a zero mantissa, so the delay decodes to 0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TOFF_DELAY, &HF800, "0msec delay")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_MFR_TPGDLY, 0, "No delay to assert PG")
        ' End of the Loop A block. The L1, L2 and L3 blocks that follow keep the same register
        ' order.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_MFR_FCCM, &H1, "Force continuous current mode operation")

        ' The L1 block follows L0 except for four things: it has no ECS gain line, it uses a 31 mA
        ' NI step, it expects BCC_WIDTH 1, and it expects IOUT_CAL_OFFSET 0xD000.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_IIN_OFFSET, 0, "No Offset")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KPOLE1, 4, 8, "Normal range for kpole 1 setting is 4 to 8h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KP, 30, 40, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KI, 35, 47, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_KD, &H0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_LE_TH, 10, 15, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KPWM, 2, 4, "Normal range for Kpwm is 2 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_VIN_UVP_EN, 1, "Enable Input under voltage protection")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DIODE_EMU_THRESH, 0, 4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_FIXED_OVP_THRESH, 1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DIODE_EMU_PW, &H0, 4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_POST_DE_PW, 2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        ' These are the same 4 to 8 bounds as Loop A, but at 31 mA per step they span about 124 mA
        ' to 248 mA.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_INDUCTOR_NI_THRESH, 4, 8, "31mA per LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_D2A_PWS_DRV_SEL, 0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_PHASE_PULLDN_EN, 1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_MIN_OFF_TIME, 0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_D2A_LV_EN, 1, "Enable Low VIN divider")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_ECS_NULL_BELOW_200MV, 1, "null external IOUT sense with VOUT > 200mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_DUTYC_ADJ, 0, "set to 0")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DE_OFF_TIME_ADJ, 4, 8, "Normal range for de_off_time_adj is 4 to 8")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_DAC_RESOLUTION, 0, "Set DAC resolution to 5mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_FINE_CST_ADJ, 15, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_IOUT_OC_LIMIT_EXT, 0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_BCC_FREQ, 1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_BCC_WIDTH, 1, "Enable 20nS charge time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_OPERATION, &H80, "output on with operation command")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_ON_OFF_CONFIG, 22, "On with Enable pin only, soft stop enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_TRIM, 0, "0 = no trim")
        ' Same rebuild as for L0, but from L1_voutCommand; each loop reads only its own voltage
        ' field. For 0.8 V: 1.5 × 0.8 / 0.00390625 = 307.2, rounded to 307, which is 0x0133.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_MAX, CInt("&H" & Hex(Math.Round((1.5 * L1_voutCommand / 0.00390625)) \ &H100).PadLeft(2, "0") & Hex(Math.Round(1.5 * L1_voutCommand / 0.00390625) Mod &H100).PadLeft(2, "0")), CInt("&H" & Hex(Math.Round((1.5 * L1_voutCommand / 0.00390625)) \ &H100).PadLeft(2, "0") & Hex(Math.Round(1.5 * L1_voutCommand / 0.00390625) Mod &H100).PadLeft(2, "0")), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")

        'NOTE the following done to allow for SCALE Values set for 0.5V output.
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V") '9V
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VIN_OFF, &HF020, &HF026, "normal turn off is 8.0V to 9.5V")   '8V
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        ' For 0.6 V: (0.4 + 0.6) / 0.00390625 = 256, which gives high byte "01" and low byte "00".
        ' The expected minimum is 0x0100 = 256.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_FAULT_LIMIT, CInt("&H" & Hex(Math.Round((0.4 + L1_voutCommand) / 0.00390625) \ &H100).PadLeft(2, "0") & Hex(Math.Round((0.4 + L1_voutCommand) / 0.00390625) Mod &H100).PadLeft(2, "0")), CInt("&H" & Hex(Math.Round((0.4 + L1_voutCommand) / 0.00390625) \ &H100).PadLeft(2, "0") & Hex(Math.Round((0.4 + L1_voutCommand) / 0.00390625) Mod &H100).PadLeft(2, "0")), "Suggest VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' For 0.8 V: 1.2 × 0.8 / 0.00390625 = 245.76, rounded to 246. The high byte 0 is padded to
        ' "00" and the low byte is "F6", giving 0x00F6.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_WARN_LIMIT, CInt("&H" & Hex(Math.Round((1.2 * L1_voutCommand) / 0.00390625) \ &H100).PadLeft(2, "0") & Hex(Math.Round((1.2 * L1_voutCommand) / 0.00390625) Mod &H100).PadLeft(2, "0")), "Recommend 120% of VOUT_COMMAND")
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
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_MFR_TPGDLY, 0, "No delay to assert PG")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_MFR_FCCM, &H1, "Force continuous current mode operation")

        ' The L2 block mirrors L1 line for line and reads L2_voutCommand for the derived limits.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_IIN_OFFSET, 0, "No Offset")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KPOLE1, 4, 8, "Normal range for kpole 1 setting is 4 to 8h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KP, 30, 40, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KI, 35, 47, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_KD, &H0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_LE_TH, 10, 15, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KPWM, 2, 4, "Normal range for Kpwm is 2 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_VIN_UVP_EN, 1, "Enable Input under voltage protection")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_DIODE_EMU_THRESH, 0, 4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_FIXED_OVP_THRESH, 1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_DIODE_EMU_PW, &H0, 4, "Normal range for DE pulse width is 0 to 4")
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
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_FINE_CST_ADJ, 15, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_IOUT_OC_LIMIT_EXT, 0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_BCC_FREQ, 1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_BCC_WIDTH, 1, "Enable 20nS charge time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_OPERATION, &H80, "output on with operation command")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_ON_OFF_CONFIG, 22, "On with Enable pin only, soft stop enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_TRIM, 0, "0 = no trim")
        ' If L2_voutCommand is 0, this VOUT_MAX minimum and the warn value both come out as
        ' 0x0000. The OV fault minimum stays at 0.4 / 0.00390625 = 102.4, rounded to 102 = 0x0066.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_MAX, CInt("&H" & Hex(Math.Round((1.5 * L2_voutCommand / 0.00390625)) \ &H100).PadLeft(2, "0") & Hex(Math.Round(1.5 * L2_voutCommand / 0.00390625) Mod &H100).PadLeft(2, "0")), CInt("&H" & Hex(Math.Round((1.5 * L2_voutCommand / 0.00390625)) \ &H100).PadLeft(2, "0") & Hex(Math.Round(1.5 * L2_voutCommand / 0.00390625) Mod &H100).PadLeft(2, "0")), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")

        'NOTE the following done to allow for SCALE Values set for 0.5V output.
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V") '9V
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VIN_OFF, &HF020, &HF026, "normal turn off is 8.0V to 9.5V")   '8V
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_FAULT_LIMIT, CInt("&H" & Hex(Math.Round((0.4 + L2_voutCommand) / 0.00390625) \ &H100).PadLeft(2, "0") & Hex(Math.Round((0.4 + L2_voutCommand) / 0.00390625) Mod &H100).PadLeft(2, "0")), CInt("&H" & Hex(Math.Round((0.4 + L2_voutCommand) / 0.00390625) \ &H100).PadLeft(2, "0") & Hex(Math.Round((0.4 + L2_voutCommand) / 0.00390625) Mod &H100).PadLeft(2, "0")), "Suggest VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_WARN_LIMIT, CInt("&H" & Hex(Math.Round((1.2 * L2_voutCommand) / 0.00390625) \ &H100).PadLeft(2, "0") & Hex(Math.Round((1.2 * L2_voutCommand) / 0.00390625) Mod &H100).PadLeft(2, "0")), "Recommend 120% of VOUT_COMMAND")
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
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_MFR_TPGDLY, 0, "No delay to assert PG")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_MFR_FCCM, &H1, "Force continuous current mode operation")

        ' The L3 block mirrors L1 and L2 and reads L3_voutCommand.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_IIN_OFFSET, 0, "No Offset")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_KPOLE1, 4, 8, "Normal range for kpole 1 setting is 4 to 8h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_KP, 30, 40, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_KI, 35, 47, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_KD, &H0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_LE_TH, 10, 15, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_KPWM, 2, 4, "Normal range for Kpwm is 2 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_VIN_UVP_EN, 1, "Enable Input under voltage protection")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_DIODE_EMU_THRESH, 0, 4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_FIXED_OVP_THRESH, 1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_DIODE_EMU_PW, &H0, 4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_POST_DE_PW, 2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_INDUCTOR_NI_THRESH, 4, 8, "31mA per LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_D2A_PWS_DRV_SEL, 0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_PHASE_PULLDN_EN, 1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_MIN_OFF_TIME, 0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_D2A_LV_EN, 1, "Enable Low VIN divider")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_ECS_NULL_BELOW_200MV, 1, "null external IOUT sense with VOUT > 200mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_DUTYC_ADJ, 0, "set to 0")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_DE_OFF_TIME_ADJ, 4, 8, "Normal range for de_off_time_adj is 4 to 8")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_DAC_RESOLUTION, 0, "Set DAC resolution to 5mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_FINE_CST_ADJ, 15, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_IOUT_OC_LIMIT_EXT, 0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_BCC_FREQ, 1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_BCC_WIDTH, 1, "Enable 20nS charge time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_OPERATION, &H80, "output on with operation command")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_ON_OFF_CONFIG, 22, "On with Enable pin only, soft stop enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_TRIM, 0, "0 = no trim")
        ' For counts of 65536 or more, the high part grows past two hex digits. With a field of
        ' 200, 1.5 × 200 / 0.00390625 = 76800, the high part is 300 = "12C" and the low part "00".
        ' "&H12C00" still parses to 76800, but that no longer fits a 16-bit word.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_MAX, CInt("&H" & Hex(Math.Round((1.5 * L3_voutCommand / 0.00390625)) \ &H100).PadLeft(2, "0") & Hex(Math.Round(1.5 * L3_voutCommand / 0.00390625) Mod &H100).PadLeft(2, "0")), CInt("&H" & Hex(Math.Round((1.5 * L3_voutCommand / 0.00390625)) \ &H100).PadLeft(2, "0") & Hex(Math.Round(1.5 * L3_voutCommand / 0.00390625) Mod &H100).PadLeft(2, "0")), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")

        'NOTE the following done to allow for SCALE Values set for 0.5V output.
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V") '9V
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_VIN_OFF, &HF020, &HF026, "normal turn off is 8.0V to 9.5V")   '8V
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_OV_FAULT_LIMIT, CInt("&H" & Hex(Math.Round((0.4 + L3_voutCommand) / 0.00390625) \ &H100).PadLeft(2, "0") & Hex(Math.Round((0.4 + L3_voutCommand) / 0.00390625) Mod &H100).PadLeft(2, "0")), CInt("&H" & Hex(Math.Round((0.4 + L3_voutCommand) / 0.00390625) \ &H100).PadLeft(2, "0") & Hex(Math.Round((0.4 + L3_voutCommand) / 0.00390625) Mod &H100).PadLeft(2, "0")), "Suggest VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' The exact warn value for L3 comes from L3_voutCommand alone. A change to that field
        ' moves this expectation and the two minimums above together.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_OV_WARN_LIMIT, CInt("&H" & Hex(Math.Round((1.2 * L3_voutCommand) / 0.00390625) \ &H100).PadLeft(2, "0") & Hex(Math.Round((1.2 * L3_voutCommand) / 0.00390625) Mod &H100).PadLeft(2, "0")), "Recommend 120% of VOUT_COMMAND")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_OT_FAULT_LIMIT, 115, 135, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_OT_WARN_LIMIT, 90, 110, "OT WARN flag usually set betwnn 90C and 110C")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_TON_MAX_FAULT_LIMIT, &HF004, "set fault time to 1msec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_TOFF_DELAY, &HF800, "0msec delay")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_MFR_TPGDLY, 0, "No delay to assert PG")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_MFR_FCCM, &H1, "Force continuous current mode operation")
        ' The LDO section has no voltage-derived limit and no loop-tuning checks. It covers the
        ' enable and reporting flags, PMBus on/off and mode words, the offset, fault responses, OT
        ' limits and PG delay.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_AAF_EN, 0, "bypass anti-aliasing filter")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_IREPORT_DISABLE, 0, "current reporting enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_DISABLE, 0, "Do not disable LDO")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_OPERATION, &H80, "output on with operation command")
        ' 23 is 0x17: the loops' 22 with bit 0 set as well.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_ON_OFF_CONFIG, 23, "On with Enable pin only")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        ' 0xB000 is a zero mantissa with exponent 10110b = -10, so the offset it encodes is still
        ' 0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_IOUT_CAL_OFFSET, &HB000, "No Offset")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "OCP shutdown enabled")
        ' The LDO uses the same OT fault and warn bounds as the four switching loops.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.LDO_CMD_OT_FAULT_LIMIT, 115, 135, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.LDO_CMD_OT_WARN_LIMIT, 90, 110, "OT WARN flag usually set betwnn 90C and 110C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        ' The method returns nothing. What each mismatch produces is left to the helpers it calls.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_MFR_TPGDLY, 0, "No delay to assert PG")

    End Sub
#End Region


End Class
