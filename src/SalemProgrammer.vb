''' <summary>
''' A Windows Forms screen that shows how many one-time-programmable images are left in three
''' sections of the selected device (trim, user and mfr) and burns the next image into the sections
''' the user checks. On load it builds a row of numbered squares per section and colours them from
''' pointer registers read through GetRegisterValue. The check button refreshes the registers from
''' the device over I2C, recomputes TrimLeft, UserLeft and MfrLeft, and enables Program. Program
''' turns those counts into the next image index, sends a command byte to OTP_COMMAND, waits, and
''' reads it back to test for completion. It then issues an OTP read, refreshes the registers and
''' counts again, and disables Program until the next check. An orange button colour serves as a
''' busy flag on both buttons.
''' </summary>
Public Class SalemProgrammer

    Dim SalemConfigData(256) As String
    ''' <summary>
    ''' Upper bounds 2, 6 and 2 give 3, 7 and 3 labels, matching the section maxima.
    ''' AddMtpLeftSquare stores each label at the index equal to the image number it displays.
    ''' </summary>
    Dim lblTrimSquare(2), lblUserSquare(6), lblMfrSquare(2) As Label
    ''' <summary>
    ''' Remaining images per section. UpdateMtpLeft sets them and btnProgram_Click reads them to
    ''' pick the next image, so they are only as fresh as the last check or program run.
    ''' </summary>
    Dim TrimLeft, UserLeft, MfrLeft As Integer
    Dim NoImages As Integer

    ''' <summary>
    ''' Number of images and squares in each section. The loops use them, while UpdateMtpLeft and
    ''' btnProgram_Click repeat the same values as literals 2/3, 6/7 and 3.
    ''' </summary>
    Const Salem_OTP_TRIM_MAX As Integer = 3
    Const Salem_OTP_USER_MAX As Integer = 7
    Const Salem_OTP_MFR_MAX As Integer = 3

#Region "Control Events"
    Private Sub MultiDeviceProgrammer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The squares must exist before UpdateMtpLeft colours them, otherwise the label arrays
        ' still hold Nothing.
        Call AddMtpLeftSquare()
        Call UpdateMtpLeft()
        ' Trim programming can only be selected at these two user levels; otherwise chkTrim keeps
        ' its designer state.
        If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
            chkTrim.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds three rows at scaled y = 24, 47 and 70. Each square starts 15 units right of the
    ''' previous one but is 16 wide, so neighbouring borders overlap by one pixel.
    ''' </summary>
    Private Sub AddMtpLeftSquare()
        For i As Integer = 0 To Salem_OTP_TRIM_MAX - 1
            Dim newLabel = New Label
            newLabel.AutoSize = False
            newLabel.Anchor = AnchorStyles.None
            newLabel.BackColor = Color.LightGray
            newLabel.Font = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
            newLabel.BorderStyle = BorderStyle.FixedSingle
            newLabel.Location = New Point((132 + 15 * i) * GlobalVariables.Xscale, 24 * GlobalVariables.Yscale)
            newLabel.Size = New System.Drawing.Size(16 * GlobalVariables.Xscale, 16 * GlobalVariables.Yscale)
            ' Squares are numbered right to left. For trim, i = 0 sits at x = 132 and shows "2", i
            ' = 2 sits at x = 162 and shows "0".
            newLabel.Text = (Salem_OTP_TRIM_MAX - 1 - i).ToString
            newLabel.TextAlign = ContentAlignment.MiddleCenter
            newLabel.Name = "lblTrimLeft" & i.ToString
            ' Storing at (max - 1 - i) makes the array index equal the shown number, so
            ' lblTrimSquare(0) is the rightmost square.
            lblTrimSquare(Salem_OTP_TRIM_MAX - 1 - i) = newLabel
            Me.Controls.Add(newLabel)
        Next

        For u As Integer = 0 To Salem_OTP_USER_MAX - 1
            Dim newLabel = New Label
            newLabel.AutoSize = False
            newLabel.Anchor = AnchorStyles.None
            newLabel.BackColor = Color.LightGray
            newLabel.Font = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
            newLabel.BorderStyle = BorderStyle.FixedSingle
            newLabel.Location = New Point((132 + 15 * u) * GlobalVariables.Xscale, 47 * GlobalVariables.Yscale)
            newLabel.Size = New System.Drawing.Size(16 * GlobalVariables.Xscale, 16 * GlobalVariables.Yscale)
            newLabel.Text = (Salem_OTP_USER_MAX - 1 - u).ToString
            newLabel.TextAlign = ContentAlignment.MiddleCenter
            newLabel.Name = "lblUserLeft" & u.ToString
            lblUserSquare(Salem_OTP_USER_MAX - 1 - u) = newLabel
            Me.Controls.Add(newLabel)
        Next

        For m As Integer = 0 To Salem_OTP_MFR_MAX - 1
            Dim newLabel = New Label
            newLabel.AutoSize = False
            newLabel.Anchor = AnchorStyles.None
            newLabel.BackColor = Color.LightGray
            newLabel.Font = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
            newLabel.BorderStyle = BorderStyle.FixedSingle
            newLabel.Location = New Point((132 + 15 * m) * GlobalVariables.Xscale, 70 * GlobalVariables.Yscale)
            newLabel.Size = New System.Drawing.Size(16 * GlobalVariables.Xscale, 16 * GlobalVariables.Yscale)
            newLabel.Text = (Salem_OTP_MFR_MAX - 1 - m).ToString
            newLabel.TextAlign = ContentAlignment.MiddleCenter
            newLabel.Name = "lblMfrLeft" & m.ToString
            lblMfrSquare(Salem_OTP_MFR_MAX - 1 - m) = newLabel
            Me.Controls.Add(newLabel)
        Next
    End Sub

    ''' <summary>
    ''' Each pointer is treated as the index of the last image used, with an all-ones field value (7
    ''' or 15) meaning none used. All squares start green, then squares 0 through the pointer turn
    ''' gray to mark used images.
    ''' </summary>
    Private Sub UpdateMtpLeft()
        TrimLeft = 0
        Dim otpPtr As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.OTP_TRIM_PTR)
        For i As Integer = 0 To Salem_OTP_TRIM_MAX - 1
            lblTrimSquare(i).BackColor = Color.YellowGreen
        Next
        ' Example: a pointer of 0 greys square 0 and leaves TrimLeft = 2. A pointer of 2 greys all
        ' three squares and leaves 0. A pointer of 7 keeps all green with 3 left.
        If otpPtr <> 7 Then
            For i As Integer = 0 To otpPtr
                lblTrimSquare(i).BackColor = Color.LightGray
            Next
            TrimLeft = 2 - otpPtr
        Else
            TrimLeft = 3
        End If
        lblTrimLeft.Text = TrimLeft.ToString

        UserLeft = 0
        otpPtr = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.OTP_USR_PTR)
        For i As Integer = 0 To Salem_OTP_USER_MAX - 1
            lblUserSquare(i).BackColor = Color.YellowGreen
        Next
        ' The user section uses a 4-bit value, so 15 means all 7 are left. Example: a pointer of 3
        ' greys squares 0 to 3 and gives UserLeft = 6 - 3 = 3.
        If otpPtr <> 15 Then
            For i As Integer = 0 To otpPtr
                lblUserSquare(i).BackColor = Color.LightGray
            Next
            UserLeft = 6 - otpPtr
        Else
            UserLeft = 7
        End If
        lblUserLeft.Text = UserLeft.ToString

        MfrLeft = 0
        otpPtr = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.OTP_MFR_PTR)
        For i As Integer = 0 To Salem_OTP_MFR_MAX - 1
            lblMfrSquare(i).BackColor = Color.YellowGreen
        Next
        ' The mfr section follows the same rule as trim: 7 means 3 left, otherwise 2 - pointer.
        If otpPtr <> 7 Then
            For i As Integer = 0 To otpPtr
                lblMfrSquare(i).BackColor = Color.LightGray
            Next
            MfrLeft = 2 - otpPtr
        Else
            MfrLeft = 3
        End If
        lblMfrLeft.Text = MfrLeft.ToString

    End Sub

    Private Sub btnCheckMtpLeft_Click(sender As Object, e As EventArgs) Handles btnCheckMtpLeft.Click
        ' The orange colour marks a run in progress, so a click arriving while it is set does
        ' nothing.
        If btnCheckMtpLeft.BackColor <> Color.Orange Then
            btnCheckMtpLeft.BackColor = Color.Orange
            Dim readStatus As Integer = UsbCommandModule.i2cReadAllRegister()
            ' Program is enabled only after a successful register refresh, so the counts it relies
            ' on come from the device.
            If readStatus = 0 Then
                txtLog.Text = "    MTP left updated correctly. Ready for programming."
                Call UpdateMtpLeft()
                btnProgram.Enabled = True
            Else
                txtLog.Text = "    Error : Check i2c/USB connections and the device Vcc"

            End If
            btnCheckMtpLeft.BackColor = Color.White
        End If

    End Sub
    Private Sub btnProgram_Click(sender As Object, e As EventArgs) Handles btnProgram.Click
        Dim status As Integer
        If btnProgram.BackColor <> Color.Orange Then
            btnProgram.BackColor = Color.Orange
            txtLog.Text = "Programming ..." & vbCrLf

            chkTrim.BackColor = Color.White
            chkUser.BackColor = Color.White
            chkMfr.BackColor = Color.White

            ' With no section checked, the run stops here and the busy colour is reset. None of
            ' the next-image values are computed.
            If chkUser.Checked = False And chkTrim.Checked = False And chkMfr.Checked = False Then
                txtLog.AppendText("    Please check a section first." & vbCrLf)
                txtLog.AppendText("Programming aborted" & vbCrLf)
                btnProgram.BackColor = Color.White
                Exit Sub
            End If

            ' 3 - TrimLeft equals the stored pointer + 1, or 0 when nothing is used. Example:
            ' TrimLeft = 3 gives image 0, and TrimLeft = 1 gives image 2.
            Dim nextTrimPtr As Integer = 3 - TrimLeft
            If chkTrim.Checked = True Then
                If TrimLeft > 0 Then
                    'Here is code to write trim to programmer.
                    txtLog.AppendText("Program trim section image " & nextTrimPtr.ToString & vbCrLf)
                    If ProgramTrim(nextTrimPtr) = True Then
                        chkTrim.BackColor = Color.LightGreen
                    Else
                        chkTrim.BackColor = Color.Tomato
                    End If
                Else
                    txtLog.AppendText("No trim MTP left. Trim is not programmer" & vbCrLf)
                End If
            End If

            ' For the user section, UserLeft = 7 gives image 0 and UserLeft = 4 gives image 3.
            Dim nextUserPtr As Integer = 7 - UserLeft
            If chkUser.Checked = True Then
                If UserLeft > 0 Then
                    txtLog.AppendText("Program User section image " & nextUserPtr.ToString & vbCrLf)
                    If ProgramUser(nextUserPtr) = True Then
                        chkUser.BackColor = Color.LightGreen
                    Else
                        chkUser.BackColor = Color.Tomato
                    End If
                Else
                    txtLog.AppendText("No User MTP left. User section is not programmer" & vbCrLf)
                End If
            End If

            ' Same mapping as trim: MfrLeft = 2 gives image 1.
            Dim nextMfrPtr As Integer = 3 - MfrLeft
            If chkMfr.Checked = True Then
                If MfrLeft > 0 Then
                    txtLog.AppendText("Program Mfr section image " & nextMfrPtr.ToString & vbCrLf)
                    If ProgramMfr(nextMfrPtr) = True Then
                        chkMfr.BackColor = Color.LightGreen
                    Else
                        chkMfr.BackColor = Color.Tomato
                    End If
                Else
                    txtLog.AppendText("No Mfr MTP left. Mfr is not programmer" & vbCrLf)
                End If
            End If

            ' Each checked section is programmed in trim, user, mfr order before this OTP read
            ' command. Its Boolean result is only logged inside ReadOTP.
            Call ReadOTP()

            'read back register value from device buffer
            status = UsbCommandModule.i2cReadAllRegister
            'at this point the register value in PIC18 buffer struct are the content after programming

            'display MTPs left
            If status = 0 Then
                ' The counts and squares are redrawn only when the full register read succeeds;
                ' otherwise they keep their values from before programming.
                Call UpdateMtpLeft()
            Else
                txtLog.AppendText("    Error : Check i2c/USB connections and the device Vcc" & vbCrLf)
            End If
            txtLog.AppendText("Programming done")
            btnProgram.BackColor = Color.White
            ' Disabling Program forces another check before the next run, so the next image index
            ' is never computed from stale counts.
            btnProgram.Enabled = False
        End If
    End Sub
