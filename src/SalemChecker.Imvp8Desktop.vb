' Adds to the SalemChecker form a desktop IMVP8 check pass that compares register settings, one
' after another, against the values and bands this configuration expects. The method takes no
' input and returns nothing. Its body is a flat sequence of calls to three checking helpers, each
' given a register identifier from Salem, the expected number or bounds, and a message stating the
' intended setting. CheckRegisterValue is passed one expected value, CheckRegisterRange a low and
' a high bound, and CheckValueOrRange a lone accepted value followed by a low and a high bound.
' Expected numbers are written in decimal, while many messages give them in hex.
Imports ElviNex.SalemRegisterList

Partial Public Class SalemChecker
    Inherits System.Windows.Forms.Form

#Region "Check Salem Registers"
    ''' <summary>
    ''' Walks the registers group by group in a fixed order. No call's result is used here, so each
    ''' entry stands on its own, and moving one changes only when it is checked. Loop 1 and loop 2
    ''' entries mostly mirror each other, so a limit for one loop usually has a twin a few lines
    ''' further down.
    ''' </summary>
    Private Sub CheckIMVP8DT()
        'Group 1: Interface Mode Control
        CheckRegisterValue(Salem.INTERFACE_MODE, 0, "always set to 0 in INTEL MODE")
        ' The half-drive pad and SVI2 registers share the expected value 0 with the interface mode
        ' line above. The gamer entries that follow are held at 0 as well, covering their pin
        ' enables, VID fields and power-state overrides.
        CheckRegisterValue(Salem.EN_HALF_DRV_PAD_2, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(Salem.EN_HALF_DRV_PAD_3, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(Salem.EN_HALF_DRV_PAD_1, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(Salem.SVI2_MODE, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(Salem.LOOP_1_GAMER_PIN_EN, 0, "always set to 0")
        CheckRegisterValue(Salem.LOOP_2_GAMER_PIN_EN, 0, "always set to 0")
        CheckRegisterValue(Salem.LOOP_2_GAMER_VID_LSB, 0, "always set to 0")
        ' Each override flag and its PS value field are checked as separate registers, both
        ' expected 0, so each of the two fields must hold 0 on its own.
        CheckRegisterValue(Salem.LOOP_1_PS_OVERRIDE_GAMER, 0, "set to 0 to disable override")
        CheckRegisterValue(Salem.LOOP_1_PS_VALUE_GAMER, 0, "always set to 0")
        CheckRegisterValue(Salem.LOOP_2_PS_OVERRIDE_GAMER, 0, "set to 0 to disable override")
        CheckRegisterValue(Salem.LOOP_2_PS_VALUE_GAMER, 0, "always set to 0")
        CheckRegisterValue(Salem.LOOP_1_GAMER_VID, 0, "always set to 0")
        CheckRegisterValue(Salem.LOOP_2_GAMER_VID, 0, "always set to 0")

        'Group 2 : Abort and Overshoot Control
        CheckRegisterRange(Salem.LOOP_1_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        ' The arguments are the disable value 0 followed by the bounds 6 and 16, and 16 is the 10h
        ' in the message. So a reading of 0, or anything from 6 to 16, fits what the message
        ' describes, while 3 fits neither.
        CheckValueOrRange(Salem.LOOP_1_FC_P, 0, 6, 16, "0 will disable, normal range for ATA_P is 6-10h")
        CheckRegisterValue(Salem.LOOP_1_FC_SLOPE_TH, 1, "Always set to 1")
        ' The bound 10 is the A of the message. ERR_LTH below follows the same mix: its A to F is
        ' passed as 10 to 15.
        CheckRegisterRange(Salem.LOOP_1_V_LIFT, 0, 10, "Usual range for ATA_offset is 0 to A")
        CheckRegisterRange(Salem.LOOP_1_DB_DURATION, 0, 4, "Usual range for diode brake duration is 0 to 4")
        CheckValueOrRange(Salem.LOOP_1_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterRange(Salem.LOOP_1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        ' The under-shoot threshold goes through CheckRegisterRange with no disable value, so 0
        ' lies outside its 10-15 band. ERR_LTH above is different: its CheckValueOrRange call
        ' admits 0.
        CheckRegisterRange(Salem.LOOP_1_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")

        ' Loop 2's anti-overshoot block carries the same numbers as loop 1's, entry for entry.
        CheckRegisterRange(Salem.LOOP_2_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckValueOrRange(Salem.LOOP_2_FC_P, 0, 6, 16, "0 will disable, normal range for ATA_P is 6-10h")
        CheckRegisterValue(Salem.LOOP_2_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterRange(Salem.LOOP_2_V_LIFT, 0, 10, "Usual range for ATA_offset is 0 to A")
        CheckRegisterRange(Salem.LOOP_2_DB_DURATION, 0, 4, "Usual range for diode brake duration is 0 to 4")
        CheckValueOrRange(Salem.LOOP_2_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterRange(Salem.LOOP_2_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterRange(Salem.LOOP_2_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")

        'Group 3 : Bias Control
        CheckRegisterValue(Salem.EN_COMP_FULL_BIAS, 0, "Always set to 0")

        'Group 4 : Salem Device Personalities
        CheckRegisterValue(Salem.APPLICATION_MODE, 0, "Set to 0 for INTEL Mode")
        ' Application mode, device personalities and pad output mode further down are all
        ' described as Intel-mode settings, and all are expected 0.
        CheckRegisterValue(Salem.DEVICE_PERSONALITIES, 0, "Set to 0 for INTEL Mode")
        CheckRegisterValue(Salem.DIG_REG_CLAMP_DISABLE, 0, "set to 0 to enable clamp")
        CheckRegisterValue(Salem.LOOP_1_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")
        CheckRegisterValue(Salem.LOOP_2_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")
        CheckRegisterValue(Salem.SVID_PMBUS_VOUT_SEL, 0, "set to 0 for CPU mode")
        ' The expected 0 assumes an output below 1.5V, as the message states; a board above that
        ' would not match this check.
        CheckRegisterValue(Salem.BCC_TIME, 0, "set to 0 for VOUT < 1.5V")
        CheckRegisterValue(Salem.ENABLE_SHORT_DETECT, 0, "always set to 0")

        'Group 5 : Dynamic VID Control
        CheckRegisterValue(Salem.DONT_STOP_DAC, 1, "always set to 1")
        ' Expecting 1 here assumes the board does not use Rdson power stages, per the message's
        ' exception.
        CheckRegisterValue(Salem.NULL_BELOW_200MV, 1, "change to 1 unless Rdson power stages are being used")
        CheckRegisterValue(Salem.SCALE_SPEED, 0, "always set to 0")
        CheckRegisterValue(Salem.ALERT_ON_SLEW_RATE_MODE, 1, "set alert on slew rate")
        ' Together with ALERT_ON_SLEW_RATE_MODE above, both alert-mode bits are expected 1.
        CheckRegisterValue(Salem.DVID_ALERT_MODE, 1, "set alert on DAC not VOUT")
        CheckRegisterValue(Salem.LOOP_1_DVID_BB_DELAY, 3, "set diode brake delay to 3")
        ' The bounds are the decimal forms of the message's Ah and 6Ah: A is 10, and 6×16+10 is
        ' 106.
        CheckRegisterRange(Salem.LOOP_1_C, 10, 106, "normal range for loop1 C is Ah to 6Ah")
        CheckRegisterValue(Salem.LOOP_1_DVID_DELAY, 0, "always set to 0")
        CheckRegisterRange(Salem.LOOP_1_LL_BW, 6, 10, "normal range for load line BW is 6-A")
        ' The fast and slow slew rates are exact values, not ranges: 4 is described as 30mV/uS,
        ' and 0 as a slow rate of 15mV/uS.
        CheckRegisterValue(Salem.LOOP_1_SR_FAST, 4, "set to 30mV/uS")
        CheckRegisterValue(Salem.LOOP_1_SR_SLOW, 0, "set to 0 for slow rate = 15mV/uS")

        CheckRegisterValue(Salem.LOOP_2_DVID_BB_DELAY, 3, "set diode brake delay to 3")
        CheckRegisterRange(Salem.LOOP_2_C, 10, 106, "normal range for loop2 C is Ah to 6Ah")
        CheckRegisterValue(Salem.LOOP_2_DVID_DELAY, 0, "always set to 0")
        ' This is the same 6-10 load-line band as loop 1, where the A in loop 1's message is 10.
        CheckRegisterRange(Salem.LOOP_2_LL_BW, 6, 10, "normal range for load line BW")
        CheckRegisterValue(Salem.LOOP_2_SR_FAST, 4, "set to 30mV/uS")
        CheckRegisterValue(Salem.LOOP_2_SR_SLOW, 0, "set to 0 for slow rate = 15mV/uS")
        CheckRegisterValue(Salem.REDUCE_DVID_SPEED, 0, "0 = do not reduce speed")

        'Group 6 : Fault Masking
        CheckRegisterValue(Salem.CFP_EN, 0, "0 = do not enable CFP")
        CheckRegisterValue(Salem.V3_LOW_EN, 1, "enable 3.3V low fault")
        CheckRegisterValue(Salem.DRIVER_FAULT_EN, 0, "do not enable driver fault")
        CheckRegisterValue(Salem.OC_EN, 1, "enable over current fault")
        CheckRegisterValue(Salem.OTP_EN, 1, "enable over temp fault")
        CheckRegisterValue(Salem.VCPU_HIGH_EN, 1, "enable output OV fault")
        CheckRegisterValue(Salem.VCPU_LOW_EN, 1, "enable output UV fault")
        CheckRegisterValue(Salem.VIN1_HIGH_EN, 1, "enable input1 OV fault")
        CheckRegisterValue(Salem.VIN1_LOW_EN, 1, "enable input1 UV fault")
        CheckRegisterValue(Salem.VIN2_HIGH_EN, 1, "enable input2 OV fault")
        CheckRegisterValue(Salem.VIN2_LOW_EN, 1, "enable input2 UV fault")
        CheckRegisterValue(Salem.PI_FAULT_EN, 1, "enable phase fault")
        CheckRegisterValue(Salem.OCP_CFP, 0, "do not enable OC on CFP pin")
        CheckRegisterValue(Salem.CURRENT_LIMITING_EN, 0, "always set to 0")

        'Group 7: Fault Response Control
        CheckRegisterValue(Salem.LOOP_1_SLOW_IPH_MAX, 0, "disable slow OCP")
        CheckRegisterValue(Salem.LOOP_2_SLOW_IPH_MAX, 0, "disable slow OCP")
        CheckRegisterValue(Salem.INDIVIDUAL_MODE, 1, "shut down only the faulted loop")
        CheckRegisterValue(Salem.OCP_MODE, 0, "shut down immediately")

        ' OVTP_THRESH's bounds match the degrees in its message directly. TEMP_MAX's 36-46, by
        ' contrast, sits 64 below the 100C-110C of its message, so the two temperature registers
        ' do not share a scale.
        CheckRegisterRange(Salem.OVTP_THRESH, 20, 30, "normal range for over temp shutdown is 20C to 30C above VR_HOT")
        CheckRegisterRange(Salem.TEMP_MAX, 36, 46, "normal range for VR_HOT assertion is 100C to 110C")
        CheckRegisterValue(Salem.EN_OVP_ON_DISABLE, 0, "enable output OVP with enable low")
        CheckRegisterValue(Salem.DISABLE_VCPU_HIGH_WITH_NO_VIN, 0, "enable OVP with VIN below UVLO on threshold")
        ' The fixed OVP threshold is expected 0, which the message reads as 2.5V.
        CheckRegisterValue(Salem.FIX_OVP_THRESH, 0, "set to 2.5V")
        CheckRegisterValue(Salem.LOOP_1_C_COMP_OVP_EN, 1, "enable use of comparator for loop1 OVP")
        CheckRegisterValue(Salem.LOOP_2_C_COMP_OVP_EN, 1, "enable use of comparator for loop2 OVP")
        CheckRegisterValue(Salem.VCPU_HIGH_RELEASE_EN, 1, "enable release of LS FET with OV low")
        ' OVP_THRESH and UVP_THRESH further down are both expected 7, and both messages describe 7
        ' as a 400mV margin from VID.
        CheckRegisterValue(Salem.OVP_THRESH, 7, "set OVP threshold to 400mV above VID")

        CheckRegisterValue(Salem.DISABLE_VCPU_LOW_ON_START_UP, 0, "enable output UVP at start up")
        CheckRegisterValue(Salem.LOOP_1_C_COMP_UVP_EN, 1, "enable use of comparator for loop1 output UVP")
        CheckRegisterValue(Salem.AVP_EN_4UVP_LOOP_1, 0, "exclude load line droop from UVP threshold")
        CheckRegisterValue(Salem.LOOP_2_C_COMP_UVP_EN, 1, "enable use of comparator for loop2 output UVP")
        CheckRegisterValue(Salem.AVP_EN_4UVP_LOOP_2, 0, "exclude load line droop from UVP threshold")
        ' The loop 1 and loop 2 AVP flags above are 0, so this threshold is described relative to
        ' VID plus load-line droop.
        CheckRegisterValue(Salem.UVP_THRESH, 7, "set UVP threshold to 400mV below VID and LL droop")

        ' Loop 2 VIN sense is expected disabled, but the VIN2 thresholds below are still
        ' range-checked.
        CheckRegisterValue(Salem.VIN2_EN, 0, "disable loop2 VIN sense")
        ' The band follows 16 counts per volt: 144/16 = 9V and 168/16 = 10.5V. By the same scale,
        ' the 'off' band below, 128 to 144, is 8V to 9V.
        CheckRegisterRange(Salem.VIN1_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")
        ' Each threshold is passed to its own call, so the 1V gap to uv_hth named in the message
        ' is not among the arguments.
        CheckRegisterRange(Salem.VIN1_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")
        CheckRegisterRange(Salem.VIN2_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")
        CheckRegisterRange(Salem.VIN2_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")

        'Group 8: Digital I/O Pin Control
        CheckRegisterValue(Salem.ADD_DELAY_TO_I2C, 1, "add 300uS hold off to I2C ")
        CheckRegisterValue(Salem.DIS_SM_ALERT, 0, "enable SM_ALERT# pin")

        'Group 9: I2C Control
        CheckRegisterValue(Salem.I2C_HIGH_SPEED_MODE, 0, "disable 1MHz I2C")

        'Group 10: PMBus/SVID XCP Control
        CheckRegisterValue(Salem.PMBUS_MFR_ID_BYTE1, 82, "set to 52h")
        ' The two ID bytes are given in decimal: 82 is 52h and 73 is 49h, matching the messages.
        CheckRegisterValue(Salem.PMBUS_MFR_ID_BYTE2, 73, "set to 49h")
        CheckRegisterValue(Salem.PEC_MODE, 0, "automatic PEC mode")
        ' The expected 22 is described by the message as a 30mS timeout.
        CheckRegisterValue(Salem.PMBUS_TIMEOUT_VALUE, 22, "set timeout to 30mS")
        CheckRegisterValue(Salem.SALERT_POLARITY, 0, "SM_ALERT# = open drain,active low")
        CheckRegisterValue(Salem.VR125_LOOP_2_ADDR_ACTIVE, 1, "enable loop2 address")
        CheckRegisterValue(Salem.I2C_TAKE_ADDR_FROM_EXT, 1, "enable address offset with resistor")

        'Group 11: Pin Alert Control
        CheckRegisterValue(Salem.PIN_ALERT_MUX_SEL, 0, "set PIN_ALERT on PIN_ALERT# pin")
        ' Per the messages, 255 corresponds to 510W, which is 2W per count. The same 255 is
        ' expected for the alert threshold on the next line.
        CheckRegisterValue(Salem.TOTAL_INPUT_POWER_MAX, 255, "set PIN MAX DEFAULT to 510W")
        CheckRegisterValue(Salem.PIN_ALERT_THRESH, 255, "set PIN threshold to 510W")
        CheckRegisterValue(Salem.IIN_VIN2_SEL, 1, "set to 1 for IIN sense")
        CheckRegisterValue(Salem.PIN_METHOD_SEL, 0, "set to 0 for Calculated PIN")

        'Group 12: Slow Response Alert Control
        CheckRegisterValue(Salem.DECAY_DELAY, 0, "always set to 0")
        ' Every slow-response alert delay and mode bit in this group is expected 0, except
        ' DECAY_ALERT_MODE, VR125_ALERT_ON_STARTUP, HYST_ENABLE and CLEAR_GAMER_WITH_0_V_ENABLE,
        ' which are expected 1.
        CheckRegisterValue(Salem.DECAY_ERROR_CHECK_MODE, 0, "always set to 0")
        CheckRegisterValue(Salem.ALERT_ON_0V, 0, "always set to 0, do not alert on 0V")
        CheckRegisterValue(Salem.AUTO_ALERT, 0, "always set to 0")
        CheckRegisterValue(Salem.DECAY_ALERT_MODE, 1, "set to alert on decay")
        CheckRegisterValue(Salem.LOOP_1_DECAY_ALERT_DELAY, 0, "always set to 0")
        CheckRegisterValue(Salem.VR125_ALERT_ON_STARTUP, 1, "set to alert on start up")
        CheckRegisterValue(Salem.LOOP_2_DECAY_ALERT_DELAY, 0, "always set to 0")
        CheckRegisterValue(Salem.LOOP_1_ALERT_ON_0V, 0, "always set to 0, do not alert on 0V")
        CheckRegisterValue(Salem.LOOP_2_ALERT_ON_0V, 0, "always set to 0, do not alert on 0V")
        CheckRegisterValue(Salem.HYST_ENABLE, 1, "always enable hysterisis")
        CheckRegisterValue(Salem.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "set to enable gamer VID clear")

        'Group 13: SVID/PMBUS Command Support
        CheckRegisterValue(Salem.SLOW_END_DVID_ENABLE, 1, "set to enable slow DVID ")
        CheckRegisterValue(Salem.SVID_BW, 1, "set SVID BW to 4.3KHz")
        CheckRegisterValue(Salem.SVID_POWER_STATE_READ_MODE, 1, "set PS read mode CPU commanded value")
        ' The timeout is an exact match on 6, not a range.
        CheckRegisterValue(Salem.TIMEOUT_VALUE, 6, "set to default of 6 always")
        CheckRegisterValue(Salem.VR125_DISABLE_SECOND_LOOP, 0, "do not disable loop2")
        CheckRegisterValue(Salem.DISABLE_PS_IN_DVID, 1, "disable response to PS change during DVID")
        ' Both VR125 translate and VBOOT-value entries are expected 0, which the messages read as
        ' using the VBOOT register. The LOOP_1_VBOOT and LOOP_2_VBOOT values are checked in the
        ' last group.
        CheckRegisterValue(Salem.VR125_TRANSLATE, 0, "use VBOOT register")
        CheckRegisterValue(Salem.VR125_VBOOT_VALUE, 0, "use VBOOT register")
        CheckRegisterValue(Salem.PS4_ENABLE, 1, "enable PS4 response")
        CheckRegisterValue(Salem.PS4_DVID_OR_DECAY, 1, "decay to 0V on PS4 command")
        ' ALLCALL is set through a pair of flags per loop: 0E expected 0 and 0F expected 1. The
        ' pair thereby selects 0F.
        CheckRegisterValue(Salem.LOOP_1_ALLCALL_ADDR_0E, 0, "ALLCALL is 0F for loop1")
        CheckRegisterValue(Salem.LOOP_1_ALLCALL_ADDR_0F, 1, "ALLCALL is 0F for loop1")
        CheckRegisterValue(Salem.LOOP_1_VID_STEP, 0, "set VID step to 5mV ")
        CheckRegisterValue(Salem.LOOP_2_ALLCALL_ADDR_0E, 0, "ALLCALL is 0F for loop2")
        CheckRegisterValue(Salem.LOOP_2_ALLCALL_ADDR_0F, 1, "ALLCALL is 0F for loop2")
        CheckRegisterValue(Salem.LOOP_2_VID_STEP, 0, "set VID step to 5mV ")

        'Group 14: Device Mode Control
        CheckRegisterValue(Salem.MPOL_INTERFACE_MODE, 0, "always set to 0 ")
        ' Of the VR12.6, IMVP8 and VR13 mode flags, IMVP8 is the one expected 1. VR125_MODE_NVM is
        ' expected 1 as well, which the message ties to DISABLE_PS_IN_DVID.
        CheckRegisterValue(Salem.VR125_MODE_NVM, 1, "set to 1 to enable 'disable_ps_in_dvid'")
        CheckRegisterValue(Salem.VR126_MODE, 0, "do not set VR12.6")
        CheckRegisterValue(Salem.IMVP8_MODE, 1, "enable IMVP8")
        CheckRegisterValue(Salem.VR13_MODE, 0, "do not set VR13")
        CheckRegisterValue(Salem.LOOP_1_LL_EN, 1, "enable load line")
        CheckRegisterValue(Salem.LOOP_2_LL_EN, 1, "enable load line")
        ' Both loops expect the same VMAX code of 10, which the message equates to 1.845V.
        CheckRegisterValue(Salem.LOOP_1_VMAX, 10, "1.845V")
        CheckRegisterValue(Salem.LOOP_2_VMAX, 10, "1.845V")

        'Group 15 Phase Balance Control
        CheckRegisterValue(Salem.LOOP_1_HSPB_ENABLE, 1, "enable HSPBAL")
        ' The message equates 2 with 8mV, which is 4mV per count. The LE_TH entries in a later
        ' group follow the same scale.
        CheckRegisterValue(Salem.LOOP_1_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")
        CheckRegisterValue(Salem.LOOP_1_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(Salem.LOOP_1_LOW_PBAL_EN, 1, "enable LSPBAL")
        CheckRegisterValue(Salem.LOOP_2_HSPB_ENABLE, 1, "enable HSPBAL")
        CheckRegisterValue(Salem.LOOP_2_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")
        CheckRegisterValue(Salem.LOOP_2_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(Salem.LOOP_2_LOW_PBAL_EN, 1, "enable LSPBAL")

        'Tab 16-VR
        CheckRegisterRange(Salem.LOOP_1_KD, 40, 50, "normal range for PID_D is 28h to 32h")
        CheckRegisterRange(Salem.LOOP_1_KI, 30, 40, "normal range for PID_I is 1Eh to 28h")
        CheckRegisterRange(Salem.LOOP_1_KP, 29, 37, "normal range for PID_P is 1Dh to 25h")
        CheckRegisterRange(Salem.LOOP_1_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")
        CheckRegisterRange(Salem.LOOP_1_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")

        CheckRegisterRange(Salem.LOOP_2_KD, 40, 50, "normal range for PID_D is 28h to 32h")
        CheckRegisterRange(Salem.LOOP_2_KI, 30, 40, "normal range for PID_I is 1Eh to 28h")
        CheckRegisterRange(Salem.LOOP_2_KP, 29, 37, "normal range for PID_P is 1Dh to 25h")
        CheckRegisterRange(Salem.LOOP_2_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")
        CheckRegisterRange(Salem.LOOP_2_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")

        'Tab 17-VR
        CheckRegisterValue(Salem.SECOND_ENABLE_PIN_SELECT, 1, "disable 2nd enable pin")
        CheckRegisterValue(Salem.CHIP_ENABLE_POLARITY, 0, "set chip enable polarity to active high")
        CheckRegisterValue(Salem.SECOND_ENABLE_FROM_PIN, 0, "disable 2nd enable pin")
        CheckRegisterValue(Salem.ENABLE_THRESH, 1, "set threshold to VTT level")
        CheckRegisterValue(Salem.PSI_PIN_MODE, 0, "set PSI to listen only")
        CheckRegisterValue(Salem.VR_HOT_MODE, 0, "set VR_HOT assertion")
        CheckRegisterValue(Salem.PAD_OUTPUT_MODE, 0, "set to 0 for INTEL Mode")

        'Tab 18-VR
        CheckRegisterRange(Salem.LOOP_1_PHASE1_THRESH, 4, 7, "normal range is 4 to 7")
        CheckRegisterValue(Salem.LOOP_1_AUTO_PS_MODE, 1, "enable auto DE mode")
        CheckRegisterValue(Salem.LOOP_1_DE_X2, 0, "set to 0 ")
        CheckRegisterRange(Salem.LOOP_1_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
        CheckRegisterRange(Salem.LOOP_1_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")
        ' Phase 2 through 6 deltas each take 0 to disable, or a value from 4 to 7.
        CheckValueOrRange(Salem.LOOP_1_PHASE2_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(Salem.LOOP_1_PHASE3_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(Salem.LOOP_1_PHASE4_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(Salem.LOOP_1_PHASE5_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(Salem.LOOP_1_PHASE6_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        ' The bounds follow 4 counts per amp: 20/4 = 5A and 36/4 = 9A.
        CheckRegisterRange(Salem.LOOP_1_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")
        CheckRegisterValue(Salem.LOOP_1_P_ACTIVE_MIN, 0, "set min number of phases to 1")
        ' At 4mV per count, 10 is 40mV and 14 is 56mV, matching the message.
        CheckRegisterRange(Salem.LOOP_1_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")
        CheckRegisterValue(Salem.LOOP_1_P_ACTIVE_PSI, 0, "set min number of phases in PS1 to 1")
        ' The exact value 8 is tied by the message to the power stages this setup uses.
        CheckRegisterValue(Salem.LOOP_1_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")

        ' Unlike loop 1, loop 2's phase-1 threshold is checked with CheckValueOrRange, so 0 is
        ' accepted alongside 4 to 7.
        CheckValueOrRange(Salem.LOOP_2_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")
        CheckRegisterValue(Salem.LOOP_2_AUTO_PS_MODE, 1, "enable auto DE mode")
        CheckRegisterValue(Salem.LOOP_2_DE_X2, 0, "set to 0 ")
        CheckRegisterRange(Salem.LOOP_2_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
        CheckRegisterRange(Salem.LOOP_2_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")
        CheckRegisterRange(Salem.LOOP_2_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")
        CheckRegisterRange(Salem.LOOP_2_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")
        CheckRegisterValue(Salem.LOOP_2_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")

        'Tab 19-VR
        CheckRegisterValue(Salem.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "do not disable ISENSE in PS3")
        CheckRegisterValue(Salem.COMP_PWR_DN_DISABLE, 1, "do not disable VSEN comparator in PS3")
        CheckRegisterValue(Salem.LOOP_1_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")
        CheckRegisterValue(Salem.LOOP_1_PHASE_MULT, 0, "do not enable phase multiplication")
        CheckRegisterValue(Salem.LOOP_1_SW_PERIOD_SKEW, 0, "do not skew phases")

        CheckRegisterValue(Salem.LOOP_2_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")
        CheckRegisterValue(Salem.LOOP_2_PHASE_MULT, 0, "do not enable phase multiplication")
        ' Running and start-up minimum pulse widths are both described as 30nS, but expect
        ' different codes, 1 and 0.
        CheckRegisterValue(Salem.MIN_PULSE_WIDTH, 1, "set min pulse width to 30nS")
        CheckRegisterValue(Salem.START_MIN_PULSE_WIDTH, 0, "set min start up width to 30nS")
        CheckRegisterValue(Salem.POPULATED_CHECK, 0, "do not check for unpopulated phases")

        'Tab 20-VR
        CheckRegisterValue(Salem.READ_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(Salem.READ_PROTECT_SECTION, 0, "do not set")
        CheckRegisterValue(Salem.USR_PASSWORD_MSB, 0, "do not set")
        CheckRegisterValue(Salem.USR_PASSWORD_LSB, 0, "do not set")
        CheckRegisterValue(Salem.WRITE_PROTECT_FOREVER_OVERRIDE, 0, "do not set")
        CheckRegisterValue(Salem.WRITE_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(Salem.WRITE_PROTECT_SECTION, 0, "do not set")
        CheckRegisterValue(Salem.LOOP_1_VBOOT, 0, "loop1 vboot = 0")
        ' The two loops expect different boot values: loop 1 expects 0, and loop 2 expects 161,
        ' which the message gives as 1.05V.
        CheckRegisterValue(Salem.LOOP_2_VBOOT, 161, "loop2 vboot = 1.05V")
        CheckRegisterValue(Salem.IMON_EN, 0, "IMON pin disabled")
        ' Both loops expect the same maximum-current code, 15, which the message gives as 480A.
        CheckRegisterValue(Salem.LOOP_1_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")
        CheckRegisterValue(Salem.LOOP_2_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")
        ' The telemetry bandwidth code 7 is described by the message as 89Hz.
        CheckRegisterValue(Salem.TELEMETRY_BW, 7, "set telemetry BW to 89Hz")

    End Sub


#End Region

End Class
