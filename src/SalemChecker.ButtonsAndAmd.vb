' Compares a Salem device's register settings against the values expected for AMD operation and
' writes corrected values back to the device. CheckAMD sets out each expected setting as an exact
' value, a range, or a single value plus a range, and gives each one a hint text. The lvwChecker
' rows map back to CheckerList entries through the 1-based number in their first column, and
' column 7 holds a per-row mark. Clicking a row toggles its X mark, Fix X applies every X row, and
' Fix All applies every row not marked W. Both fix handlers then send register block 0 over i2c,
' but only when the selected device reports i2cOK = 2.
Imports System.Math

Partial Public Class SalemChecker
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Button clicks"

    ''' <summary>
    ''' Applies the stored new value of every row marked X, then pushes the register block to the
    ''' device and reports the outcome in the status strip.
    ''' </summary>
    Private Sub btnFixX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixX.Click
        ' The orange status strip acts as a busy flag: while it is orange, a click does nothing,
        ' and it turns back to white at the end of the handler.
        If Not (tssMessage.BackColor = Color.Orange) Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."

            Dim i As Integer
            ' do all these with an "X" in column 7
            For Each objitem As ListViewItem In lvwChecker.Items
                ' SubItems(6) is the seventh column, because SubItems(0) is the item text itself;
                ' this is the mark column that lvwChecker_click toggles.
                If objitem.SubItems(6).Text = "X" Then
                    ' The item text is a 1-based row number, and subtracting 1 gives the 0-based
                    ' CheckerList index, so text "3" gives i = 2. VB converts the text to a number
                    ' for the subtraction, so text that is not numeric throws here.
                    i = CInt(objitem.Text - 1)

                    ' Each update uses the register and new value recorded for that row. If no row
                    ' is marked X, nothing is updated here, but the block write below still runs.
                    UpdateRegisterValue(CheckerList(i).Register, CheckerList(i).NewValue)
                End If
            Next objitem

            Dim writeResult As Integer
            ' Only a device whose i2cOK equals 2 gets the block write. Any other value skips the
            ' hardware, reports Ready and leaves ForeColor as it was.
            If (Device(SelectedDeviceIndex).i2cOK = 2) Then
                ' Block 0 is written at address 100h (256 decimal), and only after the loop has
                ' passed over every row.
                writeResult = UsbCommandModule.i2cWriteBlockRegister(0, &H100)  ' write chunk0  at 100h
                ' A result of 0 counts as success, -1 is reported as a USB cable problem, and any
                ' other value as a device supply or i2c address problem.
                If writeResult = 0 Then
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf writeResult = -1 Then
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
                End If
            Else
                tssMessage.Text = "Ready"
            End If
            ' Restoring white releases the busy guard checked at the top, so the next click is
            ' accepted again.
            tssMessage.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as btnFixX_Click but chooses rows the other way: it selects every row
    ''' whose mark column is not W.
    ''' </summary>
    Private Sub btnFixAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixAll.Click
        If Not (tssMessage.BackColor = Color.Orange) Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."

            Dim i As Integer
            ' do all these but ones with a "W" in column 7
            For Each objitem As ListViewItem In lvwChecker.Items
                ' Blank rows, X rows and any other text are all applied, so W is the only mark
                ' that holds a row back from Fix All.
                If Not (objitem.SubItems(6).Text = "W") Then
                    ' Uses the same 1-based to 0-based mapping as in Fix X, so text "1" reads
                    ' CheckerList(0).
                    i = CInt(objitem.Text - 1)

                    UpdateRegisterValue(CheckerList(i).Register, CheckerList(i).NewValue)
                End If
            Next objitem

            Dim writeResult As Integer
            If (Device(SelectedDeviceIndex).i2cOK = 2) Then
                writeResult = UsbCommandModule.i2cWriteBlockRegister(0, &H100)  ' write chunk0  at 100h
                If writeResult = 0 Then
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf writeResult = -1 Then
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
                End If
            Else
                tssMessage.Text = "Ready"
            End If
            tssMessage.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Disposes the form and then calls Close on it. Unlike the fix handlers, this method has no
    ''' Handles clause.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
        Me.Close()
    End Sub

#End Region

#Region "lvChecker click"
    ''' <summary>
    ''' Toggles the mark column of the first selected row between X and blank. With no selection,
    ''' nothing happens.
    ''' </summary>
    Private Sub lvwChecker_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwChecker.Click
        If lvwChecker.SelectedItems.Count > 0 Then
            Dim selection As ListViewItem = lvwChecker.SelectedItems(0)
            ' Only X and empty text take part in the toggle, so a row marked W, or with any other
            ' text, cannot be turned into an X by clicking.
            If selection.SubItems(6).Text = "X" Then
                selection.SubItems(6).Text = ""
            ElseIf selection.SubItems(6).Text = "" Then
                selection.SubItems(6).Text = "X"
            End If
        End If
    End Sub
#End Region

#Region "Create Checker List"
    ''' <summary>
    ''' CheckAMD
    ''' Create the list of values to be checked for AMD operational mode
    ''' </summary>
    Private Sub CheckAMD()

        ' Three check shapes are used below: CheckRegisterValue(register, expected, hint),
        ' CheckRegisterRange(register, low, high, hint) and CheckValueOrRange(register, single
        ' value, low, high, hint).
        CheckRegisterValue(SalemRegisterList.Salem.AMD_CMD_MODE, &H0, "Always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.ACK_SUPPORT, &H1, "set to 1 for ACK support")
        CheckRegisterValue(SalemRegisterList.Salem.ENAB_SVI_C_D_PULLUP, &H1, "set to 1 to enable 50K pull-up")
        CheckRegisterValue(SalemRegisterList.Salem.ENAB_SVI_T_PULLUP, &H1, "set to 1 to enable 50K pull-up")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_AMD_ADDRESS, &H0, "0 = loop1 address")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_AMD_ADDRESS, &H1, "1 = loop2 address")
        CheckRegisterValue(SalemRegisterList.Salem.AMD_NOT_P2P_MODE, &H0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.INTERFACE_MODE, &H0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.ALWAYS_DECAY_DOWN, &H1, "always set to 1")
        CheckRegisterValue(SalemRegisterList.Salem.VID_DECAY_MODE, &H1, "always set to 1")
        CheckRegisterValue(SalemRegisterList.Salem.EN_HALF_DRV_PAD_2, &H1, "always set to 1")
        CheckRegisterValue(SalemRegisterList.Salem.EN_HALF_DRV_PAD_3, &H1, "always set to 1")
        CheckRegisterValue(SalemRegisterList.Salem.EN_HALF_DRV_PAD_1, &H1, "always set to 1")
        CheckRegisterValue(SalemRegisterList.Salem.SVI2_MODE, &H1, "always set to 1")
        CheckRegisterValue(SalemRegisterList.Salem.DELAY_OCP, &H1, "always set to 1")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_GAMER_PIN_EN, &H0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_GAMER_PIN_EN, &H0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB, &H0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_PS_OVERRIDE_GAMER, &H0, "set to 0 to disable override")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_PS_VALUE_GAMER, &H0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_PS_OVERRIDE_GAMER, &H0, "set to 0 to disable override")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_PS_VALUE_GAMER, &H0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_GAMER_VID, &H0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_GAMER_VID, &H0, "always set to 0")

        ' Range bounds are written in hex, so &H0 to &H8 is 0 to 8.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_FC_D, &H0, &H8, "normal range for ATA_D is 0-8")
        ' CheckValueOrRange accepts a separate single value (here 0, which the hint says disables
        ' the feature) as well as a low-high pair. &H6 to &H10 is 6 to 16 decimal, which the hint
        ' writes as 6-10h.
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_FC_P, &H0, &H6, &H10, "0 will disable, normal range for ATA_P is 6-10h")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_FC_SLOPE_TH, &H1, "Always set to 1")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_V_LIFT, &H0, &HA, "Usual range for ATA_offset is 0 to A")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_DB_DURATION, &H0, &H4, "Usual range for diode brake duration is 0 to 4")
        ' The accepted values are 0, or &HA to &HF, which is 10 to 15 decimal.
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_ERR_LTH, &H0, &HA, &HF, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_FC_SHAPE, &H2, &H5, "normal range for shape is 2 to 5")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_FC_HTH, &HA, &HF, "normal range for ATA under shoot threshold is A to F")

        ' The loop 2 fast-correction block repeats the loop 1 limits one for one, so a limit
        ' changed for one loop has to be changed in the other block as well.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_FC_D, &H0, &H8, "normal range for ATA_D is 0-8")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_2_FC_P, &H0, &H6, &H10, "0 will disable, normal range for ATA_P is 6-10h")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_FC_SLOPE_TH, &H1, "Always set to 1")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_V_LIFT, &H0, &HA, "Usual range for ATA_offset is 0 to A")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_DB_DURATION, &H0, &H4, "Usual range for diode brake duration is 0 to 4")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_2_ERR_LTH, &H0, &HA, &HF, "0 will disable, normal range for ATA over shoot threshold is A to F")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_FC_SHAPE, &H2, &H5, "normal range for shape is 2 to 5")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_FC_HTH, &HA, &HF, "normal range for ATA under shoot threshold is A to F")

        ' Decimal 0 without the &H prefix is the same value as &H0.
        CheckRegisterValue(SalemRegisterList.Salem.EN_COMP_FULL_BIAS, 0, "Always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.APPLICATION_MODE, &H0, "Set to 0 for AMD Mode")
        CheckRegisterValue(SalemRegisterList.Salem.DEVICE_PERSONALITIES, &H1, "Set to 1 for AMD Mode")
        CheckRegisterValue(SalemRegisterList.Salem.DIG_REG_CLAMP_DISABLE, &H0, "set to 0 to enable clamp")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_PWM_EN_ATS, &H0, "Always set to 0, ATL driver mode is not allowed")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_PWM_EN_ATS, &H0, "Always set to 0, ATL driver mode is not allowed")
        CheckRegisterValue(SalemRegisterList.Salem.SVID_PMBUS_VOUT_SEL, &H0, "set to 0 for CPU mode")
        CheckRegisterValue(SalemRegisterList.Salem.BCC_TIME, &H0, "set to 0 for VOUT < 1.5V")
        CheckRegisterValue(SalemRegisterList.Salem.ENABLE_SHORT_DETECT, &H0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.DONT_STOP_DAC, &H1, "always set to 1")
        CheckRegisterValue(SalemRegisterList.Salem.NULL_BELOW_200MV, &H1, "change to 1 unless Rdson power stages are being used")
        CheckRegisterValue(SalemRegisterList.Salem.SCALE_SPEED, &H0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_DVID_DELAY, &H0, "always set to 0")
        ' &H6 to &HA is 6 to 10 decimal.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_LL_BW, &H6, &HA, "normal range for load line BW  is 6-A")
        ' The expected SR_FAST values differ between the loops (1 for loop 1 and 0 for loop 2),
        ' and so do their hint rates, so settings copied from one loop to the other will be
        ' flagged.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_SR_FAST, &H1, "set to 15mV/uS")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_SR_SLOW, &H1, "set to 1 for slow rate = 3.75mV/uS")

        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_DVID_DELAY, &H0, "always set to 0")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_LL_BW, &H6, &HA, "normal range for load line BW")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_SR_FAST, &H0, "set to 10mV/uS")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_SR_SLOW, &H1, "set to 1 for slow rate = 2.5mV/uS")

        CheckRegisterValue(SalemRegisterList.Salem.REDUCE_DVID_SPEED, &H0, "0 = do not reduce speed")
        CheckRegisterValue(SalemRegisterList.Salem.CFP_EN, &H0, "0 = do not enable CFP")
        CheckRegisterValue(SalemRegisterList.Salem.V3_LOW_EN, &H1, "enable 3.3V low fault")
        CheckRegisterValue(SalemRegisterList.Salem.DRIVER_FAULT_EN, &H0, "do not enable driver fault")
        CheckRegisterValue(SalemRegisterList.Salem.OC_EN, &H1, "enable over current fault")
        CheckRegisterValue(SalemRegisterList.Salem.OTP_EN, &H1, "enable over temp fault")
        CheckRegisterValue(SalemRegisterList.Salem.VCPU_HIGH_EN, &H1, "enable output OV fault")
        CheckRegisterValue(SalemRegisterList.Salem.VCPU_LOW_EN, &H1, "enable output UV fault")
        CheckRegisterValue(SalemRegisterList.Salem.VIN1_HIGH_EN, &H1, "enable input1 OV fault")
        CheckRegisterValue(SalemRegisterList.Salem.VIN1_LOW_EN, &H1, "enable input1 UV fault")
        CheckRegisterValue(SalemRegisterList.Salem.VIN2_HIGH_EN, &H1, "enable input2 OV fault")
        CheckRegisterValue(SalemRegisterList.Salem.VIN2_LOW_EN, &H1, "enable input2 UV fault")
        CheckRegisterValue(SalemRegisterList.Salem.PI_FAULT_EN, &H1, "enable phase fault")
        CheckRegisterValue(SalemRegisterList.Salem.OCP_CFP, &H0, "do not enable OC on CFP pin")
        CheckRegisterValue(SalemRegisterList.Salem.CURRENT_LIMITING_EN, &H0, "always set to 0")
        CheckRegisterValue(SalemRegisterList.Salem.INDIVIDUAL_MODE, &H1, "shut down only the faulted loop")
        CheckRegisterValue(SalemRegisterList.Salem.OCP_MODE, &H0, "shut down immediately")
        ' &H14 to &H1E is 20 to 30 decimal, the same numbers the hint gives.
        CheckRegisterRange(SalemRegisterList.Salem.OVTP_THRESH, &H14, &H1E, "normal range for over temp shutdown is 20C to 30C above VR_HOT")
        ' &H24 to &H2E is 36 to 46 decimal, while the hint states 100C to 110C. The register
        ' therefore does not hold degrees directly, so compare raw values and not the hint text.
        CheckRegisterRange(SalemRegisterList.Salem.TEMP_MAX, &H24, &H2E, "normal range for VR_HOT assertion is 100C to 110C")
        CheckRegisterValue(SalemRegisterList.Salem.EN_OVP_ON_DISABLE, &H1, "enable output OVP with enable low")
        CheckRegisterValue(SalemRegisterList.Salem.DISABLE_VCPU_HIGH_WITH_NO_VIN, &H0, "enable OVP with VIN below UVLO on threshold")
        CheckRegisterValue(SalemRegisterList.Salem.FIX_OVP_THRESH, &H0, "set to 2.5V")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_C_COMP_OVP_EN, &H1, "enable use of comparator for loop1 OVP")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_C_COMP_OVP_EN, &H1, "enable use of comparator for loop2 OVP")
        CheckRegisterValue(SalemRegisterList.Salem.VCPU_HIGH_RELEASE_EN, &H1, "enable release of LS FET with OV low")
        ' OVP_THRESH and UVP_THRESH both expect exactly 6, so each has to be changed in step with
        ' its hint text.
        CheckRegisterValue(SalemRegisterList.Salem.OVP_THRESH, &H6, "set OVP threshold to 350mV above VID")
        CheckRegisterValue(SalemRegisterList.Salem.DISABLE_VCPU_LOW_ON_START_UP, &H0, "enable output UVP at start up")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_C_COMP_UVP_EN, &H1, "enable use of comparator for loop1 output UVP")
        CheckRegisterValue(SalemRegisterList.Salem.AVP_EN_4UVP_LOOP_1, &H0, "exclude load line droop from UVP threshold")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_C_COMP_UVP_EN, &H1, "enable use of comparator for loop2 output UVP")
        CheckRegisterValue(SalemRegisterList.Salem.AVP_EN_4UVP_LOOP_2, &H0, "exclude load line droop from UVP threshold")
        CheckRegisterValue(SalemRegisterList.Salem.UVP_THRESH, &H6, "set UVP threshold to 350mV below VID and LL droop")
        CheckRegisterValue(SalemRegisterList.Salem.VIN2_EN, &H0, "disable loop2 VIN sense")
        ' &H90 to &HA8 is 144 to 168 decimal. The off-threshold range below, &H80 to &H90, is 128
        ' to 144, so the two ranges meet at 144.
        CheckRegisterRange(SalemRegisterList.Salem.VIN1_UV_HTH, &H90, &HA8, "normal VIN 'on' voltage range is 9V to 10.5V")
        ' The hint's 1V gap below the on-threshold is not checked here, because each register is
        ' checked on its own. HTH = 144 with LTH = 144 passes both checks.
        CheckRegisterRange(SalemRegisterList.Salem.VIN1_UV_LTH, &H80, &H90, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")
        CheckRegisterRange(SalemRegisterList.Salem.VIN2_UV_HTH, &H90, &HA8, "normal VIN 'on' voltage range is 9V to 10.5V")
        CheckRegisterRange(SalemRegisterList.Salem.VIN2_UV_LTH, &H80, &H90, "normal VIN 'off' voltage range is 8V to 9V, at least 1V below uv_hth")

        CheckRegisterValue(SalemRegisterList.Salem.ADD_DELAY_TO_I2C, &H1, "add 300uS hold off to I2C ")
        CheckRegisterValue(SalemRegisterList.Salem.DIS_SM_ALERT, &H0, "enable SM_ALERT# pin")
        CheckRegisterValue(SalemRegisterList.Salem.I2C_HIGH_SPEED_MODE, &H0, "disable 1MHz I2C")
        ' The two manufacturer ID bytes must match their exact values, 52h and 49h, each checked
        ' on its own.
        CheckRegisterValue(SalemRegisterList.Salem.PMBUS_MFR_ID_BYTE1, &H52, "set to 52h")
        CheckRegisterValue(SalemRegisterList.Salem.PMBUS_MFR_ID_BYTE2, &H49, "set to 49h")
        CheckRegisterValue(SalemRegisterList.Salem.PEC_MODE, &H0, "automatic PEC mode")
        ' &H16 is 22 decimal, and the hint gives what it means in milliseconds.
        CheckRegisterValue(SalemRegisterList.Salem.PMBUS_TIMEOUT_VALUE, &H16, "set timeout to 30mS")
        CheckRegisterValue(SalemRegisterList.Salem.SALERT_POLARITY, &H0, "SM_ALERT# = open drain,active low")
        CheckRegisterValue(SalemRegisterList.Salem.I2C_TAKE_ADDR_FROM_EXT, &H1, "enable address offset with resistor")
        CheckRegisterValue(SalemRegisterList.Salem.PIN_ALERT_MUX_SEL, &H0, "set IOUT FAST FLAG on PIN_ALERT# pin")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_LL_EN, &H1, "enable load line")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_LL_EN, &H1, "enable load line")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_VMAX, &HA, "1.93V max voltage")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_VMAX, &HA, "1.93V max voltage")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_HSPB_ENABLE, &H1, "enable HSPBAL")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_HSPB_HTH, &H2, "set HSPBAL error threshold to 8mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_HSPB_FTH, &H1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_LOW_PBAL_EN, &H1, "enable LSPBAL")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_HSPB_ENABLE, &H1, "enable HSPBAL")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_HSPB_HTH, &H2, "set HSPBAL error threshold to 8mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_HSPB_FTH, &H1, "set HSPBAL frquency threshold to 46KHz")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_LOW_PBAL_EN, &H1, "enable LSPBAL")
        ' In decimal, the PID ranges are KD 40 to 50 (&H28 to &H32), KI 30 to 40 (&H1E to &H28)
        ' and KP 29 to 37 (&H1D to &H25).
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KD, &H28, &H32, "normal range for PID_D is 28h to 32h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KI, &H1E, &H28, "normal range for PID_I is 1Eh to 28h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KP, &H1D, &H25, "normal range for PID_P is 1Dh to 25h")
        ' The pole ranges are 2 to 8 for pole 1 and 3 to 10 for pole 2.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KPOLE1, &H2, &H8, "normal range for pole 1 is 2h to 8h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_KPOLE2, &H3, &HA, "normal range for pole 2 is 3h to Ah")

        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KD, &H28, &H32, "normal range for PID_D is 28h to 32h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KI, &H1E, &H28, "normal range for PID_I is 1Eh to 28h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KP, &H1D, &H25, "normal range for PID_P is 1Dh to 26h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KPOLE1, &H2, &H8, "normal range for pole 1 is 2h to 8h")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_KPOLE2, &H3, &HA, "normal range for pole 2 is 3h to Ah")
        ' SECOND_ENABLE_PIN_SELECT expects 1 and SECOND_ENABLE_FROM_PIN expects 0, yet both hints
        ' say to disable the second enable pin. The expected number, not the hint wording, decides
        ' whether a row passes.
        CheckRegisterValue(SalemRegisterList.Salem.SECOND_ENABLE_PIN_SELECT, &H1, "disable 2nd enable pin")
        CheckRegisterValue(SalemRegisterList.Salem.CHIP_ENABLE_POLARITY, &H0, "set chip enable polarity to active high")
        CheckRegisterValue(SalemRegisterList.Salem.SECOND_ENABLE_FROM_PIN, &H0, "disable 2nd enable pin")
        CheckRegisterValue(SalemRegisterList.Salem.ENABLE_THRESH, &H0, "set threshold to TTL level")
        CheckRegisterValue(SalemRegisterList.Salem.PSI_PIN_MODE, &H0, "set PSI to listen only")
        CheckRegisterValue(SalemRegisterList.Salem.VR_HOT_MODE, &H1, "set VR_HOT and I_CRIT assertion")
        CheckRegisterValue(SalemRegisterList.Salem.PAD_OUTPUT_MODE, &H1, "set to 1 for SVI2")
        ' The loop 1 phase threshold and phase deltas each accept either 0 or a value from 4 to 7.
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE1_THRESH, &H0, &H4, &H7, "disable or set from 4 to 7")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_DE_X2, &H0, "set to 0 ")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_DE_THRESH, &H1, &H4, "normal range for DE threshold is 1 to 4")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_DE_PW, &H1, &H4, "normal range for DE pulse width is 1 to 4")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE2_DELTA, &H0, &H4, &H7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE3_DELTA, &H0, &H4, &H7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE4_DELTA, &H0, &H4, &H7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE5_DELTA, &H0, &H4, &H7, "disable or set from 4 to 7")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_1_PHASE6_DELTA, &H0, &H4, &H7, "disable or set from 4 to 7")
        ' &H14 to &H24 is 20 to 36 decimal, and the hint gives the matching current range in amps.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_NI_THRESH, &H14, &H24, "normal range for negative current is threshold 5A to 9A")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_P_ACTIVE_MIN, &H0, "set min number of phases to 1")
        ' &HA to &HE is 10 to 14 decimal, and the hint gives the matching error thresholds in
        ' millivolts.
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_1_LE_TH, &HA, &HE, "normal error threshold range is 40mV to 56mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_P_ACTIVE_PSI, &H0, "set min number of phases in PS1 to 1")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_OFF_TIME_ADJ, &H8, "set adjust time to 8 for Contoso powerstages")
        CheckValueOrRange(SalemRegisterList.Salem.LOOP_2_PHASE1_THRESH, &H0, &H4, &H7, "disable or set from 4 to 7")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_DE_X2, &H0, "set to 0 ")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_DE_THRESH, &H1, &H4, "normal range for DE threshold is 1 to 4")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_DE_PW, &H1, &H4, "normal range for DE pulse width is 1 to 4")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_NI_THRESH, &H14, &H24, "normal range for negative current is threshold 5A to 9A")
        CheckRegisterRange(SalemRegisterList.Salem.LOOP_2_LE_TH, &HA, &HE, "normal error threshold range is 40mV to 56mV")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_OFF_TIME_ADJ, &H8, "set adjust time to 8 for Contoso powerstages")
        ' Both PS3 bits expect 1, even though their hints are worded as "do not disable".
        CheckRegisterValue(SalemRegisterList.Salem.PS3_ISENSE_SHUTDOWN_DISABLE, &H1, "do not disable ISENSE in PS3")
        CheckRegisterValue(SalemRegisterList.Salem.COMP_PWR_DN_DISABLE, &H1, "do not disable VSEN comparator in PS3")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_FORCE_OFF_TIME, &H1, "enable enforced 60nS off time")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_PHASE_MULT, &H0, "do not enable phase multiplication")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_SW_PERIOD_SKEW, &H0, "do not skew phases")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_FORCE_OFF_TIME, &H1, "enable enforced 60nS off time")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_PHASE_MULT, &H0, "do not enable phase multiplication")
        CheckRegisterValue(SalemRegisterList.Salem.MIN_PULSE_WIDTH, &H1, "set min pulse width to 30nS")
        CheckRegisterValue(SalemRegisterList.Salem.START_MIN_PULSE_WIDTH, &H0, "set min start up width to 30nS")
        CheckRegisterValue(SalemRegisterList.Salem.POPULATED_CHECK, &H0, "do not check for unpopulated phases")

        ' Every read and write protection and password register is expected to be 0. Fixing one of
        ' these rows writes 0 back to the device.
        CheckRegisterValue(SalemRegisterList.Salem.READ_PROTECT_MODE, &H0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.READ_PROTECT_SECTION, &H0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.USR_PASSWORD_MSB, &H0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.USR_PASSWORD_LSB, &H0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.WRITE_PROTECT_FOREVER_OVERRIDE, &H0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.WRITE_PROTECT_MODE, &H0, "do not set")
        CheckRegisterValue(SalemRegisterList.Salem.WRITE_PROTECT_SECTION, &H0, "do not set")

        ' Both loops expect VBOOT 0, which the hint ties to pin control.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_VBOOT, &H0, "VBOOT controlled by SVC and SVD pins")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_VBOOT, &H0, "VBOOT controlled by SVC and SVD pins")

        CheckRegisterValue(SalemRegisterList.Salem.IMON_EN, &H0, "IMON pin disabled")
        ' &HF is 15 decimal for both loops, and the hint gives the matching current limit.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_MAX_CURRENT_SUPPORT, &HF, "MAX loop current is 480A")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_MAX_CURRENT_SUPPORT, &HF, "MAX loop current is 480A")

        ' TELEMETRY_BW is given in decimal; 7 is the same value as &H7.
        CheckRegisterValue(SalemRegisterList.Salem.TELEMETRY_BW, 7, "set telemetry BW to 89Hz")

        ' Both load line trims have to be exactly 0, which the hints tie to AMD mode.
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_1_LOADLINE_TRIM, &H0, "must be 0 in AMD mode")
        CheckRegisterValue(SalemRegisterList.Salem.LOOP_2_LOADLINE_TRIM, &H0, "must be 0 in AMD mode")
    End Sub

#End Region

End Class
