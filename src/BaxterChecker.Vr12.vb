Option Explicit On
Imports ElviNex.RegisterListModule
Imports ElviNex.UsbCommandModule
Imports ElviNex.BaxterRegisterList
Imports ElviNex.GlobalVariables
Partial Public Class BaxterChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks every configuration register against the CPU-mode profile. CheckRegisterValue takes
    ''' one expected value. CheckRegisterRange takes a lower and an upper bound. CheckValueOrRange
    ''' takes one accepted value followed by a lower and an upper bound. The last argument of each
    ''' call is the note reported when the register deviates.
    ''' </summary>
    Private Sub CheckVR12()
        CheckRegisterValue(Baxter.ADD_DELAY_TO_I2C, 1, "add 300uS hold off to I2C ")
        CheckRegisterValue(Baxter.ALERT_ON_0V, 0, "always set to 0, do not alert on 0V")                                ' Alert on 0 V - module 11
        CheckRegisterValue(Baxter.ALERT_ON_SLEW_RATE_MODE, 1, "set alert on slew rate")                                 ' Alert on slew rate - module 11
        ' APPLICATION_MODE, DEVICE_PERSONALITIES, INTERFACE_MODE, PAD_OUTPUT_MODE, SVI2_MODE and
        ' SVID_PMBUS_VOUT_SEL all expect 0 for the CPU/Intel profile. Change them as a group if
        ' the profile changes.
        CheckRegisterValue(Baxter.APPLICATION_MODE, 0, "Set to 0 for CPU Mode")                        ' Set application mode - module 9
        CheckRegisterValue(Baxter.AUTO_ALERT, 0, "always set to 0")                                                     ' Auto alert
        CheckRegisterValue(Baxter.AVP_EN_4UVP_LOOP_1, 0, "exclude load line droop from UVP threshold")                  ' don't incl. AVP in UVP calc - module 11
        CheckRegisterValue(Baxter.AVP_EN_4UVP_LOOP_2, 0, "exclude load line droop from UVP threshold")                  ' don't incl. AVP in UVP calc - module 11

        CheckRegisterValue(Baxter.CFP_EN, 0, "0 = do not enable CFP")                                                   ' Enable charger pole
        CheckRegisterValue(Baxter.CHIP_ENABLE_POLARITY, 0, "set chip enable polarity to active high")                   ' Chip enable polarity - module 13
        CheckRegisterValue(Baxter.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "set to enable gamer VID clear")                      ' Clear active gamer time at 0V
        CheckRegisterValue(Baxter.COMP_PWR_DN_DISABLE, 1, "do not disable VSEN comparator in PS3")                      ' Disable comparator power down - module 15
        CheckRegisterValue(Baxter.CURRENT_LIMITING_EN, 0, "always set to 0")                                            ' Current limiting enable
        CheckRegisterValue(Baxter.DECAY_ALERT_MODE, 1, "set to alert on decay")                                         ' Decay alert - module 11
        CheckRegisterValue(Baxter.DECAY_DELAY, 0, "always set to 0")                                                    ' Decay delay
        CheckRegisterValue(Baxter.DECAY_ERROR_CHECK_MODE, 0, "always set to 0")                                         ' Decay error check mode
        CheckRegisterValue(Baxter.DEVICE_PERSONALITIES, 0, "Set to 0 for INTEL Mode")                                   ' Personality mode - module 2
        CheckRegisterValue(Baxter.DIG_REG_CLAMP_DISABLE, 0, "set to 0 to enable clamp")                                 ' Disable dig. reg. clamp
        CheckRegisterValue(Baxter.DIS_SM_ALERT, 0, "enable SM_ALERT# pin")                                              ' Disable SM_ALERT# pin
        CheckRegisterValue(Baxter.DISABLE_PS_IN_DVID, 1, "disable response to PS change during DVID")                   ' Disable PS in DVID - module 3
        CheckRegisterValue(Baxter.DISABLE_VCPU_HIGH_WITH_NO_VIN, 0, "enable OVP with VIN below UVLO on threshold")      ' OVP_WITH_NO_VIN - module 6
        CheckRegisterValue(Baxter.DISABLE_VCPU_LOW_ON_START_UP, 0, "enable output UVP at start up")                     ' Disable UVP during soft start - module 11
        CheckRegisterValue(Baxter.DONT_STOP_DAC, 1, "always set to 1")                                                  ' Don't stop DAC
        CheckRegisterValue(Baxter.DRIVER_FAULT_EN, 0, "do not enable driver fault")                                     ' Driver fault enable
        CheckRegisterValue(Baxter.DVID_ALERT_MODE, 1, "set alert on DAC not VOUT")                                      ' DVID Alert Mode: alert on DAC (0) or VOUT(1) - module 11

        CheckRegisterValue(Baxter.EN_COMP_FULL_BIAS, 0, "Always set to 0")                                              ' Enable full comparator bias
        ' All three half-drive pad bits expect 0 in this profile.
        CheckRegisterValue(Baxter.EN_HALF_DRV_PAD_1, 0, "always set to 0 in INTEL MODE")                                ' Enable half drive (loop 1, 5a) - module 14
        CheckRegisterValue(Baxter.EN_HALF_DRV_PAD_2, 0, "always set to 0 in INTEL MODE")                                ' Enable half drive (loop 1, 5b) - module 14
        CheckRegisterValue(Baxter.EN_HALF_DRV_PAD_3, 0, "always set to 0 in INTEL MODE")                                ' Enable half drive (loop4, 5a) - module 14
        CheckRegisterValue(Baxter.EN_OVP_ON_DISABLE, 1, "enable output OVP with enable low")                            ' Enable OVP with T_off - module 11
        CheckRegisterValue(Baxter.ENABLE_SHORT_DETECT, 0, "always set to 0")                                            ' Enable short detection - module
        CheckRegisterValue(Baxter.ENABLE_THRESH, 1, "set threshold to VTT level")                                       ' Enable threshold

        CheckRegisterValue(Baxter.FIX_OVP_THRESH, 1, "set to 1.2V")                                                     ' Fix OVP threshold (0 = VID, 1 = 1.2V)
        CheckRegisterValue(Baxter.HYST_ENABLE, 1, "always enable hysterisis")                                           ' Line regulation fix

        CheckRegisterValue(Baxter.I2C_HIGH_SPEED_MODE, 0, "disable 1MHz I2C")                                           ' I2C high speed mode - module 10
        CheckRegisterValue(Baxter.I2C_TAKE_ADDR_FROM_EXT, 1, "enable address offset with resistor")                     ' I2C take address from EXT_VCC - module 10
        CheckRegisterValue(Baxter.INDIVIDUAL_MODE, 1, "shut down only the faulted loop")                                ' Individual turn off during fault - module 7
        CheckRegisterValue(Baxter.INTERFACE_MODE, 0, "always set to 0 in INTEL MODE")                                   ' INTERFACE_MODE (0 = PMBus, 1 = SVID) - module 1

        CheckRegisterValue(Baxter.LOOP_1_AUTO_PS_MODE, 1, "enable auto DE mode")                                        ' DE Auto (Loop1) - module 14
        ' Bounds are written in decimal while the note quotes hex: 10 = Ah and 106 = 6Ah. Change
        ' both together so the report stays consistent with the check.
        CheckRegisterRange(Baxter.LOOP_1_C, 10, 106, "normal range for loop1 C is Ah to 6Ah")                           ' Loop 1 C register - module 6
        CheckRegisterValue(Baxter.LOOP_1_C_COMP_OVP_EN, 1, "enable use of comparator for loop1 OVP")                    ' Loop 1 comparator enable for OVP - module 15
        CheckRegisterValue(Baxter.LOOP_1_C_COMP_UVP_EN, 1, "enable use of comparator for loop1 output UVP")             ' Loop 1 comparator enable for UVP - module 15
        CheckRegisterRange(Baxter.LOOP_1_DB_DURATION, 0, 4, "Usual range for diode brake duration is 0 to 4")           ' DB Duration - module 14
        CheckRegisterRange(Baxter.LOOP_1_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")                      ' DE PW (Loop1) - module 14
        CheckRegisterRange(Baxter.LOOP_1_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")                    ' DE threshold (Loop1) - module 14
        CheckRegisterValue(Baxter.LOOP_1_DE_X2, 0, "set to 0 ")                                                         ' DE X2 (Loop1) - module 14
        CheckRegisterValue(Baxter.LOOP_1_DVID_BB_DELAY, 3, "set diode brake delay to 3")                                ' DVID brake before DE (Loop 1) - module 13
        CheckRegisterValue(Baxter.LOOP_1_DVID_DELAY, 0, "always set to 0")                                              ' DVID delay (Loop1) - module 13

        ' 0 is accepted as the disabled setting. Otherwise 10 to 15 (Ah to Fh) is the normal band.
        CheckValueOrRange(Baxter.LOOP_1_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F") ' Error threshold (Loop1) - module 19
        CheckRegisterRange(Baxter.LOOP_1_FC_D, 0, 8, "normal range for ATA_D is 0-8")                                   ' FC D (Loop1) - module 19
        CheckRegisterRange(Baxter.LOOP_1_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")        ' FC Hth (Loop1) - module 19
        ' 0 disables ATA_P. Otherwise the range is 6 to 16, and 16 = 10h as quoted in the note.
        CheckValueOrRange(Baxter.LOOP_1_FC_P, 0, 6, 16, "0 will disable, normal range for ATA_P is 6-10h")              ' FC P (Loop1) - module 19
        CheckRegisterRange(Baxter.LOOP_1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")                            ' FC Shape (Loop1) - module 19
        CheckRegisterValue(Baxter.LOOP_1_FC_SLOPE_TH, 1, "Always set to 1")                                             ' Slope threshold (Loop1)
        CheckRegisterValue(Baxter.LOOP_1_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")                            ' Enforce Minimum Toff (Loop 1)
        CheckRegisterValue(Baxter.LOOP_1_HSPB_ENABLE, 1, "enable HSPBAL")                                               ' HSPBAL enable - module 17
        CheckRegisterValue(Baxter.LOOP_1_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")                         ' Frequency threshold to operate HSPBAL - module 17
        CheckRegisterValue(Baxter.LOOP_1_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")                              ' HSPBAL error threshold - module 17

        ' 40 = 28h and 50 = 32h, as quoted in the note.
        CheckRegisterRange(Baxter.LOOP_1_KD, 40, 50, "normal range for PID_D is 28h to 32h")                            ' PID_D (Loop1) - module 18
        CheckRegisterRange(Baxter.LOOP_1_KI, 30, 40, "normal range for PID_I is 1Eh to 28h")                            ' PID_I (Loop1) - module 18       
        ' 29 = 1Dh and 37 = 25h, as quoted in the note.
        CheckRegisterRange(Baxter.LOOP_1_KP, 29, 37, "normal range for PID_P is 1Dh to 25h")                            ' PID_P (Loop1) - module 18
        CheckRegisterRange(Baxter.LOOP_1_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")                           ' PID_pole 1 (Loop1) - module 18
        ' 3 = 3h and 10 = Ah, as quoted in the note.
        CheckRegisterRange(Baxter.LOOP_1_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")                          ' PID_pole 2 (Loop1) - module 18

        ' Per the note, one count is 4 mV: 10 × 4 = 40 mV and 14 × 4 = 56 mV.
        CheckRegisterRange(Baxter.LOOP_1_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")                 ' Load line error threshold (Loop1) - module 7
        ' 6 to 10 is 6h to Ah in the note's hex.
        CheckRegisterRange(Baxter.LOOP_1_LL_BW, 6, 10, "normal range for load line BW is 6-A")                          ' Load line BW (Loop 1) - module 8
        CheckRegisterValue(Baxter.LOOP_1_LL_EN, 1, "enable load line")                                                  ' Load line enable (Loop 1) - module 4
        CheckRegisterValue(Baxter.LOOP_1_LOW_PBAL_EN, 1, "enable LSPBAL")                                               ' LSPBAL (Loop 1) - module 17

        CheckRegisterValue(Baxter.LOOP_1_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")                           ' Max loop current support (Loop 1) - module 8
        ' Per the note, one count is 0.25 A: 20 × 0.25 = 5 A and 36 × 0.25 = 9 A.
        CheckRegisterRange(Baxter.LOOP_1_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")  ' Ni_threshold (Loop 1) - module 17

        CheckRegisterValue(Baxter.LOOP_1_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")                    ' Off time adjustment (loop 1) - module 13

        ' Per the note, an expected 0 here stands for one phase. The PS1 minimum on the next line
        ' follows the same rule.
        CheckRegisterValue(Baxter.LOOP_1_P_ACTIVE_MIN, 0, "set min number of phases to 1")                              ' Min active phases (Loop 1) - module 4
        CheckRegisterValue(Baxter.LOOP_1_P_ACTIVE_PSI, 0, "set min number of phases in PS1 to 1")                       ' Min active phases in PSI (Loop 1) - module 4
        CheckRegisterValue(Baxter.LOOP_1_P_ACTIVE_REGISTER, 7, "always set to 7")                                       ' Active phase register (Loop 1) - module 2
        CheckRegisterValue(Baxter.LOOP_1_PHASE_MULT, 0, "do not enable phase multiplication")                           ' Phase X2 mode (loop1) - module 5
        ' 0 disables the threshold; the note otherwise calls for 4 to 7. Values 1 to 3 match
        ' neither the accepted value nor the band. The same rule applies to each delta below.
        CheckValueOrRange(Baxter.LOOP_1_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")                           ' Phase 1 thresh (Loop 1)
        CheckValueOrRange(Baxter.LOOP_1_PHASE2_DELTA, 0, 4, 7, "disable or set from 4 to 7")                            ' Phase 2 delta (Loop 1)
        CheckValueOrRange(Baxter.LOOP_1_PHASE3_DELTA, 0, 4, 7, "disable or set from 4 to 7")                            ' Phase 3 delta (Loop 1)
        CheckValueOrRange(Baxter.LOOP_1_PHASE4_DELTA, 0, 4, 7, "disable or set from 4 to 7")                            ' Phase 4 delta (Loop 1)
        CheckValueOrRange(Baxter.LOOP_1_PHASE5_DELTA, 0, 4, 7, "disable or set from 4 to 7")                            ' Phase 5 delta (Loop 1)
        CheckValueOrRange(Baxter.LOOP_1_PHASE6_DELTA, 0, 4, 7, "disable or set from 4 to 7")                            ' Phase 6 delta (Loop 1)

        CheckRegisterValue(Baxter.LOOP_1_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")              ' PWM Enable (Loop 1)

        ' Both loops expect SLOW_IPH_MAX at 0. OC_EN and OCP_MODE further down complete the
        ' over-current profile.
        CheckRegisterValue(Baxter.LOOP_1_SLOW_IPH_MAX, 0, "disable slow OCP")                                           ' Loop 1 fast OCP - module 16
        CheckRegisterValue(Baxter.LOOP_1_SR_FAST, 2, "set to 20mV/uS")                                                  ' loop1 Slew rate fast - module 6
        CheckRegisterValue(Baxter.LOOP_1_SR_SLOW, 1, "set to 1 for slow rate = 5mV/uS")                                 ' loop1 Slew rate slow - module 6
        CheckRegisterValue(Baxter.LOOP_1_SW_PERIOD_SKEW, 0, "do not skew phases")                                       ' phase skew enable (loop1) - module 4

        ' 10 = Ah, the upper end quoted in the note.
        CheckRegisterRange(Baxter.LOOP_1_V_LIFT, 0, 10, "Usual range for ATA_offset is 0 to A")                         ' Voltage ATA_offset (Loop 1) - module 19
        CheckRegisterValue(Baxter.LOOP_1_VBOOT, 0, "loop1 vboot = 0V")                                                  ' Loop 1 VBOOT - module 2
        ' Both loops expect the same VMAX code, 10, which the note gives as 1.845 V.
        CheckRegisterValue(Baxter.LOOP_1_VMAX, 10, "1.845V")                                             ' Maximum VID value (Loop 1) - module 1

        'skip loop 2 if IR3580
        If Device(SelectedDeviceIndex).PartNumber = "IR3580" Or GetRegisterValue(SelectedDeviceIndex, Baxter.LOOPS_CONFIGURATION) < 8 Then
        Else
            ' This block runs only when the part is not IR3580 and LOOPS_CONFIGURATION reads 8 or
            ' more. With the If branch empty, every loop 2 check sits in this Else. VB's Or does
            ' not short-circuit, so LOOPS_CONFIGURATION is read even when the part number is
            ' IR3580.
            CheckRegisterValue(Baxter.LOOP_2_AUTO_PS_MODE, 1, "enable auto DE mode")                                    ' DE Auto (Loop2) - module 14
            ' Loop 2 is expected to run without a load line (LOOP_2_LL_EN must be 0 below). So C,
            ' DB_DURATION, FC_D, FC_P and V_LIFT are checked as an exact 0 here, where loop 1
            ' checks ranges for the same registers.
            CheckRegisterValue(Baxter.LOOP_2_C, 0, "no load line, set to loop2 C to 0")                                 ' Loop 2 C register - module 6
            CheckRegisterValue(Baxter.LOOP_2_C_COMP_OVP_EN, 1, "enable use of comparator for loop2 OVP")                ' Loop 2 comparator enable for OVP - module 15
            CheckRegisterValue(Baxter.LOOP_2_C_COMP_UVP_EN, 1, "enable use of comparator for loop2 output UVP")         ' Loop 2 comparator enable for UVP - module 15

            CheckRegisterValue(Baxter.LOOP_2_DB_DURATION, 0, "no load line, set to 0")                                  ' DB Duration (Loop 2) - module 14
            CheckRegisterRange(Baxter.LOOP_2_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")                  ' DE PW (Loop2) - module 14
            CheckRegisterRange(Baxter.LOOP_2_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")                ' DE threshold (Loop2) - module 14
            CheckRegisterValue(Baxter.LOOP_2_DE_X2, 0, "set to 0 ")                                                     ' DE X2 (Loop2) - module 14
            CheckRegisterValue(Baxter.LOOP_2_DVID_BB_DELAY, 3, "set diode brake delay to 3")                            ' DVID brake before DE (Loop 2) - module 13
            CheckRegisterValue(Baxter.LOOP_2_DVID_DELAY, 0, "always set to 0")                                          ' DVID delay (Loop2) - module 13

            CheckValueOrRange(Baxter.LOOP_2_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F") ' Error threshold (Loop2) - module 19
            CheckRegisterValue(Baxter.LOOP_2_FC_D, 0, "no load line, set to 0")                                         ' FC D (Loop2) - module 19
            CheckRegisterRange(Baxter.LOOP_2_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")    ' FC Hth (Loop2) - module 19
            CheckRegisterValue(Baxter.LOOP_2_FC_P, 0, "no load line, set to 0")                                         ' FC P (Loop2) - module 19
            CheckRegisterRange(Baxter.LOOP_2_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")                        ' FC Shape (Loop2) - module 19
            CheckRegisterValue(Baxter.LOOP_2_FC_SLOPE_TH, 1, "Always set to 1")                                         ' Slope threshold (Loop2)
            CheckRegisterValue(Baxter.LOOP_2_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")                        ' Enforce Minimum Toff (Loop 2)

            CheckRegisterValue(Baxter.LOOP_2_HSPB_ENABLE, 1, "enable HSPBAL")                                           ' HSPBAL enable - module 17
            CheckRegisterValue(Baxter.LOOP_2_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")                     ' Frequency threshold to operate HSPBAL - module 17
            CheckRegisterValue(Baxter.LOOP_2_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")                          ' HSPBAL error threshold - module 17

            CheckRegisterRange(Baxter.LOOP_2_KD, 40, 50, "normal range for PID_D is 28h to 32h")                        ' PID_D (Loop2) - module 18
            ' 30 = 1Eh and 40 = 28h, as quoted in the note.
            CheckRegisterRange(Baxter.LOOP_2_KI, 30, 40, "normal range for PID_I is 1Eh to 28h")                        ' PID_I (Loop2) - module 18       
            CheckRegisterRange(Baxter.LOOP_2_KP, 29, 37, "normal range for PID_P is 1Dh to 25h")                        ' PID_P (Loop2) - module 18
            CheckRegisterRange(Baxter.LOOP_2_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")                       ' PID_pole 1 (Loop2) - module 18
            CheckRegisterRange(Baxter.LOOP_2_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")                      ' PID_pole 2 (Loop2) - module 18

            CheckRegisterRange(Baxter.LOOP_2_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")             ' Load line error threshold (Loop2) - module 7
            CheckRegisterRange(Baxter.LOOP_2_LL_BW, 6, 10, "normal range for load line BW")                             ' Load line BW (Loop 2) - module 8
            ' LL_EN 0 is the expected value that the exact-zero load-line checks above rely on.
            CheckRegisterValue(Baxter.LOOP_2_LL_EN, 0, "disable load line")                                             ' Load line enable (Loop 2) - module 4
            CheckRegisterValue(Baxter.LOOP_2_LOW_PBAL_EN, 1, "enable LSPBAL")                                           ' LSPBAL (Loop 2) - module 17

            CheckRegisterValue(Baxter.LOOP_2_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")                       ' Max loop current support (Loop 2) - module 8
            CheckRegisterRange(Baxter.LOOP_2_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A") ' Ni_threshold (Loop 2) - module 17

            CheckRegisterValue(Baxter.LOOP_2_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")                ' Off time adjustment (loop 2) - module 13
            CheckRegisterValue(Baxter.LOOP_2_PHASE_MULT, 0, "do not enable phase multiplication")                       ' Phase X2 mode (loop 2) - module 5

            CheckValueOrRange(Baxter.LOOP_2_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")                       ' Phase 1 thresh (Loop 2)

            CheckRegisterValue(Baxter.LOOP_2_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")          ' PWM Enable (Loop 2)

            CheckRegisterValue(Baxter.LOOP_2_SLOW_IPH_MAX, 0, "disable slow OCP")                                       ' Loop 2 fast OCP - module 16
            ' Loop 2 expects different slew codes from loop 1, which expects 2 and 1. Per the
            ' notes, fast 0 here is 10 mV/µs, against 20 mV/µs on loop 1.
            CheckRegisterValue(Baxter.LOOP_2_SR_FAST, 0, "set to 10mV/uS")                                              ' loop2 Slew rate fast - module 6
            CheckRegisterValue(Baxter.LOOP_2_SR_SLOW, 0, "set to 1 for slow rate = 2.5mV/uS")                           ' loop2 Slew rate slow - module 6

            CheckRegisterValue(Baxter.LOOP_2_V_LIFT, 0, "no load line, set to 0")                                       ' Voltage ATA_offset (Loop 2) - module 19
            ' Per the note, 161 is the code for a 1.05 V boot voltage on loop 2. Loop 1 expects
            ' VBOOT 0, which the note gives as 0 V.
            CheckRegisterValue(Baxter.LOOP_2_VBOOT, 161, "loop2 vboot = 1.05V")                                         ' Loop 2 VBOOT - module 2
            CheckRegisterValue(Baxter.LOOP_2_VMAX, 10, "1.845V")                                             ' Maximum VID value (Loop 2) - module 1
        End If

        CheckRegisterValue(Baxter.MIN_PULSE_WIDTH, 1, "set min pulse width to 30nS")                                    ' Min. pulse width, module 13
        CheckRegisterValue(Baxter.OC_EN, 1, "enable over current fault")                                                ' Over-current enable - module 16
        CheckRegisterValue(Baxter.OCP_CFP, 0, "do not enable OC on CFP pin")                                            ' OCP enabled for CFP pin - module 16
        CheckRegisterValue(Baxter.OCP_MODE, 0, "shut down immediately")                                                 ' OCP mode (0 = immediate, 1 = ITH debounce) - module 16
        CheckRegisterValue(Baxter.OTP_EN, 1, "enable over temp fault")                                                  ' OTP enable
        CheckRegisterValue(Baxter.OVP_THRESH, 7, "set OVP threshold to 400mV above VID")                                ' OVP Threshold - module 11
        ' Per the note, one count is one degree above the VR_HOT point, so 20 to 30 maps directly
        ' to 20 °C to 30 °C.
        CheckRegisterRange(Baxter.OVTP_THRESH, 20, 30, "normal range for over temp shutdown is 20C to 30C above VR_HOT") ' OVT threshold - module 12

        CheckRegisterValue(Baxter.PAD_OUTPUT_MODE, 0, "set to 0 for INTEL Mode")                                        ' Pad Output Mode
        CheckRegisterValue(Baxter.PEC_MODE, 0, "automatic PEC mode")                                                    ' controls PEC in pmbus - module 10
        CheckRegisterValue(Baxter.PI_FAULT_EN, 1, "enable phase fault")                                                 ' Phase fault enable - module 11
        ' Expected bytes are in decimal and the notes are in hex: 82 = 52h and 73 = 49h.
        CheckRegisterValue(Baxter.PMBUS_MFR_ID_BYTE1, 82, "set to 52h")                                                 ' PMBus manufacturer ID byte 1 - module 10
        CheckRegisterValue(Baxter.PMBUS_MFR_ID_BYTE2, 73, "set to 49h")                                                 ' PMBus manufacturer ID byte 2 - module 10
        CheckRegisterValue(Baxter.PMBUS_TIMEOUT_VALUE, 22, "set timeout to 30mS")                                       ' PMBus timeout value
        CheckRegisterValue(Baxter.POPULATED_CHECK_NVM, 0, "do not check for unpopulated phases")                       ' Populated check - module 5
        CheckRegisterValue(Baxter.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "do not disable ISENSE in PS3")                       ' Don't disable ISENSE in PS3 - module 12
        CheckRegisterValue(Baxter.PS4_DVID_OR_DECAY, 1, "decay to 0V on PS4 command")                                   ' PS4 decay/DVID - module 13
        CheckRegisterValue(Baxter.PS4_ENABLE, 1, "enable PS4 response")                                                 ' PS4 enable - module 13

        CheckRegisterValue(Baxter.PSI_PIN_MODE, 0, "set PSI to listen only")                                            ' PSI pin mode (0 = listen, 1 = change)

        ' Read-protect, write-protect and password registers all expect 0, so any nonzero
        ' protection setting is reported.
        CheckRegisterValue(Baxter.READ_PROTECT_MODE, 0, "do not set")                                                   ' Read protect mode - module 9
        CheckRegisterValue(Baxter.READ_PROTECT_SECTION, 0, "do not set")                                                ' Read Protect section - module 9

        CheckRegisterValue(Baxter.REDUCE_DVID_SPEED, 0, "0 = do not reduce speed")                                      ' Reduced DVID speed

        CheckRegisterValue(Baxter.RST_IS_NULL, 0, "Always set to 0")                                                    ' Remote sense is null
        CheckRegisterValue(Baxter.SALERT_POLARITY, 0, "SM_ALERT# = open drain,active low")                             ' SM_ALERT# polarity - module 10
        CheckRegisterValue(Baxter.SCALE_SPEED, 0, "always set to 0")                                                    ' Set speed lower during DVID
        CheckRegisterValue(Baxter.SECOND_ENABLE_FROM_PIN, 0, "disable 2nd enable pin")                                  ' Second enable from pin
        CheckRegisterValue(Baxter.SECOND_ENABLE_PIN_SELECT, 1, "disable 2nd enable pin")                                ' Second enable pin select

        CheckRegisterValue(Baxter.SLOW_END_DVID_ENABLE, 1, "set to enable slow DVID ")                                  ' Slow-end DVID enable - module 13
        CheckRegisterValue(Baxter.START_MIN_PULSE_WIDTH, 0, "set min start up width to 30nS")                           ' Min start up pulse width - module 13
        CheckRegisterValue(Baxter.SVI2_MODE, 0, "always set to 0 in INTEL MODE")                                        ' svi2 enable - module 2
        CheckRegisterValue(Baxter.SVID_BW, 1, "set SVID BW to 1KHz")                                                    ' SVID BW - module 3
        CheckRegisterValue(Baxter.SVID_PMBUS_VOUT_SEL, 0, "set to 0 for CPU mode")                                      ' SVID/PMBus Vout select - module 2
        CheckRegisterValue(Baxter.SVID_POWER_STATE_READ_MODE, 1, "set PS read mode CPU commanded value")                ' SVID power state read mode - module 3
        CheckRegisterValue(Baxter.TELEMETRY_BW, 7, "set telemetry BW to 89Hz")                                          ' Telemetry BW - module 8
        ' Per the note, the value is offset by 64 degrees: 36 + 64 = 100 °C and 46 + 64 = 110 °C.
        CheckRegisterRange(Baxter.TEMP_MAX, 36, 46, "normal range for VR_HOT assertion is 100C to 110C")                ' Tmax - module 12
        CheckRegisterValue(Baxter.TIMEOUT_VALUE, 6, "set to default of 6 always")                                       ' Timeout value
        CheckRegisterValue(Baxter.USR_PASSWORD_LSB, 0, "do not set")                                                    ' Password LSB - module 9
        CheckRegisterValue(Baxter.USR_PASSWORD_MSB, 0, "do not set")                                                    ' Password MSB - module 9
        CheckRegisterValue(Baxter.UVP_THRESH, 7, "set UVP threshold to 400mV below VID and LL droop")  ' Undervoltage threshold

        CheckRegisterValue(Baxter.V3_LOW_EN, 1, "enable 3.3V low fault")                                                ' 3V3 low enable - module 10
        CheckRegisterValue(Baxter.VCPU_HIGH_EN, 1, "enable output OV fault")                                            ' VCPU high enable - module 11
        CheckRegisterValue(Baxter.VCPU_HIGH_RELEASE_EN, 1, "enable release of LS FET with OV low")                      ' VCPU high release enable - module 11
        CheckRegisterValue(Baxter.VCPU_LOW_EN, 1, "enable output UV fault")                                             ' VCPU low enable - module 11

        CheckRegisterValue(Baxter.VGD_EN_ATS, 0, "Always set to 0")                                                     ' VCCDR_GOOD enable

        CheckRegisterValue(Baxter.VIN1_HIGH_EN, 1, "enable input1 OV fault")                                            ' VIN1 high enable - module 11
        CheckRegisterValue(Baxter.VIN1_LOW_EN, 1, "enable input1 UV fault")                                             ' VIN1 low enable - module 11
        ' Per the note, one count is 1/16 V: 144/16 = 9 V and 168/16 = 10.5 V.
        CheckRegisterRange(Baxter.VIN1_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")                ' 12V undervoltage high threshold (VIN1)
        ' Per the note, one count is 1/16 V: 128/16 = 8 V and 144/16 = 9 V. The note asks for at
        ' least 1 V below UV_HTH, but nothing here compares LTH with HTH; each is tested only
        ' against its own range.
        CheckRegisterRange(Baxter.VIN1_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth") ' 12V undervoltage low threshold (VIN1)

        ' The VIN2 checks sit outside the loop 2 block, so they run for every part and loop
        ' configuration, including IR3580 and LOOPS_CONFIGURATION below 8.
        CheckRegisterValue(Baxter.VIN2_EN, 0, "disable loop2 VIN sense")                                                ' VIN2 enable - module 11
        CheckRegisterValue(Baxter.VIN2_HIGH_EN, 1, "enable input2 OV fault")                                            ' VIN2 high enable - module 11
        CheckRegisterValue(Baxter.VIN2_LOW_EN, 1, "enable input2 UV fault")                                             ' VIN2 low enable - mdoule 11

        ' VIN2 uses the same scaling and ranges as VIN1. The gap between its two thresholds is
        ' likewise not compared.
        CheckRegisterRange(Baxter.VIN2_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")                ' 12V undervoltage high threshold (VIN2)
        CheckRegisterRange(Baxter.VIN2_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth") ' 12V undervoltage low threshold (VIN2)

        CheckRegisterValue(Baxter.VR_HOT_MODE, 0, "set VR_HOT assertion")                                               ' VR_HOT mode - module 12
        CheckRegisterValue(Baxter.VR125_ALERT_ON_STARTUP, 1, "set to alert on start up")                                ' Alert on startup - module 11
        ' These second-loop checks also sit outside the loop 2 block and run whatever the part
        ' number or loop configuration.
        CheckRegisterValue(Baxter.VR125_DISABLE_SECOND_LOOP, 0, "do not disable loop2")                                 ' Disable second loop (0 = loop enabled)
        CheckRegisterValue(Baxter.VR125_LOOP_2_ADDR_ACTIVE, 1, "enable loop2 address")                                  ' VR12.5 loop2 address enable
        CheckRegisterValue(Baxter.VR125_MODE_NVM, 0, "set to 1 to enable VR12")                                         ' VR_12.5 mode (NVM) - module 2
        CheckRegisterValue(Baxter.VR125_TRANSLATE, 0, "use VBOOT register")                                             ' Translation mode - module 2
        CheckRegisterValue(Baxter.VR125_VBOOT_VALUE, 0, "use VBOOT register")                                           ' VR_12.5 Vboot value - module 2
        CheckRegisterValue(Baxter.VR126_MODE, 0, "do not set VR12.6")                                                   ' VR12.6 enable - master upgrade bit - module 1

        CheckRegisterValue(Baxter.WRITE_PROTECT_FOREVER_OVERRIDE, 0, "do not set")                                      ' Write protect forever override - module 9
        CheckRegisterValue(Baxter.WRITE_PROTECT_MODE, 0, "do not set")                                                  ' Write protect mode - module 9
        CheckRegisterValue(Baxter.WRITE_PROTECT_SECTION, 0, "do not set")                                               ' Write protect section - module 9

    End Sub

End Class
