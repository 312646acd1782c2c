' Checks a device configuration for VR13 Intel-mode use by comparing register fields, one at a
' time, against fixed expectations. CheckVR13 is a flat run of calls with no branches and no state
' of its own. Each call passes a field from Salem, the expected number or bounds, and a text
' giving the reason. Three helpers take these: CheckRegisterValue gets one exact value,
' CheckRegisterRange gets a low and a high bound, and CheckValueOrRange gets a lone allowed value
' followed by a range. The calls are grouped by function: interface mode, the two loops' transient
' and compensation settings, fault protection, bus and alert settings, phase management,
' protection locks, boot voltage and telemetry.
Partial Public Class SalemChecker
    Inherits Form

#Region "Checking"

    ''' <summary>
    ''' No call here reads the result of another, so a check can be added, dropped or moved on its
    ''' own. When an expectation changes, the number and its message text both have to be edited,
    ''' because nothing in this method ties the text to the value.
    ''' </summary>
    Private Sub CheckVR13()


        ' The messages tie each of these zeros to INTEL MODE, so a setup in another interface mode
        ' would not match any of this first block.
        CheckRegisterValue(Salem.INTERFACE_MODE, 0, "always set to 0 in INTEL MODE")

        CheckRegisterValue(Salem.EN_HALF_DRV_PAD_2, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(Salem.EN_HALF_DRV_PAD_3, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(Salem.EN_HALF_DRV_PAD_1, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(Salem.SVI2_MODE, 0, "always set to 0 in INTEL MODE")
        ' The gamer pin, VID and power-state fields of both loops are all expected at 0. This
        ' includes both PS_OVERRIDE_GAMER fields, which the messages say leaves the override off.
        CheckRegisterValue(Salem.LOOP_1_GAMER_PIN_EN, 0, "always set to 0")
        CheckRegisterValue(Salem.LOOP_2_GAMER_PIN_EN, 0, "always set to 0")
        CheckRegisterValue(Salem.LOOP_2_GAMER_VID_LSB, 0, "always set to 0")
        CheckRegisterValue(Salem.LOOP_1_PS_OVERRIDE_GAMER, 0, "set to 0 to disable override")
        CheckRegisterValue(Salem.LOOP_1_PS_VALUE_GAMER, 0, "always set to 0")
        CheckRegisterValue(Salem.LOOP_2_PS_OVERRIDE_GAMER, 0, "set to 0 to disable override")
        CheckRegisterValue(Salem.LOOP_2_PS_VALUE_GAMER, 0, "always set to 0")
        CheckRegisterValue(Salem.LOOP_1_GAMER_VID, 0, "always set to 0")
        CheckRegisterValue(Salem.LOOP_2_GAMER_VID, 0, "always set to 0")


        ' The loop 1 fast-transient group passes its bounds in decimal while the messages use hex.
        ' For example, the upper bound 10 for LOOP_1_V_LIFT is the message's A.
        CheckRegisterRange(Salem.LOOP_1_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        ' The lone value 0 is passed before the range 6 to 16, which is 6h to 10h. Values 1 to 5,
        ' and values above 16, fall in neither.
        CheckValueOrRange(Salem.LOOP_1_FC_P, 0, 6, 16, "0 will disable, normal range for ATA_P is 6-10h")
        CheckRegisterValue(Salem.LOOP_1_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterRange(Salem.LOOP_1_V_LIFT, 0, 10, "Usual range for ATA_offset is 0 to A")
        CheckRegisterRange(Salem.LOOP_1_DB_DURATION, 0, 4, "Usual range for diode brake duration is 0 to 4")
        ' This check works like the one for FC_P: 0 is accepted as the disable setting, and 10 to
        ' 15 is the A to F range.
        CheckValueOrRange(Salem.LOOP_1_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterRange(Salem.LOOP_1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        ' This is a plain range with no zero exception, unlike ERR_LTH above. By this check, the
        ' under-shoot threshold has no disable setting.
        CheckRegisterRange(Salem.LOOP_1_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")


        ' Loop 2 has no load line, so its gain, lift and brake fields are pinned to 0 rather than
        ' ranged. SLOPE_TH, ERR_LTH, FC_SHAPE and FC_HTH keep the same expectations as loop 1.
        CheckRegisterValue(Salem.LOOP_2_FC_D, 0, "no load line, set to 0")
        CheckRegisterValue(Salem.LOOP_2_FC_P, 0, "no load line, set to 0")
        CheckRegisterValue(Salem.LOOP_2_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(Salem.LOOP_2_V_LIFT, 0, "no load line, set to 0")
        CheckRegisterValue(Salem.LOOP_2_DB_DURATION, 0, "no load line, set to 0")
        CheckValueOrRange(Salem.LOOP_2_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterRange(Salem.LOOP_2_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterRange(Salem.LOOP_2_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")

        CheckRegisterValue(Salem.EN_COMP_FULL_BIAS, 0, "Always set to 0")
        CheckRegisterValue(Salem.APPLICATION_MODE, 0, "Set to 0 for INTEL Mode")
        CheckRegisterValue(Salem.DEVICE_PERSONALITIES, 0, "Set to 0 for INTEL Mode")
        CheckRegisterValue(Salem.DIG_REG_CLAMP_DISABLE, 0, "set to 0 to enable clamp")
        CheckRegisterValue(Salem.LOOP_1_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")
        CheckRegisterValue(Salem.LOOP_2_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")

        CheckRegisterValue(Salem.SVID_PMBUS_VOUT_SEL, 0, "set to 0 for CPU mode")

        CheckRegisterValue(Salem.BCC_TIME, 1, "set to 0 for VOUT > 1.5V")
        CheckRegisterValue(Salem.ENABLE_SHORT_DETECT, 0, "always set to 0")
        CheckRegisterValue(Salem.DONT_STOP_DAC, 1, "always set to 1")
        CheckRegisterValue(Salem.NULL_BELOW_200MV, 1, "change to 1 unless Rdson power stages are being used")
        CheckRegisterValue(Salem.SCALE_SPEED, 0, "always set to 0")
        CheckRegisterValue(Salem.ALERT_ON_SLEW_RATE_MODE, 1, "set alert on slew rate")
        CheckRegisterValue(Salem.DVID_ALERT_MODE, 1, "set alert on DAC not VOUT")
        ' Loop 1 sets the diode brake delay to 3 here, and loop 2 is held to the same 3 further
        ' down.
        CheckRegisterValue(Salem.LOOP_1_DVID_BB_DELAY, 3, "set diode brake delay to 3")

        ' The bounds 10 to 106 are the message's Ah to 6Ah. This is the widest range checked in
        ' this method. Loop 2's C is pinned to 0 instead.
        CheckRegisterRange(Salem.LOOP_1_C, 10, 106, "normal range for loop1 C is Ah to 6Ah")
        CheckRegisterValue(Salem.LOOP_1_DVID_DELAY, 0, "always set to 0")
        CheckRegisterRange(Salem.LOOP_1_LL_BW, 6, 10, "normal range for load line BW is 6-A")
        CheckRegisterValue(Salem.LOOP_1_SR_FAST, 3, "set to 25mV/uS")
        ' The fast and slow codes give different rates per loop. In each loop the slow rate is a
        ' quarter of the fast one: 25/4 = 6.25 mV/uS here, and 10/4 = 2.5 mV/uS for loop 2.
        CheckRegisterValue(Salem.LOOP_1_SR_SLOW, 1, "set to 1 for slow rate = 6.25mV/uS")

        CheckRegisterValue(Salem.LOOP_2_DVID_BB_DELAY, 3, "set diode brake delay to 3")
        CheckRegisterValue(Salem.LOOP_2_C, 0, "no load line, set to loop2 C to 0")
        CheckRegisterValue(Salem.LOOP_2_DVID_DELAY, 0, "always set to 0")
        CheckRegisterRange(Salem.LOOP_2_LL_BW, 6, 10, "normal range for load line BW")
        CheckRegisterValue(Salem.LOOP_2_SR_FAST, 0, "set to 10mV/uS")
        CheckRegisterValue(Salem.LOOP_2_SR_SLOW, 1, "set to 1 for slow rate = 2.5mV/uS")
        CheckRegisterValue(Salem.REDUCE_DVID_SPEED, 0, "0 = do not reduce speed")
        CheckRegisterValue(Salem.CFP_EN, 0, "0 = do not enable CFP")
        ' In the fault-enable block, 1 turns a fault on. Driver fault, CFP, OCP on CFP, current
        ' limiting and slow OCP on both loops are all expected at 0.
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
        CheckRegisterValue(Salem.LOOP_1_SLOW_IPH_MAX, 0, "disable slow OCP")
        CheckRegisterValue(Salem.LOOP_2_SLOW_IPH_MAX, 0, "disable slow OCP")
        ' INDIVIDUAL_MODE at 1 and OCP_MODE at 0 together describe the shutdown: only the faulted
        ' loop stops, and it stops at once.
        CheckRegisterValue(Salem.INDIVIDUAL_MODE, 1, "shut down only the faulted loop")
        CheckRegisterValue(Salem.OCP_MODE, 0, "shut down immediately")
        ' By the messages, OVTP_THRESH counts degrees above VR_HOT. TEMP_MAX maps 36 to 46 onto
        ' 100C to 110C, which is one count per degree with an offset of 64 (36 + 64 = 100).
        CheckRegisterRange(Salem.OVTP_THRESH, 20, 30, "normal range for over temp shutdown is 20C to 30C above VR_HOT")
        CheckRegisterRange(Salem.TEMP_MAX, 36, 46, "normal range for VR_HOT assertion is 100C to 110C")

        CheckRegisterValue(Salem.EN_OVP_ON_DISABLE, 0, "enable output OVP with enable low")
        CheckRegisterValue(Salem.DISABLE_VCPU_HIGH_WITH_NO_VIN, 0, "enable OVP with VIN below UVLO on threshold")
        CheckRegisterValue(Salem.FIX_OVP_THRESH, 0, "set to 2.5V")
        CheckRegisterValue(Salem.LOOP_1_C_COMP_OVP_EN, 1, "enable use of comparator for loop1 OVP")
        CheckRegisterValue(Salem.LOOP_2_C_COMP_OVP_EN, 1, "enable use of comparator for loop2 OVP")
        CheckRegisterValue(Salem.VCPU_HIGH_RELEASE_EN, 1, "enable release of LS FET with OV low")
        ' OVP_THRESH here and UVP_THRESH further down both take the code 7. The messages read that
        ' code as 400 mV, above VID for OVP and below VID plus droop for UVP.
        CheckRegisterValue(Salem.OVP_THRESH, 7, "set OVP threshold to 400mV above VID")
        CheckRegisterValue(Salem.DISABLE_VCPU_LOW_ON_START_UP, 0, "enable output UVP at start up")
        CheckRegisterValue(Salem.LOOP_1_C_COMP_UVP_EN, 1, "enable use of comparator for loop1 output UVP")
        CheckRegisterValue(Salem.AVP_EN_4UVP_LOOP_1, 0, "exclude load line droop from UVP threshold")
        CheckRegisterValue(Salem.LOOP_2_C_COMP_UVP_EN, 1, "enable use of comparator for loop2 output UVP")
        CheckRegisterValue(Salem.AVP_EN_4UVP_LOOP_2, 0, "exclude load line droop from UVP threshold")
        CheckRegisterValue(Salem.UVP_THRESH, 7, "set UVP threshold to 400mV below VID and LL droop")
        CheckRegisterValue(Salem.VIN2_EN, 0, "disable loop2 VIN sense")
        ' From the messages, the VIN thresholds run 16 counts per volt: 144/16 = 9 V, 168/16 =
        ' 10.5 V and 128/16 = 8 V. So the 1 V gap the text asks for is 16 counts. The off and on
        ' ranges meet at 144, and each register is checked only against its own bounds.
        CheckRegisterRange(Salem.VIN1_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")
        CheckRegisterRange(Salem.VIN1_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")
        CheckRegisterRange(Salem.VIN2_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")
        CheckRegisterRange(Salem.VIN2_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")
        CheckRegisterValue(Salem.ADD_DELAY_TO_I2C, 1, "add 300uS hold off to I2C ")
        CheckRegisterValue(Salem.DIS_SM_ALERT, 0, "enable SM_ALERT# pin")
        CheckRegisterValue(Salem.I2C_HIGH_SPEED_MODE, 0, "disable 1MHz I2C")
        ' Hex literals keep the expected bytes identical to the hex in the messages.
        CheckRegisterValue(Salem.PMBUS_MFR_ID_BYTE1, &H52, "set to 52h")
        CheckRegisterValue(Salem.PMBUS_MFR_ID_BYTE2, &H49, "set to 49h")
        CheckRegisterValue(Salem.PEC_MODE, 0, "automatic PEC mode")
        CheckRegisterValue(Salem.PMBUS_TIMEOUT_VALUE, 22, "set timeout to 30mS")
        CheckRegisterValue(Salem.SALERT_POLARITY, 0, "SM_ALERT# = open drain,active low")
        CheckRegisterValue(Salem.VR125_LOOP_2_ADDR_ACTIVE, 1, "enable loop2 address")
        CheckRegisterValue(Salem.I2C_TAKE_ADDR_FROM_EXT, 1, "enable address offset with resistor")
        CheckRegisterValue(Salem.PIN_ALERT_MUX_SEL, 0, "set PIN_ALERT on PIN_ALERT# pin")
        ' 255 is the largest byte value. Reading it as 510W gives 2 W per count, and
        ' PIN_ALERT_THRESH below uses the same code and wattage.
        CheckRegisterValue(Salem.TOTAL_INPUT_POWER_MAX, 255, "set PIN MAX DEFAULT to 510W")
        CheckRegisterValue(Salem.PIN_ALERT_THRESH, 255, "set PIN threshold to 510W")
        CheckRegisterValue(Salem.IIN_VIN2_SEL, 1, "set to 1 for IIN sense")
        CheckRegisterValue(Salem.PIN_METHOD_SEL, 0, "set to 0 for Calculated PIN")
        CheckRegisterValue(Salem.DECAY_DELAY, 0, "always set to 0")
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
        CheckRegisterValue(Salem.SLOW_END_DVID_ENABLE, 1, "set to enable slow DVID ")
        CheckRegisterValue(Salem.SVID_BW, 1, "set SVID BW to 4.3KHz")
        CheckRegisterValue(Salem.SVID_POWER_STATE_READ_MODE, 1, "set PS read mode CPU commanded value")
        ' TIMEOUT_VALUE is a different field from PMBUS_TIMEOUT_VALUE above, and each is checked
        ' against its own code.
        CheckRegisterValue(Salem.TIMEOUT_VALUE, 6, "set to default of 6 always")
        CheckRegisterValue(Salem.VR125_DISABLE_SECOND_LOOP, 0, "do not disable loop2")
        CheckRegisterValue(Salem.DISABLE_PS_IN_DVID, 1, "disable response to PS change during DVID")
        CheckRegisterValue(Salem.VR125_TRANSLATE, 0, "use VBOOT register")
        CheckRegisterValue(Salem.VR125_VBOOT_VALUE, 0, "use VBOOT register")
        CheckRegisterValue(Salem.PS4_ENABLE, 1, "enable PS4 response")
        CheckRegisterValue(Salem.PS4_DVID_OR_DECAY, 1, "decay to 0V on PS4 command")
        ' For each loop, the 0E and 0F bits form a pair. The 0E bit is expected at 0 and the 0F
        ' bit at 1, so the all-call address is 0F.
        CheckRegisterValue(Salem.LOOP_1_ALLCALL_ADDR_0E, 0, "ALLCALL is 0F for loop1")
        CheckRegisterValue(Salem.LOOP_1_ALLCALL_ADDR_0F, 1, "ALLCALL is 0F for loop1")
        ' The VID step differs between loops: code 1 gives 10 mV on loop 1 and code 0 gives 5 mV
        ' on loop 2. The VBOOT codes near the end are read against these steps.
        CheckRegisterValue(Salem.LOOP_1_VID_STEP, 1, "set VID step to 10mV ")
        CheckRegisterValue(Salem.LOOP_2_ALLCALL_ADDR_0E, 0, "ALLCALL is 0F for loop2")
        CheckRegisterValue(Salem.LOOP_2_ALLCALL_ADDR_0F, 1, "ALLCALL is 0F for loop2")
        CheckRegisterValue(Salem.LOOP_2_VID_STEP, 0, "set VID step to 5mV ")
        CheckRegisterValue(Salem.MPOL_INTERFACE_MODE, 0, "always set to 0 ")
        CheckRegisterValue(Salem.VR125_MODE_NVM, 1, "set to 1 to enable 'disable_ps_in_dvid'")
        ' Of the three protocol-mode fields, only VR13_MODE is expected at 1.
        CheckRegisterValue(Salem.VR126_MODE, 0, "do not set VR12.6")
        CheckRegisterValue(Salem.IMVP8_MODE, 0, "do not set IMVP8")
        CheckRegisterValue(Salem.VR13_MODE, 1, "enable VR13")
        ' Only loop 1 has its load line enabled. This matches the pinned zeros for loop 2's
        ' load-line fields above.
        CheckRegisterValue(Salem.LOOP_1_LL_EN, 1, "enable load line")
        CheckRegisterValue(Salem.LOOP_2_LL_EN, 0, "disable load line")
        CheckRegisterValue(Salem.LOOP_1_VMAX, 10, "3.6V")
        CheckRegisterValue(Salem.LOOP_2_VMAX, 10, "1.845V")
        CheckRegisterValue(Salem.LOOP_1_HSPB_ENABLE, 1, "enable HSPBAL")
        ' HSPB_HTH 2 gives 8 mV, which is 4 mV per count. That is the same scale as LE_TH further
        ' down, where 10 to 14 gives 40 to 56 mV.
        CheckRegisterValue(Salem.LOOP_1_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")
        CheckRegisterValue(Salem.LOOP_1_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(Salem.LOOP_1_LOW_PBAL_EN, 1, "enable LSPBAL")
        CheckRegisterValue(Salem.LOOP_2_HSPB_ENABLE, 1, "enable HSPBAL")
        CheckRegisterValue(Salem.LOOP_2_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")
        CheckRegisterValue(Salem.LOOP_2_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(Salem.LOOP_2_LOW_PBAL_EN, 1, "enable LSPBAL")

        ' The compensation ranges are passed in decimal against hex messages: 40 to 50 is 28h to
        ' 32h, 30 to 40 is 1Eh to 28h, and 29 to 37 is 1Dh to 25h. Loop 2 repeats the same bounds.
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


        ' Both SECOND_ENABLE_PIN_SELECT at 1 and SECOND_ENABLE_FROM_PIN at 0 carry the message
        ' that the second enable pin is disabled. Changing either one breaks that pairing.
        CheckRegisterValue(Salem.SECOND_ENABLE_PIN_SELECT, 1, "disable 2nd enable pin")
        CheckRegisterValue(Salem.CHIP_ENABLE_POLARITY, 0, "set chip enable polarity to active high")
        CheckRegisterValue(Salem.SECOND_ENABLE_FROM_PIN, 0, "disable 2nd enable pin")
        CheckRegisterValue(Salem.ENABLE_THRESH, 1, "set threshold to VTT level")
        CheckRegisterValue(Salem.PSI_PIN_MODE, 0, "set PSI to listen only")
        CheckRegisterValue(Salem.VR_HOT_MODE, 0, "set VR_HOT assertion")
        CheckRegisterValue(Salem.PAD_OUTPUT_MODE, 0, "set to 0 for INTEL Mode")
        ' Loop 1's first-phase threshold is a plain 4 to 7 range, so 0 does not pass here. The
        ' phase 2 to 6 deltas and loop 2's phase 1 threshold also accept 0 as off.
        CheckRegisterRange(Salem.LOOP_1_PHASE1_THRESH, 4, 7, "normal range is 4 to 7")
        CheckRegisterValue(Salem.LOOP_1_AUTO_PS_MODE, 1, "enable auto DE mode")
        CheckRegisterValue(Salem.LOOP_1_DE_X2, 0, "set to 0 ")
        CheckRegisterRange(Salem.LOOP_1_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
        CheckRegisterRange(Salem.LOOP_1_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")
        ' All five phase deltas, for phases 2 to 6, take the same lone 0 or the 4 to 7 range. A
        ' value from 1 to 3 matches neither.
        CheckValueOrRange(Salem.LOOP_1_PHASE2_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(Salem.LOOP_1_PHASE3_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(Salem.LOOP_1_PHASE4_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(Salem.LOOP_1_PHASE5_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(Salem.LOOP_1_PHASE6_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        ' NI_THRESH maps 20 to 36 onto 5A to 9A, which is 4 counts per ampere. Loop 2 uses the
        ' same bounds.
        CheckRegisterRange(Salem.LOOP_1_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")
        ' Per the message, the value 0 here and in P_ACTIVE_PSI below stands for one phase.
        CheckRegisterValue(Salem.LOOP_1_P_ACTIVE_MIN, 0, "set min number of phases to 1")
        CheckRegisterRange(Salem.LOOP_1_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")
        CheckRegisterValue(Salem.LOOP_1_P_ACTIVE_PSI, 0, "set min number of phases in PS1 to 1")
        CheckRegisterValue(Salem.LOOP_1_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")

        ' This method checks no phase-delta, minimum-phase or PSI-phase fields for loop 2. Its
        ' phase group is limited to the threshold, diode-emulation and negative-current settings.
        CheckValueOrRange(Salem.LOOP_2_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")
        CheckRegisterValue(Salem.LOOP_2_AUTO_PS_MODE, 1, "enable auto DE mode")
        CheckRegisterValue(Salem.LOOP_2_DE_X2, 0, "set to 0 ")
        CheckRegisterRange(Salem.LOOP_2_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
        CheckRegisterRange(Salem.LOOP_2_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")

        CheckRegisterRange(Salem.LOOP_2_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")
        CheckRegisterRange(Salem.LOOP_2_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")
        CheckRegisterValue(Salem.LOOP_2_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")

        ' These two PS3 fields are expected at 1, and 1 is read by the messages as "do not
        ' disable".
        CheckRegisterValue(Salem.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "do not disable ISENSE in PS3")
        CheckRegisterValue(Salem.COMP_PWR_DN_DISABLE, 1, "do not disable VSEN comparator in PS3")
        CheckRegisterValue(Salem.LOOP_1_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")
        CheckRegisterValue(Salem.LOOP_1_PHASE_MULT, 0, "do not enable phase multiplication")
        CheckRegisterValue(Salem.LOOP_1_SW_PERIOD_SKEW, 0, "do not skew phases")
        CheckRegisterValue(Salem.LOOP_2_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")
        CheckRegisterValue(Salem.LOOP_2_PHASE_MULT, 0, "do not enable phase multiplication")
        CheckRegisterValue(Salem.MIN_PULSE_WIDTH, 1, "set min pulse width to 30nS")
        CheckRegisterValue(Salem.START_MIN_PULSE_WIDTH, 0, "set min start up width to 30nS")
        CheckRegisterValue(Salem.POPULATED_CHECK, 0, "do not check for unpopulated phases")
        ' All read-protect, write-protect and password fields are expected at 0, per the messages
        ' "do not set".
        CheckRegisterValue(Salem.READ_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(Salem.READ_PROTECT_SECTION, 0, "do not set")
        CheckRegisterValue(Salem.USR_PASSWORD_MSB, 0, "do not set")
        CheckRegisterValue(Salem.USR_PASSWORD_LSB, 0, "do not set")
        CheckRegisterValue(Salem.WRITE_PROTECT_FOREVER_OVERRIDE, 0, "do not set")
        CheckRegisterValue(Salem.WRITE_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(Salem.WRITE_PROTECT_SECTION, 0, "do not set")
        ' The larger code, 161 on loop 2, gives the lower voltage, 1.05V. The VBOOT codes are read
        ' with each loop's own VID step set above, so they cannot be compared across loops.
        CheckRegisterValue(Salem.LOOP_1_VBOOT, 121, "loop1 vboot = 1.7V")
        CheckRegisterValue(Salem.LOOP_2_VBOOT, 161, "loop2 vboot = 1.05V")


        CheckRegisterValue(Salem.IMON_EN, 0, "IMON pin disabled")

        ' Both loops take the same code, 15, which the message reads as 480A.
        CheckRegisterValue(Salem.LOOP_1_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")
        CheckRegisterValue(Salem.LOOP_2_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")
        ' This is the last check. The code 7 is read as an 89Hz telemetry bandwidth.
        CheckRegisterValue(Salem.TELEMETRY_BW, 7, "set telemetry BW to 89Hz")

    End Sub


#End Region

End Class
