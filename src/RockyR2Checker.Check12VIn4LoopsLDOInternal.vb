Imports System.Text
Imports System.Numerics


Partial Public Class RockyR2Checker
    Inherits Form

#Region "CHECK 12V (IN) 4 LOOPS, LDO, INTERNAL POWER STAGE ON A"

    ''' <summary>
    ''' Checks one board configuration: 12 V input, four loops, the LDO, and the internal power
    ''' stage on loop A. Each call compares one register with a fixed value, a range or a derived
    ''' value. L0_voutCommand through L3_voutCommand must hold each loop's commanded output in volts
    ''' before this runs, because the VOUT_MAX and OV expectations are computed from them.
    ''' </summary>
    Private Sub Check12VIn4LoopsLDOInternalPowerStageOnA()

        ' Both bus addresses are exact matches: &H10 is 16 and &H40 on the next line is 64. No
        ' check before the L0 block reads the L0_voutCommand to L3_voutCommand fields, so these
        ' global checks give the same result whatever loop voltages were entered.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_DEVICE_ADDR, &H10, "default I2C address")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_DEVICE_ADDR, &H40, "default PMBus address")
        ' Both pad threshold selects expect 0, which the messages read as TTL level. The enable
        ' pins and the sync pin have separate registers, so each one is checked in its own call.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PAD_INPUT_THRESH_SEL_FOR_ENABLE_PINS, &H0, "enable pin set to TTL level")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PAD_INPUT_THRESH_SEL, &H0, "Sync pin set to TTL level")

        ' This register and the internal-regulator check below are what tie this method to the
        ' internal power stage on loop A.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.SW_A_USE_INTERNAL_DRIVER, &H1, "Set to 1 to enable internal power stage")
        ' This is an exact match on 0. The message reads 0 as keeping loops C and D as two outputs
        ' rather than one.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.COMBINE_OUTPUTS_C_D, &H0, "Loop C and D are separate")
        ' This is written as decimal 7, while most of its neighbours use hex. 7 and &H7 are the
        ' same value, so the literal style carries no meaning here.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.TELEMETRY_BW, 7, "Set BW to 126Hz")
        ' The check accepts 3 to 5, even though the message names 3.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.EXT_DR_MIN_PW, 3, 5, "Set min on time to 3 (40nS)")
        ' This is an exact match, not a range, so only 0 passes.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.ICS_OCP_RETRY_LIMIT, &H0, "Always set to 0")
        ' This is a disable flag, so the expected 0 leaves the internal regulator in use, as the
        ' message asks for this configuration.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.D2A_IRS_DISABLE_INTERNAL_REGULATOR, &H0, "set to 0 if internal regulator is used")
        ' This line and the next two each expect 1, which turns the named release or undervoltage
        ' feature on. A 0 in any of them is a mismatch on that register alone.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VCPU_HIGH_RELEASE_EN, &H1, "enable LSFET release at 250mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VDRV_UV_EN, &H1, "Enable UVLO")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VCC_UV_EN, &H1, "Enable UVLO")
        ' All four protect registers are expected to be 0. Write and read are checked for both
        ' mode and section in separate calls, so a value left in any one of the four shows up even
        ' when the other three are 0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.WRITE_PROTECT_MODE, &H0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.READ_PROTECT_MODE, &H0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.WRITE_PROTECT_SECTION, &H0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.READ_PROTECT_SECTION, &H0, "no protection")

        ' The expected 0 means no offset override, as the message says.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.ECS_OVERRIDE_OFFSET, &H0, "Do not override the offset")
        ' The expected 1 enables the C+D balance feature that the message names.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LOW_SPEED_PBAL_EN, &H1, "C+D balance is enabled")
        ' This LDO setting is checked here with the global registers, not in the LDO block at the
        ' end of the method. It still expects 0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_IIN_BIAS_CURRENT, &H0, "no bias current offset")
        ' With 0, a fault disables only the loop that faulted, as the message states. A 1 here is
        ' a mismatch.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.GLOBAL_FAULT_EN, &H0, "only the faulted loop is disabled")
        ' The expected 0 keeps a loop that is regulating at 0 V from asserting the OFF status bit.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.SST_OFF_AT_0V, &H0, "Regulating at 0V,  STATUS 'OFF' bit not asserted")
        ' Like ICS_OCP_RETRY_LIMIT and PMB_TIMEOUT_DISABLE, this is described as always 0 and is
        ' checked as an exact zero.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.CYA_SST_ENABLE_STARTUP_SAMPLE_PULSES, &H0, "always = 0")
        ' The SCL and SDA deglitch filters are checked one after the other, and each expects 1.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_SCL_DEGLITCH_EN, &H1, "enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_SDA_DEGLITCH_EN, &H1, "enabled")
        ' The expected 1 enables the address offset, according to the message. The base addresses
        ' at the top of the method are still checked as fixed values.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_TAKE_ADDR_FROM_EXT, &H1, "enable address offset")
        ' This line and the next both expect 0: no added hold time and no high-speed mode. That is
        ' why the message limits the bus clock to under 400 kHz.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_ADD_DOUT_HOLD, &H0, "no added hold time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_HIGH_SPEED_MODE, &H0, "< 400K CLK supported")
        ' Each ID, model and revision is split across two registers, and the second register is
        ' expected to be 0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_ID_0, &H4952, "ASCII='IXLAVO'")
        ' The literal 0 is written without &H, which is the same value as &H0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_ID_1, 0, "ASCII='IXLAVO'")
        ' &H52 is decimal 82. As with the ID, the model's second register must hold 0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_0, &H52, "Product ID is 52h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_1, 0, "Product ID is 52h")
        ' Only silicon revision 2 in the low register passes. A part that reports another revision
        ' is a mismatch here.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_REVISION_0, &H2, "Si Revision is 2h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_REVISION_1, 0, "Si Revision is 2h")
        ' The expected 0 selects automatic PEC, according to the message.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_PEC_MODE, 0, "Set to automatic")
        ' This starts a group of PMBus behaviour flags. Timeout disable expects 0, and the three
        ' that follow each expect 1.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_TIMEOUT_DISABLE, &H0, "always = 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_NAK_WHILE_NVM_BUSY, &H1, "NAK commands during NVM read and write")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_NO_CML_ON_BUS_SCAN, &H1, "No CML with 1 byte transaction ")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_PAGE_PLUS_LATCH_NEW_PAGE, &H1, "Set to 1 to enable tri-state boost")

        ' Auto low power is expected to be off, which is 0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.AUTO_LOW_POWER_EN, &H0, "disable auto low power")
        ' The expected 0 means no output is disabled, according to the message.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.DISABLE_OUTPUT, &H0, "no outputs disabled ")
        'L0 setting
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_IIN_OFFSET, 0, "No Offset")
        ' The L0, L1, L2 and L3 blocks expect identical values. Only the register prefix changes,
        ' plus whether a literal is written in hex or decimal, and that does not change the value.
        ' Keep all four blocks in step when a recommendation changes.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KPOLE1, 4, 8, "Normal range for kpole 1 setting is 4 to 8h")
        ' 30 to 40 decimal is the same as the 1Eh to 28h in the message. KI 35 to 47 is 23h to
        ' 2Fh, and LE_TH 10 to 15 is A to F.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KP, 30, 40, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KI, 35, 47, "Normal Range for I is 23h to 2Fh")
        ' KD must be exactly 0, while KP and KI above are checked as ranges. With KD at 0 the loop
        ' runs as PI, as the message puts it.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_KD, 0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_LE_TH, 10, 15, "Normal range for LE threshold is A to F")
        ' Kpwm is checked against the bounds 2 and 4. In every CheckRegisterRange call in this
        ' method, the low bound comes first and the high bound second.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KPWM, 2, 4, "Normal range for Kpwm is 2 to 4")
        ' Input under-voltage protection is expected on, which is 1. L1 writes the same value as a
        ' plain 1.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_VIN_UVP_EN, &H1, "Enable Input under voltage protection")
        ' &H0 to &H4 is the same 0 to 4 window that L1 writes in decimal. The DE pulse width two
        ' lines down uses the identical bounds.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DIODE_EMU_THRESH, &H0, &H4, "Normal range for DE threshold is 0 to 4")
        ' The expected value is 1, not a voltage. The message links the setting 1 to a 2.75 V
        ' fixed threshold.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_FIXED_OVP_THRESH, &H1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DIODE_EMU_PW, &H0, &H4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_POST_DE_PW, &H2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        ' At 31 mA per LSB, 4 to 8 covers about 124 mA to 248 mA.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_INDUCTOR_NI_THRESH, 4, 8, "31mA per LSB")
        ' The expected 0 selects the normal drive, which the message puts at about 0.25 ohm.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_D2A_PWS_DRV_SEL, &H0, "normal drive ~ 0.25Ohm")
        ' The expected 1 enables the phase pull-down in tri-state. According to the message, it
        ' acts only while VOUT is under 1 V.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_PHASE_PULLDN_EN, &H1, "Enable pull down in tri-state if VOUT is <1V")
        ' The expected 0 is the setting the message gives as a 60 ns minimum off time.
        ' FINE_CST_ADJ below is also described as aimed at min off time applications.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_MIN_OFF_TIME, &H0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_D2A_LV_EN, &H1, "Enable Low VIN divider")
        ' The expected 1 enables nulling of the external IOUT sense, with the 200 mV condition
        ' given in the message.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_ECS_NULL_BELOW_200MV, &H1, "null external IOUT sense with VOUT > 200mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_DUTYC_ADJ, &H0, "set to 0")
        ' The window 4 to 8 is the same one used for KPOLE1 and INDUCTOR_NI_THRESH in this loop.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DE_OFF_TIME_ADJ, 4, 8, "Normal range for de_off_time_adj is 4 to 8")
        ' The expected 0 selects 5 mV DAC resolution. The derived VOUT limits below do not use
        ' this step. They divide by the 0.00390625 V LSB of VOUT_MODE instead.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_DAC_RESOLUTION, 0, "Set DAC resolution to 5mV")
        ' &HF is 15, and only that exact value passes.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_IOUT_OC_LIMIT_EXT, &H0, "Always set to 0")
        ' The charging frequency and charge width both expect 1 and are checked separately.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_BCC_FREQ, 1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_BCC_WIDTH, &H1, "Enable 20nS charge time")
        ' 128 is &H80. In the PMBus OPERATION byte, bit 7 set with the lower bits clear turns the
        ' output on with no margining. The other loops and the LDO write this value as &H80.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_OPERATION, 128, "output on with operation command")
        ' 22 = &H16. Bit 0 is clear, so turn-off follows the programmed fall time (soft stop). The
        ' LDO expects &H17, which differs only in bit 0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_ON_OFF_CONFIG, 22, "On with Enable pin only, soft stop enabled")
        ' 24 is &H18. Its low five bits read as -8 in two's complement, so one LSB is 2^-8 V =
        ' 0.00390625 V. The divisor in the VOUT_MAX, OV fault and OV warn expectations assumes
        ' this mode, so change them together.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        ' The expected 0 means no trim. The derived limits below use L0_voutCommand alone and add
        ' no trim to it.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_TRIM, &H0, "0 = no trim")
        ' Expected VOUT_MAX in VOUT_MODE units is 1.5 × L0_voutCommand (in volts) divided by the
        ' 2^-8 V LSB of 0.00390625 V. The result is split into a high byte (\ 256) and a low byte
        ' (Mod 256), joined as an "&H" hex string and parsed back with CInt. Example: 1.0 V gives
        ' 384 = &H0180. The same number is passed as both bounds.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_MAX, CInt(("&H" & Hex(CLng(1.5 * L0_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.5 * L0_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c))), CInt(("&H" & Hex(CLng(1.5 * L0_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.5 * L0_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c))), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        ' The exponent bits &B11101 give -3, so the mantissa range 1 to 8 covers 0.125 to 1.0.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")
        ' This also uses exponent -3. &HE808 is 8 × 0.125 = 1.0, and &HE804 is 0.5, which matches
        ' a 2:1 divider.
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        ' A raw word under &H0800 has exponent 0, so the word equals the frequency in kHz. For
        ' example, 500 is &H01F4, which is 500 kHz. The same holds for the OT limits below, which
        ' are read directly as °C.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        ' These are PMBus LINEAR11 words. The top five bits &B11110 give an exponent of -2, so
        ' &HF024 is 36 × 0.25 = 9 V and &HF028 is 40 × 0.25 = 10 V. The range compares raw words,
        ' so it holds only for values written with exponent -2. The same voltage with another
        ' exponent falls outside it.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V")
        ' This uses the same -2 exponent as VIN_ON. &HF020 is 32 × 0.25 = 8 V and &HF026 is 38 ×
        ' 0.25 = 9.5 V.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OFF, &HF020, &HF026, "normal turn off is 8.0V to 9.5V")
        ' This is a LINEAR11 zero with exponent -6 (&B11010). A zero written with any other
        ' exponent fails this exact match.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        ' Expected OV fault limit is (L0_voutCommand + 0.4 V) in 2^-8 V units. CLng rounds the
        ' value behind both bytes. Example: 1.0 V gives
        ' 358.4, so the high byte is 1 and the low byte is 102.4, which rounds to &H66. The
        ' expected word is &H0166 = 358.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_FAULT_LIMIT, CInt(("&H" & Hex(CLng((0.4 + L0_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((0.4 + L0_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c))), CInt(("&H" & Hex(CLng((0.4 + L0_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((0.4 + L0_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c))), "Recommend VOUT_COMMAND + 400mV MIN")
        ' &H80 puts 10 in bits 7:6 and 0 in the retry field of bits 5:3. 128, used in the L0
        ' lines, is the same value.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' This is an exact-match check, unlike the VOUT_MAX and OV fault checks. The target is 1.2
        ' × L0_voutCommand in 2^-8 V units. Example: 1.0 V gives 307.2, so 307 = &H0133 is
        ' expected. If L0_voutCommand is 0, every expectation derived from it becomes 0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_WARN_LIMIT, CInt(("&H" & Hex(CLng((1.2 * L0_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((1.2 * L0_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c))), "Recommend 120% of VOUT_COMMAND")
        ' 128 is &H80. This loop uses the same response word for OV fault, OT fault, VIN OV and
        ' TON_MAX.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_UV_FAULT_RESPONSE, 128, "UVP shutdown enabled")
        ' 192 is &HC0, which puts 11 in bits 7:6 and 0 in the retry field. The other loops write
        ' the same value as &HC0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_IOUT_OC_FAULT_RESPONSE, 192, "Shut down, 0 retries")
        ' Temperature limits are raw words with exponent 0. 115 is &H0073 and 135 is &H0087.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_OT_FAULT_LIMIT, 115, 135, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")
        ' 90 is &H005A and 110 is &H006E. The warn window ends at 110, below the fault window's
        ' low end of 115, so any pair that passes both checks has its warn limit under its fault
        ' limit.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_OT_WARN_LIMIT, 90, 110, "OT WARN flag usually set betwnn 90C and 110C")
        ' The exponent bits &B11100 give -4. &HE0E0 is 224 / 16 = 14 V and &HE0EC is 236 / 16 =
        ' 14.75 V.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        ' This is the &H80 response again, for input overvoltage.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OV_FAULT_RESPONSE, 128, "VIN OV shut down")
        ' &HF004 is 4 × 2^-2 = 1 ms. TOFF_FALL below uses the same word.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TON_MAX_FAULT_LIMIT, &HF004, "set fault time to 1msec")
        ' This is &H80 like the other fault responses in this loop, so it also shuts the loop
        ' down.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TON_MAX_FAULT_RESPONSE, 128, "Shut down with TON MAX FAULT limit")
        ' &HF800 has exponent -1 and mantissa 0, so it is 0 ms.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TOFF_DELAY, &HF800, "0msec delay")
        ' This uses the same word &HF004 as TON_MAX_FAULT_LIMIT, which is 4 × 2^-2 = 1 ms. The two
        ' values are literals in separate calls, so changing one leaves the other as it is.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")
        ' The expected 0 means no delay before power-good is asserted.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_MFR_TPGDLY, &H0, "No delay to assert PG")
        ' The expected 1 forces continuous current mode, according to the message.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_MFR_FCCM, 1, "Force continuous current mode operation")

        'L1 setting
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_IIN_OFFSET, 0, "No Offset")
        ' Same expectations as L0.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KPOLE1, 4, 8, "Normal range for kpole 1 setting is 4 to 8h")
        ' KP and KI use the same decimal bounds as L0, so the same hex ranges in the messages
        ' apply.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KP, 30, 40, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KI, 35, 47, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_KD, 0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_LE_TH, 10, 15, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KPWM, 2, 4, "Normal range for Kpwm is 2 to 4")
        ' This is a plain 1 here, while L0 wrote &H1. The expected value is the same.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_VIN_UVP_EN, 1, "Enable Input under voltage protection")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DIODE_EMU_THRESH, 0, 4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_FIXED_OVP_THRESH, &H1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DIODE_EMU_PW, 0, 4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_POST_DE_PW, 2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_INDUCTOR_NI_THRESH, 4, 8, "31mA per LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_D2A_PWS_DRV_SEL, 0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_PHASE_PULLDN_EN, &H1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_MIN_OFF_TIME, &H0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_D2A_LV_EN, &H1, "Enable Low VIN divider")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_ECS_NULL_BELOW_200MV, &H1, "null external IOUT sense with VOUT > 200mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_DUTYC_ADJ, &H0, "set to 0")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DE_OFF_TIME_ADJ, 4, 8, "Normal range for de_off_time_adj is 4 to 8")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_DAC_RESOLUTION, &H0, "Set DAC resolution to 5mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_IOUT_OC_LIMIT_EXT, &H0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_BCC_FREQ, &H1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_BCC_WIDTH, 1, "Enable 20nS charge time")
        ' &H80 here is the same value L0 wrote as 128.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_OPERATION, &H80, "output on with operation command")
        ' 22 is &H16, the same soft-stop word as L0. The LDO's &H17 is the only different
        ' ON_OFF_CONFIG value in the method.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_ON_OFF_CONFIG, 22, "On with Enable pin only, soft stop enabled")
        ' This is the same VOUT_MODE of 24, or 2^-8 V per LSB, that the L1 derived limits below
        ' divide by.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_TRIM, 0, "0 = no trim")
        ' Same derivation as L0 VOUT_MAX, using L1_voutCommand.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_MAX, CInt(("&H" & Hex(CLng(1.5 * L1_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.5 * L1_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c))), CInt(("&H" & Hex(CLng(1.5 * L1_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.5 * L1_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c))), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        ' This is the same raw LINEAR11 window as L0. A rate written with another exponent fails
        ' even when its value is in range. For example, 1.0 written as &HF802 (exponent -1,
        ' mantissa 2, so 2 × 0.5) is numerically above &HE808.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")
        ' The two candidate words are &HE808 and &HE804, the same pair as in L0.
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        ' 500 is &H01F4 and 800 is &H0320. Both are below &H0800, so their exponent is 0 and the
        ' raw word equals kHz.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        ' 9.5 V with exponent -2 is &HF026 (38 × 0.25) and sits inside this window. The same 9.5 V
        ' written with exponent -1, &HF813 (19 × 0.5), is outside it.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V")
        ' 8.5 V with exponent -2 is &HF022 (34 × 0.25), so it passes.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VIN_OFF, &HF020, &HF026, "normal turn off is 8.0V to 9.5V")
        ' This is the same exact zero word as L0. Only exponent -6 is accepted.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        ' L1's OV fault target is (L1_voutCommand + 0.4 V) × 256. Example: 1.8 V gives 563.2,
        ' which CLng rounds to 563. The high byte is 02 and the low byte is 33, and &H0233 parses
        ' back to 563. For any result from 0 to 65535, splitting and rejoining gives back the
        ' rounded number unchanged.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_FAULT_LIMIT, CInt(("&H" & Hex(CLng((0.4 + L1_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((0.4 + L1_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c))), CInt(("&H" & Hex(CLng((0.4 + L1_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((0.4 + L1_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c))), "Suggest VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' L1's OV warn target is 1.2 × L1_voutCommand × 256. Example: 1.8 V gives 552.96, which
        ' CLng rounds up to 553, or &H0229. Because this is an exact match, 552 would not pass.
        ' CLng sends a value exactly on .5 to the even neighbour, so 358.5 would become 358.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_WARN_LIMIT, CInt(("&H" & Hex(CLng((1.2 * L1_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((1.2 * L1_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c))), "Recommend 120% of VOUT_COMMAND")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        ' &HC0 is the same value L0 wrote as 192.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_OT_FAULT_LIMIT, 115, 135, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")
        ' These are the same bounds as L0, so here too any passing warn limit sits below any
        ' passing fault limit.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_OT_WARN_LIMIT, 90, 110, "OT WARN flag usually set betwnn 90C and 110C")
        ' 14.5 V with exponent -4 is 232 / 16, which is &HE0E8 and falls inside the window.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        ' This is &HF004, the same 1 ms word as L0. TOFF_FALL in this loop is checked against the
        ' same word.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_TON_MAX_FAULT_LIMIT, &HF004, "set fault time to 1msec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        ' &HF800 has mantissa 0. A zero delay written with another exponent, such as &H0000, does
        ' not match.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_TOFF_DELAY, &HF800, "0msec delay")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_MFR_TPGDLY, 0, "No delay to assert PG")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_MFR_FCCM, 1, "Force continuous current mode operation")

        'L2 setting
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_IIN_OFFSET, 0, "No Offset")
        ' Same expectations as L0.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KPOLE1, 4, 8, "Normal range for kpole 1 setting is 4 to 8h")
        ' These are the same KP bounds of 30 to 40 as L0 and L1.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KP, 30, 40, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KI, 35, 47, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_KD, 0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_LE_TH, 10, 15, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KPWM, 2, 4, "Normal range for Kpwm is 2 to 4")
        ' The expected 1 enables input under-voltage protection, as in the other loops.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_VIN_UVP_EN, &H1, "Enable Input under voltage protection")
        ' This mixes 0 and &H4 for the bounds, which still gives the 0 to 4 window.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_DIODE_EMU_THRESH, 0, &H4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_FIXED_OVP_THRESH, 1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_DIODE_EMU_PW, 0, &H4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_POST_DE_PW, &H2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_INDUCTOR_NI_THRESH, 4, 8, "31mA per LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_D2A_PWS_DRV_SEL, 0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_PHASE_PULLDN_EN, &H1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_MIN_OFF_TIME, &H0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_D2A_LV_EN, &H1, "Enable Low VIN divider")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_ECS_NULL_BELOW_200MV, &H1, "null external IOUT sense with VOUT > 200mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_DUTYC_ADJ, &H0, "set to 0")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_DE_OFF_TIME_ADJ, 4, 8, "Normal range for de_off_time_adj is 4 to 8")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_DAC_RESOLUTION, &H0, "Set DAC resolution to 5mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_IOUT_OC_LIMIT_EXT, &H0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_BCC_FREQ, 1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_BCC_WIDTH, 1, "Enable 20nS charge time")
        ' &H80 turns the output on, as in L1.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_OPERATION, &H80, "output on with operation command")
        ' 22 keeps soft stop enabled, as in L0 and L1.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_ON_OFF_CONFIG, 22, "On with Enable pin only, soft stop enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_TRIM, 0, "0 = no trim")
        ' Same derivation as L0 VOUT_MAX, using L2_voutCommand.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_MAX, CInt(("&H" & Hex(CLng(1.5 * L2_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.5 * L2_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c))), CInt(("&H" & Hex(CLng(1.5 * L2_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.5 * L2_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c))), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        ' The raw window &HE801 to &HE808 covers 0.125 to 1.0 with exponent -3.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")
        ' These are the same two candidate words as L0 and L1.
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        ' 650 kHz would be &H028A, which is inside the window because the word is read with
        ' exponent 0.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VIN_OFF, &HF020, &HF026, "normal turn off is 8.0V to 9.5V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        ' L2's OV fault target, using L2_voutCommand. Example: 0.9 V gives 1.3 × 256 = 332.8,
        ' which rounds to 333 and is written &H014D.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_FAULT_LIMIT, CInt(("&H" & Hex(CLng((0.4 + L2_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((0.4 + L2_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c))), CInt(("&H" & Hex(CLng((0.4 + L2_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((0.4 + L2_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c))), "Suggest VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' L2's OV warn target. Example: 0.9 V gives 1.08 × 256 = 276.48, which CLng rounds down to
        ' 276, or &H0114.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_WARN_LIMIT, CInt(("&H" & Hex(CLng((1.2 * L2_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((1.2 * L2_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c))), "Recommend 120% of VOUT_COMMAND")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        ' The expected &HC0 means shut down with 0 retries, as in the other loops.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_OT_FAULT_LIMIT, 115, 135, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_OT_WARN_LIMIT, 90, 110, "OT WARN flag usually set betwnn 90C and 110C")
        ' This is the same 14 V to 14.75 V window, with exponent -4.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        ' &HF004 is 1 ms, and TOFF_FALL below uses the same word.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_TON_MAX_FAULT_LIMIT, &HF004, "set fault time to 1msec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        ' &HF800 is 0 ms, as in L0 and L1.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_TOFF_DELAY, &HF800, "0msec delay")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")
        ' The power-good delay is expected to be 0 here as well.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_MFR_TPGDLY, 0, "No delay to assert PG")
        ' The expected 1 forces continuous current mode, the last L2 check.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_MFR_FCCM, 1, "Force continuous current mode operation")

        'L3 setting
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_IIN_OFFSET, 0, "No Offset")
        ' Same expectations as L0.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_KPOLE1, 4, 8, "Normal range for kpole 1 setting is 4 to 8h")
        ' These are the same KP bounds as the other three loops.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_KP, 30, 40, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_KI, 35, 47, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_KD, 0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_LE_TH, 10, 15, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_KPWM, 2, 4, "Normal range for Kpwm is 2 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_VIN_UVP_EN, &H1, "Enable Input under voltage protection")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_DIODE_EMU_THRESH, 0, &H4, "Normal range for DE threshold is 0 to 4")
        ' A plain 1 is used here, where L0 wrote &H1.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_FIXED_OVP_THRESH, 1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_DIODE_EMU_PW, 0, &H4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_POST_DE_PW, &H2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_INDUCTOR_NI_THRESH, 4, 8, "31mA per LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_D2A_PWS_DRV_SEL, 0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_PHASE_PULLDN_EN, &H1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_MIN_OFF_TIME, &H0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_D2A_LV_EN, &H1, "Enable Low VIN divider")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_ECS_NULL_BELOW_200MV, &H1, "null external IOUT sense with VOUT > 200mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_DUTYC_ADJ, &H0, "set to 0")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_DE_OFF_TIME_ADJ, 4, 8, "Normal range for de_off_time_adj is 4 to 8")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_DAC_RESOLUTION, &H0, "Set DAC resolution to 5mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_IOUT_OC_LIMIT_EXT, &H0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_BCC_FREQ, 1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_BCC_WIDTH, &H1, "Enable 20nS charge time")
        ' &H80 turns the output on, as in the other loops.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_OPERATION, &H80, "output on with operation command")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_ON_OFF_CONFIG, 22, "On with Enable pin only, soft stop enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_TRIM, &H0, "0 = no trim")
        ' Same derivation as L0 VOUT_MAX, using L3_voutCommand.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_MAX, CInt(("&H" & Hex(CLng(1.5 * L3_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.5 * L3_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c))), CInt(("&H" & Hex(CLng(1.5 * L3_voutCommand / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng(1.5 * L3_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"c))), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        ' This is the same raw transition-rate window as the other loops.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        ' The switching frequency is checked as 500 to 800 in kHz, with exponent 0.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_VIN_OFF, &HF020, &HF026, "normal turn off is 8.0V to 9.5V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        ' L3's OV fault target. Example: 1.2 V gives 1.6 × 256 = 409.6, which rounds to 410 and is
        ' written &H019A.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_OV_FAULT_LIMIT, CInt(("&H" & Hex(CLng((0.4 + L3_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((0.4 + L3_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c))), CInt(("&H" & Hex(CLng((0.4 + L3_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((0.4 + L3_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c))), "Suggest VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' L3's OV warn target. Example: 1.2 V gives 1.44 × 256 = 368.64, which rounds to 369, or
        ' &H0171.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_OV_WARN_LIMIT, CInt(("&H" & Hex(CLng((1.2 * L3_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0"c) & Hex(CLng((1.2 * L3_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"c))), "Recommend 120% of VOUT_COMMAND")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        ' This is the same 115 to 135 window as the other loops.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_OT_FAULT_LIMIT, 115, 135, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_OT_WARN_LIMIT, 90, 110, "OT WARN flag usually set betwnn 90C and 110C")
        ' This is the same exponent -4 window for input overvoltage.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        ' &HF004 is 1 ms, as in the other loops.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_TON_MAX_FAULT_LIMIT, &HF004, "set fault time to 1msec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        ' &HF800 means a 0 ms turn-off delay.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_TOFF_DELAY, &HF800, "0msec delay")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_MFR_TPGDLY, 0, "No delay to assert PG")
        ' The expected 1 forces continuous current mode, the last per-loop check before the LDO
        ' block.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_MFR_FCCM, 1, "Force continuous current mode operation")

        ' For the LDO, the only limit value checked here is temperature. The other protection
        ' checks cover fault responses only.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_AAF_EN, &H0, "bypass anti-aliasing filter")
        ' None of the LDO expectations reads a voutCommand field, so they stay the same whatever
        ' loop voltages were entered.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_IREPORT_DISABLE, &H0, "current reporting enabled")
        ' LDO_DISABLE must be 0, and LDO_CMD_OPERATION below must be &H80, so both checks expect
        ' the LDO on.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_DISABLE, &H0, "Do not disable LDO")

        ' This is the same &H80 on word as the four loops.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_OPERATION, &H80, "output on with operation command")
        ' &H17 is 23 in decimal. Unlike the loop messages, this message does not mention soft
        ' stop.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_ON_OFF_CONFIG, &H17, "On with Enable pin only")
        ' This is the same 2^-8 V mode as the loops.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        ' The LDO offset zero uses exponent -10 (&B10110) instead of the loops' -6. It is still an
        ' exact match on the raw word.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_IOUT_CAL_OFFSET, &HB000, "No Offset")
        ' &H80 is the same OV response word as the loops.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' &HC0 is the same response word the loops use for OC.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "OCP shutdown enabled")
        ' This is the same 115 to 135 window as every loop.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.LDO_CMD_OT_FAULT_LIMIT, 115, 135, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_OT_FAULT_RESPONSE, 128, "Over temp Shut down enabled")
        ' This is the same 90 to 110 window, which stays below the LDO fault window as in the
        ' loops.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.LDO_CMD_OT_WARN_LIMIT, 90, 110, "OT WARN flag usually set betwnn 90C and 110C")
        ' &H80 is the same input overvoltage response word as in the loops.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        ' &H80 is the same TON_MAX response word as in the loops.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        ' This is the last check in the method: the LDO power-good delay must be 0, as in each
        ' loop.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_MFR_TPGDLY, 0, "No delay to assert PG")

    End Sub
#End Region

End Class
