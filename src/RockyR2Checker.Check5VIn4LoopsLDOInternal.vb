' Checks a RockyR2 device's configuration by comparing register fields against expected values.
' Each field is checked against one fixed value, a low/high pair, two candidate values, or a
' threshold computed from a loop's output voltage. One method does all the work as a straight run
' of calls: first the device-wide address, pin, protection, bus and identification fields, then
' the same block of checks for loops L0, L1, L2 and L3 in turn, and last the LDO output. The
' VOUT_MAX, VOUT_OV_FAULT_LIMIT and VOUT_OV_WARN_LIMIT expectations are computed from the class
' members L0_voutCommand to L3_voutCommand, so those must hold each loop's commanded output in
' volts before this method is called.
Imports ElviNex.RockyR2
Imports System.Text
Imports ElviNex.ConfigManager
Imports ElviNex.IRAccessUtility
Imports System.Math

Partial Public Class RockyR2Checker
    Inherits System.Windows.Forms.Form

#Region "A.1.9 Golden Register Check 5V in, 4 loop LDO Internal on A_ EXT 5VCC"
    ''' <summary>
    ''' Takes no parameters and returns nothing. It reads or writes no register itself; each line
    ''' hands a register identifier, an expected value or bounds, and a note string to one of the
    ''' CheckRegister helpers of this class. The calls do not depend on each other, so reordering
    ''' them changes only the sequence in which they run, not which expectations are applied.
    ''' </summary>
    Private Sub Check5VIn4LoopsLDOInternalPowerStageOnAExt5VCC()
        ' Both bus addresses are fixed literals (&H10 and &H40) rather than values read from
        ' configuration. A part programmed with any other base address does not match here, even
        ' though I2C_TAKE_ADDR_FROM_EXT is expected to be 1 further down.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_DEVICE_ADDR, &H10, "default I2C address")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_DEVICE_ADDR, &H40, "default PMBus address")
        ' The enable-pin and sync-pin thresholds are separate fields, both expected at 0. Changing
        ' one expectation leaves the other untouched.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PAD_INPUT_THRESH_SEL_FOR_ENABLE_PINS, &H0, "enable pin set to TTL level")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PAD_INPUT_THRESH_SEL, &H0, "Sync pin set to TTL level")
        ' This is the only driver-selection field checked. It is expected at 1, which matches the
        ' internal power stage named in the region heading.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.SW_A_USE_INTERNAL_DRIVER, &H1, "Set to 1 to enable internal power stage")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.COMBINE_OUTPUTS_C_D, &H0, "Loop C and D are separate")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.TELEMETRY_BW, &H7, "Set BW to 126Hz")
        ' This is the first range check. &H3 and &H5 are passed as the low and high bounds, while
        ' the note names only the lower value 3.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.EXT_DR_MIN_PW, &H3, &H5, "Set min on time to 3 (40nS)")
        ' This field is held to the single value 0 rather than a range, so any nonzero retry count
        ' does not match.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.ICS_OCP_RETRY_LIMIT, &H0, "Always set to 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.D2A_IRS_DISABLE_INTERNAL_REGULATOR, &H1, "Disable internal 5V LDO")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VCPU_HIGH_RELEASE_EN, &H1, "enable LSFET release at 250mV")
        ' VDRV_UV_EN and VCC_UV_EN carry identical note text, so only the register identifier
        ' passed distinguishes these two calls.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VDRV_UV_EN, &H1, "Enable UVLO")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.VCC_UV_EN, &H1, "Enable UVLO")

        '=================== NVM Write Control=====================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.WRITE_PROTECT_MODE, &H0, "no protection")
        ' All four protection fields (read and write, mode and section) expect 0, so any
        ' protection setting on the part is a mismatch against this list.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.READ_PROTECT_MODE, &H0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.WRITE_PROTECT_SECTION, &H0, "no protection")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.READ_PROTECT_SECTION, &H0, "no protection")

        '==============Current Sense Path=========================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.ECS_OVERRIDE_OFFSET, &H0, "Do not override the offset")
        ' This is expected at 1 although COMBINE_OUTPUTS_C_D above is expected at 0. Neither
        ' expectation is derived from the other, so each must be edited on its own.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LOW_SPEED_PBAL_EN, &H1, "C+D balance is enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_IIN_BIAS_CURRENT, &H0, "no bias current offset")
        '===========================OC disable control===========
        CheckRegisterValue(RockyR2RegisterList.RockyR2.GLOBAL_FAULT_EN, &H0, "only the faulted loop is disabled")

        ' Both soft-start fields here are exact checks at 0, not ranges.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.SST_OFF_AT_0V, &H0, "Regulating at 0V,  STATUS 'OFF' bit not asserted")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.CYA_SST_ENABLE_STARTUP_SAMPLE_PULSES, &H0, "always = 0")

        '================PMbus connection and Manufacture ID=============
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_SCL_DEGLITCH_EN, &H1, "enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_SDA_DEGLITCH_EN, &H1, "enabled")
        ' Expecting 1 here pairs with the fixed &H10 base address checked at the top of the
        ' method. The note describes an address offset applied on top of that base.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_TAKE_ADDR_FROM_EXT, &H1, "enable address offset")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_ADD_DOUT_HOLD, &H0, "no added hold time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.I2C_HIGH_SPEED_MODE, &H0, "< 400K CLK supported")

        ' Each identification value is split across an _0 and an _1 register, and each half is its
        ' own call. Only PMB_MFR_ID_0 expects a two-byte value (&H4952); every _1 half expects 0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_ID_0, &H4952, "ASCII='IXLAVO'")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_ID_1, &H0, "ASCII='IXLAVO'")
        ' Changing the expected product or silicon revision means editing the _0 lines. The _1
        ' lines stay at 0 unless the upper half also changes.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_0, &H52, "Product ID is 52h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_1, &H0, "Product ID is 52h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_REVISION_0, &H2, "Si Revision is 2h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_MFR_REVISION_1, &H0, "Si Revision is 2h")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_PEC_MODE, &H0, "Set to automatic")
        ' The bus-behaviour flags from PMB_PEC_MODE to PMB_PAGE_PLUS_LATCH_NEW_PAGE are all exact
        ' checks. The first two expect 0 and the last three expect 1.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_TIMEOUT_DISABLE, &H0, "always = 0")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_NAK_WHILE_NVM_BUSY, &H1, "NAK commands during NVM read and write")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_NO_CML_ON_BUS_SCAN, &H1, "No CML with 1 byte transaction ")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.PMB_PAGE_PLUS_LATCH_NEW_PAGE, &H1, "Set to 1 to enable tri-state boost")

        '===================AutoLP is disabled=====================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.AUTO_LOW_POWER_EN, &H0, "disable auto low power")

        '================disable outputs control=================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.DISABLE_OUTPUT, &H0, "no outputs disabled ")

        '=================Current reporting=====================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_IIN_OFFSET, &H0, "No Offset")

        '=================KI,KP, KD, LE and KPWM==============
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KPOLE1, &H4, &H8, "Normal range for kpole 1 setting is 4 to 8h")
        ' The L0 compensation block is mostly ranges. The same bounds (&H4–&H8, &H1E–&H28,
        ' &H23–&H2F, &HA–&HF, &H2–&H4) are repeated literally for L1, L2 and L3, so a bound
        ' changed for one loop has to be copied by hand to keep the loops consistent.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KP, &H1E, &H28, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KI, &H23, &H2F, "Normal Range for I is 23h to 2Fh")
        ' Unlike its neighbours, this is an exact check. A nonzero value does not match even when
        ' every other gain lies inside its range.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_KD, &H0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_LE_TH, &HA, &HF, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_KPWM, &H2, &H4, "Normal range for Kpwm is 2 to 4")

        '==============Vin UVLO protection Diode emulation settings=============
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_VIN_UVP_EN, &H1, "Enable Input under voltage protection")
        ' Diode-emulation threshold and pulse width both take 0 as their lower bound, so a field
        ' left at 0 sits on the lower edge of the range passed.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DIODE_EMU_THRESH, &H0, &H4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_FIXED_OVP_THRESH, &H1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DIODE_EMU_PW, &H0, &H4, "Normal range for DE pulse width is 0 to 4")
        ' This is exact at &H2, while the diode-emulation fields around it are ranges. The same
        ' mix repeats in each loop.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_POST_DE_PW, &H2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        ' At the note's 31 mA per step, the bounds &H4 and &H8 span 4 × 31 = 124 mA to 8 × 31 =
        ' 248 mA.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_INDUCTOR_NI_THRESH, &H4, &H8, "31mA per LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_D2A_PWS_DRV_SEL, &H0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_PHASE_PULLDN_EN, &H1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_MIN_OFF_TIME, &H0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_D2A_LV_EN, &H1, "Enable Low VIN divider")
        ' The drive, pull-down, off-time, divider and sense-nulling flags from L0_D2A_PWS_DRV_SEL
        ' to here are exact values. They are the same in all four loops.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_ECS_NULL_BELOW_200MV, &H1, "null external IOUT sense with VOUT > 200mV")

        '=================the DCM pulse widths===============
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_DUTYC_ADJ, &H0, "set to 0")

        ' ==================off Time and Current Sense Offset trim===========
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_DE_OFF_TIME_ADJ, &H4, &H8, "Normal range for de_off_time_adj is 4 to 8")
        ' Within this trim group only L0_DE_OFF_TIME_ADJ is a range. DAC resolution, fine adjust
        ' and the external OC limit are exact values.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_DAC_RESOLUTION, &H0, "Set DAC resolution to 5mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_IOUT_OC_LIMIT_EXT, &H0, "Always set to 0")

        '=================BCC====================================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_BCC_FREQ, &H1, "23KHz charging frequency")
        ' Both BCC fields expect 1 in every loop. The notes describe only code 1, so other codes
        ' have no meaning given in this method.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_BCC_WIDTH, &H1, "Enable 20nS charge time")

        '============PMBUS command checks=========================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_OPERATION, &H80, "output on with operation command")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_ON_OFF_CONFIG, &H16, "On with Enable pin only, soft stop enabled")
        ' The 0.00390625 divisor in the three computed limits below is the step implied by this
        ' expected VOUT_MODE. If this expectation changes, the divisor in those expressions has to
        ' change with it in every loop.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_TRIM, &H0, "0 = no trim")
        ' Builds a hex-literal string from 1.5 × L0_voutCommand in 2^-8 volt counts. Round gives
        ' the count, \ 256 gives the high byte and Mod 256 the low byte, and each is passed
        ' through Hex and padded to two digits. Example: 1.0 gives 384, high 1 and low 128, so
        ' "&H0180"; 0.9 gives 345.6, rounded to 346, so "&H015A". The same string is passed for
        ' both bound arguments. A count of 65536 or more makes the high part longer than two
        ' digits.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_MAX, "&H" + Hex(ROUND(1.5 * L0_voutCommand / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND(1.5 * L0_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"), "&H" + Hex(ROUND(1.5 * L0_voutCommand / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND(1.5 * L0_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        ' The bounds are passed as raw encoded 16-bit words, not as a decoded rate. &HE801 and
        ' &HE808 share the high byte, so only the low part varies.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")
        ' CheckRegisterValues receives two candidate words, &HE808 first and &HE804 second, rather
        ' than a low/high pair. The note ties &HE804 to a divider on the board, which the register
        ' value alone cannot confirm.
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        ' The bounds &H1F4 and &H320 are 500 and 800 in decimal, which lines up with the kHz
        ' figures in the note.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_FREQUENCY_SWITCH, &H1F4, &H320, "500KHz to 800KHz")
        ' L0 expects &HF013 with a 4.75 V note, while L1 to L3 expect &HF012 with a 4.5 V note.
        ' This, together with VIN_UV_WARN_LIMIT, is where L0's expectations differ from the other
        ' loops.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VIN_ON, &HF013, "normal turn on is 4.75V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OFF, &HF010, "normal turn off is 4.00V")
        ' Every switching loop expects &HD000 here. The LDO block later expects &HB000 for the
        ' same command with the same note, so the two words are not interchangeable.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        ' This is VOUT_COMMAND + 0.4 in 2^-8 counts, built the same way as VOUT_MAX. Example:
        ' L0_voutCommand = 0.6 gives 1.0 / 0.00390625 = 256, so "&H0100". When the count has a
        ' fraction, both bytes come from the rounded count.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_FAULT_LIMIT, "&H" + Hex(ROUND((0.4 + L0_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND((0.4 + L0_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"), "&H" + Hex(ROUND((0.4 + L0_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND((0.4 + L0_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"), "Recommend VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' The computed string goes to the single-value check rather than the greater-or-equal one
        ' used for the two limits above. Example: 1.0 V gives 1.2 / 0.00390625 = 307.2, rounded to
        ' 307, high 1 and low 51, so "&H0133". Round is Math.Round, brought in by Imports
        ' System.Math, and ROUND above is the same function because names are not case-sensitive.
        ' It rounds midpoints to even, so a count of 256.5 becomes 256 and 257.5 becomes 258.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_OV_WARN_LIMIT, "&H" + Hex(Round(1.2 * L0_voutCommand / 0.00390625) \ 256).PadLeft(2, "0") + Hex(Round(1.2 * L0_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"), "Recommend 120% of VOUT_COMMAND")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        ' This response expects &HC0, while the other fault responses in the loop expect &H80.
        ' Copying the &H80 pattern onto this line would change what is checked.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        ' The OT bounds &H73–&H87 and &H5A–&H6E are 115–135 and 90–110 in decimal, matching the
        ' degree values in the notes. The warn range lies wholly below the fault range.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_OT_FAULT_LIMIT, &H73, &H87, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_OT_WARN_LIMIT, &H5A, &H6E, "OT WARN flag usually set betwnn 90C and 110C")
        ' This is a raw-word range. &HE0E0 and &HE0EC differ only in the low byte, 12 steps apart.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        ' L0 expects &HE048 with a 4.5 V note here, where L1 to L3 expect &HE044 with a 4.25 V
        ' note. Keep this per-loop difference when copying blocks.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_VIN_UV_WARN_LIMIT, &HE048, "VIN Warn is 4.5V")
        ' The same word &HF004 is expected for TON_MAX_FAULT_LIMIT and TOFF_FALL, each noted as 1
        ' ms. TOFF_DELAY uses &HF800 instead.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TON_MAX_FAULT_LIMIT, &HF004, "set fault time to 1msec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TOFF_DELAY, &HF800, "0msec delay")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_MFR_TPGDLY, &H0, "No delay to assert PG")
        ' This closes the L0 block. The L1 block that follows checks the same registers in the
        ' same order.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L0_CMD_MFR_FCCM, &H1, "Force continuous current mode operation")

        '=================Current reporting(offset in 1/64 amp step)=====================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_IIN_OFFSET, &H0, "No Offset")

        '==================KI, KP, KD, LE and KPWM======================
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KPOLE1, &H4, &H8, "Normal range for kpole 1 setting is 4 to 8h")
        ' Apart from note wording, L1 differs from L0 only in the VIN_ON and VIN_UV_WARN_LIMIT
        ' words. Every other expected value and bound matches L0.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KP, &H1E, &H28, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KI, &H23, &H2F, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_KD, &H0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_LE_TH, &HA, &HF, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_KPWM, &H2, &H4, "Normal range for Kpwm is 2 to 4")

        '=================Vin UVLO protection Diode emulation settings#=================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_VIN_UVP_EN, &H1, "Enable Input under voltage protection")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DIODE_EMU_THRESH, &H0, &H4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_FIXED_OVP_THRESH, &H1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DIODE_EMU_PW, &H0, &H4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_POST_DE_PW, &H2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        ' As in L0, the bounds &H4 to &H8 cover 124 mA to 248 mA at 31 mA per step.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_INDUCTOR_NI_THRESH, &H4, &H8, "31mA per LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_D2A_PWS_DRV_SEL, &H0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_PHASE_PULLDN_EN, &H1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_MIN_OFF_TIME, &H0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_D2A_LV_EN, &H1, "Enable Low VIN divider")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_ECS_NULL_BELOW_200MV, &H1, "null external IOUT sense with VOUT > 200mV")

        '===============the DCM pulse widths====================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_DUTYC_ADJ, &H0, "set to 0")

        '=======================off Time and Current Sense Offset trim==========
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_DE_OFF_TIME_ADJ, &H4, &H8, "Normal range for de_off_time_adj is 4 to 8")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_DAC_RESOLUTION, &H0, "Set DAC resolution to 5mV")
        ' This expects &HF in every loop, unlike the range used for DE_OFF_TIME_ADJ just above it.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_IOUT_OC_LIMIT_EXT, &H0, "Always set to 0")

        '===================BCC=============================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_BCC_FREQ, &H1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_BCC_WIDTH, &H1, "Enable 20nS charge time")

        '===================PMBUS command checks========================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_OPERATION, &H80, "output on with operation command")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_ON_OFF_CONFIG, &H16, "On with Enable pin only, soft stop enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_TRIM, &H0, "0 = no trim")
        ' Same construction as L0 but from L1_voutCommand. If L1_voutCommand is 0, the count is 0
        ' and both bytes pad to "00", so the string is "&H0000".
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_MAX, "&H" + Hex(ROUND(1.5 * L1_voutCommand / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND(1.5 * L1_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"), "&H" + Hex(ROUND(1.5 * L1_voutCommand / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND(1.5 * L1_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_FREQUENCY_SWITCH, &H1F4, &H320, "500KHz to 800KHz")
        ' L1 expects &HF012 here, one below L0's &HF013 in the low byte.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VIN_ON, &HF012, "normal turn on is 4.5V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VIN_OFF, &HF010, "normal turn off is 4.00V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        ' Example: L1_voutCommand = 1.2 gives 1.6 / 0.00390625 = 409.6, rounded to 410, high byte
        ' 1 and low byte 154, so "&H019A". The same string serves as both bound arguments.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_FAULT_LIMIT, "&H" + Hex(ROUND((0.4 + L1_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND((0.4 + L1_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"), "&H" + Hex(ROUND((0.4 + L1_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND((0.4 + L1_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"), "Suggest VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' For L1_voutCommand = 1.2 the count is 1.44 / 0.00390625 = 368.64, rounded to 369, high 1
        ' and low 113, so "&H0171".
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_OV_WARN_LIMIT, "&H" + Hex(Round(1.2 * L1_voutCommand / 0.00390625) \ 256).PadLeft(2, "0") + Hex(Round(1.2 * L1_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"), "Recommend 120% of VOUT_COMMAND")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_OT_FAULT_LIMIT, &H73, &H87, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_OT_WARN_LIMIT, &H5A, &H6E, "OT WARN flag usually set betwnn 90C and 110C")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L1_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        ' &HE044 here against &HE048 for L0.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_VIN_UV_WARN_LIMIT, &HE044, "VIN Warn is 4.25V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_TON_MAX_FAULT_LIMIT, &HF004, "set fault time to 1msec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_TOFF_DELAY, &HF800, "0msec delay")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_MFR_TPGDLY, &H0, "No delay to assert PG")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L1_CMD_MFR_FCCM, &H1, "Force continuous current mode operation")

        '==================Current reporting(offset in 1/64 amp step)=======================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_IIN_OFFSET, &H0, "No Offset")
        '============== KI, KP, KD, LE and KPWM===========================
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KPOLE1, &H4, &H8, "Normal range for kpole 1 setting is 4 to 8h")
        ' Every expected value and bound in the L2 block is the same as in L1, including &HF012
        ' for VIN_ON and &HE044 for VIN_UV_WARN_LIMIT, so L1 and L2 can be edited as a pair.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KP, &H1E, &H28, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KI, &H23, &H2F, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_KD, &H0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_LE_TH, &HA, &HF, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_KPWM, &H2, &H4, "Normal range for Kpwm is 2 to 4")


        '=================Vin UVLO protection Diode emulation settings############
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_VIN_UVP_EN, &H1, "Enable Input under voltage protection")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_DIODE_EMU_THRESH, &H0, &H4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_FIXED_OVP_THRESH, &H1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_DIODE_EMU_PW, &H0, &H4, "Normal range for DE pulse width is 0 to 4")
        ' Exact at &H2 in every loop, as with the other post-DE pulse checks.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_POST_DE_PW, &H2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_INDUCTOR_NI_THRESH, &H4, &H8, "31mA per LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_D2A_PWS_DRV_SEL, &H0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_PHASE_PULLDN_EN, &H1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_MIN_OFF_TIME, &H0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_D2A_LV_EN, &H1, "Enable Low VIN divider")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_ECS_NULL_BELOW_200MV, &H1, "null external IOUT sense with VOUT > 200mV")

        '======================the DCM pulse widths==============
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_DUTYC_ADJ, &H0, "set to 0")

        '==================off Time and Current Sense Offset trim========
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_DE_OFF_TIME_ADJ, &H4, &H8, "Normal range for de_off_time_adj is 4 to 8")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_DAC_RESOLUTION, &H0, "Set DAC resolution to 5mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_IOUT_OC_LIMIT_EXT, &H0, "Always set to 0")

        '==========================BCC================================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_BCC_FREQ, &H1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_BCC_WIDTH, &H1, "Enable 20nS charge time")

        '======================PMBUS command checks==============
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_OPERATION, &H80, "output on with operation command")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_ON_OFF_CONFIG, &H16, "On with Enable pin only, soft stop enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_TRIM, &H0, "0 = no trim")
        ' Each loop reads only its own voutCommand member. A wrong value in L2_voutCommand
        ' therefore shifts only L2's three computed limits.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_MAX, "&H" + Hex(ROUND(1.5 * L2_voutCommand / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND(1.5 * L2_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"), "&H" + Hex(ROUND(1.5 * L2_voutCommand / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND(1.5 * L2_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_FREQUENCY_SWITCH, &H1F4, &H320, "500KHz to 800KHz")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VIN_ON, &HF012, "normal turn on is 4.5V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VIN_OFF, &HF010, "normal turn off is 4.00V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        ' Built like L0's limit, with L2_voutCommand plus 0.4 V counted in 2^-8 steps.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_FAULT_LIMIT, "&H" + Hex(ROUND((0.4 + L2_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND((0.4 + L2_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"), "&H" + Hex(ROUND((0.4 + L2_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND((0.4 + L2_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"), "Suggest VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' As with L0, the midpoint-to-even rounding of Round applies before the count is split
        ' into high and low bytes.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_OV_WARN_LIMIT, "&H" + Hex(Round(1.2 * L2_voutCommand / 0.00390625) \ 256).PadLeft(2, "0") + Hex(Round(1.2 * L2_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"), "Recommend 120% of VOUT_COMMAND")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_OT_FAULT_LIMIT, &H73, &H87, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_OT_WARN_LIMIT, &H5A, &H6E, "OT WARN flag usually set betwnn 90C and 110C")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L2_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_VIN_UV_WARN_LIMIT, &HE044, "VIN Warn is 4.25V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_TON_MAX_FAULT_LIMIT, &HF004, "set fault time to 1msec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_TOFF_DELAY, &HF800, "0msec delay")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_MFR_TPGDLY, &H0, "No delay to assert PG")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L2_CMD_MFR_FCCM, &H1, "Force continuous current mode operation")

        '=====================Current reporting(offset in 1/64 amp step)==========================================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_IIN_OFFSET, &H0, "No Offset")
        '===============KI,KP, KD, LE and KPWM=======================================================
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_KPOLE1, &H4, &H8, "Normal range for kpole 1 setting is 4 to 8h")
        ' The L3 block repeats L1 and L2 value for value, so all three later loops share one set
        ' of expectations.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_KP, &H1E, &H28, "Normal Range for P is 1Eh to 28h")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_KI, &H23, &H2F, "Normal Range for I is 23h to 2Fh")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_KD, &H0, "Set to 0 for PI control")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_LE_TH, &HA, &HF, "Normal range for LE threshold is A to F")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_KPWM, &H2, &H4, "Normal range for Kpwm is 2 to 4")
        '========================Vin UVLO protection Diode emulation settings========================================
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_VIN_UVP_EN, &H1, "Enable Input under voltage protection")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_DIODE_EMU_THRESH, &H0, &H4, "Normal range for DE threshold is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_FIXED_OVP_THRESH, &H1, "Set to 2.75V")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_DIODE_EMU_PW, &H0, &H4, "Normal range for DE pulse width is 0 to 4")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_POST_DE_PW, &H2, "1st pulse after DE exit is forced to 3/4 DE pulse width")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_INDUCTOR_NI_THRESH, &H4, &H8, "31mA per LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_D2A_PWS_DRV_SEL, &H0, "normal drive ~ 0.25Ohm")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_PHASE_PULLDN_EN, &H1, "Enable pull down in tri-state if VOUT is <1V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_MIN_OFF_TIME, &H0, "Min offtime = 60nsec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_D2A_LV_EN, &H1, "Enable Low VIN divider")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_ECS_NULL_BELOW_200MV, &H1, "null external IOUT sense with VOUT > 200mV")

        '==================the DCM pulse widths=============
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_DUTYC_ADJ, &H0, "set to 0")

        '==================off Time and Current Sense Offset trim=============
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_DE_OFF_TIME_ADJ, &H4, &H8, "Normal range for de_off_time_adj is 4 to 8")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_DAC_RESOLUTION, &H0, "Set DAC resolution to 5mV")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_FINE_CST_ADJ, &HF, "desired for min off time applications")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_IOUT_OC_LIMIT_EXT, &H0, "Always set to 0")
        '===============BCC
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_BCC_FREQ, &H1, "23KHz charging frequency")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_BCC_WIDTH, &H1, "Enable 20nS charge time")
        '===========PMBUS command checks=============
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_OPERATION, &H80, "output on with operation command")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_ON_OFF_CONFIG, &H16, "On with Enable pin only, soft stop enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_TRIM, &H0, "0 = no trim")
        ' Uses L3_voutCommand. The string is computed freshly for each of the two arguments, so
        ' both always carry the same text.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_MAX, "&H" + Hex(ROUND(1.5 * L3_voutCommand / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND(1.5 * L3_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"), "&H" + Hex(ROUND(1.5 * L3_voutCommand / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND(1.5 * L3_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"), "Suggest VOUT_MAX = VOUT_COMMAND *1.5 MIN")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_TRANSITION_RATE, &HE801, &HE808, "Transition rate for VOUT should be < 1mV/usec")
        CheckRegisterValues(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_SCALE_LOOP, &HE808, &HE804, "If set to E804, prompt user to verify 2:1 divider on board")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_FREQUENCY_SWITCH, &H1F4, &H320, "500KHz to 800KHz")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VIN_ON, &HF012, "normal turn on is 4.5V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VIN_OFF, &HF010, "normal turn off is 4.00V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_IOUT_CAL_OFFSET, &HD000, "No Offset")
        ' The 0.4 V margin is added before the division, so it adds 0.4 / 0.00390625 = 102.4
        ' counts on top of the command itself.
        CheckRegisterRangeGreaterOrEqual(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_OV_FAULT_LIMIT, "&H" + Hex(ROUND((0.4 + L3_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND((0.4 + L3_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"), "&H" + Hex(ROUND((0.4 + L3_voutCommand) / 0.00390625) \ 256).PadLeft(2, "0") + Hex(ROUND((0.4 + L3_voutCommand) / 0.00390625) Mod 256).PadLeft(2, "0"), "Suggest VOUT_COMMAND + 400mV MIN")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        ' Exact-match string for L3 at 1.2 × L3_voutCommand, built the same way as for the other
        ' loops.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_OV_WARN_LIMIT, "&H" + Hex(Round(1.2 * L3_voutCommand / 0.00390625) \ 256).PadLeft(2, "0") + Hex(Round(1.2 * L3_voutCommand / 0.00390625) Mod 256).PadLeft(2, "0"), "Recommend 120% of VOUT_COMMAND")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_OT_FAULT_LIMIT, &H73, &H87, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_OT_WARN_LIMIT, &H5A, &H6E, "OT WARN flag usually set betwnn 90C and 110C")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.L3_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_VIN_UV_WARN_LIMIT, &HE044, "VIN Warn is 4.25V")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_TON_MAX_FAULT_LIMIT, &HF004, "set fault time to 1msec")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_TOFF_DELAY, &HF800, "0msec delay")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_TOFF_FALL, &HF004, "Set to 1msec fall time")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_MFR_TPGDLY, &H0, "No delay to assert PG")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.L3_CMD_MFR_FCCM, &H1, "Force continuous current mode operation")


        ' The LDO block checks a shorter set than the switching loops. It has no compensation,
        ' VOUT_MAX, OV limit, transition rate, frequency or VIN_ON/VIN_OFF checks, so no
        ' voutCommand member is read here.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_AAF_EN, &H0, "bypass anti-aliasing filter")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_IREPORT_DISABLE, &H0, "current reporting enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_DISABLE, &H0, "Do not disable LDO")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_OPERATION, &H80, "output on with operation command")
        ' The LDO expects &H17, one above the &H16 used by every switching loop, and its note
        ' leaves out the soft-stop wording.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_ON_OFF_CONFIG, &H17, "On with Enable pin only")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VOUT_MODE, &H18, "-8 exp, 3.95mV LSB")
        ' &HB000 here against &HD000 in the loops, under the same note.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_IOUT_CAL_OFFSET, &HB000, "No Offset")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "OCP shutdown enabled")
        ' The OT fault and warn bounds reuse the switching loops' values exactly.
        CheckRegisterRange(RockyR2RegisterList.RockyR2.LDO_CMD_OT_FAULT_LIMIT, &H73, &H87, "OT Fault limit usually set between 115C and 135C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        CheckRegisterRange(RockyR2RegisterList.RockyR2.LDO_CMD_OT_WARN_LIMIT, &H5A, &H6E, "OT WARN flag usually set betwnn 90C and 110C")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_TON_MAX_FAULT_RESPONSE, &H80, "Shut down with TON MAX FAULT limit")
        ' This is the last check. The method then returns without computing or returning anything.
        CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_MFR_TPGDLY, &H0, "No delay to assert PG")


    End Sub
#End Region

End Class
