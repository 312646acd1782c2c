' Compares a Salem voltage-regulator controller's register settings against the expected values
' for an Intel-mode setup with two output loops. Every register goes through one of three helpers.
' CheckRegisterValue takes one expected number. CheckRegisterRange takes a low and a high bound.
' CheckValueOrRange takes a lone allowed value followed by a low and a high bound. Each call also
' passes a note that links the raw number to hex or to a physical unit. No call in the method
' reads another call's result, so the order only follows the block headings.
Partial Public Class SalemChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole checklist in one pass, from the general and fast-control settings through
    ''' protection, bus, telemetry, phase control and compensation to the boot values. Each expected
    ''' number here is a raw register code, not a voltage or a current. The note beside it is the
    ''' only place that says what the code means. When you change an expected number, update its
    ''' note too, or the two will disagree.
    ''' </summary>
    Private Sub CheckMPOLVDDVPP()
        'General Section
        CheckRegisterValue(SalemRegisterList.Salem.INTERFACE_MODE, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(SalemRegisterList.Salem.EN_HALF_DRV_PAD_2, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(SalemRegisterList.Salem.EN_HALF_DRV_PAD_3, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(SalemRegisterList.Salem.EN_HALF_DRV_PAD_1, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(SalemRegisterList.Salem.SVI2_MODE, 0, "always set to 0 in INTEL MODE")
        ' The gamer pin, VID and power-state registers of both loops are all expected to be 0. The
        ' override bits at 0 mean the gamer power-state values beside them are not applied.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_GAMER_PIN_EN, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_GAMER_PIN_EN, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_PS_OVERRIDE_GAMER, 0, "set to 0 to disable override")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_PS_VALUE_GAMER, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_PS_OVERRIDE_GAMER, 0, "set to 0 to disable override")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_PS_VALUE_GAMER, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_GAMER_VID, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_GAMER_VID, 0, "always set to 0")
        'Fast Control
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_FC_D, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_FC_P, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_V_LIFT, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_DB_DURATION, 0, "no load line, set to 0")
        ' The arguments are the lone value 0 (disabled) and then the bounds 10 and 15. In hex
        ' these are Ah and Fh, which is how the note writes them.
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        ' Unlike the over-shoot threshold above, the under-shoot threshold has no lone-zero
        ' option. It must lie between 10 and 15 (Ah to Fh).
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")
        ' Loop 2's fast-control checks repeat loop 1's with identical numbers. Keep the two blocks
        ' in step when changing either one.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_FC_D, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_FC_P, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_V_LIFT, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_DB_DURATION, 0, "no load line, set to 0")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_2_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")
        'Compensation Block
        'Loop 1
        CheckRegisterValue(SalemRegisterList.Salem.EN_COMP_FULL_BIAS, 0, "Always set to 0")
        'Digital Block
        'Loop 1
        CheckRegisterValue(SalemRegisterList.Salem.APPLICATION_MODE, 0, "Set to 0 for INTEL Mode")
        ' Like INTERFACE_MODE and PAD_OUTPUT_MODE, these are zero for Intel mode.
        ' DIG_REG_CLAMP_DISABLE at 0 leaves the clamp enabled, because the bit is a disable flag.
        CheckRegisterValue(SalemRegisterList.Salem.DEVICE_PERSONALITIES, 0, "Set to 0 for INTEL Mode")
        CheckRegisterValue(SalemRegisterList.Salem.DIG_REG_CLAMP_DISABLE, 0, "set to 0 to enable clamp")

        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")
        CheckRegisterValue(SalemRegisterList.Salem.SVID_PMBUS_VOUT_SEL, 0, "set to 0 for CPU mode")
        ' The BCC_TIME expectation of 0 rests on the output staying below 1.5V, as its note says.
        ' Loop 2's VBOOT of 2.5V, set near the end, is above that.
        CheckRegisterValue(SalemRegisterList.Salem.BCC_TIME, 0, "set to 0 for VOUT < 1.5V")
        CheckRegisterValue(SalemRegisterList.Salem.ENABLE_SHORT_DETECT, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.DONT_STOP_DAC, 1, "always set to 1")
        ' The expected value is 1. The Rdson exception in the note is not a separate case in the
        ' code, so a board with Rdson power stages will still be held to 1.
        CheckRegisterValue(SalemRegisterList.Salem.NULL_BELOW_200MV, 1, "change to 1 unless Rdson power stages are being used")
        CheckRegisterValue(SalemRegisterList.Salem.SCALE_SPEED, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.ALERT_ON_SLEW_RATE_MODE, 1, "set alert on slew rate")
        CheckRegisterValue(SalemRegisterList.Salem.DVID_ALERT_MODE, 1, "set alert on DAC not VOUT")
        ' Both loops expect the diode-brake delay code 3, and LOOP_x_C and DVID_DELAY at 0.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_DVID_BB_DELAY, 3, "set diode brake delay to 3")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_C, 0, "no load line, set to loop1 C to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_DVID_DELAY, 0, "always set to 0")
        ' The bounds 6 and 10 are 6 to Ah in the note's notation. Loop 2's call uses the same
        ' bounds, though its note omits the numbers.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_LL_BW, 6, 10, "normal range for load line BW is 6-A")
        ' Both slew-rate fields expect 0, yet the notes give 10mV/uS for fast and 5mV/uS for slow.
        ' They are separate fields, and each maps code 0 to its own rate.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_SR_FAST, 0, "set to 10mV/uS")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_SR_SLOW, 0, "set to 0 for slow rate = 5mV/uS")

        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_DVID_BB_DELAY, 3, "set diode brake delay to 3")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_C, 0, "no load line, set to loop2 C to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_DVID_DELAY, 0, "always set to 0")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_LL_BW, 6, 10, "normal range for load line BW")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_SR_FAST, 0, "set to 10mV/uS")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_SR_SLOW, 0, "set to 0 for slow rate = 5mV/uS")

        CheckRegisterValue(SalemRegisterList.Salem.REDUCE_DVID_SPEED, 0, "0 = do not reduce speed")
        'Protection Block
        CheckRegisterValue(SalemRegisterList.Salem.CFP_EN, 0, "0 = do not enable CFP")
        CheckRegisterValue(SalemRegisterList.Salem.V3_LOW_EN, 1, "enable 3.3V low fault")
        CheckRegisterValue(SalemRegisterList.Salem.DRIVER_FAULT_EN, 0, "do not enable driver fault")
        CheckRegisterValue(SalemRegisterList.Salem.OC_EN, 1, "enable over current fault")
        CheckRegisterValue(SalemRegisterList.Salem.OTP_EN, 1, "enable over temp fault")
        CheckRegisterValue(SalemRegisterList.Salem.VCPU_HIGH_EN, 1, "enable output OV fault")
        CheckRegisterValue(SalemRegisterList.Salem.VCPU_LOW_EN, 1, "enable output UV fault")
        CheckRegisterValue(SalemRegisterList.Salem.VIN1_HIGH_EN, 1, "enable input1 OV fault")
        CheckRegisterValue(SalemRegisterList.Salem.VIN1_LOW_EN, 1, "enable input1 UV fault")
        CheckRegisterValue(SalemRegisterList.Salem.VIN2_HIGH_EN, 1, "enable input2 OV fault")
        CheckRegisterValue(SalemRegisterList.Salem.VIN2_LOW_EN, 1, "enable input2 UV fault")
        CheckRegisterValue(SalemRegisterList.Salem.PI_FAULT_EN, 1, "enable phase fault")
        CheckRegisterValue(SalemRegisterList.Salem.OCP_CFP, 0, "do not enable OC on CFP pin")
        CheckRegisterValue(SalemRegisterList.Salem.CURRENT_LIMITING_EN, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_SLOW_IPH_MAX, 0, "disable slow OCP")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_SLOW_IPH_MAX, 0, "disable slow OCP")
        ' The notes say INDIVIDUAL_MODE at 1 shuts down only the faulted loop, and OCP_MODE at 0
        ' shuts down at once rather than after a delay.
        CheckRegisterValue(SalemRegisterList.Salem.INDIVIDUAL_MODE, 1, "shut down only the faulted loop")
        CheckRegisterValue(SalemRegisterList.Salem.OCP_MODE, 0, "shut down immediately")
        ' The note reads 20 to 30 as 20C to 30C above VR_HOT, so one count stands for one degree
        ' in this field.
        CheckRegisterRange(SalemRegisterList.Salem.OVTP_THRESH, 20, 30, "normal range for over temp shutdown is 20C to 30C above VR_HOT")
        ' The note pairs 36 with 100C and 46 with 110C, which is ten counts for ten degrees. The
        ' range sits in absolute terms, whereas OVTP_THRESH is measured above this point.
        CheckRegisterRange(SalemRegisterList.Salem.TEMP_MAX, 36, 46, "normal range for VR_HOT assertion is 100C to 110C")
        CheckRegisterValue(SalemRegisterList.Salem.EN_OVP_ON_DISABLE, 0, "enable output OVP with enable low")
        CheckRegisterValue(SalemRegisterList.Salem.DISABLE_VCPU_HIGH_WITH_NO_VIN, 0, "enable OVP with VIN below UVLO on threshold")
        CheckRegisterValue(SalemRegisterList.Salem.FIX_OVP_THRESH, 0, "set to 2.5V")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_C_COMP_OVP_EN, 1, "enable use of comparator for loop1 OVP")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_C_COMP_OVP_EN, 1, "enable use of comparator for loop2 OVP")
        CheckRegisterValue(SalemRegisterList.Salem.VCPU_HIGH_RELEASE_EN, 1, "enable release of LS FET with OV low")
        ' The same code, 7, sets both the OVP and UVP margins to 400mV from VID. This matches the
        ' notes on this line and on the UVP_THRESH check.
        CheckRegisterValue(SalemRegisterList.Salem.OVP_THRESH, 7, "set OVP threshold to 400mV above VID")
        CheckRegisterValue(SalemRegisterList.Salem.DISABLE_VCPU_LOW_ON_START_UP, 0, "enable output UVP at start up")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_C_COMP_UVP_EN, 1, "enable use of comparator for loop1 output UVP")
        ' At 0, load-line droop is left out of the UVP threshold. With no load line this agrees
        ' with LL_EN at 0, checked later.
        CheckRegisterValue(SalemRegisterList.Salem.AVP_EN_4UVP_LOOP_1, 0, "exclude load line droop from UVP threshold")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_C_COMP_UVP_EN, 1, "enable use of comparator for loop2 output UVP")
        CheckRegisterValue(SalemRegisterList.Salem.AVP_EN_4UVP_LOOP_2, 0, "exclude load line droop from UVP threshold")
        CheckRegisterValue(SalemRegisterList.Salem.UVP_THRESH, 7, "set UVP threshold to 400mV below VID and LL droop")
        ' Loop 2 input sensing is expected off, yet the VIN2 enables above and the VIN2 thresholds
        ' below are still checked. So those settings must hold valid values even while unused.
        CheckRegisterValue(SalemRegisterList.Salem.VIN2_EN, 0, "disable loop2 VIN sense")
        ' The note maps 144 to 9V and 168 to 10.5V, which is 16 counts per volt. For example, 160
        ' counts is 10V.
        CheckRegisterRange(SalemRegisterList.Salem.VIN1_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")
        ' At 16 counts per volt, 128 is 8V and 144 is 9V. The 1V gap the note asks for equals 16
        ' counts. The value 144 is both the top of this range and the bottom of the 'on' range.
        CheckRegisterRange(SalemRegisterList.Salem.VIN1_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")
        CheckRegisterRange(SalemRegisterList.Salem.VIN2_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")
        CheckRegisterRange(SalemRegisterList.Salem.VIN2_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")
        'Serial VID Block
        CheckRegisterValue(SalemRegisterList.Salem.ADD_DELAY_TO_I2C, 1, "add 300uS hold off to I2C ")
        CheckRegisterValue(SalemRegisterList.Salem.DIS_SM_ALERT, 0, "enable SM_ALERT# pin")
        CheckRegisterValue(SalemRegisterList.Salem.I2C_HIGH_SPEED_MODE, 0, "disable 1MHz I2C")
        ' The decimal codes 82 and 73 are the 52h and 49h named in the notes. A hex expectation
        ' must be converted to decimal before it goes here.
        CheckRegisterValue(SalemRegisterList.Salem.PMBUS_MFR_ID_BYTE1, 82, "set to 52h")
        CheckRegisterValue(SalemRegisterList.Salem.PMBUS_MFR_ID_BYTE2, 73, "set to 49h")
        CheckRegisterValue(SalemRegisterList.Salem.PEC_MODE, 0, "automatic PEC mode")
        ' Code 22 stands for a 30mS PMBus timeout, as given by the note. There is no simple scale
        ' from code to time shown here.
        CheckRegisterValue(SalemRegisterList.Salem.PMBUS_TIMEOUT_VALUE, 22, "set timeout to 30mS")
        CheckRegisterValue(SalemRegisterList.Salem.SALERT_POLARITY, 0, "SM_ALERT# = open drain,active low")
        ' The loop 2 address and both resistor-based address offsets, for I2C and SVID, are
        ' expected on.
        CheckRegisterValue(SalemRegisterList.Salem.VR125_LOOP_2_ADDR_ACTIVE, 1, "enable loop2 address")
        CheckRegisterValue(SalemRegisterList.Salem.I2C_TAKE_ADDR_FROM_EXT, 1, "enable address offset with resistor")
        CheckRegisterValue(SalemRegisterList.Salem.SVID_TAKE_ADDR_FROM_EXT, 1, "enable address offset with resistor")
        CheckRegisterValue(SalemRegisterList.Salem.PIN_ALERT_MUX_SEL, 0, "set PIN_ALERT on PIN_ALERT# pin")
        ' The note reads 255 as 510W, which is 2W per count. PIN_ALERT_THRESH on the next line
        ' uses the same 255 for the same 510W.
        CheckRegisterValue(SalemRegisterList.Salem.TOTAL_INPUT_POWER_MAX, 255, "set PIN MAX DEFAULT to 510W")
        CheckRegisterValue(SalemRegisterList.Salem.PIN_ALERT_THRESH, 255, "set PIN threshold to 510W")

        ' The expected value is 0. The note names what 1 would select, so a board with IIN sensing
        ' would fail this check as written.
        CheckRegisterValue(SalemRegisterList.Salem.IIN_VIN2_SEL, 0, "set to 1 for IIN sense")
        'Telemetry Block
        CheckRegisterValue(SalemRegisterList.Salem.PIN_METHOD_SEL, 0, "set to 0 for Calculated PIN")
        CheckRegisterValue(SalemRegisterList.Salem.DECAY_DELAY, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.DECAY_ERROR_CHECK_MODE, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.ALERT_ON_0V, 0, "always set to 0, do not alert on 0V")
        CheckRegisterValue(SalemRegisterList.Salem.AUTO_ALERT, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.DECAY_ALERT_MODE, 1, "set to alert on decay")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_DECAY_ALERT_DELAY, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.VR125_ALERT_ON_STARTUP, 1, "set to alert on start up")
        'Loop 2
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_DECAY_ALERT_DELAY, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_ALERT_ON_0V, 0, "always set to 0, do not alert on 0V")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_ALERT_ON_0V, 0, "always set to 0, do not alert on 0V")
        'SVO Block
        CheckRegisterValue(SalemRegisterList.Salem.HYST_ENABLE, 1, "always enable hysterisis")
        CheckRegisterValue(SalemRegisterList.Salem.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "set to enable gamer VID clear")
        CheckRegisterValue(SalemRegisterList.Salem.SLOW_END_DVID_ENABLE, 1, "set to enable slow DVID ")
        CheckRegisterValue(SalemRegisterList.Salem.SVID_BW, 1, "set SVID BW to 4.3KHz")
        CheckRegisterValue(SalemRegisterList.Salem.SVID_POWER_STATE_READ_MODE, 1, "set PS read mode CPU commanded value")
        ' TIMEOUT_VALUE must be exactly 6, which is the default according to its note.
        CheckRegisterValue(SalemRegisterList.Salem.TIMEOUT_VALUE, 6, "set to default of 6 always")
        CheckRegisterValue(SalemRegisterList.Salem.VR125_DISABLE_SECOND_LOOP, 0, "do not disable loop2")
        ' At 1, the controller ignores power-state changes during DVID. According to its note,
        ' VR125_MODE_NVM at 1 enables this setting.
        CheckRegisterValue(SalemRegisterList.Salem.DISABLE_PS_IN_DVID, 1, "disable response to PS change during DVID")
        ' Both translate and VBOOT_VALUE at 0 select the VBOOT register. That makes the
        ' LOOP_x_VBOOT codes checked at the end the boot voltages that apply.
        CheckRegisterValue(SalemRegisterList.Salem.VR125_TRANSLATE, 0, "use VBOOT register")
        CheckRegisterValue(SalemRegisterList.Salem.VR125_VBOOT_VALUE, 0, "use VBOOT register")
        CheckRegisterValue(SalemRegisterList.Salem.PS4_ENABLE, 1, "enable PS4 response")
        CheckRegisterValue(SalemRegisterList.Salem.PS4_DVID_OR_DECAY, 1, "decay to 0V on PS4 command")

        ' The ALLCALL address is chosen by a pair of bits per loop: the 0E bit is expected at 0
        ' and the 0F bit at 1. Setting both, or neither, fails one of the two checks.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_ALLCALL_ADDR_0E, 0, "ALLCALL is 0F for loop1")


        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_ALLCALL_ADDR_0F, 1, "ALLCALL is 0F for loop1")
        ' Loop 1 uses VID step code 0, which is 5mV. Loop 2, below, uses code 1, which is 10mV.
        ' This difference is why equal raw codes later mean different voltages on the two loops.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_VID_STEP, 0, "set VID step to 5mV ")

        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_ALLCALL_ADDR_0E, 0, "ALLCALL is 0F for loop2")


        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_ALLCALL_ADDR_0F, 1, "ALLCALL is 0F for loop2")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_VID_STEP, 1, "set VID step to 10mV ")

        CheckRegisterValue(SalemRegisterList.Salem.MPOL_INTERFACE_MODE, 0, "always set to 0 ")
        ' Of the three protocol mode flags checked here, only IMVP8 is expected to be set. VR12.6
        ' and VR13 must be 0.
        CheckRegisterValue(SalemRegisterList.Salem.VR125_MODE_NVM, 1, "set to 1 to enable 'disable_ps_in_dvid'")
        CheckRegisterValue(SalemRegisterList.Salem.VR126_MODE, 0, "do not set VR12.6")
        CheckRegisterValue(SalemRegisterList.Salem.IMVP8_MODE, 1, "enable IMVP8")
        CheckRegisterValue(SalemRegisterList.Salem.VR13_MODE, 0, "do not set VR13")
        ' Load line is off on both loops. The no-load-line zeros in the fast-control, digital and
        ' protection blocks depend on this.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_LL_EN, 0, "disable load line")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_LL_EN, 0, "disable load line")
        ' Both loops expect code 10, yet the notes say 1.845V and 3.6V. The same raw code gives a
        ' different voltage per loop, in line with the loops' different VID steps.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_VMAX, 10, "1.845V")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_VMAX, 10, "3.6V")
        'Loop 1 Hspbal/Lspbal section
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_HSPB_ENABLE, 1, "enable HSPBAL")
        ' Code 2 stands for 8mV, which is 4mV per count. LE_TH uses the same scale.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_LOW_PBAL_EN, 1, "enable LSPBAL")
        'Loop 2 Hspbal/Lspbal section
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_HSPB_ENABLE, 1, "enable HSPBAL")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_LOW_PBAL_EN, 1, "enable LSPBAL")
        'Compensation Block
        'Loop 1
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KD, 40, 50, "normal range for PID_D is 28h to 32h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KI, 30, 40, "normal range for PID_I is 1Eh to 28h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KP, 29, 37, "normal range for PID_P is 1Dh to 25h")
        ' Pole 1 must lie between 2 and 8. Pole 2 must lie between 3 and 10, which is Ah in the
        ' note.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")
        'Loop 2
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KD, 40, 50, "normal range for PID_D is 28h to 32h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KI, 30, 40, "normal range for PID_I is 1Eh to 28h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KP, 29, 37, "normal range for PID_P is 1Dh to 25h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")

        'VR Setup Block
        CheckRegisterValue(SalemRegisterList.Salem.SECOND_ENABLE_PIN_SELECT, 0, "enable loop2 enable pin")
        CheckRegisterValue(SalemRegisterList.Salem.CHIP_ENABLE_POLARITY, 0, "set chip enable polarity to active high")
        CheckRegisterValue(SalemRegisterList.Salem.SECOND_ENABLE_FROM_PIN, 1, "enable loop2 enable pin")
        CheckRegisterValue(SalemRegisterList.Salem.ENABLE_THRESH, 1, "set threshold to VTT level")
        CheckRegisterValue(SalemRegisterList.Salem.PSI_PIN_MODE, 0, "set PSI to listen only")
        CheckRegisterValue(SalemRegisterList.Salem.VR_HOT_MODE, 0, "set VR_HOT assertion")
        CheckRegisterValue(SalemRegisterList.Salem.PAD_OUTPUT_MODE, 0, "set to 0 for INTEL Mode")
        ' Loop 1's phase-1 threshold must lie between 4 and 7 and cannot be 0. Loop 2's version,
        ' further down, also accepts 0.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_PHASE1_THRESH, 4, 7, "normal range is 4 to 7")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_AUTO_PS_MODE, 1, "enable auto DE mode")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_DE_X2, 0, "set to 0 ")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")
        ' Each of loop 1's phase 2 to 6 deltas may be 0, which disables it, or lie between 4 and
        ' 7. Values 1 to 3 and anything above 7 fall outside both choices.
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE2_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE3_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE4_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE5_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE6_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        ' The note maps 20 to 5A and 36 to 9A, which is 4 counts per amp. For example, 28 is 7A.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")
        ' Code 0 here stands for one phase, as it does for P_ACTIVE_PSI two checks below.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_P_ACTIVE_MIN, 0, "set min number of phases to 1")
        ' The note maps 10 to 40mV and 14 to 56mV, which is 4mV per count. For example, 12 is
        ' 48mV.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_P_ACTIVE_PSI, 0, "set min number of phases in PS1 to 1")
        ' Its note ties the off-time adjust code 8 to a particular power stage. Loop 2 expects the
        ' same code.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")
        'Loop 2
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_2_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_AUTO_PS_MODE, 1, "enable auto DE mode")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_DE_X2, 0, "set to 0 ")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")

        ' Despite the DISABLE in their names, both fields are expected at 1. Their notes read that
        ' as keeping ISENSE and the VSEN comparator active in PS3.
        CheckRegisterValue(SalemRegisterList.Salem.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "do not disable ISENSE in PS3")
        CheckRegisterValue(SalemRegisterList.Salem.COMP_PWR_DN_DISABLE, 1, "do not disable VSEN comparator in PS3")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_PHASE_MULT, 0, "do not enable phase multiplication")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_SW_PERIOD_SKEW, 0, "do not skew phases")
        'Loop 2
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_PHASE_MULT, 0, "do not enable phase multiplication")
        ' MIN_PULSE_WIDTH at 1 and START_MIN_PULSE_WIDTH at 0 are both labelled 30nS. These are
        ' separate fields whose codes map to time differently.
        CheckRegisterValue(SalemRegisterList.Salem.MIN_PULSE_WIDTH, 1, "set min pulse width to 30nS")
        CheckRegisterValue(SalemRegisterList.Salem.START_MIN_PULSE_WIDTH, 0, "set min start up width to 30nS")
        'Fault Recovery 
        CheckRegisterValue(SalemRegisterList.Salem.POPULATED_CHECK, 0, "do not check for unpopulated phases")
        CheckRegisterValue(SalemRegisterList.Salem.READ_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.READ_PROTECT_SECTION, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.USR_PASSWORD_MSB, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.USR_PASSWORD_LSB, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.WRITE_PROTECT_FOREVER_OVERRIDE, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.WRITE_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.WRITE_PROTECT_SECTION, 0, "do not set")

        ' Boiler Block
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_VBOOT, 191, "Set VBOOT to 1.2V")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_VBOOT, 201, "SET VBOOT to 2.5V")
        CheckRegisterValue(SalemRegisterList.Salem.IMON_EN, 0, "IMON pin disabled")
        ' Both loops expect code 15, which the notes read as 480A.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")
        ' The last check expects telemetry bandwidth code 7, which its note reads as 89Hz.
        CheckRegisterValue(SalemRegisterList.Salem.TELEMETRY_BW, 7, "set telemetry BW to 89Hz")
    End Sub
End Class
