' Checks a Meldara device's register settings against recommended values, ranges and rules, as
' part of the MeldaraChecker form. Each check passes a register from MeldaraRegisterList.Meldara,
' an expected value or range, and a message to CheckRegisterValue, CheckRegisterRange or
' CheckValueOrRange. Where the expected value depends on other settings, the code first reads live
' values with UsbCommandModule.GetRegisterValue for GlobalVariables.SelectedDeviceIndex. It takes
' loop and phase counts from GlobalVariables.Device, so both must describe the same selected
' device before any of these methods runs. Loop 2 checks run only when that device has exactly two
' loops.
Imports System
Imports System.Math
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization

Partial Public Class MeldaraChecker
    Inherits System.Windows.Forms.Form

#Region "Private sub"

    ''' <summary>
    ''' Runs the constant-value and constant-range checks for loop 1 and for device-wide settings,
    ''' then a matching subset for loop 2. Only the VBOOT check depends on a register read; every
    ''' other expected value here is a literal. CheckValueOrRange receives one value followed by two
    ''' bounds, matching messages such as "Disabled or Recommended Range", as in 15 or 5 to 7 for
    ''' FC_HTH.
    ''' </summary>
    Private Sub CheckIR3590Vout()
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_P_BOOST, 3, 8, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_D_BOOST, 0, 4, "Recommended Range")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_FC_HTH, 15, 5, 7, "Disabled or Recommended Range")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_ERR_LTH, 0, 9, 15, "Disabled or Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_FC_SLOPE_TH, 2, "Recommended Value")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_FC_SHAPE, 0, 3, "Recommended Range")
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_V_LIFT_ERR_TH, 0, 3, "Recommended Range")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_DIODE_BRAKE, 0, "Always 0")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_TRUNC_EN, 0, "Always 0")
        ' From here on, several registers are device-wide rather than per loop, so they are
        ' checked once and have no loop 2 counterpart below.
        CheckRegisterValue(MeldaraRegisterList.Meldara.DEVICE_PERSONALITIES, 3, "IBM CPU")
        CheckRegisterValue(MeldaraRegisterList.Meldara.APPLICATION_MODE, 0, "Always 0 in IBM mode")
        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VOUT_SCALE, 1, "Scale Vout")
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
        ' The first-phase threshold and the six deltas for phases 2 to 7 all use the same value 0
        ' and bounds 4 to 7.
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE2_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE3_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE4_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE5_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE6_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")
        CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_1_PHASE7_DELTA, 0, 4, 7, "Disabled or recommended range of 8A to 14A")


        ' Pulse width, driver mode, protection sections, password halves and telemetry bandwidth
        ' are device-wide, so they are not repeated for loop 2.
        CheckRegisterValue(MeldaraRegisterList.Meldara.MIN_PULSE_WIDTH, 3, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.PWM_EN_ATS, 0, "Typical Driver Mode")
        CheckRegisterValue(MeldaraRegisterList.Meldara.WRITE_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.READ_PROTECT_SECTION, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.USR_PASSWORD_LSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.USR_PASSWORD_MSB, 0, "Recommended Value")
        CheckRegisterValue(MeldaraRegisterList.Meldara.TELEMETRY_BW, 7, "Recommended Value")

        ' The expected VBOOT follows the VOUT_SCALE value actually read from the device, not the
        ' value demanded earlier in this method: 82 when it reads 1 and 47 for any other reading,
        ' so a mis-set scale also changes which VBOOT is expected.
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_VOUT_SCALE) = 1 Then
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VBOOT, 82, "Set VID to 1V for Vout = 2.5V or, 1.319V for Vout = 3.3V.")
        Else
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_VBOOT, 47, "Set VID to 1V for Vout = 2.5V or, 1.319V for Vout = 3.3V.")
        End If

        ' NumberOfLoops comes from the stored device description, not from a register, and any
        ' count other than 2 skips every loop 2 check. Loop 2 repeats the per-loop constants of
        ' loop 1 but, of the phase group, checks only PHASE1_THRESH.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops = 2 Then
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
            CheckValueOrRange(MeldaraRegisterList.Meldara.LOOP_2_PHASE1_THRESH, 0, 4, 7, "Disabled or recommended range of 8A to 14A")


        End If

    End Sub

    ''' <summary>
    ''' Checks settings whose expected value depends on other registers or on the loop
    ''' configuration, then the PID gains and pole frequencies of each loop. Some rules choose
    ''' between two expected values and so always check; others add a check only when their
    ''' condition holds and leave the register unchecked otherwise.
    ''' </summary>
    Private Sub checkMisc()
        ' Sixteen candidate pole values per table, in rising order; each entry of the second table
        ' is about half the matching entry of the first. FindBestKpole is given one of these
        ' tables when a pole falls outside its window.
        Dim kpole1Table As Single() = {152240, 183452, 214933, 246690, 311061, 376621, 443437, 511574, 652110, 798882, 952654, 1114326, 1465873, 1865065, 2329453, 2887435}
        Dim kpole2Table As Single() = {76120, 91726, 107466, 123345, 155530, 188311, 221718, 255787, 326055, 399441, 476327, 557163, 732936, 932532, 1164726, 1443717}

        ' OC_EN is expected to be 0 when CURRENT_LIMITING_EN reads 1 and 1 for any other reading,
        ' so the two settings are treated as exclusive.
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.CURRENT_LIMITING_EN) = 1 Then
            CheckRegisterValue(MeldaraRegisterList.Meldara.OC_EN, 0, "Enable or disable if Constant Current Limit is set.")
        Else
            CheckRegisterValue(MeldaraRegisterList.Meldara.OC_EN, 1, "Enable or disable if Constant Current Limit is set.")
        End If

        ' DELAY_OCP is expected to be 1 only when VR_HOT_MODE reads exactly 2, and 0 for every
        ' other mode.
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.VR_HOT_MODE) = 2 Then
            CheckRegisterValue(MeldaraRegisterList.Meldara.DELAY_OCP, 1, "Always 0 unless VRHOT Pin Function is set to 2.")
        Else
            CheckRegisterValue(MeldaraRegisterList.Meldara.DELAY_OCP, 0, "Always 0 unless VRHOT Pin Functio is set to 2.")
        End If

        ' LoopNumber(1) is the second loop; when two loops are configured but that loop has no
        ' phases, LOOP_2_ICC_MAX must be 255.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops = 2 Then
            If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases = 0 Then
                CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_ICC_MAX, 255, "Loop 2 Imax setting needs to be 255 when Loop 2 is not used")
            End If
        End If

        ' When VAUX_EN reads 1, SECOND_TSEN_EN_REG must read 0; with VAUX_EN at any other value
        ' the second sensor enable is not checked.
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.VAUX_EN) = 1 Then
            CheckRegisterValue(MeldaraRegisterList.Meldara.SECOND_TSEN_EN_REG, 0, "TSEN2 Enable  and VAUX Enable can not both be set.")
        End If

        ' P_ACTIVE holds the allowed phase count minus one and is flagged only when it allows
        ' fewer phases than configured: with 4 configured phases and a register of 2, 4 > 3 and
        ' the expected value is 3, while a register of 3 or more passes without a check.
        Dim l1Phases As Integer = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        If l1Phases > UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_P_ACTIVE_REGISTER) + 1 Then
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_P_ACTIVE_REGISTER, l1Phases - 1, "Set so that it allows the maximum phases as set by Loops Config for Loop 1.")
        End If

        ' Each pair holds the decoded text of a register and the number parsed from its start;
        ' loop 2 repeats the pattern with its own locals.
        Dim kpole1Text As String
        Dim kpole1Freq As Single
        Dim kpole2Text As String
        Dim kpole2Freq As Single
        Dim fswText As String
        Dim fsw As Single

        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops = 2 Then
            Dim l2Phases As Integer = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
            ' Same rule for loop 2, using the phase count of LoopNumber(1).
            If l2Phases > UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_P_ACTIVE_REGISTER) + 1 Then
                CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_P_ACTIVE_REGISTER, l2Phases - 1, "Set so that it allows the maximum phases as set by Loops Config for Loop 2.")
            End If
        End If

        ' ICC_MAX above 64 requires CURRENT_REPORT_RESOLUTION 0; at 64 or below the resolution is
        ' not checked.
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_ICC_MAX) > 64 Then
            CheckRegisterValue(MeldaraRegisterList.Meldara.CURRENT_REPORT_RESOLUTION, 0, "Iout Reporting runs out of range if set to 0.25A resolution and Icc_max > 64A.")
        End If

        ' Only the readings 0 and 10 raise a check, against an expected 8; any other address
        ' passes. Or evaluates both sides, so the register is fetched twice.
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.I2C_ADDRESS) = 0 Or UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.I2C_ADDRESS) = 10 Then
            CheckRegisterValue(MeldaraRegisterList.Meldara.I2C_ADDRESS, 8, "Can not be set to 0x00 or test mode address 0x0A.")
        End If

        ' LL_REG counts steps of 0.05 compared against 1: a raw 20 gives 1.0 and selects KP 22 to
        ' 32, while 21 gives 1.05 and selects 15 to 24. KD uses the same split with its own
        ' ranges.
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_LL_REG) * 0.05 <= 1 Then
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_KP, 22, 32, "'Recommended Range for Low/No Load Line.")
        Else
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_KP, 15, 24, "'Recommended Range for Load Line greater than 1mOhm.")
        End If
        ' KI has a single range whatever the load line.
        CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_KI, 12, 24, "Recommended Range.")
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_LL_REG) * 0.05 <= 1 Then
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_KD, 28, 36, "'Recommended Range for Low/No Load Line.")
        Else
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_1_KD, 10, 26, "'Recommended Range for Load Line greater than 1mOhm.")
        End If

        ' DecodeRegisterValue turns the raw code into text, and only the number before the first
        ' space is parsed. The text must contain a space; with none, IndexOf returns -1 and
        ' Substring throws.
        kpole1Text = UtilityModule.DecodeRegisterValue("Meldara", MeldaraRegisterList.Meldara.LOOP_1_KPOLE1.Name, UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_KPOLE1), Nothing)
        kpole1Freq = CSng(kpole1Text.Substring(0, kpole1Text.IndexOf(" ")))
        kpole2Text = UtilityModule.DecodeRegisterValue("Meldara", MeldaraRegisterList.Meldara.LOOP_1_KPOLE2.Name, UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_KPOLE2), Nothing)
        kpole2Freq = CSng(kpole2Text.Substring(0, kpole2Text.IndexOf(" ")))
        ' The switching frequency is parsed from the decoded switching period the same way, and
        ' both poles are compared against it directly.
        fswText = UtilityModule.DecodeRegisterValue("Meldara", MeldaraRegisterList.Meldara.LOOP_1_SW_PERIOD.Name, UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_SW_PERIOD), Nothing)
        fsw = CSng(fswText.Substring(0, fswText.IndexOf(" ")))

        ' When KPOLE1 is outside a quarter of fsw to fsw, the expected code comes from
        ' FindBestKpole, given kpole1Table and three quarters of fsw times 1000, passed with
        ' l1NoPhases to ReverseKpoles. With fsw 500 the window is 125 to 500 and the target is
        ' 375000.
        If kpole1Freq < fsw * 0.25 Or kpole1Freq > fsw Then
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_KPOLE1, ReverseKpoles(FindBestKpole(kpole1Table, CSng(0.75 * fsw * 1000)), l1NoPhases), "Recommended Range is between 1/4 Fsw and Fsw.")
        End If
        ' KPOLE2 has the wider window of half to one and a half times fsw but the same
        ' three-quarter target, searched in kpole2Table; with fsw 500 the window is 250 to 750,
        ' which contains 375.
        If kpole2Freq < fsw * 0.5 Or kpole2Freq > fsw * 1.5 Then
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_KPOLE2, ReverseKpoles(FindBestKpole(kpole2Table, CSng(0.75 * fsw * 1000)), l1NoPhases), "Recommended Range is between 1/2 Fsw and 1.5 Fsw.")
        End If

        ' Loop 2 repeats the gain and pole checks with its own LL_REG and switching period, and
        ' passes the loop 2 phase count to ReverseKpoles.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops = 2 Then
            If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_LL_REG) * 0.05 <= 1 Then
                CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_KP, 22, 32, "'Recommended Range for Low/No Load Line.")
            Else
                CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_KP, 15, 24, "'Recommended Range for Load Line greater than 1mOhm.")
            End If
            CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_KI, 12, 24, "Recommended Range.")
            If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_LL_REG) * 0.05 <= 1 Then
                CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_KD, 28, 36, "'Recommended Range for Low/No Load Line.")
            Else
                CheckRegisterRange(MeldaraRegisterList.Meldara.LOOP_2_KD, 10, 26, "'Recommended Range for Load Line greater than 1mOhm.")
            End If

            ' These parses need a space in each decoded text, just as for loop 1.
            Dim l2Kpole1Text As String = UtilityModule.DecodeRegisterValue("Meldara", MeldaraRegisterList.Meldara.LOOP_2_KPOLE1.Name, UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_KPOLE1), Nothing)
            Dim l2Kpole1Freq As Single = CSng(l2Kpole1Text.Substring(0, l2Kpole1Text.IndexOf(" ")))
            Dim l2Kpole2Text As String = UtilityModule.DecodeRegisterValue("Meldara", MeldaraRegisterList.Meldara.LOOP_2_KPOLE2.Name, UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_KPOLE2), Nothing)
            Dim l2Kpole2Freq As Single = CSng(l2Kpole2Text.Substring(0, l2Kpole2Text.IndexOf(" ")))
            Dim l2FswText As String = UtilityModule.DecodeRegisterValue("Meldara", MeldaraRegisterList.Meldara.LOOP_2_SW_PERIOD.Name, UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_SW_PERIOD), Nothing)
            Dim l2Fsw As Single = CSng(l2FswText.Substring(0, l2FswText.IndexOf(" ")))

            ' Loop 2 compares each pole with its own switching frequency, using the window from
            ' a quarter to one times l2Fsw for the first pole and from half to one and a half
            ' times l2Fsw for the second.
            If l2Kpole1Freq < l2Fsw * 0.25 Or l2Kpole1Freq > l2Fsw Then
                CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_KPOLE1, ReverseKpoles(FindBestKpole(kpole1Table, CSng(0.75 * l2Fsw * 1000)), GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases), "Recommended Range is between 1/4 Fsw and Fsw.")
            End If
            If l2Kpole2Freq < l2Fsw * 0.5 Or l2Kpole2Freq > l2Fsw * 1.5 Then
                CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_KPOLE2, ReverseKpoles(FindBestKpole(kpole2Table, CSng(0.75 * l2Fsw * 1000)), GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases), "Recommended Range is between 1/2 Fsw and 1.5 Fsw.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Derives the recommended current gain and 13-bit current scale for each loop from its
    ''' over-current threshold, phase count and load-line register, then checks the device against
    ''' them. The gain band chosen from Rf also fixes the multiplier used in the scale formula, so
    ''' the gain and scale stay tied to the same band.
    ''' </summary>
    Private Sub CheckIGainIScale()
        Dim scale As Single

        Dim Iin_comp_coeff2 As Integer
        Dim Iin_currentepn As Single

        Dim nphase As Integer = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases


        Dim Iin_comp_coeff3 As Integer
        Dim nphase2 As Integer

        ' For loop 1, OCP_THR counts steps of 0.25, so a raw 200 gives 50.
        Dim Iin_max As Single = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_OCP_THR) * 0.25
        ' Only readings 0 and 1 set scale; any other reading leaves scale at its default of 0.
        Select Case UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_VOUT_SCALE)
            Case 0  'Vout scaling by 1
                scale = 1
            Case 1  'Vout scaling by 2.5
                scale = 2.5
        End Select

        Dim Ri As Single = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_LL_REG) * 0.05

        ' Rf is the limit times phases times load line, divided by the Vout scale: Iin_max 50, 4
        ' phases, Ri 0.5 and scale 1 give 100.
        Dim Rf = Iin_max * nphase * Ri / scale
        Dim Icc_Gain As Integer = 0

        ' Rf below 120 picks gain 2 and multiplier 8, below 240 gain 1 and multiplier 4, otherwise
        ' gain 0 and multiplier 2; each step down in gain halves the multiplier. The Rf of 100
        ' above gives gain 2.
        If Rf < 120 Then
            Icc_Gain = 2
            Iin_comp_coeff2 = 8
        ElseIf Rf < 240 Then
            Icc_Gain = 1
            Iin_comp_coeff2 = 4
        Else
            Icc_Gain = 0
            Iin_comp_coeff2 = 2
        End If

        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_I_GAIN, Icc_Gain, "Recommended loop 1 Igain value")

        ' With Ri 0.5, Iin_comp_coeff2 8 and scale 1 this is 1.25 / (1023 * 0.5 * 0.001 * 8) *
        ' 2048, about 625.6. An LL_REG of 0 would make the divisor zero, so the Iscale checks
        ' are skipped then.
        If Ri > 0 Then
            ' Ri 1, multiplier 4 and scale 2.5 give 1.25 / 4.092 * 2048 * 2.5, about 1564.
            Iin_currentepn = (1.25 / (1023 * Ri * 0.001 * Iin_comp_coeff2) * 2048) * scale
            ' The value is written as 13 binary digits, with the first 5 going to MSB and the last
            ' 8 to LSB: 1564 becomes 0011000011100, giving 6 and 28, and 6 * 256 + 28 is 1564
            ' again.
            Dim Loop1_ISCALE_MSB As Integer = Bin2Int(Int2Bin(Iin_currentepn, 13).Substring(0, 5), False)
            Dim Loop1_ISCALE_LSB As Integer = Bin2Int(Int2Bin(Iin_currentepn, 13).Substring(5), False)
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB, Loop1_ISCALE_MSB, "Recommended loop 1 Iscale MSB value")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_LSB, Loop1_ISCALE_LSB, "Recommended loop 1 Iscale LSB value")
        End If


        ' Loop 2 takes its limit as OCP_THR times 2, uses Rf2 for the load-line value itself, and
        ' applies no Vout scale to Rf1 or to its Iscale value. With OCP_THR 10, 2 phases and
        ' LL_REG 40, Rf1 is 20 * 2 * 2.0 = 80, giving gain 2 and multiplier 8.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops = 2 Then
            nphase2 = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
            Dim Iin_max1 As Single = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_OCP_THR) * 2
            Dim Rf2 As Single = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_LL_REG) * 0.05
            Dim Rf1 = Iin_max1 * nphase2 * Rf2
            Icc_Gain = 0

            If Rf1 < 120 Then
                Icc_Gain = 2
                Iin_comp_coeff3 = 8
            ElseIf Rf1 < 240 Then
                Icc_Gain = 1
                Iin_comp_coeff3 = 4
            Else
                Icc_Gain = 0
                Iin_comp_coeff3 = 2
            End If
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_I_GAIN, Icc_Gain, "Recommended loop 2 Igain value")

            ' Rf2 is the divisor of the scale formula, so an LL_REG of 0 for loop 2 skips its
            ' Iscale checks, as for loop 1.
            If Rf2 > 0 Then
                Iin_currentepn = (1.25 / (1023 * Rf2 * 0.001 * Iin_comp_coeff3) * 2048)
                Dim Loop2_ISCALE_MSB As Integer = Bin2Int(Int2Bin(Iin_currentepn, 13).Substring(0, 5), False)
                Dim Loop2_ISCALE_LSB As Integer = Bin2Int(Int2Bin(Iin_currentepn, 13).Substring(5), False)
                CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB, Loop2_ISCALE_MSB, "Recommended loop 2 Iscale MSB value")
                CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_LSB, Loop2_ISCALE_LSB, "Recommended loop 2 Iscale LSB value")
            End If
        End If

    End Sub
#End Region

End Class
