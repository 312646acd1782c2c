' Validates the register settings of the device at GlobalVariables.SelectedDeviceIndex against
' expected values and ranges. CheckPVIDGPU runs a long, fixed list of checks for a PVID GPU setup:
' loop 1 registers first, then a loop 2 block that runs only for some parts and loop
' configurations, then device-wide settings. The SVID address routines read loop address registers
' and write any problem they find straight into the shared GlobalVariables.CheckerList array,
' advancing GlobalVariables.TotalCheckerList after each entry. Every routine depends on
' SelectedDeviceIndex already pointing at a loaded device, and on the shared list having room for
' new entries.
Partial Public Class BaxterChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call passes a register identifier, an expected value or bounds, and the text that
    ''' explains the expectation. The loop 2 block repeats the loop 1 expectations with some
    ''' differences. Loop 1 alone checks the P_ACTIVE, PHASE2..6_DELTA and SW_PERIOD_SKEW registers,
    ''' and loop 2 alone checks LOOP_2_DVID_BB_DELAY. When editing an expectation for one loop,
    ''' compare it with its counterpart in the other loop.
    ''' </summary>
    Private Sub CheckPVIDGPU()
        CheckRegisterValue(Baxter.ADD_DELAY_TO_I2C, 1, "add 300uS hold off to I2C ")
        CheckRegisterValue(Baxter.APPLICATION_MODE, 1, "Set to 1 for PVID GPU")
        CheckRegisterValue(Baxter.AVP_EN_4UVP_LOOP_1, 0, "exclude load line droop from UVP threshold") 'set to 0
        CheckRegisterValue(Baxter.AVP_EN_4UVP_LOOP_2, 0, "exclude load line droop from UVP threshold") 'set to 0
        CheckRegisterValue(Baxter.CFP_EN, 0, "0 = do not enable CFP")
        CheckRegisterValue(Baxter.CHIP_ENABLE_POLARITY, 0, "set chip enable polarity to active high")
        CheckRegisterValue(Baxter.COMP_PWR_DN_DISABLE, 1, "do not disable VSEN comparator in PS3")
        CheckRegisterValue(Baxter.CURRENT_LIMITING_EN, 0, "always set to 0")
        CheckRegisterValue(Baxter.DEVICE_PERSONALITIES, 1, "Set to 1 for PVID GPU")
        CheckRegisterValue(Baxter.DIG_REG_CLAMP_DISABLE, 0, "set to 0 to enable clamp")
        CheckRegisterValue(Baxter.DIS_SM_ALERT, 0, "enable SM_ALERT# pin")
        CheckRegisterValue(Baxter.DISABLE_VCPU_HIGH_WITH_NO_VIN, 0, "enable OVP with VIN below UVLO on threshold")
        CheckRegisterValue(Baxter.DISABLE_VCPU_LOW_ON_START_UP, 0, "enable output UVP at start up")
        CheckRegisterValue(Baxter.DONT_STOP_DAC, 1, "always set to 1")
        CheckRegisterValue(Baxter.DRIVER_FAULT_EN, 0, "do not enable driver fault")
        CheckRegisterValue(Baxter.EN_COMP_FULL_BIAS, 0, "Always set to 0")
        CheckRegisterValue(Baxter.EN_HALF_DRV_PAD_1, 0, "Set to 0 for PVID Mode") 'set to 0
        CheckRegisterValue(Baxter.EN_HALF_DRV_PAD_2, 0, "Set to 0 for PVID Mode") 'set to 0
        CheckRegisterValue(Baxter.EN_HALF_DRV_PAD_3, 0, "Set to 0 for PVID Mode") 'set to 0
        CheckRegisterValue(Baxter.EN_OVP_ON_DISABLE, 0, "enable output OVP with enable low")
        CheckRegisterValue(Baxter.ENABLE_SHORT_DETECT, 0, "always set to 0")
        CheckRegisterValue(Baxter.ENABLE_THRESH, 0, "set threshold to TTL level")
        CheckRegisterValue(Baxter.FIX_OVP_THRESH, 0, "set to 2.5V")
        CheckRegisterValue(Baxter.I2C_HIGH_SPEED_MODE, 0, "disable 1MHz I2C")
        CheckRegisterValue(Baxter.I2C_TAKE_ADDR_FROM_EXT, 1, "enable address offset with resistor")
        CheckRegisterValue(Baxter.INDIVIDUAL_MODE, 1, "shut down only the faulted loop")
        CheckRegisterValue(Baxter.INTERFACE_MODE, 0, "Set to 0 for PVID Mode") 'set to 0
        CheckRegisterValue(Baxter.LOOP_1_AUTO_PS_MODE, 0, "disable auto DE mode")
        CheckRegisterValue(Baxter.LOOP_1_C, 0, "no load line, set to loop1 C to 0")
        CheckRegisterValue(Baxter.LOOP_1_C_COMP_OVP_EN, 1, "enable use of comparator for loop1 OVP")
        CheckRegisterValue(Baxter.LOOP_1_C_COMP_UVP_EN, 1, "enable use of comparator for loop1 output UVP")
        CheckRegisterValue(Baxter.LOOP_1_DB_DURATION, 0, "no load line, set to 0")
        ' CheckRegisterRange takes inclusive-looking lower and upper bounds in decimal. Several
        ' messages below quote the same bounds in hex, so the numbers and the text have to be
        ' edited together.
        CheckRegisterRange(Baxter.LOOP_1_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")
        CheckRegisterRange(Baxter.LOOP_1_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
        CheckRegisterValue(Baxter.LOOP_1_DE_X2, 0, "set to 0 ")
        CheckRegisterValue(Baxter.LOOP_1_DVID_DELAY, 0, "always set to 0")
        ' CheckValueOrRange takes one single allowed value and then a range. Here that means 0,
        ' which disables the feature, or 10..15, which the message gives in hex as A to F.
        CheckValueOrRange(Baxter.LOOP_1_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterValue(Baxter.LOOP_1_FC_D, 0, "no load line, set to 0")
        CheckRegisterRange(Baxter.LOOP_1_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")
        CheckRegisterValue(Baxter.LOOP_1_FC_P, 0, "no load line, set to 0")
        CheckRegisterRange(Baxter.LOOP_1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterValue(Baxter.LOOP_1_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(Baxter.LOOP_1_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")
        CheckRegisterValue(Baxter.LOOP_1_HSPB_ENABLE, 1, "enable HSPBAL")
        CheckRegisterValue(Baxter.LOOP_1_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(Baxter.LOOP_1_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")
        ' The bounds are decimal: 40..50 is 28h..32h, 30..40 on the next line is 1Eh..28h, and
        ' 29..37 after it is 1Dh..25h. These match the hex quoted in each message.
        CheckRegisterRange(Baxter.LOOP_1_KD, 40, 50, "normal range for PID_D is 28h to 32h")
        CheckRegisterRange(Baxter.LOOP_1_KI, 30, 40, "normal range for PID_I is 1Eh to 28h")
        CheckRegisterRange(Baxter.LOOP_1_KP, 29, 37, "normal range for PID_P is 1Dh to 25h")
        CheckRegisterRange(Baxter.LOOP_1_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")
        CheckRegisterRange(Baxter.LOOP_1_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")
        ' The message maps 10..14 onto 40mV..56mV, which works out to 4mV per count (10 × 4 = 40,
        ' 14 × 4 = 56).
        CheckRegisterRange(Baxter.LOOP_1_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")
        CheckRegisterRange(Baxter.LOOP_1_LL_BW, 6, 10, "normal range for load line BW is 6-A")
        CheckRegisterValue(Baxter.LOOP_1_LL_EN, 0, "disable load line")
        CheckRegisterValue(Baxter.LOOP_1_LOW_PBAL_EN, 1, "enable LSPBAL")
        CheckRegisterValue(Baxter.LOOP_1_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")
        ' The message maps 20..36 onto 5A..9A, which is 4 counts per amp (20 / 4 = 5, 36 / 4 = 9).
        CheckRegisterRange(Baxter.LOOP_1_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")
        CheckRegisterValue(Baxter.LOOP_1_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")
        CheckRegisterValue(Baxter.LOOP_1_P_ACTIVE_MIN, 0, "set min number of phases to 1")
        CheckRegisterValue(Baxter.LOOP_1_P_ACTIVE_PSI, 0, "set min number of phases in PS1 to 1")
        CheckRegisterValue(Baxter.LOOP_1_P_ACTIVE_REGISTER, 7, "always set to 7")
        CheckRegisterValue(Baxter.LOOP_1_PHASE_MULT, 0, "do not enable phase multiplication")
        ' The phase threshold and each phase delta accept either 0, to disable it, or a value from
        ' 4 to 7. The values 1 to 3 are the gap that gets flagged.
        CheckValueOrRange(Baxter.LOOP_1_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(Baxter.LOOP_1_PHASE2_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(Baxter.LOOP_1_PHASE3_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(Baxter.LOOP_1_PHASE4_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(Baxter.LOOP_1_PHASE5_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(Baxter.LOOP_1_PHASE6_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckRegisterValue(Baxter.LOOP_1_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")
        CheckRegisterValue(Baxter.LOOP_1_SLOW_IPH_MAX, 0, "disable slow OCP")
        CheckRegisterValue(Baxter.LOOP_1_SR_FAST, 0, "set to 10mV/uS")
        CheckRegisterValue(Baxter.LOOP_1_SR_SLOW, 0, "set to 0 for slow rate = 5mV/uS")
        CheckRegisterValue(Baxter.LOOP_1_SW_PERIOD_SKEW, 0, "do not skew phases")
        CheckRegisterValue(Baxter.LOOP_1_V_LIFT, 0, "no load line, set to 0")
        ' A range of 1 to 255 enforces "non-zero" as a range check, so a VBOOT of 0 falls below
        ' the lower bound.
        CheckRegisterRange(Baxter.LOOP_1_VBOOT, 1, 255, "Set to non-Zero value")
        CheckRegisterValue(Baxter.LOOP_1_VMAX, 10, "1.845V")

        ' Loop 2 is checked only when the part number is not IR3580 and LOOPS_CONFIGURATION is 8
        ' or more. For example, part IR3580 skips the block, another part with configuration 8
        ' runs it, and configuration 7 skips it. Because Or does not short-circuit, the register
        ' read runs even when the part-number test already decides the result.
        If Not (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR3580" Or GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Baxter.LOOPS_CONFIGURATION) < 8) Then
            CheckRegisterValue(Baxter.LOOP_2_AUTO_PS_MODE, 0, "disable auto DE mode")
            CheckRegisterValue(Baxter.LOOP_2_C, 0, "no load line, set to loop2 C to 0")
            CheckRegisterValue(Baxter.LOOP_2_C_COMP_OVP_EN, 1, "enable use of comparator for loop2 OVP")
            CheckRegisterValue(Baxter.LOOP_2_C_COMP_UVP_EN, 1, "enable use of comparator for loop2 output UVP")
            CheckRegisterValue(Baxter.LOOP_2_DB_DURATION, 0, "no load line, set to 0")
            CheckRegisterRange(Baxter.LOOP_2_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")
            CheckRegisterRange(Baxter.LOOP_2_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
            CheckRegisterValue(Baxter.LOOP_2_DE_X2, 0, "set to 0 ")
            CheckRegisterValue(Baxter.LOOP_2_DVID_BB_DELAY, 3, "set diode brake delay to 3")
            CheckRegisterValue(Baxter.LOOP_2_DVID_DELAY, 0, "always set to 0")
            CheckValueOrRange(Baxter.LOOP_2_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F")
            CheckRegisterValue(Baxter.LOOP_2_FC_D, 0, "no load line, set to 0")
            CheckRegisterRange(Baxter.LOOP_2_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")
            CheckRegisterValue(Baxter.LOOP_2_FC_P, 0, "no load line, set to 0")
            CheckRegisterRange(Baxter.LOOP_2_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
            CheckRegisterValue(Baxter.LOOP_2_FC_SLOPE_TH, 1, "Always set to 1")
            CheckRegisterValue(Baxter.LOOP_2_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")
            CheckRegisterValue(Baxter.LOOP_2_HSPB_ENABLE, 1, "enable HSPBAL")
            CheckRegisterValue(Baxter.LOOP_2_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")
            CheckRegisterValue(Baxter.LOOP_2_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")
            CheckRegisterRange(Baxter.LOOP_2_KD, 40, 50, "normal range for PID_D is 28h to 32h")
            CheckRegisterRange(Baxter.LOOP_2_KI, 30, 40, "normal range for PID_I is 1Eh to 28h")
            CheckRegisterRange(Baxter.LOOP_2_KP, 29, 37, "normal range for PID_P is 1Dh to 25h")
            CheckRegisterRange(Baxter.LOOP_2_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")
            CheckRegisterRange(Baxter.LOOP_2_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")
            CheckRegisterRange(Baxter.LOOP_2_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")
            CheckRegisterRange(Baxter.LOOP_2_LL_BW, 6, 10, "normal range for load line BW")
            CheckRegisterValue(Baxter.LOOP_2_LL_EN, 0, "disable load line")
            CheckRegisterValue(Baxter.LOOP_2_LOW_PBAL_EN, 1, "enable LSPBAL")
            CheckRegisterValue(Baxter.LOOP_2_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")
            CheckRegisterRange(Baxter.LOOP_2_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")
            CheckRegisterValue(Baxter.LOOP_2_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")
            CheckRegisterValue(Baxter.LOOP_2_PHASE_MULT, 0, "do not enable phase multiplication")
            CheckValueOrRange(Baxter.LOOP_2_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")
            CheckRegisterValue(Baxter.LOOP_2_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")
            CheckRegisterValue(Baxter.LOOP_2_SLOW_IPH_MAX, 0, "disable slow OCP")
            CheckRegisterValue(Baxter.LOOP_2_SR_FAST, 0, "set to 10mV/uS")
            CheckRegisterValue(Baxter.LOOP_2_SR_SLOW, 0, "set to 0 for slow rate = 5mV/uS")
            CheckRegisterValue(Baxter.LOOP_2_V_LIFT, 0, "no load line, set to 0")
            CheckRegisterRange(Baxter.LOOP_2_VBOOT, 1, 255, "Set to non-Zero value")
            CheckRegisterValue(Baxter.LOOP_2_VMAX, 10, "1.845V")
        End If

        ' Device-wide settings, checked regardless of part number or loop configuration.
        CheckRegisterValue(Baxter.MIN_PULSE_WIDTH, 1, "set min pulse width to 30nS")
        CheckRegisterValue(Baxter.OC_EN, 1, "enable over current fault")
        CheckRegisterValue(Baxter.OCP_CFP, 0, "do not enable OC on CFP pin")
        CheckRegisterValue(Baxter.OCP_MODE, 0, "shut down immediately")
        CheckRegisterValue(Baxter.OTP_EN, 1, "enable over temp fault")
        CheckRegisterValue(Baxter.OVP_THRESH, 7, "set OVP threshold to 400mV above VID")
        ' Over-temperature shutdown is a range, 20..30, which the message describes as degrees
        ' above the VR_HOT assertion point.
        CheckRegisterRange(Baxter.OVTP_THRESH, 20, 30, "normal range for over temp shutdown is 20C to 30C above VR_HOT")
        CheckRegisterValue(Baxter.PEC_MODE, 0, "automatic PEC mode")
        CheckRegisterValue(Baxter.PI_FAULT_EN, 1, "enable phase fault")
        ' The expected values are decimal: 82 and 73 are the 52h and 49h named in the messages.
        CheckRegisterValue(Baxter.PMBUS_MFR_ID_BYTE1, 82, "set to 52h") '52h
        CheckRegisterValue(Baxter.PMBUS_MFR_ID_BYTE2, 73, "set to 49h") '49h
        ' 22 decimal is the 16h noted at the end of the line.
        CheckRegisterValue(Baxter.PMBUS_TIMEOUT_VALUE, 22, "set timeout to 30mS") '16h
        CheckRegisterValue(Baxter.POPULATED_CHECK_NVM, 0, "do not check for unpopulated phases")
        CheckRegisterValue(Baxter.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "do not disable ISENSE in PS3")
        CheckRegisterValue(Baxter.PSI_PIN_MODE, 0, "set PSI to listen only") 'set to 0
        CheckRegisterValue(Baxter.READ_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(Baxter.READ_PROTECT_SECTION, 0, "do not set")
        CheckRegisterValue(Baxter.REDUCE_DVID_SPEED, 0, "0 = do not reduce speed")
        CheckRegisterValue(Baxter.RST_IS_NULL, 0, "Always set to 0")
        CheckRegisterValue(Baxter.SALERT_POLARITY, 0, "SM_ALERT# = open drain,active low")
        CheckRegisterValue(Baxter.SCALE_SPEED, 0, "always set to 0")
        CheckRegisterValue(Baxter.START_MIN_PULSE_WIDTH, 0, "set min start up width to 30nS")
        CheckRegisterValue(Baxter.SVI2_MODE, 0, "Set to 0 for PVID Mode") 'set to 0
        CheckRegisterValue(Baxter.SVID_PMBUS_VOUT_SEL, 0, "set to 0 for PVID GPU")

        CheckRegisterValue(Baxter.TELEMETRY_BW, 7, "set telemetry BW to 89Hz")
        ' The message maps 36..46 onto 100C..110C, so a count corresponds to the temperature minus
        ' 64 (36 + 64 = 100, 46 + 64 = 110).
        CheckRegisterRange(Baxter.TEMP_MAX, 36, 46, "normal range for VR_HOT assertion is 100C to 110C")
        CheckRegisterValue(Baxter.USR_PASSWORD_LSB, 0, "do not set")
        CheckRegisterValue(Baxter.USR_PASSWORD_MSB, 0, "do not set")
        CheckRegisterValue(Baxter.UVP_THRESH, 7, "set UVP threshold to 400mV below VID and LL droop")
        CheckRegisterValue(Baxter.V3_LOW_EN, 1, "enable 3.3V low fault")
        CheckRegisterValue(Baxter.VCPU_HIGH_EN, 1, "enable output OV fault")
        CheckRegisterValue(Baxter.VCPU_HIGH_RELEASE_EN, 1, "enable release of LS FET with OV low")
        CheckRegisterValue(Baxter.VCPU_LOW_EN, 1, "enable output UV fault")
        CheckRegisterValue(Baxter.VGD_EN_ATS, 0, "Always set to 0")
        CheckRegisterValue(Baxter.VIN1_HIGH_EN, 1, "enable input1 OV fault")
        CheckRegisterValue(Baxter.VIN1_LOW_EN, 1, "enable input1 UV fault")
        ' The message maps 144..168 onto 9V..10.5V, which is 16 counts per volt (144 / 16 = 9, 168
        ' / 16 = 10.5).
        CheckRegisterRange(Baxter.VIN1_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")
        ' On the same 16-counts-per-volt scale, 128..144 is 8V..9V. Each threshold is
        ' range-checked by its own call, so this call does not compare the off threshold with the
        ' on threshold.
        CheckRegisterRange(Baxter.VIN1_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")
        CheckRegisterValue(Baxter.VIN2_EN, 0, "disable loop2 VIN sense")
        CheckRegisterValue(Baxter.VIN2_HIGH_EN, 1, "enable input2 OV fault")
        CheckRegisterValue(Baxter.VIN2_LOW_EN, 1, "enable input2 UV fault")
        ' The loop 2 input thresholds use the same bounds and scale as the input 1 thresholds
        ' above.
        CheckRegisterRange(Baxter.VIN2_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")
        CheckRegisterRange(Baxter.VIN2_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")
        CheckRegisterValue(Baxter.VR_HOT_MODE, 0, "set VR_HOT assertion")
        CheckRegisterValue(Baxter.VR125_LOOP_2_ADDR_ACTIVE, 1, "enable loop2 address")
        CheckRegisterValue(Baxter.WRITE_PROTECT_FOREVER_OVERRIDE, 0, "do not set")
        CheckRegisterValue(Baxter.WRITE_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(Baxter.WRITE_PROTECT_SECTION, 0, "do not set")
    End Sub

    ''' <summary>
    ''' Flags loop 1 and loop 2 sharing one SVID local address. It adds two entries to the shared
    ''' list, one for each loop, and suggests "0" for loop 1 and "1" for loop 2 so the two addresses
    ''' differ.
    ''' </summary>
    Private Sub VR12IsSvidAddressEqual()

        Dim CheckerList As GlobalVariables.stCheckerList

        ' Both registers are read fresh from the selected device. If they differ, nothing is
        ' added.
        If GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Baxter.LOOP_1_SVID_LOCAL_ADDR) = _
        GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Baxter.LOOP_2_SVID_LOCAL_ADDR) Then

            ' Assigning Nothing resets every field of the structure to its default, so no field
            ' from an earlier entry carries into this one.
            CheckerList = Nothing
            CheckerList.Register = Baxter.LOOP_1_SVID_LOCAL_ADDR
            CheckerList.Value = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Baxter.LOOP_1_SVID_LOCAL_ADDR)
            ' NewValue and Value are separate fields: Value holds the current register reading and
            ' NewValue holds the suggested setting as a string.
            CheckerList.NewValue = "0"
            CheckerList.Explained = "Loop 1 SVID address is the same as loop 2"
            CheckerList.Warning = ""
            ' The entry is stored at index TotalCheckerList, and the count is then incremented so
            ' the next entry lands after it. The array must already be large enough, or this
            ' indexing throws.
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList) = CheckerList
            GlobalVariables.TotalCheckerList += 1

            ' The second entry is reset and built the same way, pointing at the loop 2 register
            ' with its own suggested value.
            CheckerList = Nothing
            CheckerList.Register = Baxter.LOOP_2_SVID_LOCAL_ADDR
            CheckerList.Value = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Baxter.LOOP_2_SVID_LOCAL_ADDR)
            CheckerList.NewValue = "1"
            CheckerList.Explained = "Loop 2 SVID address is the same as loop 1"
            CheckerList.Warning = ""
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList) = CheckerList
            GlobalVariables.TotalCheckerList += 1

        End If

    End Sub

    ''' <summary>
    ''' Flags addresses 0xE and 0xF on either loop, since the messages call these reserved for
    ''' broadcasting. The two loops are checked independently, so a device can get zero, one or two
    ''' entries from this routine.
    ''' </summary>
    Private Sub VR12IsSvidAddressEF()

        Dim CheckerList As GlobalVariables.stCheckerList
        Dim SvidAddress As Integer

        SvidAddress = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Baxter.LOOP_1_SVID_LOCAL_ADDR)

        ' Exactly two addresses are rejected. For example, 13 passes, 14 (&HE) is flagged, and 15
        ' (&HF) is flagged.
        If SvidAddress = &HE Or SvidAddress = &HF Then

            CheckerList = Nothing
            CheckerList.Register = Baxter.LOOP_1_SVID_LOCAL_ADDR
            CheckerList.Value = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Baxter.LOOP_1_SVID_LOCAL_ADDR)
            CheckerList.NewValue = "0"
            ' Hex turns 14 into "E", so the message reads "SVID address 0xE is reserved for
            ' broadcasting".
            CheckerList.Explained = "SVID address 0x" & Hex(SvidAddress) & " is reserved for broadcasting"
            CheckerList.Warning = ""
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList) = CheckerList
            GlobalVariables.TotalCheckerList += 1

        End If
        ' SvidAddress is reused for loop 2. The loop 1 result has already been written to the
        ' list, so overwriting the variable loses nothing.
        SvidAddress = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Baxter.LOOP_2_SVID_LOCAL_ADDR)


        If SvidAddress = &HE Or SvidAddress = &HF Then

            CheckerList = Nothing
            CheckerList.Register = Baxter.LOOP_2_SVID_LOCAL_ADDR
            CheckerList.Value = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Baxter.LOOP_2_SVID_LOCAL_ADDR)
            ' The suggestion for loop 2 is "1", which differs from the "0" suggested for loop 1.
            ' Accepting both suggestions therefore also avoids the equal-address case that
            ' VR12IsSvidAddressEqual flags.
            CheckerList.NewValue = "1"
            CheckerList.Explained = "SVID address 0x" & Hex(SvidAddress) & " is reserved for broadcasting"
            CheckerList.Warning = ""
            ' Same append-then-increment step as above, so the capacity of the shared array must
            ' allow for this entry as well.
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList) = CheckerList
            GlobalVariables.TotalCheckerList += 1

        End If


    End Sub

    ''' <summary>
    ''' Applies the same 0xE/0xF test as VR12IsSvidAddressEF, but to loop 1 only, adding at most one
    ''' entry.
    ''' </summary>
    Private Sub VR12IsLoop1SvidAddressEF()

        Dim CheckerList As GlobalVariables.stCheckerList
        Dim SvidAddress As Integer

        SvidAddress = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Baxter.LOOP_1_SVID_LOCAL_ADDR)

        If SvidAddress = &HE Or SvidAddress = &HF Then

            CheckerList = Nothing
            CheckerList.Register = Baxter.LOOP_1_SVID_LOCAL_ADDR
            CheckerList.Value = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Baxter.LOOP_1_SVID_LOCAL_ADDR)
            CheckerList.NewValue = "0"
            CheckerList.Explained = "SVID address 0x" & Hex(SvidAddress) & " is reserved for broadcasting"
            CheckerList.Warning = ""
            ' Uses the same shared array and counter as the other routines, so entries from all of
            ' them accumulate in the order the routines are called.
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList) = CheckerList
            GlobalVariables.TotalCheckerList += 1

        End If

    End Sub

    ''' <summary>
    ''' Compares four SVID noise-filtering registers against fixed recommended values. The registers
    ''' are checked one after another, and none of the checks depends on the others.
    ''' </summary>
    Private Sub CheckSvidNoiseUtility()

        CheckRegisterValue(Baxter.SVID_GLITCH_EATER_DEL, 1, "Recommended SVID_GLITCH_EATER_DEL value")
        CheckRegisterValue(Baxter.SVID_DEL_SKEW, 0, "Recommended SVID_DEL_SKEW value")
        CheckRegisterValue(Baxter.SVID_FILTER_CORNER, 1, "Recommended SVID_FILTER_CORNER value")
        CheckRegisterValue(Baxter.SVID_TCO_DELAY_MODE, 0, "Recommended SVID_TCO_DELAY_MODE value")

    End Sub

End Class
