' Checks a loaded register configuration for one kind of two-loop controller part against a fixed
' list of expected settings, one register per call. Each call passes a register identifier from
' BaxterRegisterList.Baxter, the expected value or limits, and a message stating the intended
' setting. CheckRegisterValue takes one exact value, CheckRegisterRange takes lower and upper
' limits, and CheckValueOrRange takes a lone value plus limits. Loop 1 and the shared settings are
' checked for every part. The loop 2 block runs only when the selected device, found through
' GlobalVariables.SelectedDeviceIndex, is not the IR3580 and reports a two-loop
' LOOPS_CONFIGURATION.
Partial Public Class BaxterChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes every check in the listed order, one call per register, and returns nothing; whatever
    ''' a check finds is handled by the helper it calls. The calls run roughly in alphabetical order
    ''' of register name, so a new check is easiest to find when added in its alphabetical place. A
    ''' setting that belongs only to loop 2 goes inside the gated block further down.
    ''' </summary>
    Private Sub CheckMPOLVDDVPP()
        ' Take these checks if the part being loaded is a IXLAVO VDDVPP mPOL

        CheckRegisterValue(BaxterRegisterList.Baxter.ADD_DELAY_TO_I2C, 1, "add 300uS hold off to I2C ")

        CheckRegisterValue(BaxterRegisterList.Baxter.ALERT_ON_0V, 0, "always set to 0, do not alert on 0V")

        CheckRegisterValue(BaxterRegisterList.Baxter.ALERT_ON_SLEW_RATE_MODE, 1, "set alert on slew rate")

        ' APPLICATION_MODE 0, DEVICE_PERSONALITIES 0 and the lines whose messages say "INTEL MODE"
        ' (pad drive, interface, pad output, SVI2) together describe one operating mode. Changing
        ' the expected mode means revisiting all of them.
        CheckRegisterValue(BaxterRegisterList.Baxter.APPLICATION_MODE, 0, "Set to 0 for CPU Mode")

        CheckRegisterValue(BaxterRegisterList.Baxter.AUTO_ALERT, 0, "always set to 0")

        ' Both loops expect the same setting here, which matches the no-load-line expectations
        ' further down (LOOP_1_LL_EN and LOOP_2_LL_EN both 0).
        CheckRegisterValue(BaxterRegisterList.Baxter.AVP_EN_4UVP_LOOP_1, 0, "exclude load line droop from UVP threshold")

        CheckRegisterValue(BaxterRegisterList.Baxter.AVP_EN_4UVP_LOOP_2, 0, "exclude load line droop from UVP threshold")

        CheckRegisterValue(BaxterRegisterList.Baxter.CFP_EN, 0, "0 = do not enable CFP")

        CheckRegisterValue(BaxterRegisterList.Baxter.CHIP_ENABLE_POLARITY, 0, "set chip enable polarity to active high")

        CheckRegisterValue(BaxterRegisterList.Baxter.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "set to enable gamer VID clear")

        CheckRegisterValue(BaxterRegisterList.Baxter.COMP_PWR_DN_DISABLE, 1, "do not disable VSEN comparator in PS3")

        CheckRegisterValue(BaxterRegisterList.Baxter.CURRENT_LIMITING_EN, 0, "always set to 0")

        CheckRegisterValue(BaxterRegisterList.Baxter.DECAY_ALERT_MODE, 1, "set to alert on decay")

        CheckRegisterValue(BaxterRegisterList.Baxter.DECAY_DELAY, 0, "always set to 0")

        CheckRegisterValue(BaxterRegisterList.Baxter.DECAY_ERROR_CHECK_MODE, 0, "always set to 0")

        CheckRegisterValue(BaxterRegisterList.Baxter.DEVICE_PERSONALITIES, 0, "Set to 0 for INTEL Mode")

        CheckRegisterValue(BaxterRegisterList.Baxter.DIG_REG_CLAMP_DISABLE, 0, "set to 0 to enable clamp")

        ' Registers named DIS_ or DISABLE_ read inverted: an expected 0 keeps the feature on, as
        ' this message and the two DISABLE_VCPU messages below show. DISABLE_PS_IN_DVID expects 1
        ' and so turns that response off.
        CheckRegisterValue(BaxterRegisterList.Baxter.DIS_SM_ALERT, 0, "enable SM_ALERT# pin")

        CheckRegisterValue(BaxterRegisterList.Baxter.DISABLE_PS_IN_DVID, 1, "disable response to PS change during DVID")

        CheckRegisterValue(BaxterRegisterList.Baxter.DISABLE_VCPU_HIGH_WITH_NO_VIN, 0, "enable OVP with VIN below UVLO on threshold")

        CheckRegisterValue(BaxterRegisterList.Baxter.DISABLE_VCPU_LOW_ON_START_UP, 0, "enable output UVP at start up")

        CheckRegisterValue(BaxterRegisterList.Baxter.DONT_STOP_DAC, 1, "always set to 1")


        CheckRegisterValue(BaxterRegisterList.Baxter.DRIVER_FAULT_EN, 0, "do not enable driver fault")

        CheckRegisterValue(BaxterRegisterList.Baxter.DVID_ALERT_MODE, 1, "set alert on DAC not VOUT")

        CheckRegisterValue(BaxterRegisterList.Baxter.EN_COMP_FULL_BIAS, 0, "Always set to 0")

        CheckRegisterValue(BaxterRegisterList.Baxter.EN_HALF_DRV_PAD_1, 0, "always set to 0 in INTEL MODE")

        CheckRegisterValue(BaxterRegisterList.Baxter.EN_HALF_DRV_PAD_2, 0, "always set to 0 in INTEL MODE")

        CheckRegisterValue(BaxterRegisterList.Baxter.EN_HALF_DRV_PAD_3, 0, "always set to 0 in INTEL MODE")


        CheckRegisterValue(BaxterRegisterList.Baxter.EN_OVP_ON_DISABLE, 0, "enable output OVP with enable low")


        CheckRegisterValue(BaxterRegisterList.Baxter.ENABLE_SHORT_DETECT, 0, "always set to 0")

        CheckRegisterValue(BaxterRegisterList.Baxter.ENABLE_THRESH, 1, "set threshold to VTT level")

        ' Expected 0 selects the fixed 2.5V over-voltage threshold named in the message. It is
        ' distinct from OVP_THRESH further down, which sets an offset above VID.
        CheckRegisterValue(BaxterRegisterList.Baxter.FIX_OVP_THRESH, 0, "set to 2.5V")

        CheckRegisterValue(BaxterRegisterList.Baxter.HYST_ENABLE, 1, "always enable hysterisis")


        CheckRegisterValue(BaxterRegisterList.Baxter.I2C_HIGH_SPEED_MODE, 0, "disable 1MHz I2C")

        ' SVID_TAKE_ADDR_FROM_EXT further down also expects 1, so both bus addresses take their
        ' offset from the external resistor.
        CheckRegisterValue(BaxterRegisterList.Baxter.I2C_TAKE_ADDR_FROM_EXT, 1, "enable address offset with resistor")

        CheckRegisterValue(BaxterRegisterList.Baxter.INDIVIDUAL_MODE, 1, "shut down only the faulted loop")

        CheckRegisterValue(BaxterRegisterList.Baxter.INTERFACE_MODE, 0, "always set to 0 in INTEL MODE")


        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_AUTO_PS_MODE, 0, "disable auto DE mode")

        ' LOOP_1_C, DB_DURATION, FC_D, FC_P and V_LIFT all expect 0 because loop 1 runs with no
        ' load line. LOOP_1_LL_EN below expects 0 to match, and the same group repeats for loop 2.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_C, 0, "no load line, set to loop1 C to 0")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_C_COMP_OVP_EN, 1, "enable use of comparator for loop1 OVP")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_C_COMP_UVP_EN, 1, "enable use of comparator for loop1 output UVP")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DB_DURATION, 0, "no load line, set to 0")


        ' CheckRegisterRange takes the lower limit first and then the upper limit. The messages
        ' treat both ends as allowed, so here any code from 1 through 4 is the stated normal
        ' range.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")

        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DE_X2, 0, "set to 0 ")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DVID_BB_DELAY, 3, "set diode brake delay to 3")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DVID_DELAY, 0, "always set to 0")

        ' A lone 0 turns the overshoot threshold off. Otherwise 10 to 15 is the decimal form of
        ' the message's A to F.
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_FC_D, 0, "no load line, set to 0")

        ' The same A to F limits as ERR_LTH apply, but this call is a plain range, so 0 is not
        ' among the accepted settings for the undershoot threshold.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_FC_P, 0, "no load line, set to 0")

        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_FC_SLOPE_TH, 1, "Always set to 1")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_HSPB_ENABLE, 1, "enable HSPBAL")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")

        ' The limits are decimal and the message is hex: 40 is 28h and 50 is 32h.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KD, 40, 50, "normal range for PID_D is 28h to 32h")

        ' The message gives 1Eh to 28h (30 to 40), as loop 2 uses, and the limits passed here
        ' match it.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KI, 30, 40, "normal range for PID_I is 1Eh to 28h")

        ' 29 is 1Dh and 37 is 25h.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KP, 29, 37, "normal range for PID_P is 1Dh to 25h")

        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")

        ' Limits 3 to 10 are the message's 3h to Ah.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")

        ' Codes 10 to 14 stand for 40mV to 56mV in the message, which is 4mV per code (10 x 4 =
        ' 40, 14 x 4 = 56).
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")

        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_LL_BW, 6, 10, "normal range for load line BW is 6-A")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_LL_EN, 0, "disable load line")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_LOW_PBAL_EN, 1, "enable LSPBAL")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")

        ' Codes 20 to 36 stand for 5A to 9A in the message, which is four codes per amp (20 / 4 =
        ' 5, 36 / 4 = 9).
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")

        ' The message ties this value to the powerstage type. Loop 2 expects the same 8, so a
        ' different powerstage would change both lines.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")

        ' The message reads an expected 0 as one phase, so this count starts at zero: phases =
        ' code + 1. LOOP_1_P_ACTIVE_PSI follows the same rule.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_P_ACTIVE_MIN, 0, "set min number of phases to 1")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_P_ACTIVE_PSI, 0, "set min number of phases in PS1 to 1")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_P_ACTIVE_REGISTER, 7, "always set to 7")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_PHASE_MULT, 0, "do not enable phase multiplication")

        ' PHASE1_THRESH and the five PHASE deltas each accept either 0 (disabled) or 4 to 7. Loop
        ' 2 checks only its PHASE1_THRESH.
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")

        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE2_DELTA, 0, 4, 7, "disable or set from 4 to 7")

        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE3_DELTA, 0, 4, 7, "disable or set from 4 to 7")

        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE4_DELTA, 0, 4, 7, "disable or set from 4 to 7")

        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE5_DELTA, 0, 4, 7, "disable or set from 4 to 7")

        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE6_DELTA, 0, 4, 7, "disable or set from 4 to 7")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_SLOW_IPH_MAX, 0, "disable slow OCP")


        ' SR_FAST and SR_SLOW both expect 0, yet the messages give different rates (10mV/uS and
        ' 5mV/uS). The same code means a different rate in each register.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_SR_FAST, 0, "set to 10mV/uS")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_SR_SLOW, 0, "set to 0 for slow rate = 5mV/uS")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_SW_PERIOD_SKEW, 0, "do not skew phases")

        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_V_LIFT, 0, "no load line, set to 0")

        ' Loop 1 boots at 1.2V (code 71) and loop 2 at 2.5V (code 201), so the two VBOOT checks
        ' are independent. The VR125_TRANSLATE and VR125_VBOOT_VALUE checks further down expect 0
        ' so that these VBOOT registers are the ones in use.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_VBOOT, 71, "Set VBOOT to 1.2V")

        ' Loop 2 expects the same code 10 for VMAX, but its message says 3.6V instead of 1.845V.
        ' Only the messages tell the two limits apart.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_VMAX, 10, "1.845V")

        ' Skips loop 2 when the part number is exactly "IR3580" or LOOPS_CONFIGURATION is below
        ' &H8. For a part "IR3580" the block is skipped whatever the configuration. For any other
        ' part, a configuration of 5 skips it (5 < 8), while 8 or more runs it. VB's Or evaluates
        ' both sides, so the register is read on every call, including for the IR3580.
        If Not (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR3580" Or UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, BaxterRegisterList.Baxter.LOOPS_CONFIGURATION) < &H8) Then

            ' Loop 2 expects 1 here while loop 1 expects 0, so only loop 2 runs in auto DE mode.
            ' This block has no counterparts for the P_ACTIVE settings, SW_PERIOD_SKEW or PHASE2
            ' to PHASE6 deltas.
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_AUTO_PS_MODE, 1, "enable auto DE mode")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_C, 0, "no load line, set to loop2 C to 0")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_C_COMP_OVP_EN, 1, "enable use of comparator for loop2 OVP")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_C_COMP_UVP_EN, 1, "enable use of comparator for loop2 output UVP")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_DB_DURATION, 0, "no load line, set to 0")

            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")

            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_DE_X2, 0, "set to 0 ")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_DVID_BB_DELAY, 3, "set diode brake delay to 3")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_DVID_DELAY, 0, "always set to 0")

            CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_2_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_FC_D, 0, "no load line, set to 0")

            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_FC_P, 0, "no load line, set to 0")

            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_FC_SLOPE_TH, 1, "Always set to 1")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_HSPB_ENABLE, 1, "enable HSPBAL")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")

            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_KD, 40, 50, "normal range for PID_D is 28h to 32h")

            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_KI, 30, 40, "normal range for PID_I is 1Eh to 28h")

            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_KP, 29, 37, "normal range for PID_P is 1Dh to 25h")

            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")

            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")

            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")

            ' The limits match loop 1's 6 to A, although this message omits them.
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_LL_BW, 6, 10, "normal range for load line BW")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_LL_EN, 0, "disable load line")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_LOW_PBAL_EN, 1, "enable LSPBAL")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")

            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_PHASE_MULT, 0, "do not enable phase multiplication")

            CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_2_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_SLOW_IPH_MAX, 0, "disable slow OCP")


            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_SR_FAST, 0, "set to 10mV/uS")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_SR_SLOW, 0, "set to 0 for slow rate = 5mV/uS")


            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_V_LIFT, 0, "no load line, set to 0")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_VBOOT, 201, "Set VBOOT to 2.5V")

            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_VMAX, 10, "3.6V")
        End If

        ' From here on every check is shared and runs whether or not the loop 2 block ran. That
        ' includes the loop 2 related SECOND_ENABLE, VIN2 and VR125 loop 2 lines.
        CheckRegisterValue(BaxterRegisterList.Baxter.MIN_PULSE_WIDTH, 1, "set min pulse width to 30nS")

        CheckRegisterValue(BaxterRegisterList.Baxter.OC_EN, 1, "enable over current fault")

        CheckRegisterValue(BaxterRegisterList.Baxter.OCP_CFP, 0, "do not enable OC on CFP pin")

        CheckRegisterValue(BaxterRegisterList.Baxter.OCP_MODE, 0, "shut down immediately")

        CheckRegisterValue(BaxterRegisterList.Baxter.OTP_EN, 1, "enable over temp fault")

        ' UVP_THRESH further down expects the same code 7, which its message reads as 400mV below
        ' VID, so one code value serves both offsets.
        CheckRegisterValue(BaxterRegisterList.Baxter.OVP_THRESH, 7, "set OVP threshold to 400mV above VID")

        ' The message reads codes 20 to 30 directly as degrees above VR_HOT, one degree per code.
        CheckRegisterRange(BaxterRegisterList.Baxter.OVTP_THRESH, 20, 30, "normal range for over temp shutdown is 20C to 30C above VR_HOT")

        CheckRegisterValue(BaxterRegisterList.Baxter.PAD_OUTPUT_MODE, 0, "set to 0 for INTEL Mode")

        CheckRegisterValue(BaxterRegisterList.Baxter.PEC_MODE, 0, "automatic PEC mode")

        CheckRegisterValue(BaxterRegisterList.Baxter.PI_FAULT_EN, 1, "enable phase fault")

        ' The code uses decimal literals while the messages use hex: 82 is 52h, and the next
        ' line's 73 is 49h.
        CheckRegisterValue(BaxterRegisterList.Baxter.PMBUS_MFR_ID_BYTE1, 82, "set to 52h")

        CheckRegisterValue(BaxterRegisterList.Baxter.PMBUS_MFR_ID_BYTE2, 73, "set to 49h")

        ' This is a separate register from TIMEOUT_VALUE further down. The message gives 30mS for
        ' code 22 here, while TIMEOUT_VALUE expects its own 6.
        CheckRegisterValue(BaxterRegisterList.Baxter.PMBUS_TIMEOUT_VALUE, 22, "set timeout to 30mS")


        CheckRegisterValue(BaxterRegisterList.Baxter.POPULATED_CHECK_NVM, 0, "do not check for unpopulated phases")

        CheckRegisterValue(BaxterRegisterList.Baxter.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "do not disable ISENSE in PS3")

        CheckRegisterValue(BaxterRegisterList.Baxter.PS4_DVID_OR_DECAY, 1, "decay to 0V on PS4 command")

        CheckRegisterValue(BaxterRegisterList.Baxter.PS4_ENABLE, 1, "enable PS4 response")

        CheckRegisterValue(BaxterRegisterList.Baxter.PSI_PIN_MODE, 0, "set PSI to listen only")

        ' The read-protect, password and write-protect registers all expect 0, so any nonzero
        ' protection or password setting does not match its check.
        CheckRegisterValue(BaxterRegisterList.Baxter.READ_PROTECT_MODE, 0, "do not set")

        CheckRegisterValue(BaxterRegisterList.Baxter.READ_PROTECT_SECTION, 0, "do not set")

        CheckRegisterValue(BaxterRegisterList.Baxter.REDUCE_DVID_SPEED, 0, "0 = do not reduce speed")

        CheckRegisterValue(BaxterRegisterList.Baxter.RST_IS_NULL, 0, "Always set to 0")

        CheckRegisterValue(BaxterRegisterList.Baxter.SALERT_POLARITY, 0, "SM_ALERT# = open drain,active low")

        CheckRegisterValue(BaxterRegisterList.Baxter.SCALE_SPEED, 0, "always set to 0")

        ' These two lines share a message but expect different values (1 and 0), so each register
        ' has to be changed on its own.
        CheckRegisterValue(BaxterRegisterList.Baxter.SECOND_ENABLE_FROM_PIN, 1, "enable loop2 enable pin")

        CheckRegisterValue(BaxterRegisterList.Baxter.SECOND_ENABLE_PIN_SELECT, 0, "enable loop2 enable pin")

        CheckRegisterValue(BaxterRegisterList.Baxter.SLOW_END_DVID_ENABLE, 1, "set to enable slow DVID ")

        CheckRegisterValue(BaxterRegisterList.Baxter.START_MIN_PULSE_WIDTH, 0, "set min start up width to 30nS")

        CheckRegisterValue(BaxterRegisterList.Baxter.SVI2_MODE, 0, "always set to 0 in INTEL MODE")

        CheckRegisterValue(BaxterRegisterList.Baxter.SVID_BW, 1, "set SVID BW to 4.3KHz")

        CheckRegisterValue(BaxterRegisterList.Baxter.SVID_PMBUS_VOUT_SEL, 0, "set to 0 for CPU mode")

        CheckRegisterValue(BaxterRegisterList.Baxter.SVID_POWER_STATE_READ_MODE, 1, "set PS read mode CPU commanded value")

        CheckRegisterValue(BaxterRegisterList.Baxter.SVID_TAKE_ADDR_FROM_EXT, 1, "enable address offset with resistor")

        CheckRegisterValue(BaxterRegisterList.Baxter.TELEMETRY_BW, 7, "set telemetry BW to 89Hz")

        ' Codes 36 to 46 stand for 100C to 110C in the message, one degree per code with 64 added
        ' (36 + 64 = 100, 46 + 64 = 110).
        CheckRegisterRange(BaxterRegisterList.Baxter.TEMP_MAX, 36, 46, "normal range for VR_HOT assertion is 100C to 110C")

        CheckRegisterValue(BaxterRegisterList.Baxter.TIMEOUT_VALUE, 6, "set to default of 6 always")

        CheckRegisterValue(BaxterRegisterList.Baxter.USR_PASSWORD_LSB, 0, "do not set")

        CheckRegisterValue(BaxterRegisterList.Baxter.USR_PASSWORD_MSB, 0, "do not set")

        ' The message counts LL droop in this threshold, though both loops expect no load line
        ' above.
        CheckRegisterValue(BaxterRegisterList.Baxter.UVP_THRESH, 7, "set UVP threshold to 400mV below VID and LL droop")

        CheckRegisterValue(BaxterRegisterList.Baxter.V3_LOW_EN, 1, "enable 3.3V low fault")

        CheckRegisterValue(BaxterRegisterList.Baxter.VCPU_HIGH_EN, 1, "enable output OV fault")

        CheckRegisterValue(BaxterRegisterList.Baxter.VCPU_HIGH_RELEASE_EN, 1, "enable release of LS FET with OV low")

        CheckRegisterValue(BaxterRegisterList.Baxter.VCPU_LOW_EN, 1, "enable output UV fault")


        CheckRegisterValue(BaxterRegisterList.Baxter.VGD_EN_ATS, 0, "Always set to 0")

        CheckRegisterValue(BaxterRegisterList.Baxter.VIN1_HIGH_EN, 1, "enable input1 OV fault")

        CheckRegisterValue(BaxterRegisterList.Baxter.VIN1_LOW_EN, 1, "enable input1 UV fault")

        ' Codes 144 to 168 stand for 9V to 10.5V in the message, 16 codes per volt (144 / 16 = 9,
        ' 168 / 16 = 10.5).
        CheckRegisterRange(BaxterRegisterList.Baxter.VIN1_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")

        ' At 16 codes per volt, 128 to 144 is 8V to 9V. The one-volt gap the message asks for from
        ' UV_HTH is 16 codes.
        CheckRegisterRange(BaxterRegisterList.Baxter.VIN1_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")

        ' VIN2 sensing is expected off, but the VIN2 fault enables and thresholds below are still
        ' checked, with the same limits as VIN1.
        CheckRegisterValue(BaxterRegisterList.Baxter.VIN2_EN, 0, "disable loop2 VIN sense")

        CheckRegisterValue(BaxterRegisterList.Baxter.VIN2_HIGH_EN, 1, "enable input2 OV fault")

        CheckRegisterValue(BaxterRegisterList.Baxter.VIN2_LOW_EN, 1, "enable input2 UV fault")

        CheckRegisterRange(BaxterRegisterList.Baxter.VIN2_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")

        CheckRegisterRange(BaxterRegisterList.Baxter.VIN2_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")

        CheckRegisterValue(BaxterRegisterList.Baxter.VR_HOT_MODE, 0, "set VR_HOT assertion")

        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_ALERT_ON_STARTUP, 1, "set to alert on start up")

        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_DISABLE_SECOND_LOOP, 0, "do not disable loop2")

        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_LOOP_2_ADDR_ACTIVE, 1, "enable loop2 address")

        ' VR125_MODE_NVM 1 together with VR126_MODE 0 further down selects VR12.5 VID. Changing
        ' the VID mode means updating both expectations.
        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_MODE_NVM, 1, "Set to 1 for VR12.5 VID")

        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_TRANSLATE, 0, "use VBOOT register")

        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_VBOOT_VALUE, 0, "use VBOOT register")


        CheckRegisterValue(BaxterRegisterList.Baxter.VR126_MODE, 0, "do not set VR12.6")


        CheckRegisterValue(BaxterRegisterList.Baxter.WRITE_PROTECT_FOREVER_OVERRIDE, 0, "do not set")

        CheckRegisterValue(BaxterRegisterList.Baxter.WRITE_PROTECT_MODE, 0, "do not set")

        CheckRegisterValue(BaxterRegisterList.Baxter.WRITE_PROTECT_SECTION, 0, "do not set")

    End Sub


End Class
