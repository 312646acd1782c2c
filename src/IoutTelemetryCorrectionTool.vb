''' <summary>
''' Lets a user rescale a device's 5 V slope value by a correction factor, then either write it to
''' the live registers or also burn it into manufacturer MTP. On load it reads all registers, shows
''' how many MTP writes remain, and derives a starting factor as the trimmed slope divided by the
''' manufacturer slope. Both buttons divide the stored trimmed slope by the chosen factor, split the
''' result into high and low bytes, and write them over I2C. Programming also sets up the OTP
''' control registers and issues a program command at a pointer computed from the remaining count.
''' It then restores the saved low-power bit, rereads everything and recounts. UpdateMTPLeft must
''' have set the remaining count before programming, since the pointer is derived from it.
''' </summary>
Public Class IoutTelemetryCorrectionTool

    ''' <summary>
    ''' Manufacturer slope, assembled at load from its high and low bytes; it is used only to
    ''' compute the starting factor.
    ''' </summary>
    Dim mfrSlope5v As Integer
    ''' <summary>
    ''' Trimmed slope, high byte times 256 plus low byte, so 3 and 32 give 800; it is read once at
    ''' load and both buttons divide it, so repeated clicks do not compound the factor.
    ''' </summary>
    Dim trimSlope5v As Integer
    Private Sub IoutTelemetryCorrectionToolLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim error_result As Integer = -1
        Try
            ' Registers are read only when the device's i2cOK is 2; otherwise error_result stays
            ' -1 and the status reports a connection problem.
            If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Then
                error_result = i2cReadAllRegister()
            End If

            If (error_result <> 0) Then
                Me.lblStatus.Text = "Check i2c connection"
                Me.lblStatus.ForeColor = Color.Red

            Else
                Me.lblStatus.Text = "Ready"
                Me.lblStatus.ForeColor = Color.Black

            End If

            'detect MFR MTP left
            UpdateMTPLeft()

            'get trimmedSlope5v
            trimSlope5v = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TM_SLOPE_5V_HIGH) * 256 + GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TM_SLOPE_5V_LOW)
            'get mfr slope5v
            mfrSlope5v = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SLOPE_5V_HIGH) * 256 + GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SLOPE_5V_LOW)
            Dim defaultFactor As Single = 1.0
            ' A zero trimmed slope gives no ratio, so the factor falls back to 1 and the spin box
            ' is capped at 3.
            If (trimSlope5v = 0) Then
                Call SetValue(Me.nudCorrectFactor, defaultFactor)
                Me.nudCorrectFactor.Maximum = 3
            Else
                ' Trimmed 1000 and manufacturer 800 give a starting factor of 1.25.
                defaultFactor = trimSlope5v / mfrSlope5v
                Call SetValue(Me.nudCorrectFactor, defaultFactor)

            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub UpdateMTPLeft()
        'To check if there is MTP left
        Dim mfrPtr As Integer = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OTP_MFR_PTR)
        ' Pointer 7 maps to three writes left; any other value p gives 2 - p, so 0 gives 2, 1
        ' gives 1 and 2 gives 0.
        If mfrPtr = 7 Then
            mfrLeft = 3
        Else
            mfrLeft = (2 - mfrPtr)
        End If

        Me.lblMfrMtpLeft.Text = mfrLeft.ToString

        ' Only a count of exactly zero disables the program button.
        If mfrLeft = 0 Then
            Me.btnProgramToDevice.Enabled = False
        Else
            Me.btnProgramToDevice.Enabled = True
        End If
    End Sub

    Private Sub btnUpdateRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateRegister.Click
        If Me.nudCorrectFactor.Value = 0 Then
            Me.lblStatus.Text = "Correction factor must not be zero"
            Me.lblStatus.ForeColor = Color.Red
            Exit Sub
        End If
        ' The Decimal quotient is rounded to Integer on assignment; trimmed 1000 with factor 1.25
        ' gives 800, stored as high byte 800 \ 256 = 3 and low byte 800 Mod 256 = 32.
        Dim Value5vslope4trim As Integer = trimSlope5v / Me.nudCorrectFactor.Value

        UpdateRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SLOPE_5V_HIGH, Value5vslope4trim \ 256)
        UpdateRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SLOPE_5V_LOW, Value5vslope4trim Mod 256)
        ' The cache is updated first, then both addresses are pushed to the device, high byte
        ' before low.
        i2cWriteRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SLOPE_5V_HIGH.Address)
        i2cWriteRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SLOPE_5V_LOW.Address)
    End Sub

    Private Sub btnProgramToDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgramToDevice.Click
        'generate new value
        If Me.nudCorrectFactor.Value = 0 Then
            Me.lblStatus.Text = "Correction factor must not be zero"
            Me.lblStatus.ForeColor = Color.Red
            Exit Sub
        End If
        ' This is the same computation as the update button, so programming also writes the live
        ' slope registers first.
        Dim Value5vslope4trim As Integer = trimSlope5v / Me.nudCorrectFactor.Value

        'program newly generated value to register
        UpdateRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SLOPE_5V_HIGH, Value5vslope4trim \ 256)
        UpdateRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SLOPE_5V_LOW, Value5vslope4trim Mod 256)
        i2cWriteRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SLOPE_5V_HIGH.Address)
        i2cWriteRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SLOPE_5V_LOW.Address)

        Dim error_result As Integer = 0

        ' The low-power bit is saved so it can be put back after programming, whatever the
        ' outcome.
        Dim backup_bit As Integer = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.LOW_POWER_ON_ENABLE)
        UpdateRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.LOW_POWER_ON_ENABLE, 0)
        error_result = i2cWriteRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.LOW_POWER_ON_ENABLE.Address)

        UpdateRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OTP_CLOCK_EN, 1)
        ' The results are ORed, so any failing setup write leaves error_result nonzero and
        ' ProgramMfr is skipped.
        error_result = error_result Or i2cWriteRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OTP_CLOCK_EN.Address)
        UpdateRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IR_LOCK, 0)
        error_result = error_result Or i2cWriteRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IR_LOCK.Address)
        UpdateRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TM_OTP_INPEN, 1)
        error_result = error_result Or i2cWriteRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TM_OTP_INPEN.Address)

        Dim nextPtr As Integer = 0
        ' With 3 writes left the pointer is 0, with 2 it is 1, and with 1 it is 2.
        nextPtr = Manhattan_OTP_MFR_MAX - mfrLeft
        'program MFR
        If error_result <> 0 Then
            Me.lblStatus.Text = "Programming failed."
            Me.lblStatus.ForeColor = Color.Red
        ElseIf ProgramMfr(nextPtr) = True Then
            Me.lblStatus.Text = "Programming successful."
            Me.lblStatus.ForeColor = Color.Green
        Else
            Me.lblStatus.Text = "Programming failed."
            Me.lblStatus.ForeColor = Color.Red
        End If

        ' ReadMTP runs after programming whatever the outcome, and its return value is not used.
        ReadMTP()

        'restore the reg
        UpdateRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.LOW_POWER_ON_ENABLE, backup_bit)
        error_result = i2cWriteRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.LOW_POWER_ON_ENABLE.Address)

        ' The full reread refreshes the cache, so UpdateMTPLeft sees the new pointer register.
        error_result = i2cReadAllRegister()

        UpdateMTPLeft()
    End Sub

    ''' <summary>
    ''' Remaining MTP writes; only UpdateMTPLeft sets it, and the program handler reads it to choose
    ''' the pointer.
    ''' </summary>
    Dim mfrLeft As Integer
    Private Function ReadMTP() As Boolean
        Dim strAck As String

        Dim error_result As Integer
        UpdateRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OTP_CLOCK_EN, 1)
        error_result = i2cWriteRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OTP_CLOCK_EN.Address)

        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OTP_COMMAND.Address) = "3E"
        error_result = i2cWriteRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OTP_COMMAND.Address)  'Write Pointer address
        ' The code waits 50 ms after the command write before reading the status back.
        System.Threading.Thread.Sleep(50)
        error_result = I2cReadRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OTP_COMMAND.Address)
        ' The read-back byte is turned into a binary string, and its leading three bits are kept
        ' as the acknowledgement.
        strAck = Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OTP_COMMAND.Address), -1).Substring(0, 3)
        If (error_result = 0 And strAck = "000") Then
            Return False
        Else

            Return False
        End If

    End Function

    Private Function ProgramMfr(ByVal nextPtr As Integer) As Boolean

        Dim strAck As String
        ' The command is the bits 01011 followed by the pointer as three bits, so pointer 1 gives
        ' 01011001, which is converted to hex text for the buffer.
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OTP_COMMAND.Address) = Bin2Hex("01011" + Int2Bin(nextPtr, 3))
        Dim error_result As Integer
        error_result = i2cWriteRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OTP_COMMAND.Address)  'Write Pointer address
        System.Threading.Thread.Sleep(50)
        error_result = I2cReadRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OTP_COMMAND.Address)
        strAck = Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OTP_COMMAND.Address), -1).Substring(0, 3)
        ' Success needs both a zero read result and three leading zero bits.
        If (error_result = 0 And strAck.Substring(0, 3) = "000") Then
            Return True
        Else

            Return False
        End If
    End Function
    ''' <summary>
    ''' Total manufacturer slots; nextPtr is this value minus mfrLeft.
    ''' </summary>
    Dim Manhattan_OTP_MFR_MAX As Integer = 3

End Class
