' Audits a Salem controller's stored configuration for Intel IMVP8 operation. It walks a fixed
' list of members of SalemRegisterList.Salem and passes each one to one of three checking helpers,
' along with its expected setting and a note explaining why. CheckRegisterValue receives a single
' required value. CheckRegisterRange receives a lower and an upper bound. CheckValueOrRange
' receives a lone accepted value first and then a bound pair, which matches notes such as "0 will
' disable". The calls run top to bottom with no branching, no shared local state and no return
' value, so adding, removing or reordering a line only changes which registers are examined and
' the order in which the helpers see them.
Partial Public Class SalemChecker
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------SVID---------------------------------------------------------
    '-----------------------------------------------------------SVID---------------------------------------------------------
    '-----------------------------------------------------------SVID---------------------------------------------------------
    Private Sub CheckIMVP8Server() 'check IMVP8 initialization

        ' The interface-mode, half-drive pad and SVI2 checks all expect 0, as do the
        ' application-mode, device-personality and pad-output checks further down. A controller
        ' left in a non-Intel personality would therefore differ from several expected values at
        ' once rather than from just one.
        CheckRegisterValue(SalemRegisterList.Salem.INTERFACE_MODE, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(SalemRegisterList.Salem.EN_HALF_DRV_PAD_2, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(SalemRegisterList.Salem.EN_HALF_DRV_PAD_3, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(SalemRegisterList.Salem.EN_HALF_DRV_PAD_1, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(SalemRegisterList.Salem.SVI2_MODE, 0, "always set to 0 in INTEL MODE")
        ' The gamer pin enables, gamer VID fields and power-state override/value pairs are all
        ' expected at 0. They are listed mostly as loop-1/loop-2 twins with identical
        ' expectations, but the VID LSB check below exists only for loop 2.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_GAMER_PIN_EN, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_GAMER_PIN_EN, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_PS_OVERRIDE_GAMER, 0, "set to 0 to disable override")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_PS_VALUE_GAMER, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_PS_OVERRIDE_GAMER, 0, "set to 0 to disable override")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_PS_VALUE_GAMER, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_GAMER_VID, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_GAMER_VID, 0, "always set to 0")

        'Gamer Devil Fault Compensation Settings'
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        ' CheckValueOrRange takes the lone accepted value before the bounds. Here that is 0, or a
        ' value from 6 up to &H10, which is 16 decimal. For example, 3 matches neither the lone
        ' value nor the range, while 12 lies inside the range.
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_FC_P, 0, 6, &H10, "0 will disable, normal range for ATA_P is 6-10h")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_FC_SLOPE_TH, 1, "Always set to 1")
        ' The bounds here are written in decimal. The upper bound 10 equals the A quoted in the
        ' note, so the note's hex and the code's decimal describe the same 0 to 10 span.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_V_LIFT, 0, 10, "Usual range for ATA_offset is 0 to A")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_DB_DURATION, 0, 4, "Usual range for diode brake duration is 0 to 4")
        ' The over-shoot threshold accepts 0 or 10 to &HF (15 decimal). Loop 2 repeats these exact
        ' arguments below, while most of loop 2's other fault-compensation fields are pinned to 0.
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_ERR_LTH, 0, 10, &HF, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        ' The under-shoot threshold bounds run from 10 to &HF (15), with no lone zero option. A
        ' value of 0 lies outside the bounds passed, unlike the over-shoot threshold above, where
        ' 0 is the disabling value.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_FC_HTH, 10, &HF, "normal range for ATA under shoot threshold is A to F")

        ' Loop 2's gain, lift and brake-duration fields are expected to be exactly 0 instead of
        ' being range-checked as on loop 1. This is consistent with LOOP_2_LL_EN being expected at
        ' 0 later on. Only the slope threshold keeps the value 1 shared with loop 1.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_FC_D, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_FC_P, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_V_LIFT, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_DB_DURATION, 0, "no load line, set to 0")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_2_ERR_LTH, 0, 10, &HF, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_FC_HTH, 10, &HF, "normal range for ATA under shoot threshold is A to F")

        'Gamer Right bias and V5SB settings'
        CheckRegisterValue(SalemRegisterList.Salem.EN_COMP_FULL_BIAS, 0, "Always set to 0")

        'Mode Setting'
        CheckRegisterValue(SalemRegisterList.Salem.APPLICATION_MODE, 0, "Set to 0 for INTEL Mode")
        ' Application mode and device personality join the interface checks at the top in
        ' expecting 0 for Intel mode. A mismatch in either points to the same wrong-mode setup.
        CheckRegisterValue(SalemRegisterList.Salem.DEVICE_PERSONALITIES, 0, "Set to 0 for INTEL Mode")

        'From classic checkall.rb'
        CheckRegisterValue(SalemRegisterList.Salem.DIG_REG_CLAMP_DISABLE, 0, "set to 0 to enable clamp")

        'Check Pwm enable ATS value'
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")

        ' The alert-mode bits in this group (slew-rate alert and DAC-based DVID alert) both expect
        ' 1. The speed, short-detect and BCC fields expect 0, and DONT_STOP_DAC is the other field
        ' here that expects 1.
        CheckRegisterValue(SalemRegisterList.Salem.SVID_PMBUS_VOUT_SEL, 0, "set to 0 for CPU mode")
        CheckRegisterValue(SalemRegisterList.Salem.BCC_TIME, 0, "set to 0 for VOUT < 1.5V")
        CheckRegisterValue(SalemRegisterList.Salem.ENABLE_SHORT_DETECT, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.DONT_STOP_DAC, 1, "always set to 1")
        ' The expected value is fixed at 1. The condition described in the note is not evaluated
        ' here, because no power-stage type is read or compared in this method.
        CheckRegisterValue(SalemRegisterList.Salem.NULL_BELOW_200MV, 1, "change to 1 unless Rdson power stages are being used")
        CheckRegisterValue(SalemRegisterList.Salem.SCALE_SPEED, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.ALERT_ON_SLEW_RATE_MODE, 1, "set alert on slew rate")
        CheckRegisterValue(SalemRegisterList.Salem.DVID_ALERT_MODE, 1, "set alert on DAC not VOUT")

        'loop1 set adaptive output voltage positioning, set voltage regulator power state to PS3 (CCM to DEM'
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_DVID_BB_DELAY, 3, "set diode brake delay to 3")
        ' Loop-1 C is range-checked from 10 to &H6A (106 decimal), while loop-2 C is pinned to 0
        ' further down. LL_BW uses the same 6 to &HA (10 decimal) bounds on both loops.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_C, 10, &H6A, "normal range for loop1 C is Ah to 6Ah")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_DVID_DELAY, 0, "always set to 0")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_LL_BW, 6, &HA, "normal range for load line BW is 6-A")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_SR_FAST, 2, "set to 20mV/uS")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_SR_SLOW, 0, "set to 0 for slow rate = 10mV/uS")

        'loop2 set adaptive output voltage positioning, set voltage regulator power state to PS3 (CCM to DEM'
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_DVID_BB_DELAY, 3, "set diode brake delay to 3")
        ' Loop 2 differs from loop 1 in this block only in C (exactly 0 instead of a range) and
        ' fast slew (0 instead of 2). The brake delay of 3, DVID delay of 0, LL_BW bounds and slow
        ' slew of 0 match loop 1.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_C, 0, "no load line, set to loop2 C to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_DVID_DELAY, 0, "always set to 0")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_LL_BW, 6, &HA, "normal range for load line BW")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_SR_FAST, 0, "set to 10mV/uS")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_SR_SLOW, 0, "set to 0 for slow rate = 5mV/uS")

        'Gamer fault settings
        CheckRegisterValue(SalemRegisterList.Salem.REDUCE_DVID_SPEED, 0, "0 = do not reduce speed")
        ' The expected fault-enable pattern is 1 for 3.3V-low, over-current, over-temperature,
        ' output OV/UV, both inputs' OV/UV and phase faults. It is 0 for DVID speed reduction,
        ' CFP, driver fault and OC on the CFP pin.
        CheckRegisterValue(SalemRegisterList.Salem.CFP_EN, 0, "0 = do not enable CFP")
        CheckRegisterValue(SalemRegisterList.Salem.V3_LOW_EN, 1, "enable 3.3V low fault")
        CheckRegisterValue(SalemRegisterList.Salem.DRIVER_FAULT_EN, 0, "do not enable driver fault")
        CheckRegisterValue(SalemRegisterList.Salem.OC_EN, 1, "enable over current fault")
        CheckRegisterValue(SalemRegisterList.Salem.OTP_EN, 1, "enable over temp fault")
        CheckRegisterValue(SalemRegisterList.Salem.VCPU_HIGH_EN, 1, "enable output OV fault")
        CheckRegisterValue(SalemRegisterList.Salem.VCPU_LOW_EN, 1, "enable output UV fault")
        ' The input-2 fault enables are checked on their own. Nothing here makes them depend on
        ' VIN2_EN, which is checked later against 0, because no check in this method is
        ' conditional on another register.
        CheckRegisterValue(SalemRegisterList.Salem.VIN1_HIGH_EN, 1, "enable input1 OV fault")
        CheckRegisterValue(SalemRegisterList.Salem.VIN1_LOW_EN, 1, "enable input1 UV fault")
        CheckRegisterValue(SalemRegisterList.Salem.VIN2_HIGH_EN, 1, "enable input2 OV fault")
        CheckRegisterValue(SalemRegisterList.Salem.VIN2_LOW_EN, 1, "enable input2 UV fault")
        CheckRegisterValue(SalemRegisterList.Salem.PI_FAULT_EN, 1, "enable phase fault")
        CheckRegisterValue(SalemRegisterList.Salem.OCP_CFP, 0, "do not enable OC on CFP pin")

        'Gamer fast OC fault settings'
        CheckRegisterValue(SalemRegisterList.Salem.CURRENT_LIMITING_EN, 0, "always set to 0")
        ' Slow OCP on both loops is expected off (0), alongside CURRENT_LIMITING_EN at 0. OC_EN
        ' was required to be 1 in the fault group above, and the two mode bits that follow select
        ' per-loop shutdown (1) and immediate shutdown (0).
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_SLOW_IPH_MAX, 0, "disable slow OCP")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_SLOW_IPH_MAX, 0, "disable slow OCP")
        CheckRegisterValue(SalemRegisterList.Salem.INDIVIDUAL_MODE, 1, "shut down only the faulted loop")
        CheckRegisterValue(SalemRegisterList.Salem.OCP_MODE, 0, "shut down immediately")

        'Gamer
        CheckRegisterRange(SalemRegisterList.Salem.OVTP_THRESH, &H14, &H1E, "normal range for over temp shutdown is 20C to 30C above VR_HOT")

        ' The TEMP_MAX bounds &H24 to &H2E are 36 to 46 decimal. The over-temperature margin just
        ' above uses &H14 to &H1E, which is 20 to 30 decimal.
        CheckRegisterRange(SalemRegisterList.Salem.TEMP_MAX, &H24, &H2E, "normal range for VR_HOT assertion is 100C to 110C")

        'Gamer Normal OV Settings'
        CheckRegisterValue(SalemRegisterList.Salem.EN_OVP_ON_DISABLE, 1, "enable output OVP with enable low")
        ' DISABLE_VCPU_HIGH_WITH_NO_VIN has inverted sense: its expected 0 keeps output OV
        ' protection active, while the neighbouring enable bits express the same intent with 1.
        ' Mixing up the polarity when editing these lines would reverse the intended protection.
        CheckRegisterValue(SalemRegisterList.Salem.DISABLE_VCPU_HIGH_WITH_NO_VIN, 0, "enable OVP with VIN below UVLO on threshold")
        CheckRegisterValue(SalemRegisterList.Salem.FIX_OVP_THRESH, 0, "set to 2.5V")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_C_COMP_OVP_EN, 1, "enable use of comparator for loop1 OVP")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_C_COMP_OVP_EN, 1, "enable use of comparator for loop2 OVP")
        CheckRegisterValue(SalemRegisterList.Salem.VCPU_HIGH_RELEASE_EN, 1, "enable release of LS FET with OV low")
        ' OVP_THRESH here and UVP_THRESH below both expect 7, but they are separate fields.
        ' Changing one expectation leaves the other untouched.
        CheckRegisterValue(SalemRegisterList.Salem.OVP_THRESH, 7, "set OVP threshold to 400mV above VID")

        'Gamer Normal UV Settings'
        CheckRegisterValue(SalemRegisterList.Salem.DISABLE_VCPU_LOW_ON_START_UP, 0, "enable output UVP at start up")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_C_COMP_UVP_EN, 1, "enable use of comparator for loop1 output UVP")
        ' AVP_EN_4UVP is 0 on both loops, and the per-loop comparator bits are 1 on both.
        ' DISABLE_VCPU_LOW_ON_START_UP above also uses inverted sense, where 0 is the value that
        ' keeps start-up UVP active.
        CheckRegisterValue(SalemRegisterList.Salem.AVP_EN_4UVP_LOOP_1, 0, "exclude load line droop from UVP threshold")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_C_COMP_UVP_EN, 1, "enable use of comparator for loop2 output UVP")
        CheckRegisterValue(SalemRegisterList.Salem.AVP_EN_4UVP_LOOP_2, 0, "exclude load line droop from UVP threshold")
        CheckRegisterValue(SalemRegisterList.Salem.UVP_THRESH, 7, "set UVP threshold to 400mV below VID and LL droop")

        'Gamer Normal Undervoltage threshold'
        CheckRegisterValue(SalemRegisterList.Salem.VIN2_EN, 0, "disable loop2 VIN sense")
        ' The on-threshold bounds &H90 to &HA8 are 144 to 168 decimal, and the off-threshold
        ' bounds &H80 to &H90 are 128 to 144. The two ranges meet at 144. Each register is
        ' compared only with its own bounds, so the spacing between a loop's on and off thresholds
        ' is not computed here.
        CheckRegisterRange(SalemRegisterList.Salem.VIN1_UV_HTH, &H90, &HA8, "normal VIN 'on' voltage range is 9V to 10.5V")
        CheckRegisterRange(SalemRegisterList.Salem.VIN1_UV_LTH, &H80, &H90, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")
        CheckRegisterRange(SalemRegisterList.Salem.VIN2_UV_HTH, &H90, &HA8, "normal VIN 'on' voltage range is 9V to 10.5V")
        CheckRegisterRange(SalemRegisterList.Salem.VIN2_UV_LTH, &H80, &H90, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")

        'Gamer Pmbus setup'
        CheckRegisterValue(SalemRegisterList.Salem.ADD_DELAY_TO_I2C, 1, "add 300uS hold off to I2C ")
        ' Two PMBus timing options point in opposite directions: the I2C hold-off delay is
        ' expected on (1), while the 1MHz high-speed mode is expected off (0).
        CheckRegisterValue(SalemRegisterList.Salem.DIS_SM_ALERT, 0, "enable SM_ALERT# pin")
        CheckRegisterValue(SalemRegisterList.Salem.I2C_HIGH_SPEED_MODE, 0, "disable 1MHz I2C")
        CheckRegisterValue(SalemRegisterList.Salem.PMBUS_MFR_ID_BYTE1, &H52, "set to 52h")
        CheckRegisterValue(SalemRegisterList.Salem.PMBUS_MFR_ID_BYTE2, &H49, "set to 49h")
        CheckRegisterValue(SalemRegisterList.Salem.PEC_MODE, 0, "automatic PEC mode")
        CheckRegisterValue(SalemRegisterList.Salem.PMBUS_TIMEOUT_VALUE, &H16, "set timeout to 30mS")
        CheckRegisterValue(SalemRegisterList.Salem.SALERT_POLARITY, 0, "SM_ALERT# = open drain,active low")
        CheckRegisterValue(SalemRegisterList.Salem.VR125_LOOP_2_ADDR_ACTIVE, 1, "enable loop2 address")
        CheckRegisterValue(SalemRegisterList.Salem.I2C_TAKE_ADDR_FROM_EXT, 1, "enable address offset with resistor")

        ''PIN alert setup
        CheckRegisterValue(SalemRegisterList.Salem.PIN_ALERT_MUX_SEL, 0, "set PIN_ALERT on PIN_ALERT# pin")
        ' Both input-power limits expect &HFF (255 decimal), and their notes quote the same
        ' wattage. The alert threshold therefore equals the maximum, and changing only one
        ' expectation would change how the two relate.
        CheckRegisterValue(SalemRegisterList.Salem.TOTAL_INPUT_POWER_MAX, &HFF, "set PIN MAX DEFAULT to 510W")
        CheckRegisterValue(SalemRegisterList.Salem.PIN_ALERT_THRESH, &HFF, "set PIN threshold to 510W")
        CheckRegisterValue(SalemRegisterList.Salem.IIN_VIN2_SEL, 1, "set to 1 for IIN sense")
        CheckRegisterValue(SalemRegisterList.Salem.PIN_METHOD_SEL, 0, "set to 0 for Calculated PIN")

        'Decay and alerts setup'
        CheckRegisterValue(SalemRegisterList.Salem.DECAY_DELAY, 0, "always set to 0")
        ' In this decay and alert group, only DECAY_ALERT_MODE and VR125_ALERT_ON_STARTUP expect
        ' 1. The global and per-loop alert-on-0V flags and both per-loop decay alert delays all
        ' expect 0.
        CheckRegisterValue(SalemRegisterList.Salem.DECAY_ERROR_CHECK_MODE, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.ALERT_ON_0V, 0, "always set to 0, do not alert on 0V")
        CheckRegisterValue(SalemRegisterList.Salem.AUTO_ALERT, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.DECAY_ALERT_MODE, 1, "set to alert on decay")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_DECAY_ALERT_DELAY, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.VR125_ALERT_ON_STARTUP, 1, "set to alert on start up")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_DECAY_ALERT_DELAY, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_ALERT_ON_0V, 0, "always set to 0, do not alert on 0V")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_ALERT_ON_0V, 0, "always set to 0, do not alert on 0V")

        ' Gamer - Not sure about names to register/bit mapping. 
        '--------------------------------------------------------------------Command mapping ------------------------------------
        CheckRegisterValue(SalemRegisterList.Salem.HYST_ENABLE, 1, "always enable hysterisis")
        ' Hysteresis, gamer clear on 0V, slow DVID end, SVID bandwidth and PS read mode all expect
        ' 1. TIMEOUT_VALUE is the only entry in this group expected at something other than 0 or
        ' 1, namely 6.
        CheckRegisterValue(SalemRegisterList.Salem.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "set to enable gamer VID clear")
        CheckRegisterValue(SalemRegisterList.Salem.SLOW_END_DVID_ENABLE, 1, "set to enable slow DVID ")
        CheckRegisterValue(SalemRegisterList.Salem.SVID_BW, 1, "set SVID BW to 4.3KHz")
        CheckRegisterValue(SalemRegisterList.Salem.SVID_POWER_STATE_READ_MODE, 1, "set PS read mode CPU commanded value")
        CheckRegisterValue(SalemRegisterList.Salem.TIMEOUT_VALUE, 6, "set to default of 6 always")
        CheckRegisterValue(SalemRegisterList.Salem.VR125_DISABLE_SECOND_LOOP, 0, "do not disable loop2")
        '-------------------------------------------------------------------VR13.0--------------
        CheckRegisterValue(SalemRegisterList.Salem.DISABLE_PS_IN_DVID, 1, "disable response to PS change during DVID")
        ' Translate and VBOOT value are both expected at 0. Their notes point to the VBOOT
        ' registers, and the per-loop VBOOT values are checked at the end of the method.
        CheckRegisterValue(SalemRegisterList.Salem.VR125_TRANSLATE, 0, "use VBOOT register")
        CheckRegisterValue(SalemRegisterList.Salem.VR125_VBOOT_VALUE, 0, "use VBOOT register")
        CheckRegisterValue(SalemRegisterList.Salem.PS4_ENABLE, 1, "enable PS4 response")
        CheckRegisterValue(SalemRegisterList.Salem.PS4_DVID_OR_DECAY, 1, "decay to 0V on PS4 command")
        ' The ALLCALL address is chosen by two flags per loop: the 0E flag must be 0 and the 0F
        ' flag must be 1. They are checked separately, so a device with both flags set matches the
        ' 0F expectation but differs on the 0E one.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_ALLCALL_ADDR_0E, 0, "ALLCALL is 0F for loop1")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_ALLCALL_ADDR_0F, 1, "ALLCALL is 0F for loop1")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_VID_STEP, 0, "set VID step to 5mV ")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_ALLCALL_ADDR_0E, 0, "ALLCALL is 0F for loop2")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_ALLCALL_ADDR_0F, 1, "ALLCALL is 0F for loop2")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_VID_STEP, 0, "set VID step to 5mV ")
        CheckRegisterValue(SalemRegisterList.Salem.MPOL_INTERFACE_MODE, 0, "always set to 0 ")
        ' The note links this field to DISABLE_PS_IN_DVID, which is also expected at 1 at the
        ' start of this group.
        CheckRegisterValue(SalemRegisterList.Salem.VR125_MODE_NVM, 1, "set to 1 to enable 'disable_ps_in_dvid'")

        'IMVP8 Support...
        CheckRegisterValue(SalemRegisterList.Salem.VR126_MODE, 0, "do not set VR12.6")
        '-------------------------------------------------------- End of VR13.0 ---------

        'Gamer END
        CheckRegisterValue(SalemRegisterList.Salem.IMVP8_MODE, 1, "enable IMVP8")
        ' Of the three standard-mode flags, only IMVP8_MODE expects 1, while VR126_MODE above and
        ' VR13_MODE here expect 0. The only combination matching all three expectations is 1, 0,
        ' 0.
        CheckRegisterValue(SalemRegisterList.Salem.VR13_MODE, 0, "do not set VR13")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_LL_EN, 1, "enable load line")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_LL_EN, 0, "diable load line")
        ' Both loops expect the same VMAX code, &HA (10 decimal), even though their load-line
        ' enables differ. The code is compared as an exact value, not a range.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_VMAX, &HA, "1.845V")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_VMAX, &HA, "1.845V")

        'Gamer ---------------------------------------------------

        'Loop1
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_HSPB_ENABLE, 1, "enable HSPBAL")
        ' The phase-balance expectations are identical for both loops: high-side balance on, error
        ' threshold 2, frequency threshold 1, and low-side balance on.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_LOW_PBAL_EN, 1, "enable LSPBAL")

        'LOOP 2
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_HSPB_ENABLE, 1, "enable HSPBAL")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_LOW_PBAL_EN, 1, "enable LSPBAL")

        'Gamer compensation settings
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KD, &H28, &H32, "normal range for PID_D is 28h to 32h")
        ' In decimal, the PID bounds are KD 40 to 50, KI 30 to 40, KP 29 to 37, pole 1 2 to 8 and
        ' pole 2 3 to 10. Loop 2 below passes the same bound values.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KI, &H1E, &H28, "normal range for PID_I is 1Eh to 28h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KP, &H1D, &H25, "normal range for PID_P is 1Dh to 25h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KPOLE1, &H2, &H8, "normal range for pole 1 is 2h to 8h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KPOLE2, &H3, &HA, "normal range for pole 2 is 3h to Ah")

        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KD, &H28, &H32, "normal range for PID_D is 28h to 32h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KI, &H1E, &H28, "normal range for PID_I is 1Eh to 28h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KP, &H1D, &H25, "normal range for PID_P is 1Dh to 26h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KPOLE1, &H2, &H8, "normal range for pole 1 is 2h to 8h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KPOLE2, &H3, &HA, "normal range for pole 2 is 3h to Ah")

        'Gamer Chip Enable Settings
        CheckRegisterValue(SalemRegisterList.Salem.SECOND_ENABLE_PIN_SELECT, 1, "disable 2nd enable pin")
        ' SECOND_ENABLE_PIN_SELECT expects 1 and SECOND_ENABLE_FROM_PIN expects 0, yet both notes
        ' describe disabling the second enable pin. One 1 and one 0 are needed to meet both
        ' expectations.
        CheckRegisterValue(SalemRegisterList.Salem.CHIP_ENABLE_POLARITY, 0, "set chip enable polarity to active high")
        CheckRegisterValue(SalemRegisterList.Salem.SECOND_ENABLE_FROM_PIN, 0, "disable 2nd enable pin")
        CheckRegisterValue(SalemRegisterList.Salem.ENABLE_THRESH, 1, "set threshold to VTT level")

        'Gamer
        CheckRegisterValue(SalemRegisterList.Salem.PSI_PIN_MODE, 0, "set PSI to listen only")
        ' The PSI pin mode, VR_HOT mode and pad output mode all expect 0. The pad output check
        ' belongs with the Intel-mode checks at the top of the method.
        CheckRegisterValue(SalemRegisterList.Salem.VR_HOT_MODE, 0, "set VR_HOT assertion")
        CheckRegisterValue(SalemRegisterList.Salem.PAD_OUTPUT_MODE, 0, "set to 0 for INTEL Mode")

        'Gamer Loop 1 Phase count settings'
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_PHASE1_THRESH, 4, 7, "normal range is 4 to 7")
        ' Auto PS mode is expected on (1) with DE_X2 at 0, and the DE threshold and pulse width
        ' share the bounds 1 to 4 on both loops.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_AUTO_PS_MODE, 1, "enable auto DE mode")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_DE_X2, 0, "set to 0 ")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")
        ' Each phase delta accepts 0 or 4 to 7, unlike PHASE1_THRESH above, which is a plain 4 to
        ' 7 range. For example, a delta of 0 matches the lone value, while a delta of 2 lies
        ' outside both.
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE2_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE3_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE4_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE5_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE6_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        ' The negative-current bounds &H14 to &H24 are 20 to 36 decimal, and the error-threshold
        ' bounds &HA to &HE just below are 10 to 14 decimal. Loop 2 passes the same bounds.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_NI_THRESH, &H14, &H24, "normal range for negative current is threshold 5A to 9A")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_P_ACTIVE_MIN, 0, "set min number of phases to 1")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_LE_TH, &HA, &HE, "normal error threshold range is 40mV to 56mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_P_ACTIVE_PSI, 0, "set min number of phases in PS1 to 1")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_OFF_TIME_ADJ, &H8, "set adjust time to 8 for IXLAVO powerstages")

        'Gamer Loop 2 Phase Count'
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_2_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")
        ' Apart from the optional-zero PHASE1_THRESH above, loop 2 shares loop 1's DE and
        ' threshold bounds. It is given no PHASEn_DELTA, P_ACTIVE_MIN or P_ACTIVE_PSI checks.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_AUTO_PS_MODE, 1, "enable auto DE mode")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_DE_X2, 0, "set to 0 ")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_NI_THRESH, &H14, &H24, "normal range for negative current is threshold 5A to 9A")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_LE_TH, &HA, &HE, "normal error threshold range is 40mV to 56mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_OFF_TIME_ADJ, &H8, "set adjust time to 8 for IXLAVO powerstages")

        'Gamer 7TH SETTINGS'
        CheckRegisterValue(SalemRegisterList.Salem.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "do not disable ISENSE in PS3")
        ' Both PS3 power-down-disable flags expect 1. By their notes, this keeps current sense and
        ' the voltage comparator running in PS3, so 0 would be the power-saving setting.
        CheckRegisterValue(SalemRegisterList.Salem.COMP_PWR_DN_DISABLE, 1, "do not disable VSEN comparator in PS3")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")
        ' SW_PERIOD_SKEW is checked only for loop 1. Forced off time and phase multiplication are
        ' checked on both loops with the same values.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_PHASE_MULT, 0, "do not enable phase multiplication")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_SW_PERIOD_SKEW, 0, "do not skew phases")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_PHASE_MULT, 0, "do not enable phase multiplication")
        CheckRegisterValue(SalemRegisterList.Salem.MIN_PULSE_WIDTH, 1, "set min pulse width to 30nS")
        CheckRegisterValue(SalemRegisterList.Salem.START_MIN_PULSE_WIDTH, 0, "set min start up width to 30nS")
        CheckRegisterValue(SalemRegisterList.Salem.POPULATED_CHECK, 0, "do not check for unpopulated phases")

        'Password'
        CheckRegisterValue(SalemRegisterList.Salem.READ_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.READ_PROTECT_SECTION, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.USR_PASSWORD_MSB, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.USR_PASSWORD_LSB, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.WRITE_PROTECT_FOREVER_OVERRIDE, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.WRITE_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.WRITE_PROTECT_SECTION, 0, "do not set")

        'Gamer 8TH SETTINGS'
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_VBOOT, 0, "loop1 vboot = 0")
        ' The loop VBOOT expectations differ: loop 1 expects 0 and loop 2 expects &HA1 (161
        ' decimal). These are the registers that the VBOOT-related settings in the VR13.0 group
        ' refer to.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_VBOOT, &HA1, "loop2 vboot = 1.05V")
        CheckRegisterValue(SalemRegisterList.Salem.IMON_EN, 0, "IMON pin disabled")
        ' Both loops share the max-current code &HF (15 decimal). TELEMETRY_BW, at 7, is the last
        ' check, and no later line depends on it, so new checks can be appended after it.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_MAX_CURRENT_SUPPORT, &HF, "MAX loop current is 480A")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_MAX_CURRENT_SUPPORT, &HF, "MAX loop current is 480A")
        CheckRegisterValue(SalemRegisterList.Salem.TELEMETRY_BW, 7, "set telemetry BW to 89Hz")
    End Sub

End Class
