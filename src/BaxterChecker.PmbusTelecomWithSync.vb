Partial Public Class BaxterChecker
    Inherits Form

    ''' <summary>
    ''' Checks one register setup, PMBus telecom with sync enabled. Each call compares one register
    ''' against a single expected value, an inclusive-looking range, or a value-or-range, and passes
    ''' along the note shown with that result. Registers are listed in alphabetical order. Loop 1
    ''' entries come before the conditional loop 2 block, and shared settings follow it.
    ''' </summary>
    Private Sub CheckPMBusTelecomwithSync()
        ' No argument here depends on another call's result, so rows can be added or moved freely;
        ' the list is kept in alphabetical order by register name, and each call passes the
        ' register, the value or bounds it must match, and the note shown with it.
        CheckRegisterValue(BaxterRegisterList.Baxter.ADD_DELAY_TO_I2C, 1, "add 300uS hold off to I2C ")
        ' Expects 0, where the PVID GPU check expects 1. DEVICE_PERSONALITIES below follows the
        ' same split, and with SVID_PMBUS_VOUT_SEL these are among the values that set this PMBus
        ' setup apart from that one.
        CheckRegisterValue(BaxterRegisterList.Baxter.APPLICATION_MODE, 0, "Set to 0 for INTEL Mode")
        ' Both AVP_EN_4UVP rows sit outside the loop 2 block, so an unpopulated loop 2 must still
        ' read 0 for its entry here.
        CheckRegisterValue(BaxterRegisterList.Baxter.AVP_EN_4UVP_LOOP_1, 0, "exclude load line droop from UVP threshold")
        CheckRegisterValue(BaxterRegisterList.Baxter.AVP_EN_4UVP_LOOP_2, 0, "exclude load line droop from UVP threshold")
        ' CFP stays off here, and OCP_CFP further down also expects 0, so over-current on that pin
        ' is not used either.
        CheckRegisterValue(BaxterRegisterList.Baxter.CFP_EN, 0, "0 = do not enable CFP")
        CheckRegisterValue(BaxterRegisterList.Baxter.CHIP_ENABLE_POLARITY, 0, "set chip enable polarity to active high")
        CheckRegisterValue(BaxterRegisterList.Baxter.COMP_PWR_DN_DISABLE, 1, "do not disable VSEN comparator in PS3")
        CheckRegisterValue(BaxterRegisterList.Baxter.CURRENT_LIMITING_EN, 0, "always set to 0")
        CheckRegisterValue(BaxterRegisterList.Baxter.DEVICE_PERSONALITIES, 0, "Set to 0 for INTEL Mode")
        CheckRegisterValue(BaxterRegisterList.Baxter.DIG_REG_CLAMP_DISABLE, 0, "set to 0 to enable clamp")
        CheckRegisterValue(BaxterRegisterList.Baxter.DIS_SM_ALERT, 0, "enable SM_ALERT# pin")
        ' These DISABLE_ flags expect 0, which leaves the protections on: OVP with VIN below UVLO
        ' and output UVP at start-up both stay active.
        CheckRegisterValue(BaxterRegisterList.Baxter.DISABLE_VCPU_HIGH_WITH_NO_VIN, 0, "enable OVP with VIN below UVLO on threshold")
        CheckRegisterValue(BaxterRegisterList.Baxter.DISABLE_VCPU_LOW_ON_START_UP, 0, "enable output UVP at start up")
        CheckRegisterValue(BaxterRegisterList.Baxter.DONT_STOP_DAC, 1, "always set to 1")
        CheckRegisterValue(BaxterRegisterList.Baxter.DRIVER_FAULT_EN, 0, "do not enable driver fault")
        CheckRegisterValue(BaxterRegisterList.Baxter.EN_COMP_FULL_BIAS, 0, "Always set to 0")
        ' All three EN_HALF_DRV_PAD registers expect 0. The PVID GPU check asks for the same
        ' values with its own note, so these rows agree across both setups.
        CheckRegisterValue(BaxterRegisterList.Baxter.EN_HALF_DRV_PAD_1, 0, "Set to 0 for PMBus Mode")
        CheckRegisterValue(BaxterRegisterList.Baxter.EN_HALF_DRV_PAD_2, 0, "Set to 0 for PMBus Mode")
        CheckRegisterValue(BaxterRegisterList.Baxter.EN_HALF_DRV_PAD_3, 0, "Set to 0 for PMBus Mode")
        CheckRegisterValue(BaxterRegisterList.Baxter.EN_OVP_ON_DISABLE, 0, "enable output OVP with enable low")
        CheckRegisterValue(BaxterRegisterList.Baxter.ENABLE_SHORT_DETECT, 0, "always set to 0")
        CheckRegisterValue(BaxterRegisterList.Baxter.ENABLE_THRESH, 0, "set threshold to TTL level")
        CheckRegisterValue(BaxterRegisterList.Baxter.FIX_OVP_THRESH, 0, "set to 2.5V")
        CheckRegisterValue(BaxterRegisterList.Baxter.I2C_HIGH_SPEED_MODE, 0, "disable 1MHz I2C")
        CheckRegisterValue(BaxterRegisterList.Baxter.I2C_TAKE_ADDR_FROM_EXT, 1, "enable address offset with resistor")
        CheckRegisterValue(BaxterRegisterList.Baxter.INDIVIDUAL_MODE, 1, "shut down only the faulted loop")
        ' INTERFACE_MODE and SVI2_MODE both expect 0 and SVID_PMBUS_VOUT_SEL expects 1 for this
        ' PMBus setup. The PVID GPU check keeps the first two at 0 but expects 0 for the third.
        CheckRegisterValue(BaxterRegisterList.Baxter.INTERFACE_MODE, 0, "Set to 0 for PMBus Mode")
        ' The PVID GPU check expects 0 for AUTO_PS_MODE on both loops; only this setup expects
        ' loop 2 to differ.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_AUTO_PS_MODE, 0, "disable auto DE mode")
        ' First of five loop 1 zeros whose notes say no load line (C, DB_DURATION, FC_D, FC_P,
        ' V_LIFT). They rest on LOOP_1_LL_EN being 0, so a change to one should be weighed against
        ' the others.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_C, 0, "no load line, set to loop1 C to 0")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_C_COMP_OVP_EN, 1, "enable use of comparator for loop1 OVP")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_C_COMP_UVP_EN, 1, "enable use of comparator for loop1 output UVP")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DB_DURATION, 0, "no load line, set to 0")
        ' The note reads the bounds as inclusive, so 1 through 4 are the expected settings and 0
        ' or 5 lie outside them.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DE_X2, 0, "set to 0 ")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DVID_DELAY, 0, "always set to 0")
        ' Accepts either 0, which disables the threshold, or a value from 10 to 15. The note
        ' writes that range in hex as A to F.
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_ERR_LTH, 0, 10, 15, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_FC_D, 0, "no load line, set to 0")
        ' Unlike LOOP_1_ERR_LTH just above, this range has no single-value alternative, so 0 falls
        ' outside it here even though 0 is accepted for ERR_LTH.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_FC_HTH, 10, 15, "normal range for ATA under shoot threshold is A to F")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_FC_P, 0, "no load line, set to 0")
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_FC_SHAPE, 2, 5, "normal range for shape is 2 to 5")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_FC_SLOPE_TH, 1, "Always set to 1")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_FORCE_OFF_TIME, 1, "enable enforced 60nS off time")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_HSPB_ENABLE, 1, "enable HSPBAL")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_HSPB_FTH, 1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_HSPB_HTH, 2, "set HSPBAL error threshold to 8mV")
        ' Bounds are passed in decimal, and the note quotes them in hex: 40 to 50 is 28h to 32h.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KD, 40, 50, "normal range for PID_D is 28h to 32h")
        ' The KD, KI and KP bounds, which the notes call PID_D, PID_I and PID_P, are repeated
        ' unchanged for loop 2 and in the PVID GPU check. Changing one means changing its copies.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KI, 30, 40, "normal range for PID_I is 1Eh to 28h")
        ' 29 to 37 in decimal is 1Dh to 25h, as the note gives.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KP, 29, 37, "normal range for PID_P is 1Dh to 25h")
        ' Below 10, decimal and hex digits coincide, so the note's 2h to 8h is simply 2 to 8.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")
        ' The upper bound 10 is the Ah in the note.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")
        ' The note maps 10 to 14 onto 40mV to 56mV, which is 4mV per count (10 x 4 = 40, 14 x 4 =
        ' 56).
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")
        ' The note's 6-A is 6 to 10 in decimal. The bandwidth is still range-checked, although
        ' LOOP_1_LL_EN on the next line expects the load line off.
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_LL_BW, 6, 10, "normal range for load line BW is 6-A")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_LL_EN, 0, "disable load line")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_LOW_PBAL_EN, 1, "enable LSPBAL")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")
        ' The note maps 20 to 36 onto 5A to 9A, which is 4 counts per amp (20 / 4 = 5, 36 / 4 =
        ' 9).
        CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_1_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")
        ' Loop 2 expects the same 8 for OFF_TIME_ADJ.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")
        ' P_ACTIVE_MIN and P_ACTIVE_PSI expect 0 while their notes speak of one phase. The value
        ' is compared as written, with no conversion here.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_P_ACTIVE_MIN, 0, "set min number of phases to 1")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_P_ACTIVE_PSI, 0, "set min number of phases in PS1 to 1")
        ' Like MIN and PSI above, P_ACTIVE_REGISTER has no loop 2 counterpart in the block further
        ' down.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_P_ACTIVE_REGISTER, 7, "always set to 7")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_PHASE_MULT, 0, "do not enable phase multiplication")
        ' Each phase threshold or delta accepts 0, which disables it, or a value from 4 to 7. The
        ' same rule is repeated for phases 1 to 6.
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")
        ' With 0, 4 and 7 as arguments, 0 passes as the single value and 4 to 7 pass as the range.
        ' Values 1 to 3, or 8 and up, match neither.
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE2_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE3_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE4_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE5_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_1_PHASE6_DELTA, 0, 4, 7, "disable or set from 4 to 7")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_SLOW_IPH_MAX, 0, "disable slow OCP")
        ' SR_FAST and SR_SLOW both expect 0. The notes map that one code to 10mV/uS on the fast
        ' register and 5mV/uS on the slow one, so the code is read per register.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_SR_FAST, 0, "set to 10mV/uS")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_SR_SLOW, 0, "set to 0 for slow rate = 5mV/uS")
        ' Loop 2 has no skew row, so only loop 1's skew is checked.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_SW_PERIOD_SKEW, 0, "do not skew phases")
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_V_LIFT, 0, "no load line, set to 0")
        ' Here VBOOT must be exactly 151, while the PVID GPU check accepts any value from 1 to
        ' 255. Loop 2 requires the same 151, and this goes with VR125_TRANSLATE and
        ' VR125_VBOOT_VALUE expecting 0 ("use VBOOT register").
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_VBOOT, 151, "set vboot = 1V")
        ' VMAX 10 is the same in both setups and on both loops.
        CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_VMAX, 10, "1.845V")


        'loop 2 registers only to the populated
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR3580" Or
                GetRegisterValue(GlobalVariables.SelectedDeviceIndex, BaxterRegisterList.Baxter.LOOPS_CONFIGURATION) < 8 Then
        Else
            ' Reached only when the part is not IR3580 and LOOPS_CONFIGURATION reads 8 or more.
            ' Otherwise loop 2 counts as unpopulated and none of the LOOP_2 registers below are
            ' checked. VB's Or does not short-circuit, so LOOPS_CONFIGURATION is read even for an
            ' IR3580. Loop 2 expects auto DE mode on (1), while loop 1 expects 0.
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_AUTO_PS_MODE, 1, "enable auto DE mode")
            ' From here the loop 2 rows mirror loop 1 with the same values and bounds, apart from
            ' AUTO_PS_MODE and the added DVID_BB_DELAY. A loop 1 change made without the matching
            ' change here leaves the two loops checked against different values.
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_C, 0, "no load line, set to loop2 C to 0")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_C_COMP_OVP_EN, 1, "enable use of comparator for loop2 OVP")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_C_COMP_UVP_EN, 1, "enable use of comparator for loop2 output UVP")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_DB_DURATION, 0, "no load line, set to 0")
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_DE_PW, 1, 4, "normal range for DE pulse width is 1 to 4")
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_DE_THRESH, 1, 4, "normal range for DE threshold is 1 to 4")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_DE_X2, 0, "set to 0 ")
            ' The diode brake delay is checked only for loop 2; loop 1 has no matching check.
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
            ' Loop 2 uses 30 to 40 (1Eh to 28h) for PID_I, the same range as loop 1.
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_KI, 30, 40, "normal range for PID_I is 1Eh to 28h")
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_KP, 29, 37, "normal range for PID_P is 1Dh to 25h")
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_KPOLE1, 2, 8, "normal range for pole 1 is 2h to 8h")
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_KPOLE2, 3, 10, "normal range for pole 2 is 3h to Ah")
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_LE_TH, 10, 14, "normal error threshold range is 40mV to 56mV")
            ' Same 6 to 10 bounds as LOOP_1_LL_BW.
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_LL_BW, 6, 10, "normal range for load line BW")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_LL_EN, 0, "disable load line")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_LOW_PBAL_EN, 1, "enable LSPBAL")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_MAX_CURRENT_SUPPORT, 15, "MAX loop current is 480A")
            CheckRegisterRange(BaxterRegisterList.Baxter.LOOP_2_NI_THRESH, 20, 36, "normal range for negative current is threshold 5A to 9A")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_OFF_TIME_ADJ, 8, "set adjust time to 8 for IXLAVO powerstages")
            ' This block has no P_ACTIVE_MIN, P_ACTIVE_PSI, P_ACTIVE_REGISTER or SW_PERIOD_SKEW
            ' rows, so those loop 2 registers are not checked whichever branch runs.
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_PHASE_MULT, 0, "do not enable phase multiplication")
            ' For loop 2 only PHASE1_THRESH is checked. The PHASE2 to PHASE6 deltas are checked
            ' for loop 1 only.
            CheckValueOrRange(BaxterRegisterList.Baxter.LOOP_2_PHASE1_THRESH, 0, 4, 7, "disable or set from 4 to 7")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_PWM_EN_ATS, 0, "Always set to 0, ATL driver mode is not allowed")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_SLOW_IPH_MAX, 0, "disable slow OCP")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_SR_FAST, 0, "set to 10mV/uS")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_SR_SLOW, 0, "set to 0 for slow rate = 5mV/uS")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_V_LIFT, 0, "no load line, set to 0")
            ' Same exact 151 as loop 1, not the 1 to 255 range used by the PVID GPU check.
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_VBOOT, 151, "set vboot = 1V")
            CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_VMAX, 10, "1.845V")
        End If
        ' Everything from here on is checked whether or not loop 2 is populated. That includes the
        ' loop 2 enable pin, VIN2 sense and limits, and the loop 2 address settings.
        CheckRegisterValue(BaxterRegisterList.Baxter.MIN_PULSE_WIDTH, 1, "set min pulse width to 30nS")
        ' OC_EN 1 turns the over-current fault on, and OCP_MODE two rows down expects immediate
        ' shutdown. With INDIVIDUAL_MODE 1 above, the notes have only the faulted loop shut down.
        CheckRegisterValue(BaxterRegisterList.Baxter.OC_EN, 1, "enable over current fault")
        CheckRegisterValue(BaxterRegisterList.Baxter.OCP_CFP, 0, "do not enable OC on CFP pin")
        CheckRegisterValue(BaxterRegisterList.Baxter.OCP_MODE, 0, "shut down immediately")
        CheckRegisterValue(BaxterRegisterList.Baxter.OTP_EN, 1, "enable over temp fault")
        ' OVP_THRESH and UVP_THRESH both expect code 7, which the notes read as 400mV above and
        ' below VID respectively.
        CheckRegisterValue(BaxterRegisterList.Baxter.OVP_THRESH, 7, "set OVP threshold to 400mV above VID")
        ' The note gives this range as 20 to 30 degrees above VR_HOT, whose assertion point
        ' TEMP_MAX sets further down.
        CheckRegisterRange(BaxterRegisterList.Baxter.OVTP_THRESH, 20, 30, "normal range for over temp shutdown is 20C to 30C above VR_HOT")
        ' PAD_OUTPUT_MODE is checked in this setup only; the PVID GPU check has no row for it.
        CheckRegisterValue(BaxterRegisterList.Baxter.PAD_OUTPUT_MODE, 0, "set to 0 for INTEL Mode")
        CheckRegisterValue(BaxterRegisterList.Baxter.PEC_MODE, 0, "automatic PEC mode")
        CheckRegisterValue(BaxterRegisterList.Baxter.PI_FAULT_EN, 1, "enable phase fault")
        ' Expected values are decimal forms of the hex in the notes: 82 = 52h here and 73 = 49h on
        ' the next line.
        CheckRegisterValue(BaxterRegisterList.Baxter.PMBUS_MFR_ID_BYTE1, 82, "set to 52h")
        CheckRegisterValue(BaxterRegisterList.Baxter.PMBUS_MFR_ID_BYTE2, 73, "set to 49h")
        ' 22 in decimal is 16h.
        CheckRegisterValue(BaxterRegisterList.Baxter.PMBUS_TIMEOUT_VALUE, 22, "set timeout to 30mS")
        CheckRegisterValue(BaxterRegisterList.Baxter.POPULATED_CHECK_NVM, 0, "do not check for unpopulated phases")
        CheckRegisterValue(BaxterRegisterList.Baxter.PS3_ISENSE_SHUTDOWN_DISABLE, 1, "do not disable ISENSE in PS3")
        CheckRegisterValue(BaxterRegisterList.Baxter.PSI_PIN_MODE, 0, "set PSI to listen only")
        ' The READ_PROTECT_, WRITE_PROTECT_ and USR_PASSWORD_ rows all expect 0, so any protection
        ' or password left set fails to match its own row.
        CheckRegisterValue(BaxterRegisterList.Baxter.READ_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(BaxterRegisterList.Baxter.READ_PROTECT_SECTION, 0, "do not set")
        CheckRegisterValue(BaxterRegisterList.Baxter.REDUCE_DVID_SPEED, 0, "0 = do not reduce speed")
        CheckRegisterValue(BaxterRegisterList.Baxter.RST_IS_NULL, 0, "Always set to 0")
        CheckRegisterValue(BaxterRegisterList.Baxter.SALERT_POLARITY, 0, "SM_ALERT# = open drain,active low")
        CheckRegisterValue(BaxterRegisterList.Baxter.SCALE_SPEED, 0, "always set to 0")
        ' Checked outside the loop 2 block, so an unpopulated loop 2 still needs its enable pin
        ' set to 1 to pass.
        CheckRegisterValue(BaxterRegisterList.Baxter.SECOND_ENABLE_FROM_PIN, 1, "enable loop2 enable pin")
        ' Neither SECOND_ENABLE register is checked by the PVID GPU method. This setup expects
        ' FROM_PIN 1 and PIN_SELECT 0.
        CheckRegisterValue(BaxterRegisterList.Baxter.SECOND_ENABLE_PIN_SELECT, 0, "enable loop2 enable pin")
        CheckRegisterValue(BaxterRegisterList.Baxter.START_MIN_PULSE_WIDTH, 0, "set min start up width to 30nS")
        CheckRegisterValue(BaxterRegisterList.Baxter.SVI2_MODE, 0, "Set to 0 for PMBus Mode")
        ' Expects 1 here and 0 in the PVID GPU check. Together with INTERFACE_MODE and SVI2_MODE
        ' at 0, it marks the PMBus setup.
        CheckRegisterValue(BaxterRegisterList.Baxter.SVID_PMBUS_VOUT_SEL, 1, "set to 1 for PMBUS MODE")
        CheckRegisterValue(BaxterRegisterList.Baxter.TELEMETRY_BW, 7, "set telemetry BW to 89Hz")
        ' The note maps 36 to 46 onto 100C to 110C, an offset of 64 (36 + 64 = 100).
        CheckRegisterRange(BaxterRegisterList.Baxter.TEMP_MAX, 36, 46, "normal range for VR_HOT assertion is 100C to 110C")
        CheckRegisterValue(BaxterRegisterList.Baxter.USR_PASSWORD_LSB, 0, "do not set")
        CheckRegisterValue(BaxterRegisterList.Baxter.USR_PASSWORD_MSB, 0, "do not set")
        ' This is the register the sync-enabled setup depends on. It must read 1.
        CheckRegisterValue(BaxterRegisterList.Baxter.USR_SYNC_ENABLE, 1, "set to 1 to enable sync function on IR3591")
        CheckRegisterValue(BaxterRegisterList.Baxter.UVP_THRESH, 7, "set UVP threshold to 400mV below VID and LL droop")
        ' V3_LOW_EN and the three VCPU enable rows after it expect 1, keeping the 3.3V low, output
        ' over-voltage and output under-voltage faults on.
        CheckRegisterValue(BaxterRegisterList.Baxter.V3_LOW_EN, 1, "enable 3.3V low fault")
        CheckRegisterValue(BaxterRegisterList.Baxter.VCPU_HIGH_EN, 1, "enable output OV fault")
        CheckRegisterValue(BaxterRegisterList.Baxter.VCPU_HIGH_RELEASE_EN, 1, "enable release of LS FET with OV low")
        CheckRegisterValue(BaxterRegisterList.Baxter.VCPU_LOW_EN, 1, "enable output UV fault")
        CheckRegisterValue(BaxterRegisterList.Baxter.VGD_EN_ATS, 0, "Always set to 0")
        ' Input 1 OV and UV faults are both on. The UV fault's on and off levels are range-checked
        ' on the next two rows.
        CheckRegisterValue(BaxterRegisterList.Baxter.VIN1_HIGH_EN, 1, "enable input1 OV fault")
        CheckRegisterValue(BaxterRegisterList.Baxter.VIN1_LOW_EN, 1, "enable input1 UV fault")
        ' At 16 counts per volt, 160 would be 10V and pass, while 170 would be above 10.5V and
        ' fail.
        CheckRegisterRange(BaxterRegisterList.Baxter.VIN1_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")
        ' Each threshold is checked on its own. The 1V gap to UV_HTH that the note asks for is not
        ' compared, so LTH 144 with HTH 150 passes both checks. The notes imply 16 counts per
        ' volt: 128 = 8V, 144 = 9V, 168 = 10.5V.
        CheckRegisterRange(BaxterRegisterList.Baxter.VIN1_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")
        ' VIN2 sense is expected off, yet the VIN2 fault enables and thresholds below are still
        ' checked, with the same values as VIN1.
        CheckRegisterValue(BaxterRegisterList.Baxter.VIN2_EN, 0, "disable loop2 VIN sense")
        CheckRegisterValue(BaxterRegisterList.Baxter.VIN2_HIGH_EN, 1, "enable input2 OV fault")
        CheckRegisterValue(BaxterRegisterList.Baxter.VIN2_LOW_EN, 1, "enable input2 UV fault")
        CheckRegisterRange(BaxterRegisterList.Baxter.VIN2_UV_HTH, 144, 168, "normal VIN 'on' voltage range is 9V to 10.5V")
        CheckRegisterRange(BaxterRegisterList.Baxter.VIN2_UV_LTH, 128, 144, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")
        CheckRegisterValue(BaxterRegisterList.Baxter.VR_HOT_MODE, 0, "set VR_HOT assertion")
        ' Checked here rather than inside the loop 2 block, so it must read 1 even when loop 2 is
        ' treated as unpopulated.
        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_LOOP_2_ADDR_ACTIVE, 1, "enable loop2 address")
        ' VR125_MODE_NVM, VR125_TRANSLATE, VR125_VBOOT_VALUE and VR126_MODE are checked only in
        ' this setup. The PVID GPU check stops at VR125_LOOP_2_ADDR_ACTIVE.
        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_MODE_NVM, 0, "0 enables 5mV DAC")
        ' TRANSLATE and VBOOT_VALUE both expect 0, which their notes tie to the VBOOT registers.
        ' That is the 151 required of LOOP_1_VBOOT and LOOP_2_VBOOT above.
        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_TRANSLATE, 0, "use VBOOT register")
        CheckRegisterValue(BaxterRegisterList.Baxter.VR125_VBOOT_VALUE, 0, "use VBOOT register")
        CheckRegisterValue(BaxterRegisterList.Baxter.VR126_MODE, 0, "")
        ' These are the last rows of the shared block. Like the read-protect rows, each
        ' write-protect register must read 0.
        CheckRegisterValue(BaxterRegisterList.Baxter.WRITE_PROTECT_FOREVER_OVERRIDE, 0, "do not set")
        CheckRegisterValue(BaxterRegisterList.Baxter.WRITE_PROTECT_MODE, 0, "do not set")
        CheckRegisterValue(BaxterRegisterList.Baxter.WRITE_PROTECT_SECTION, 0, "do not set")

    End Sub

End Class
