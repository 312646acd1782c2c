' Checks the selected Salem device's register settings against recommended values and ranges, and
' flags SVID address conflicts. CheckTelecom and CheckSvidNoiseUtility walk fixed lists of
' registers. For each one they hand a helper the register, the expected value or bounds, and a
' text that explains the recommendation. The SVID address checks read the loops' SVID_LOCAL_ADDR
' registers through UsbCommandModule for GlobalVariables.SelectedDeviceIndex. They append each
' finding to the shared GlobalVariables.CheckerList, using GlobalVariables.TotalCheckerList as the
' next free slot and advancing it after every entry.
Imports VB = Microsoft.VisualBasic

Partial Public Class SalemChecker
    Inherits System.Windows.Forms.Form

    'This class contain list of register need to be check and their suggested value

#Region " Private methods "

    ''' <summary>
    ''' Runs one check per register, grouped loosely by function: interface mode, loop compensation,
    ''' fault enables and thresholds, PMBus and I2C, VID and load line, PID coefficients,
    ''' power-state phase shedding, protection and telemetry. CheckRegisterValue gets one expected
    ''' value, CheckRegisterRange a low and high bound, and CheckValueOrRange a lone value followed
    ''' by a low and high bound. Expected values are decimal unless written with &amp;H, while many
    ''' of the texts quote hex, so compare with care when editing.
    ''' </summary>
    Private Sub CheckTelecom()

        CheckRegisterValue(SalemRegisterList.Salem.INTERFACE_MODE, 0, "Set to 0 for INTEL Mode")

        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_FC_D, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_FC_P, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_V_LIFT, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_DB_DURATION, 0, "no load line, set to 0")
        ' The lone accepted value is 0, which the text calls disable. The range is 10 to 15
        ' decimal, written in hex in the text as A to F.
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        ' This is the same 10 to 15 (A to F) range as ERR_LTH, but with no disable value, so 0
        ' falls outside it.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")

        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_FC_D, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_FC_P, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_V_LIFT, 0, "no load line, set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_DB_DURATION, 0, "no load line, set to 0")
        ' Loop 2 mirrors the loop 1 block above with identical values and bounds, so a change to
        ' one loop's recommendation usually needs the same change here.
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_2_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")

        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")

        CheckRegisterValue(SalemRegisterList.Salem.EN_COMP_FULL_BIAS, 0, "Always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.APPLICATION_MODE, 0, "Set to 0 for INTEL Mode")

        CheckRegisterValue(SalemRegisterList.Salem.DEVICE_PERSONALITIES, 0, "Set to 0 for INTEL Mode")

        CheckRegisterValue(SalemRegisterList.Salem.DIG_REG_CLAMP_DISABLE, 0, "set to 0 to enable clamp")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")

        ' The expected value of 1 selects PMBus for VOUT, which matches the texts on
        ' INTERFACE_MODE, APPLICATION_MODE and DEVICE_PERSONALITIES that ask for INTEL mode on the
        ' interface side.
        CheckRegisterValue(SalemRegisterList.Salem.SVID_PMBUS_VOUT_SEL, 1, "set to 1 for PMBUS MODE")

        CheckRegisterValue(SalemRegisterList.Salem.BCC_TIME, 0, "set to 0 for VOUT < 1.5V")

        CheckRegisterValue(SalemRegisterList.Salem.ENABLE_SHORT_DETECT, 0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.DONT_STOP_DAC, 1, "always set to 1")
        CheckRegisterValue(SalemRegisterList.Salem.NULL_BELOW_200MV, 1, "change to 1 unless Rdson power stages are being used")

        CheckRegisterValue(SalemRegisterList.Salem.SCALE_SPEED, 0, "always set to 0")
        ' The bounds 6 to 10 decimal are the 6 to A quoted in the text.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_LL_BW, 6, 10, "normal range for load line BW is 6-A")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_SR_FAST, 0, "set to 10mV/uS")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_SR_SLOW, 1, "set to 1 for slow rate = 2.5mV/uS")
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

        CheckRegisterValue(SalemRegisterList.Salem.INDIVIDUAL_MODE, 1, "shut down only the faulted loop")
        CheckRegisterValue(SalemRegisterList.Salem.OCP_MODE, 0, "shut down immediately")

        ' The text gives this threshold relative to VR_HOT, whose limit TEMP_MAX is checked on the
        ' next line. The two ranges are checked separately, so their relation is not verified
        ' here.
        CheckRegisterRange(SalemRegisterList.Salem.OVTP_THRESH, 20, 30, "normal range for over temp shutdown is 20C to 30C above VR_HOT")
        ' The bounds 36 to 46 are raw register codes. The 100C to 110C in the text is not computed
        ' here, so a change to the bounds does not update the text.
        CheckRegisterRange(SalemRegisterList.Salem.TEMP_MAX, 36, 46, "normal range for VR_HOT assertion is 100C to 110C")
        CheckRegisterValue(SalemRegisterList.Salem.EN_OVP_ON_DISABLE, 0, "enable output OVP with enable low")
        CheckRegisterValue(SalemRegisterList.Salem.DISABLE_VCPU_HIGH_WITH_NO_VIN, 0, "enable OVP with VIN below UVLO on threshold")
        CheckRegisterValue(SalemRegisterList.Salem.FIX_OVP_THRESH, 0, "set to 2.5V")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_C_COMP_OVP_EN, 1, "enable use of comparator for loop1 OVP")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_C_COMP_OVP_EN, 1, "enable use of comparator for loop2 OVP")
        CheckRegisterValue(SalemRegisterList.Salem.VCPU_HIGH_RELEASE_EN, 1, "enable release of LS FET with OV low")
        ' OVP_THRESH and UVP_THRESH below both expect code 7, which the texts describe as 400mV
        ' above VID and 400mV below VID plus droop.
        CheckRegisterValue(SalemRegisterList.Salem.OVP_THRESH, 7, "set OVP threshold to 400mV above VID")
        CheckRegisterValue(SalemRegisterList.Salem.DISABLE_VCPU_LOW_ON_START_UP, 0, "enable output UVP at start up")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_C_COMP_UVP_EN, 1, "enable use of comparator for loop1 output UVP")
        CheckRegisterValue(SalemRegisterList.Salem.AVP_EN_4UVP_LOOP_1, 0, "exclude load line droop from UVP threshold")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_C_COMP_UVP_EN, 1, "enable use of comparator for loop2 output UVP")
        CheckRegisterValue(SalemRegisterList.Salem.AVP_EN_4UVP_LOOP_2, 0, "exclude load line droop from UVP threshold")
        CheckRegisterValue(SalemRegisterList.Salem.UVP_THRESH, 7, "set UVP threshold to 400mV below VID and LL droop")
        CheckRegisterValue(SalemRegisterList.Salem.VIN2_EN, 0, "disable loop2 VIN sense")
        ' The bounds and the text agree at 16 counts per volt: 144/16 = 9V and 168/16 = 10.5V. The
        ' VIN2 pair below uses the same scale.
        CheckRegisterRange(SalemRegisterList.Salem.VIN1_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")
        ' 128/16 = 8V and 144/16 = 9V. The text asks for at least 1V below uv_hth, but each
        ' register is checked only against its own range. For example, UV_LTH 144 with UV_HTH 144
        ' passes both checks.
        CheckRegisterRange(SalemRegisterList.Salem.VIN1_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")
        CheckRegisterRange(SalemRegisterList.Salem.VIN2_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")
        CheckRegisterRange(SalemRegisterList.Salem.VIN2_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")

        CheckRegisterValue(SalemRegisterList.Salem.ADD_DELAY_TO_I2C, 1, "add 300uS hold off to I2C ")

        CheckRegisterValue(SalemRegisterList.Salem.DIS_SM_ALERT, 0, "enable SM_ALERT# pin")
        CheckRegisterValue(SalemRegisterList.Salem.I2C_HIGH_SPEED_MODE, 0, "disable 1MHz I2C")
        ' The two ID bytes are checked independently. Their expected values are written in hex to
        ' match the texts.
        CheckRegisterValue(SalemRegisterList.Salem.PMBUS_MFR_ID_BYTE1, &H52, "set to 52h")
        CheckRegisterValue(SalemRegisterList.Salem.PMBUS_MFR_ID_BYTE2, &H49, "set to 49h")
        CheckRegisterValue(SalemRegisterList.Salem.PEC_MODE, 0, "automatic PEC mode")
        CheckRegisterValue(SalemRegisterList.Salem.PMBUS_TIMEOUT_VALUE, 22, "set timeout to 30mS")

        CheckRegisterValue(SalemRegisterList.Salem.SALERT_POLARITY, 0, "SM_ALERT# = open drain,active low")
        CheckRegisterValue(SalemRegisterList.Salem.VR125_LOOP_2_ADDR_ACTIVE, 1, "enable loop2 address")
        CheckRegisterValue(SalemRegisterList.Salem.I2C_TAKE_ADDR_FROM_EXT, 1, "enable address offset with resistor")
        ' VR125_TRANSLATE and VR125_VBOOT_VALUE both expect 0 to use the VBOOT register, which
        ' ties them to the LOOP_1_VBOOT and LOOP_2_VBOOT checks near the end.
        CheckRegisterValue(SalemRegisterList.Salem.VR125_TRANSLATE, 0, "use VBOOT register")
        CheckRegisterValue(SalemRegisterList.Salem.VR125_VBOOT_VALUE, 0, "use VBOOT register")

        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_VID_STEP, 0, "set VID step to 5mV ")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_VID_STEP, 0, "set VID step to 5mV ")

        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_LL_EN, 0, "disable load line")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_LL_EN, 0, "disable load line")

        ' Code 10 is compared as is. The 1.845V in the text is not derived here.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_VMAX, 10, "1.845V")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_VMAX, 10, "1.845V")

        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_HSPB_ENABLE, 1, "enable HSPBAL")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_LOW_PBAL_EN, 1, "enable LSPBAL")

        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_HSPB_ENABLE, 1, "enable HSPBAL")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_LOW_PBAL_EN, 1, "enable LSPBAL")

        ' The bounds are decimal and the text is hex: 40 to 50 is 28h to 32h.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KD, 40, 50, "normal range for PID_D is 28h to 32h")
        ' Bounds are decimal while the text is hex. 1Eh to 28h is 30 to 40, the pair loop 2 uses.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KI, 30, 40, "normal range for PID_I is 1Eh to 28h")
        ' 29 to 37 decimal is 1Dh to 25h. The pole bounds below follow the same pattern, where 3
        ' to 10 is 3h to Ah.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KP, 29, 37, "normal range for PID_P is 1Dh to 25h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")

        ' Loop 2 PID bounds match loop 1 pair for pair.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KD, 40, 50, "normal range for PID_D is 28h to 32h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KI, 30, 40, "normal range for PID_I is 1Eh to 28h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KP, 29, 37, "normal range for PID_P is 1Dh to 25h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")

        CheckRegisterValue(SalemRegisterList.Salem.SECOND_ENABLE_PIN_SELECT, 0, "enable loop2 enable pin")
        CheckRegisterValue(SalemRegisterList.Salem.CHIP_ENABLE_POLARITY, 0, "set chip enable polarity to active high")
        CheckRegisterValue(SalemRegisterList.Salem.SECOND_ENABLE_FROM_PIN, 1, "enable loop2 enable pin")
        CheckRegisterValue(SalemRegisterList.Salem.ENABLE_THRESH, 0, "set threshold to TTL level")

        CheckRegisterValue(SalemRegisterList.Salem.PSI_PIN_MODE, 0, "set PSI to listen only")
        CheckRegisterValue(SalemRegisterList.Salem.VR_HOT_MODE, 0, "set VR_HOT assertion")
        CheckRegisterValue(SalemRegisterList.Salem.PAD_OUTPUT_MODE, 0, "set to 0 for INTEL Mode")


        ' For loop 1 only the 4 to 7 range is accepted here, so a value of 0 is flagged.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_PHASE1_THRESH, 4, 7, "normal range is 4 to 7")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_AUTO_PS_MODE, 1, "enable auto DE mode")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_DE_X2, 0, "set to 0 ")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")
        ' Each phase delta accepts 0 for disabled or 4 to 7. For example, 0 and 5 pass, while 2
        ' and 8 are flagged.
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE2_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE3_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE4_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE5_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE6_DELTA, 0, 4, 7, "disable or set from 4 to 7")

        ' The bounds and the text agree at 4 counts per amp: 20/4 = 5A and 36/4 = 9A.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_P_ACTIVE_MIN, 0, "set min number of phases to 1")

        ' The bounds and the text agree at 4mV per count: 10 × 4 = 40mV and 14 × 4 = 56mV.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")

        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_P_ACTIVE_PSI, 0, "set min number of phases in PS1 to 1")
        ' Code 8 is expected on both loops, with the texts tying the value to the power stages
        ' used.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_OFF_TIME_ADJ, 8, "set adjust time to 8 for Voltrix powerstages")

        ' Unlike loop 1, loop 2 also accepts 0 for this threshold, alongside 4 to 7.
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_2_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_AUTO_PS_MODE, 1, "enable auto DE mode")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_DE_X2, 0, "set to 0 ")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")


        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_OFF_TIME_ADJ, 8, "set adjust time to 8 for Voltrix powerstages")

        '=============================PS3 POWER SAVING=====================================================================
        CheckRegisterValue(SalemRegisterList.Salem.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "do not disable ISENSE in PS3")
        ' For these two disable bits, the expected value of 1 keeps the block running in PS3, as
        ' both texts say.
        CheckRegisterValue(SalemRegisterList.Salem.COMP_PWR_DN_DISABLE, 1, "do not disable VSEN comparator in PS3")
        ' FORCE_OFF_TIME is expected to be 1 on both loops, for the 60nS off time in the text.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")

        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_PHASE_MULT, 0, "do not enable phase multiplication")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_SW_PERIOD_SKEW, 0, "do not skew phases")
        '=================================loop2 
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")

        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_PHASE_MULT, 0, "do not enable phase multiplication")

        ' The two pulse-width registers expect different codes (1 and 0) although both texts read
        ' 30nS. Each code is compared only against its own register.
        CheckRegisterValue(SalemRegisterList.Salem.MIN_PULSE_WIDTH, 1, "set min pulse width to 30nS")
        CheckRegisterValue(SalemRegisterList.Salem.START_MIN_PULSE_WIDTH, 0, "set min start up width to 30nS")
        CheckRegisterValue(SalemRegisterList.Salem.POPULATED_CHECK, 0, "do not check for unpopulated phases")
        ' All read-protect, password and write-protect registers here expect 0, meaning none of
        ' them is set.
        CheckRegisterValue(SalemRegisterList.Salem.READ_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.READ_PROTECT_SECTION, 0, "do not set")

        CheckRegisterValue(SalemRegisterList.Salem.USR_PASSWORD_MSB, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.USR_PASSWORD_LSB, 0, "do not set")

        CheckRegisterValue(SalemRegisterList.Salem.WRITE_PROTECT_FOREVER_OVERRIDE, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.WRITE_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.WRITE_PROTECT_SECTION, 0, "do not set")

        ' Both loops expect code 151, which the text equates to a 1V boot voltage. This goes with
        ' the VR125 checks earlier that select the VBOOT register.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_VBOOT, 151, "set vboot = 1V")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_VBOOT, 151, "set vboot = 1V")

        CheckRegisterValue(SalemRegisterList.Salem.IMON_EN, 0, "IMON pin disabled")

        ' Code 15 is compared as is on both loops. The 480A in the text is not derived here.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")

        ' Code 7 is the last check, which the text equates to an 89Hz telemetry bandwidth.
        CheckRegisterValue(SalemRegisterList.Salem.TELEMETRY_BW, 7, "set telemetry BW to 89Hz")


    End Sub

    ''' <summary>
    ''' Flags the case where both loops share one SVID local address by adding two checker entries,
    ''' one per loop. When the addresses differ, the list and the count are left unchanged.
    ''' </summary>
    Private Sub VR12IsSvidAddressEqual()
        ' Both registers are read for the selected device and compared as returned. For example, 3
        ' and 3 match, while 3 and 4 add nothing.
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_SVID_LOCAL_ADDR) = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_SVID_LOCAL_ADDR) Then
            Dim myStruct As New GlobalVariables.stCheckerList

            myStruct.Register = SalemRegisterList.Salem.LOOP_1_SVID_LOCAL_ADDR
            ' Value records the current content, read again from the device rather than reused
            ' from the comparison.
            myStruct.Value = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_SVID_LOCAL_ADDR)
            ' The suggested new values differ per loop, "0" for loop 1 and "1" for loop 2, so the
            ' two entries do not propose the same address again.
            myStruct.NewValue = "0"
            myStruct.Explained = "Loop 1 SVID address is the same as loop 2"
            myStruct.Warning = ""
            ' The entry is written at the current count, and the count is advanced right after.
            ' This keeps TotalCheckerList equal to the number of stored entries, so the next
            ' finding lands in the next slot.
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList) = myStruct
            GlobalVariables.TotalCheckerList = GlobalVariables.TotalCheckerList + 1

            ' The loop 2 entry starts from a fresh instance, so no field of the stored loop 1
            ' entry carries into it.
            myStruct = New GlobalVariables.stCheckerList
            myStruct.Register = SalemRegisterList.Salem.LOOP_2_SVID_LOCAL_ADDR
            myStruct.Value = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_SVID_LOCAL_ADDR)
            myStruct.NewValue = "1"
            myStruct.Explained = "Loop 2 SVID address is the same as loop 1"
            myStruct.Warning = ""
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList) = myStruct
            GlobalVariables.TotalCheckerList = GlobalVariables.TotalCheckerList + 1

        End If

    End Sub
    ''' <summary>
    ''' Flags each loop whose SVID local address is 14 or 15, which the message calls reserved for
    ''' broadcasting. The loops are checked independently, so zero, one or two entries may be added.
    ''' </summary>
    Private Sub VR12IsSvidAddressEF()
        Dim myStruct As GlobalVariables.stCheckerList
        Dim myValue As Integer

        myValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_SVID_LOCAL_ADDR)
        ' Hex formats the value without a prefix. For example, 14 gives "E", so the message reads
        ' "SVID address 0xE is reserved for broadcasting".
        If myValue = 14 Or myValue = 15 Then
            myStruct = New GlobalVariables.stCheckerList
            myStruct.Register = SalemRegisterList.Salem.LOOP_1_SVID_LOCAL_ADDR
            myStruct.Value = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_SVID_LOCAL_ADDR)
            myStruct.NewValue = "0"
            myStruct.Explained = "SVID address 0x" + Hex(myValue) + " is reserved for broadcasting"
            myStruct.Warning = ""
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList) = myStruct
            GlobalVariables.TotalCheckerList = GlobalVariables.TotalCheckerList + 1
        End If

        ' The same variable is reused for loop 2. Its read replaces the loop 1 value before the
        ' test.
        myValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_SVID_LOCAL_ADDR)
        If myValue = 14 Or myValue = 15 Then
            myStruct = New GlobalVariables.stCheckerList
            myStruct.Register = SalemRegisterList.Salem.LOOP_2_SVID_LOCAL_ADDR
            myStruct.Value = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_SVID_LOCAL_ADDR)
            ' As in the equal-address check, loop 2 is pointed at "1" while loop 1 is pointed at
            ' "0".
            myStruct.NewValue = "1"
            myStruct.Explained = "SVID address 0x" + Hex(myValue) + " is reserved for broadcasting"
            myStruct.Warning = ""
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList) = myStruct
            GlobalVariables.TotalCheckerList = GlobalVariables.TotalCheckerList + 1
        End If


    End Sub
    ''' <summary>
    ''' Runs the loop 1 half of VR12IsSvidAddressEF alone. Calling both methods in one pass adds the
    ''' loop 1 entry twice.
    ''' </summary>
    Private Sub VR12IsLoop1SvidAddressEF()
        Dim myStruct As GlobalVariables.stCheckerList
        Dim myValue As Integer

        myValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_SVID_LOCAL_ADDR)
        If myValue = 14 Or myValue = 15 Then
            myStruct = New GlobalVariables.stCheckerList
            myStruct.Register = SalemRegisterList.Salem.LOOP_1_SVID_LOCAL_ADDR
            myStruct.Value = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_SVID_LOCAL_ADDR)
            myStruct.NewValue = "0"
            myStruct.Explained = "SVID address 0x" + Hex(myValue) + " is reserved for broadcasting"
            myStruct.Warning = ""
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList) = myStruct
            GlobalVariables.TotalCheckerList = GlobalVariables.TotalCheckerList + 1
        End If

    End Sub
    ''' <summary>
    ''' Compares four SVID signal-conditioning registers with single expected values through
    ''' CheckRegisterValue, in the same way as CheckTelecom.
    ''' </summary>
    Private Sub CheckSvidNoiseUtility()
        CheckRegisterValue(SalemRegisterList.Salem.SVID_GLITCH_EATER_DEL, 1, "Recommended SVID_GLITCH_EATER_DEL value")
        CheckRegisterValue(SalemRegisterList.Salem.SVID_DEL_SKEW, 0, "Recommended SVID_DEL_SKEW value")
        CheckRegisterValue(SalemRegisterList.Salem.SVID_FILTER_CORNER, 1, "Recommended SVID_FILTER_CORNER value")
        CheckRegisterValue(SalemRegisterList.Salem.SVID_TCO_DELAY_MODE, 0, "Recommended SVID_TCO_DELAY_MODE value")
    End Sub

#End Region

End Class