#End Region

#Region "Program Sequence"
    ''' <summary>
    ''' Enables the OTP clock, then writes a read command into OTP_COMMAND through the selected
    ''' device's buffer. After 50 ms it reads the register back once and treats "000" in the first
    ''' three binary digits as "last command done". The status of the clock write is overwritten
    ''' without being checked.
    ''' </summary>
    Private Function ReadOTP() As Boolean
        Dim extractData As String
        Dim status As Integer
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.OTP_CLOCK_EN, 1)
        status = UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.OTP_CLOCK_EN.Address)

        ' The value is staged in the device buffer at the register address, and i2cWriteRegister
        ' then sends the buffered entry for that address.
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.OTP_COMMAND.Address) = "3E"
        status = UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.OTP_COMMAND.Address)

        Threading.Thread.Sleep(50)
        status = UsbCommandModule.I2cReadRegister(SalemRegisterList.Salem.OTP_COMMAND.Address)
        extractData = UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.OTP_COMMAND.Address), -1).Substring(0, 3)
        If status = 0 And extractData = "000" Then  'last command is done
            txtLog.AppendText("   Read OTP succeeded" & vbCrLf)
            Return True
        End If
        txtLog.AppendText("   Error : read OTP failed" & vbCrLf)
        Return False

    End Function


    ''' <summary>
    ''' The command byte is the bits 01010 followed by the image index in 3 bits. Example: nextPtr =
    ''' 2 gives 01010010, which Bin2Hex turns into the buffered hex string.
    ''' </summary>
    Private Function ProgramTrim(ByVal nextPtr As Integer) As Boolean
        Dim i As Integer
        Dim status As Integer

        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.OTP_CLOCK_EN, 1)
        status = UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.OTP_CLOCK_EN.Address)
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.OTP_COMMAND.Address) = UtilityModule.Bin2Hex("01010" & UtilityModule.Int2Bin(nextPtr, 3))
        status = UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.OTP_COMMAND.Address)
        ' Only a failure writing the command stops here. The earlier clock-enable write's status
        ' is not checked.
        If status <> 0 Then
            chkTrim.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed" & vbCrLf)
            Return False
        End If

        Dim register As String
        Dim extractData As String

        ' There is one read after a fixed 50 ms with no polling loop. If the top three bits are
        ' still nonzero by then, the run is reported as a timeout.
        Threading.Thread.Sleep(50)
        status = UsbCommandModule.I2cReadRegister(SalemRegisterList.Salem.OTP_COMMAND.Address)
        extractData = UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.OTP_COMMAND.Address), -1).Substring(0, 3)
        If status = 0 And extractData.Substring(0, 3) = "000" Then  'last command is done
            chkTrim.BackColor = Color.LightGreen
            txtLog.AppendText("   Programming succeeded" & vbCrLf)
            Return True
        End If
        chkTrim.BackColor = Color.Tomato
        txtLog.AppendText("   Error : programming failed due to timeout" & vbCrLf)
        Return False

    End Function

    ''' <summary>
    ''' The user command is 0100 followed by a 4-bit index, since the user section has up to 7
    ''' images. Example: nextPtr = 3 gives 01000011.
    ''' </summary>
    Private Function ProgramUser(ByVal nextPtr As Integer) As Boolean
        Dim register As String
        Dim extractData As String
        Dim status As Integer

        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.OTP_CLOCK_EN, 1)
        status = UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.OTP_CLOCK_EN.Address)
        'write new otpReadCommand to buffer   
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.OTP_COMMAND.Address) = UtilityModule.Bin2Hex("0100" & UtilityModule.Int2Bin(nextPtr, 4))
        status = UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.OTP_COMMAND.Address)
        If status <> 0 Then
            chkUser.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed" & vbCrLf)
            Return False
        End If

        ' The user section waits 200 ms before its single completion check, longer than the 50 ms
        ' used for trim and mfr.
        Threading.Thread.Sleep(200)
        status = UsbCommandModule.I2cReadRegister(SalemRegisterList.Salem.OTP_COMMAND.Address)
        extractData = UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.OTP_COMMAND.Address), -1).Substring(0, 3)
        If status = 0 And extractData.Substring(0, 3) = "000" Then  'last command is done
            chkUser.BackColor = Color.LightGreen
            txtLog.AppendText("   Programming succeeded" & vbCrLf)
            Return True
        End If
        chkUser.BackColor = Color.Tomato
        txtLog.AppendText("   Error : programming failed due to timeout" & vbCrLf)


        Return False
    End Function

    ''' <summary>
    ''' The mfr command is 01011 followed by a 3-bit index. Example: nextPtr = 0 gives 01011000. The
    ''' completion check matches ProgramTrim.
    ''' </summary>
    Private Function ProgramMfr(ByVal nextPtr As Integer) As Boolean
        Dim register As String
        Dim extractData As String
        Dim status As Integer

        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.OTP_CLOCK_EN, 1)
        status = UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.OTP_CLOCK_EN.Address)
        'write new otpReadCommand to buffer   
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.OTP_COMMAND.Address) = UtilityModule.Bin2Hex("01011" & UtilityModule.Int2Bin(nextPtr, 3))
        status = UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.OTP_COMMAND.Address)
        If status <> 0 Then
            chkMfr.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed" & vbCrLf)
            Return False
        End If

        Threading.Thread.Sleep(50)
        status = UsbCommandModule.I2cReadRegister(SalemRegisterList.Salem.OTP_COMMAND.Address)
        extractData = UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.OTP_COMMAND.Address), -1).Substring(0, 3)
        ' Success needs both a clean I2C read and "000" in the leading bits. A failed read also
        ' lands in the timeout message below.
        If status = 0 And extractData.Substring(0, 3) = "000" Then  'last command is done
            chkMfr.BackColor = Color.LightGreen
            txtLog.AppendText("   Programming succeeded" & vbCrLf)
            Return True
        End If
        chkMfr.BackColor = Color.Tomato
        txtLog.AppendText("   Error : programming failed due to timeout" & vbCrLf)


        Return False
    End Function
#End Region


End Class
