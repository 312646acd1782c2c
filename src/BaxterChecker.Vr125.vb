' Walks the selected device's configuration through a fixed checklist of register expectations for
' VR12.5 operation. Each step names a register from BaxterRegisterList.Baxter and passes it to one
' of three helpers with a note explaining the expectation. CheckRegisterValue gets a single
' expected value, CheckRegisterRange gets a low and a high bound, and CheckValueOrRange gets a
' lone value plus a bound pair. Loop 1 settings come first, then a loop 2 block gated on the part
' number and the LOOPS_CONFIGURATION register, then chip-wide settings. The only state read
' directly is GlobalVariables.Device indexed by GlobalVariables.SelectedDeviceIndex, which must
' point at a valid device before this runs.
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class BaxterChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds no state of its own, and every outcome comes from the helper calls. A new rule is one
    ''' more call with the register, the expected numbers and a note giving their meaning. Calls are
    ''' grouped by loop and otherwise kept in roughly alphabetical register order.
    ''' </summary>
    Private Sub CheckVR125()
        ' The numbers are raw register field values, and the note text carries their meaning: here
        ' 1 stands for the 300uS hold-off.
        CheckRegisterValue(BaxterRegisterList.Baxter.ADD_DELAY_TO_I2C, 1, "add 300uS hold off to I2C ")
        CheckRegisterValue(BaxterRegisterList.Baxter.ALERT_ON_0V, 0, "always set to 0, do not alert on 0V")
        CheckRegisterValue(BaxterRegisterList.Baxter.ALERT_ON_SLEW_RATE_MODE, 1, "set alert on slew rate")
        ' APPLICATION_MODE, DEVICE_PERSONALITIES, INTERFACE_MODE, PAD_OUTPUT_MODE, SVI2_MODE and
        ' the EN_HALF_DRV_PAD fields are all expected at 0, which their notes tie to CPU or INTEL
        ' mode.
        CheckRegisterValue(BaxterRegisterList.Baxter.APPLICATION_MODE, 0, "Set to 0 for CPU Mode")
        CheckRegisterValue(BaxterRegisterList.Baxter.AUTO_ALERT, 0, "always set to 0")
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
        CheckRegisterValue(BaxterRegisterList.Baxter.EN_OVP_ON_DISABLE, 1, "enable output OVP with enable low")
        CheckRegisterValue(BaxterRegisterList.Baxter.ENABLE_SHORT_DETECT, 0, "always set to 0")
        CheckRegisterValue(BaxterRegisterList.Baxter.ENABLE_THRESH, 1, "set threshold to VTT level")
        CheckRegisterValue(BaxterRegisterList.Baxter.FIX_OVP_THRESH, 0, "set to 2.5V")
        CheckRegisterValue(BaxterRegisterList.Baxter.HYST_ENABLE, 1, "always enable hysterisis")
        CheckRegisterValue(BaxterRegisterList.Baxter.I2C_HIGH_SPEED_MODE, 0, "disable 1MHz I2C")
        CheckRegisterValue(BaxterRegisterList.Baxter.I2C_TAKE_ADDR_FROM_EXT, 1, "enable address offset with resistor")
        CheckRegisterValue(BaxterRegisterList.Baxter.INDIVIDUAL_MODE, 1, "shut down only the faulted loop")
        CheckRegisterValue(BaxterRegisterList.Baxter.INTERFACE_MODE, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_AUTO_PS_MODE, 1, "enable auto DE mode")
        ' The hex bounds follow the note: &HA to &H6A is 10 to 106 in decimal, the note's Ah to
        ' 6Ah.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_C, &HA, &H6A, "normal range for loop1 C is Ah to 6Ah")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_C_COMP_OVP_EN, 1, "enable use of comparator for loop1 OVP")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_C_COMP_UVP_EN, 1, "enable use of comparator for loop1 output UVP")
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_DB_DURATION, 0, 4, "Usual range for diode brake duration is 0 to 4")
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DE_X2, 0, "set to 0 ")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DVID_BB_DELAY, 3, "set diode brake delay to 3")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DVID_DELAY, 0, "always set to 0")
        ' After the register come three numbers: the lone value 0, which the note calls the
        ' disable setting, and the pair 10 and 15, which is A to F in hex as the note writes it.
        ' Loop 2 repeats this exact call.
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_FC_D, 0, 8, "normal range for ATA_D is 0-8")
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")
        ' Here the pair is 6 and 16, and 16 is 10h, so the decimal arguments match the note's
        ' 6-10h.
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_FC_P, 0, 6, 16, "0 will disable, normal range for ATA_P is 6-10h")
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_HSPB_ENABLE, 1, "enable HSPBAL")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")
        ' The three PID gains use hex pairs. KD &H28-&H32 is 40-50, KI &H1E-&H28 is 30-40, and KP
        ' &H1D-&H25 is 29-37 in decimal; loop 2 checks the same bounds.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KD, &H28, &H32, "normal range for PID_D is 28h to 32h")
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KI, &H1E, &H28, "normal range for PID_I is 1Eh to 28h")
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KP, &H1D, &H25, "normal range for PID_P is 1Dh to 25h")
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")
        ' The bounds agree with the note at 4 mV per count: &HA is 10 and 10 x 4 = 40 mV, while
        ' &HE is 14 and 14 x 4 = 56 mV.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_LE_TH, &HA, &HE, "normal error threshold range is 40mV to 56mV")
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_LL_BW, 6, 10, "normal range for load line BW is 6-A")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_LL_EN, 1, "enable load line")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_LOW_PBAL_EN, 1, "enable LSPBAL")
        ' &HF is 15 decimal; the note reads this code as the 480A ceiling, and loop 2 expects the
        ' same value.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_MAX_CURRENT_SUPPORT, &HF, "MAX loop current is 480A")
        ' &H14 to &H24 is 20 to 36, matching the note's 5A to 9A at 4 counts per amp (20 / 4 = 5,
        ' 36 / 4 = 9).
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_NI_THRESH, &H14, &H24, "normal range for negative current is threshold 5A to 9A")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")
        ' P_ACTIVE_MIN and P_ACTIVE_PSI both expect 0, which their notes equate with a minimum of
        ' one phase.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_P_ACTIVE_MIN, 0, "set min number of phases to 1")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_P_ACTIVE_PSI, 0, "set min number of phases in PS1 to 1")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_P_ACTIVE_REGISTER, 7, "always set to 7")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_PHASE_MULT, 0, "do not enable phase multiplication")
        ' PHASE1_THRESH and the five PHASEn_DELTA fields share one rule, 0 or the span 4 to 7.
        ' Loop 2 below checks only its PHASE1_THRESH.
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE2_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE3_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE4_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE5_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE6_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_SLOW_IPH_MAX, 0, "disable slow OCP")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_SR_FAST, 2, "set to 20mV/uS")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_SR_SLOW, 1, "set to 1 for slow rate = 5mV/uS")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_SW_PERIOD_SKEW, 0, "do not skew phases")
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_V_LIFT, 0, &HA, "Usual range for ATA_offset is 0 to A")
        ' Only loop 1 has a fixed VBOOT expectation, &H79 or 121 decimal. VR125_TRANSLATE and
        ' VR125_VBOOT_VALUE near the end are expected at 0, which their notes read as using this
        ' register.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_VBOOT, &H79, "loop1 vboot = 1.7V")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_VMAX, &HA, "3.6V")
        'If loop 2 is not enabled, don't check it's registers.
        If Not (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR3580" _
            Or GetRegisterValue(GlobalVariables.SelectedDeviceIndex, BaxterRegisterList.Baxter.LOOPS_CONFIGURATION) < 8) Then
            ' The loop 2 block runs only when the part number is not "IR3580" and
            ' LOOPS_CONFIGURATION reads 8 or more. A register value of 5 skips it, and so does
            ' part "IR3580" whatever the register holds. VB's Or does not short-circuit, so
            ' GetRegisterValue is called even when the part number already decides the outcome.
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_AUTO_PS_MODE, 1, "enable auto DE mode")
            ' Loop 2 is checked as a loop without load line. C, DB_DURATION, FC_D, FC_P, V_LIFT
            ' and LL_EN are pinned to 0 instead of the ranges or value 1 that loop 1 allows. A
            ' change to loop 2's load line would touch all of these together.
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
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_KD, &H28, &H32, "normal range for PID_D is 28h to 32h")
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_KI, &H1E, &H28, "normal range for PID_I is 1Eh to 28h")
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_KP, &H1D, &H25, "normal range for PID_P is 1Dh to 25h")
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_LE_TH, &HA, &HE, "normal error threshold range is 40mV to 56mV")
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_LL_BW, 6, 10, "normal range for load line BW")
            ' Loop 1 expects 1 here. This 0 goes with the zeroed load-line fields around it.
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_LL_EN, 0, "disable load line")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_LOW_PBAL_EN, 1, "enable LSPBAL")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_MAX_CURRENT_SUPPORT, &HF, "MAX loop current is 480A")
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_NI_THRESH, &H14, &H24, "normal range for negative current is threshold 5A to 9A")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_PHASE_MULT, 0, "do not enable phase multiplication")
            CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_2_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_SLOW_IPH_MAX, 0, "disable slow OCP")
            ' SR_FAST and SR_SLOW expect 0 for loop 2, where loop 1 expects 2 and 1, and the notes
            ' give correspondingly lower slew rates.
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_SR_FAST, 0, "set to 10mV/uS")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_SR_SLOW, 0, "set to 1 for slow rate = 2.5mV/uS")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_V_LIFT, 0, "no load line, set to 0")
            ' Loop 2 gets a VMAX check but no VBOOT check, unlike loop 1.
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_VMAX, &HA, "3.6V")
        End If
        ' From here every check runs for any device, so the VIN2 and VR125 loop-2 entries below
        ' are checked even when the loop 2 block was skipped.
        CheckRegisterValue(BaxterRegisterList.Baxter.MIN_PULSE_WIDTH, 1, "set min pulse width to 30nS")
        CheckRegisterValue(BaxterRegisterList.Baxter.OC_EN, 1, "enable over current fault")
        CheckRegisterValue(BaxterRegisterList.Baxter.OCP_CFP, 0, "do not enable OC on CFP pin")
        CheckRegisterValue(BaxterRegisterList.Baxter.OCP_MODE, 0, "shut down immediately")
        CheckRegisterValue(BaxterRegisterList.Baxter.OTP_EN, 1, "enable over temp fault")
        ' OVP_THRESH and UVP_THRESH further down both expect 7, which their notes read as 400mV
        ' above or below VID.
        CheckRegisterValue(BaxterRegisterList.Baxter.OVP_THRESH, 7, "set OVP threshold to 400mV above VID")
        ' The decimal bounds 20 to 30 (&H14 to &H1E) map one-to-one to the note's 20C to 30C above
        ' VR_HOT.
        CheckRegisterRange(BaxterRegisterList.Baxter.OVTP_THRESH, &H14, &H1E, "normal range for over temp shutdown is 20C to 30C above VR_HOT")
        CheckRegisterValue(BaxterRegisterList.Baxter.PAD_OUTPUT_MODE, 0, "set to 0 for INTEL Mode")
        CheckRegisterValue(BaxterRegisterList.Baxter.PEC_MODE, 0, "automatic PEC mode")
        CheckRegisterValue(BaxterRegisterList.Baxter.PI_FAULT_EN, 1, "enable phase fault")
        ' The two manufacturer ID bytes are checked as separate registers, and each must hold its
        ' exact value.
        CheckRegisterValue(BaxterRegisterList.Baxter.PMBUS_MFR_ID_BYTE1, &H52, "set to 52h")
        CheckRegisterValue(BaxterRegisterList.Baxter.PMBUS_MFR_ID_BYTE2, &H49, "set to 49h")
        ' &H16 is 22 decimal while the note gives 30mS, so the stored code is not the millisecond
        ' count itself.
        CheckRegisterValue(BaxterRegisterList.Baxter.PMBUS_TIMEOUT_VALUE, &H16, "set timeout to 30mS")
        CheckRegisterValue(BaxterRegisterList.Baxter.POPULATED_CHECK_NVM, 0, "do not check for unpopulated phases")
        CheckRegisterValue(BaxterRegisterList.Baxter.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "do not disable ISENSE in PS3")
        CheckRegisterValue(BaxterRegisterList.Baxter.PS4_DVID_OR_DECAY, 1, "decay to 0V on PS4 command")
        CheckRegisterValue(BaxterRegisterList.Baxter.PS4_ENABLE, 1, "enable PS4 response")
        CheckRegisterValue(BaxterRegisterList.Baxter.PSI_PIN_MODE, 0, "set PSI to listen only")
        CheckRegisterValue(BaxterRegisterList.Baxter.READ_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(BaxterRegisterList.Baxter.READ_PROTECT_SECTION, 0, "do not set")
        CheckRegisterValue(BaxterRegisterList.Baxter.REDUCE_DVID_SPEED, 0, "0 = do not reduce speed")
        CheckRegisterValue(BaxterRegisterList.Baxter.RST_IS_NULL, 0, "Always set to 0")
        CheckRegisterValue(BaxterRegisterList.Baxter.SALERT_POLARITY, 0, "SM_ALERT# = open drain,active low")
        CheckRegisterValue(BaxterRegisterList.Baxter.SCALE_SPEED, 0, "always set to 0")
        CheckRegisterValue(BaxterRegisterList.Baxter.SECOND_ENABLE_FROM_PIN, 0, "disable 2nd enable pin")
        CheckRegisterValue(BaxterRegisterList.Baxter.SECOND_ENABLE_PIN_SELECT, 1, "disable 2nd enable pin")
        CheckRegisterValue(BaxterRegisterList.Baxter.SLOW_END_DVID_ENABLE, 1, "set to enable slow DVID ")
        CheckRegisterValue(BaxterRegisterList.Baxter.START_MIN_PULSE_WIDTH, 0, "set min start up width to 30nS")
        CheckRegisterValue(BaxterRegisterList.Baxter.SVI2_MODE, 0, "always set to 0 in INTEL MODE")
        CheckRegisterValue(BaxterRegisterList.Baxter.SVID_BW, 1, "set SVID BW to 1KHz")
        CheckRegisterValue(BaxterRegisterList.Baxter.SVID_PMBUS_VOUT_SEL, 0, "set to 0 for CPU mode")
        CheckRegisterValue(BaxterRegisterList.Baxter.SVID_POWER_STATE_READ_MODE, 1, "set PS read mode CPU commanded value")
        CheckRegisterValue(BaxterRegisterList.Baxter.TELEMETRY_BW, 7, "set telemetry BW to 89Hz")
        ' &H24 to &H2E is 36 to 46 decimal against the note's 100C to 110C, a constant offset of
        ' 64 between count and degrees.
        CheckRegisterRange(BaxterRegisterList.Baxter.TEMP_MAX, &H24, &H2E, "normal range for VR_HOT assertion is 100C to 110C")
        CheckRegisterValue(BaxterRegisterList.Baxter.TIMEOUT_VALUE, 6, "set to default of 6 always")
        ' Both password halves are expected at 0, as are the read and write protection fields.
        ' Their notes mark all of them as left unset.
        CheckRegisterValue(BaxterRegisterList.Baxter.USR_PASSWORD_LSB, 0, "do not set")
        CheckRegisterValue(BaxterRegisterList.Baxter.USR_PASSWORD_MSB, 0, "do not set")
        CheckRegisterValue(BaxterRegisterList.Baxter.UVP_THRESH, 7, "set UVP threshold to 400mV below VID and LL droop")
        CheckRegisterValue(BaxterRegisterList.Baxter.V3_LOW_EN, 1, "enable 3.3V low fault")
        CheckRegisterValue(BaxterRegisterList.Baxter.VCPU_HIGH_EN, 1, "enable output OV fault")
        CheckRegisterValue(BaxterRegisterList.Baxter.VCPU_HIGH_RELEASE_EN, 1, "enable release of LS FET with OV low")
        CheckRegisterValue(BaxterRegisterList.Baxter.VCPU_LOW_EN, 1, "enable output UV fault")
        CheckRegisterValue(BaxterRegisterList.Baxter.VGD_EN_ATS, 0, "Always set to 0")
        CheckRegisterValue(BaxterRegisterList.Baxter.VIN1_HIGH_EN, 1, "enable input1 OV fault")
        CheckRegisterValue(BaxterRegisterList.Baxter.VIN1_LOW_EN, 1, "enable input1 UV fault")
        ' The bounds line up with the note at 16 counts per volt: 144 / 16 = 9V and 168 / 16 =
        ' 10.5V.
        CheckRegisterRange(BaxterRegisterList.Baxter.VIN1_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")
        ' At the same scale 128 is 8V and 144 is 9V. The 1V gap the note asks for is 16 counts
        ' below VIN1_UV_HTH.
        CheckRegisterRange(BaxterRegisterList.Baxter.VIN1_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")
        ' VIN2_EN expects 0, yet the VIN2 high and low enables and thresholds below are still
        ' checked with the same numbers as VIN1.
        CheckRegisterValue(BaxterRegisterList.Baxter.VIN2_EN, 0, "disable loop2 VIN sense")
        CheckRegisterValue(BaxterRegisterList.Baxter.VIN2_HIGH_EN, 1, "enable input2 OV fault")
        CheckRegisterValue(BaxterRegisterList.Baxter.VIN2_LOW_EN, 1, "enable input2 UV fault")
        CheckRegisterRange(BaxterRegisterList.Baxter.VIN2_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")
        CheckRegisterRange(BaxterRegisterList.Baxter.VIN2_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")
        CheckRegisterValue(BaxterRegisterList.Baxter.VR_HOT_MODE, 0, "set VR_HOT assertion")
        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_ALERT_ON_STARTUP, 1, "set to alert on start up")
        ' These VR125 fields expect loop 2 left enabled and addressed, independent of the
        ' conditional block above.
        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_DISABLE_SECOND_LOOP, 0, "do not disable loop2")
        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_LOOP_2_ADDR_ACTIVE, 1, "enable loop2 address")
        ' VR125_MODE_NVM at 1 and VR126_MODE at 0 together select VR12.5, per their notes.
        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_MODE_NVM, 1, "set to 1 to enable VR12.5")
        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_TRANSLATE, 0, "use VBOOT register")
        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_VBOOT_VALUE, 0, "use VBOOT register")
        CheckRegisterValue(BaxterRegisterList.Baxter.VR126_MODE, 0, "do not set VR12.6")
        ' The write-protect fields close the checklist and, like the read-protect fields, are all
        ' expected at 0.
        CheckRegisterValue(BaxterRegisterList.Baxter.WRITE_PROTECT_FOREVER_OVERRIDE, 0, "do not set")
        CheckRegisterValue(BaxterRegisterList.Baxter.WRITE_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(BaxterRegisterList.Baxter.WRITE_PROTECT_SECTION, 0, "do not set")
    End Sub
End Class
