' A Windows Forms class that checks register settings on the device picked by
' GlobalVariables.SelectedDeviceIndex against fixed expected values or ranges, one routine per
' device setup. Each line hands a register, the expected value or bounds, and a label to one of
' three helpers: CheckRegisterValue for a single value, CheckRegisterRange for a low and high
' bound, and CheckValueOrRange for one lone value plus a band. Only two choices rest on the device
' itself. The Vboot expectation is picked from registers read live through
' UsbCommandModule.GetRegisterValue. The loop-2 checks run only when the selected device's
' NumberOfLoops is exactly 2. Neither routine returns anything, so any result comes from the
' helpers.
Partial Public Class MeldaraChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the Vout1 setup. It expects LOOP_1_VOUT_SCALE to be 1 and both clear-register enables
    ''' to be 0, where CheckIR3590CPU expects the opposite. It also sets the loop-1 Vboot target
    ''' from the scale value it reads from the device. Keep the two routines in step when you change
    ''' a shared expectation, since most lines are duplicated between them.
    ''' </summary>
    Private Sub CheckIR3595Vout1()

        ' These loop-1 control checks are repeated for loop 2 in the block below, with the same
        ' numbers. A change here usually needs the same change there and in CheckIR3590CPU.
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_D_BOOST, 0, 4, "Recommended Range")
        ' CheckValueOrRange takes the lone value first, then the band's low and high bounds. The
        ' lone value for "disabled" differs per register: FC_HTH accepts 15 or 5 to 7, while
        ' ERR_LTH on the next line accepts 0 or 9 to 15.
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_TRUNC_EN, 0, "Always 0")

        ' Personality 3 and application mode 0 together form the setup the labels call IBM mode.
        ' Both routines expect the same pair.
        CheckRegisterValue(MeldaraRegisterList.Meldara.DEVICE_PERSONALITIES, 3, "IBM CPU")
        CheckRegisterValue(MeldaraRegisterList.Meldara.APPLICATION_MODE, 0, "Always 0 in IBM mode")
        ' This routine expects scale 1. The value actually read for this register also picks the
        ' Vboot target further down, so a wrong scale gets both its own mismatch and a Vboot check
        ' against the other target.
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VOUT_SCALE, 1, "Scale Vout")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_HALF_Q, 1, "Always 1")
        ' Loop-2 half-Q is checked here whatever the loop count, unlike CheckIR3590CPU, which
        ' checks it only inside its two-loop block.
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.POPULATED_CHECK_NVM, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_GPU_START_DVID, 0, "Go to Vboot")
        ' Both clear-register enables are expected to be 0 here but 1 in CheckIR3590CPU.
        CheckRegisterValue(MeldaraRegisterList.Meldara.ENABLE_CLEAR_REGISTER_ENABLE, 0, "Don't Clear")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_CLEAR_REGISTER_ENABLE, 0, "Don't Clear")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DRIVER_FAULT_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V3_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PI_FAULT_EN, 1, "Shutdown Loop")
        CheckRegisterValue(MeldaraRegisterList.Meldara.SURGE_CURRENT_LIMIT, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.OTP_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_HIGH_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_HIGH_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DISABLE_VCPU_LOW_ON_START_UP, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.EN_OVP_ON_DISABLE, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_HIGH_RELEASE_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VIN_DIV_MODE, 0, "Always 1/14 Ratio")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VBOOT_TRANS_ENABLE, 0, "Don't Translate VID Pins")
        CheckRegisterValue(MeldaraRegisterList.Meldara.CLEAR_GAMER_WITH_0_V_ENABLE, 0, "Always Disable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DONT_RESTART_GAMER_ON_0_V, 1, "Always Ignore Command")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VID_OFFSET, 15, "For 0V Offset")
        ' The loop-2 duty and VID-offset registers are checked even on one-loop devices. They sit
        ' outside the NumberOfLoops test below.
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PSI_PIN_MODE, 1, "Set for ADDR/PROT")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_OFF_TIME_ADJ, 8, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_DE_THRESH, 1, 4, "Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_LE_TH, 10, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_DE_PW, 1, 4, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_NI_THRESH, 14, 24, "Recommended Range")
        ' Every loop-1 phase register, from PHASE1_THRESH through PHASE7_DELTA, accepts 0 or 4 to
        ' 7. The loop-2 block checks only its PHASE1_THRESH.
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE2_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE3_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE4_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE5_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE6_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE7_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")

        CheckRegisterValue(MeldaraRegisterList.Meldara.MIN_PULSE_WIDTH, 3, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PWM_EN_ATS, 0, "Typical Driver Mode")
        CheckRegisterValue(MeldaraRegisterList.Meldara.WRITE_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.READ_PROTECT_SECTION, 0, "Recommended Value")
        ' Both halves of the user password and both protect sections are expected to be 0.
        CheckRegisterValue(MeldaraRegisterList.Meldara.USR_PASSWORD_LSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.USR_PASSWORD_MSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.TELEMETRY_BW, 7, "Recommended Value")

        ' The branch follows the register as read, not the expected value checked above. A read of
        ' 1 selects 82. Any other read, such as 0 or 3, selects 47. Both branches pass the same
        ' label.
        If (UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_VOUT_SCALE) = 1) Then
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VBOOT, 82, "Set VID to 1V for Vout = 2.5V or, 1.319V for Vout = 3.3V.")
        Else
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VBOOT, 47, "Set VID to 1V for Vout = 2.5V or, 1.319V for Vout = 3.3V.")
        End If

        ' Only a count of exactly 2 runs the loop-2 checks. A one-loop device, or any other count,
        ' skips this whole block, including the loop-2 Vboot check.
        If (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops = 2) Then
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_P_BOOST, 3, 8, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_D_BOOST, 0, 4, "Recommended Range")
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_FC_SLOPE_TH, 2, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_FC_SHAPE, 0, 3, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_DIODE_BRAKE, 0, "Always 0")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_TRUNC_EN, 0, "Always 0")

            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_C_COMP_OVP_EN, 1, "Always 1")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_C_COMP_UVP_EN, 1, "Always 1")

            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_OFF_TIME_ADJ, 8, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_DE_THRESH, 1, 4, "Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_LE_TH, 10, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_DE_PW, 1, 4, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_NI_THRESH, 14, 24, "Recommended Range")
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")

            ' Loop-2 Vboot is range-checked, accepting 0 or 51 to 255, while loop-1 Vboot above
            ' must match one exact value.
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_VBOOT, 0, 51, 255, "Legal Vboot")
        End If

    End Sub


    ''' <summary>
    ''' Checks the CPU setup. It differs from CheckIR3590CPU's sibling routine in a few places. It
    ''' expects LOOP_1_VOUT_SCALE to be 0, both clear-register enables to be 1, and INDIVIDUAL_MODE
    ''' to be 1. It range-checks loop-1 Vboot instead of matching one value, and it checks no loop-2
    ''' Vboot. All loop-2 registers are checked only for two-loop devices.
    ''' </summary>
    Private Sub CheckIR3590CPU()

        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_D_BOOST, 0, 4, "Recommended Range")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_TRUNC_EN, 0, "Always 0")

        CheckRegisterValue(MeldaraRegisterList.Meldara.DEVICE_PERSONALITIES, 3, "IBM CPU")
        CheckRegisterValue(MeldaraRegisterList.Meldara.APPLICATION_MODE, 0, "Always 0 in IBM mode")
        ' Scale is expected to be 0 here, and unlike the Vout1 routine nothing below branches on
        ' it.
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VOUT_SCALE, 0, "Don't Scale")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_HALF_Q, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.POPULATED_CHECK_NVM, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_GPU_START_DVID, 0, "Go to Vboot")
        CheckRegisterValue(MeldaraRegisterList.Meldara.ENABLE_CLEAR_REGISTER_ENABLE, 1, "Clear")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_CLEAR_REGISTER_ENABLE, 1, "Clear")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DRIVER_FAULT_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V3_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PI_FAULT_EN, 1, "Shutdown Loop")
        CheckRegisterValue(MeldaraRegisterList.Meldara.SURGE_CURRENT_LIMIT, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.OTP_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_HIGH_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_LOW_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.V12_HIGH_EN, 1, "Enable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DISABLE_VCPU_LOW_ON_START_UP, 0, "Always 0")
        ' INDIVIDUAL_MODE is checked only in this routine, not in CheckIR3595Vout1.
        CheckRegisterValue(MeldaraRegisterList.Meldara.INDIVIDUAL_MODE, 1, "This is only one loop to fault off")
        CheckRegisterValue(MeldaraRegisterList.Meldara.EN_OVP_ON_DISABLE, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VCPU_HIGH_RELEASE_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_C_COMP_OVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_C_COMP_UVP_EN, 1, "Always 1")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VIN_DIV_MODE, 0, "Always 1/14 Ratio")
        CheckRegisterValue(MeldaraRegisterList.Meldara.VBOOT_TRANS_ENABLE, 0, "Don't Translate VID Pins")
        CheckRegisterValue(MeldaraRegisterList.Meldara.CLEAR_GAMER_WITH_0_V_ENABLE, 0, "Always Disable")
        CheckRegisterValue(MeldaraRegisterList.Meldara.DONT_RESTART_GAMER_ON_0_V, 1, "Always Ignore Command")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_DUTYC_ADJ, 5, "Typical Iin Adjustment")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VID_OFFSET, 15, "For 0V Offset")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PSI_PIN_MODE, 1, "Set for ADDR/PROT")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_OFF_TIME_ADJ, 8, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_DE_THRESH, 1, 4, "Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_LE_TH, 10, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_DE_PW, 1, 4, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_NI_THRESH, 14, 24, "Recommended Range")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE2_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE3_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE4_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE5_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE6_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE7_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")

        CheckRegisterValue(MeldaraRegisterList.Meldara.MIN_PULSE_WIDTH, 3, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PWM_EN_ATS, 0, "Typical Driver Mode")
        CheckRegisterValue(MeldaraRegisterList.Meldara.WRITE_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.READ_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.USR_PASSWORD_LSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.USR_PASSWORD_MSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.TELEMETRY_BW, 7, "Recommended Value")

        ' The range check runs only for a value that is not 254. With 254 nothing is checked. With
        ' 120 the value lies inside 2 to 191. With 1 or 200 the value falls outside the range
        ' handed to CheckRegisterRange.
        If (UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_VBOOT) <> 254) Then
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_VBOOT, 2, 191, "Legal Vboot")    'If Vboot is set to disable then ignore the warning out of range.
        End If

        ' As in the Vout1 routine, this runs only when NumberOfLoops is exactly 2. Here it also
        ' holds the loop-2 half-Q, duty and VID-offset checks that the Vout1 routine runs for
        ' every device.
        If (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops = 2) Then
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_P_BOOST, 3, 8, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_D_BOOST, 0, 4, "Recommended Range")
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_FC_SLOPE_TH, 2, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_FC_SHAPE, 0, 3, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_DIODE_BRAKE, 0, "Always 0")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_TRUNC_EN, 0, "Always 0")

            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_HALF_Q, 1, "Always 1")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_C_COMP_OVP_EN, 1, "Always 1")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_C_COMP_UVP_EN, 1, "Always 1")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_DUTYC_ADJ, 5, "Typical Iin Adjustment")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_VID_OFFSET, 15, "For 0V Offset")

            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_OFF_TIME_ADJ, 8, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_DE_THRESH, 1, 4, "Recommended Range")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_LE_TH, 10, "Recommended Value")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_DE_PW, 1, 4, "Recommended Range")
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_NI_THRESH, 14, 24, "Recommended Range")
            ' Only PHASE1_THRESH is checked for loop 2. It accepts 0 or 4 to 7, the same rule as
            ' the seven loop-1 phase registers.
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        End If

    End Sub


End Class
