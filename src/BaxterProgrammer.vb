''' <summary>
''' Shows how many one-time-programmable images remain in three device sections (trim, user,
''' manufacturing) and programs the next free image in each section the operator checks. On load,
''' AddMtpLeftSquare builds one numbered square per image, and UpdateMtpLeft colors the squares from
''' each section's pointer register and stores the remaining counts in TrimLeft, UserLeft and
''' MfrLeft. The check button rereads all registers over I2C and enables programming only when that
''' read succeeds. The program button derives each section's next image index from those counts and
''' sends a command byte through the selected device's register buffer. It then runs ReadOTP,
''' rereads the registers, refreshes the squares and disables itself, so another successful check is
''' needed before the next run.
''' </summary>
Public Class BaxterProgrammer
    ' store incoming data configuration
    Dim BaxterConfigData(256) As String

    ''' <summary>
    ''' Squares for each section, indexed by image number: index 0 is the rightmost square and shows
    ''' the text 0.
    ''' </summary>
    Dim lblTrimSquare(2) As Label
    Dim lblUserSquare(6) As Label
    Dim lblMfrSquare(2) As Label

    ''' <summary>
    ''' Images still free in each section. UpdateMtpLeft sets these, and btnProgram_Click uses them
    ''' to pick the next image index.
    ''' </summary>
    Dim TrimLeft As Integer
    Dim UserLeft As Integer
    Dim MfrLeft As Integer

    Dim NoImages As Integer

    ''' <summary>
    ''' Image counts per section; the label arrays above have exactly this many elements (upper
    ''' bounds 2, 6 and 2).
    ''' </summary>
    Const Baxter_OTP_TRIM_MAX As Integer = 3
    Const Baxter_OTP_USER_MAX As Integer = 7
    Const Baxter_OTP_MFR_MAX As Integer = 3

    Private Sub MultiDeviceProgrammer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Add the Trim MTP Left values
        Call AddMtpLeftSquare()
        ' Add the Trim MTP Left values
        Call UpdateMtpLeft()

        ' The trim checkbox is enabled only for these two user levels; for any other level the
        ' code leaves it as it is.
        If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or _
            GlobalVariables.Board.UserLevel = "POWERUSER" Then
            chkTrim.Enabled = True
        End If

    End Sub

    Private Sub AddMtpLeftSquare()
        Dim Left As Integer

        '///////////////////// Trim section
        For Left = 0 To Baxter_OTP_TRIM_MAX - 1
            Dim lbl As New Label
            lbl.AutoSize = False
            lbl.Anchor = AnchorStyles.None
            lbl.BackColor = Color.LightGray
            lbl.Font = New System.Drawing.Font("Arial", 7, System.Drawing.FontStyle.Regular)
            lbl.BorderStyle = BorderStyle.FixedSingle
            ' Squares run left to right from x=132 in 15-pixel steps, scaled by Xscale. Because
            ' each square is 16 wide, neighbouring borders overlap by one pixel.
            lbl.Location = New Point((132 + 15 * Left) * Xscale, 24 * Yscale)
            lbl.Size = New Size(16 * Xscale, 16 * Yscale)
            lbl.Text = (Baxter_OTP_TRIM_MAX - 1 - Left).ToString
            lbl.TextAlign = ContentAlignment.MiddleCenter
            lbl.Name = "lblTrimLeft" & Left.ToString
            ' Slot and text are reversed relative to position: Left=0 sits at x=132, shows 2 and
            ' goes into slot 2, so image 0 ends up as the rightmost square.
            lblTrimSquare(Baxter_OTP_TRIM_MAX - 1 - Left) = lbl
            Me.Controls.Add(lbl)
        Next Left

        '///////////////////// User section
        For Left = 0 To Baxter_OTP_USER_MAX - 1
            Dim lbl As New Label
            lbl.AutoSize = False
            lbl.Anchor = AnchorStyles.None
            lbl.BackColor = Color.LightGray
            lbl.Font = New System.Drawing.Font("Arial", 7, System.Drawing.FontStyle.Regular)
            lbl.BorderStyle = BorderStyle.FixedSingle
            ' The user row sits at y=47, between the trim row (24) and the mfr row (70), with the
            ' same horizontal spacing.
            lbl.Location = New Point((132 + 15 * Left) * Xscale, 47 * Yscale)
            lbl.Size = New Size(16 * Xscale, 16 * Yscale)
            lbl.Text = (Baxter_OTP_USER_MAX - 1 - Left).ToString
            lbl.TextAlign = ContentAlignment.MiddleCenter
            lbl.Name = "lblUserLeft" & Left.ToString
            ' The same reversal applies across seven squares: Left=0 shows 6 and fills slot 6.
            lblUserSquare(Baxter_OTP_USER_MAX - 1 - Left) = lbl
            Me.Controls.Add(lbl)
        Next


        '///////////////////// Mfr section
        For Left = 0 To Baxter_OTP_MFR_MAX - 1
            Dim lbl As New Label
            lbl.AutoSize = False
            lbl.Anchor = AnchorStyles.None
            lbl.BackColor = Color.LightGray
            lbl.Font = New System.Drawing.Font("Arial", 7, System.Drawing.FontStyle.Regular)
            lbl.BorderStyle = BorderStyle.FixedSingle
            lbl.Location = New Point((132 + 15 * Left) * Xscale, 70 * Yscale)
            lbl.Size = New Size(16 * Xscale, 16 * Yscale)
            lbl.Text = (Baxter_OTP_MFR_MAX - 1 - Left).ToString
            lbl.TextAlign = ContentAlignment.MiddleCenter
            lbl.Name = "lblMfrLeft" & Left.ToString
            lblMfrSquare(Baxter_OTP_MFR_MAX - 1 - Left) = lbl
            Me.Controls.Add(lbl)
        Next Left
    End Sub

    ''' <summary>
    ''' Reads each section's pointer with GetRegisterValue for the selected device, repaints that
    ''' section's squares and writes the remaining count to its label. It runs at load, after a
    ''' successful check and after programming.
    ''' </summary>
    Private Sub UpdateMtpLeft()
        Dim Left As Integer
        Dim MtpPtr As Integer
        Dim i As Integer
        TrimLeft = 0

        '///////////////////// Add Trim section
        MtpPtr = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Baxter.OTP_TRIM_PTR)
        ' Every square is first painted green (free), and the used ones are then greyed, so colors
        ' from an earlier call never linger.
        For Left = 0 To Baxter_OTP_TRIM_MAX - 1
            lblTrimSquare(Left).BackColor = Color.YellowGreen
        Next Left

        ' A pointer of 7 counts as no image used, leaving all three free. Otherwise images 0 to
        ' MtpPtr are used; for example, pointer 1 greys squares 0 and 1 and leaves 3-1-1 = 1.
        If MtpPtr <> 7 Then
            For Left = 0 To MtpPtr
                lblTrimSquare(Left).BackColor = Color.LightGray
            Next Left

            TrimLeft = Baxter_OTP_TRIM_MAX - 1 - MtpPtr
        Else
            TrimLeft = Baxter_OTP_TRIM_MAX
        End If
        lblTrimLeft.Text = TrimLeft.ToString

        '///////////////////// Add User section
        UserLeft = 0
        MtpPtr = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Baxter.OTP_USR_PTR)
        For Left = 0 To Baxter_OTP_USER_MAX - 1
            lblUserSquare(Left).BackColor = Color.YellowGreen
        Next Left

        ' The user pointer uses 15 as its no-image-used value instead of 7. For example, pointer 3
        ' greys squares 0 to 3 and leaves 7-1-3 = 3.
        If MtpPtr <> 15 Then
            For Left = 0 To MtpPtr
                lblUserSquare(Left).BackColor = Color.LightGray
            Next Left
            UserLeft = Baxter_OTP_USER_MAX - 1 - MtpPtr
        Else
            UserLeft = Baxter_OTP_USER_MAX
        End If
        lblUserLeft.Text = UserLeft.ToString

        '///////////////////// Add Mfr section
        MfrLeft = 0
        MtpPtr = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Baxter.OTP_MFR_PTR)
        For Left = 0 To Baxter_OTP_MFR_MAX - 1
            lblMfrSquare(Left).BackColor = Color.YellowGreen
        Next Left

        ' The mfr pointer follows the same rule as trim: 7 means all three images are free.
        If MtpPtr <> 7 Then
            For Left = 0 To MtpPtr
                lblMfrSquare(Left).BackColor = Color.LightGray
            Next Left
            MfrLeft = Baxter_OTP_MFR_MAX - 1 - MtpPtr
        Else
            MfrLeft = Baxter_OTP_MFR_MAX
        End If
        lblMfrLeft.Text = MfrLeft.ToString
    End Sub

    Private Sub btnCheckMtpLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckMtpLeft.Click
        Dim result As Integer

        ' An orange back color works as a busy flag, so a second click while the read is running
        ' is ignored.
        If btnCheckMtpLeft.BackColor = Color.Orange Then
            Exit Sub
        End If

        btnCheckMtpLeft.BackColor = Color.Orange

        ' Refreshes the registers that UpdateMtpLeft reads. A nonzero result leaves the squares
        ' and btnProgram unchanged.
        result = UsbCommandModule.i2cReadAllRegister()

        If result = 0 Then
            txtLog.Text = "    MTP left updated correctly. Ready for programming."
            ' Add the Trim MTP Left values
            Call UpdateMtpLeft()
            ' Programming becomes possible only after a successful read, so the remaining counts
            ' match the device.
            btnProgram.Enabled = True
        Else
            txtLog.Text = "    Error : Check i2c/USB connections and the device Vcc"
        End If
        btnCheckMtpLeft.BackColor = Color.White
        Exit Sub
    End Sub


    Private Sub btnProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgram.Click
        Dim nextPtr As Integer

        ' Uses the same orange busy flag as the check button.
        If btnProgram.BackColor = Color.Orange Then
            Exit Sub
        End If

        btnProgram.BackColor = Color.Orange
        txtLog.Text = "Programming ..." & vbCrLf
        chkTrim.BackColor = Color.White
        chkUser.BackColor = Color.White
        chkMfr.BackColor = Color.White

        ' Nothing is sent to the device unless at least one section is checked.
        If chkUser.Checked = 0 And chkTrim.Checked = 0 And chkMfr.Checked = 0 Then
            txtLog.AppendText("    Please check a section first." & vbCrLf)
            txtLog.AppendText("Programming aborted" & vbCrLf)
            btnProgram.BackColor = Color.White
            Exit Sub
        End If

        '///////////////////// Program TRIM MTP
        nextPtr = Baxter_OTP_TRIM_MAX - TrimLeft
        ' nextPtr equals the number of images already used: TrimLeft 3 gives image 0, and TrimLeft
        ' 2 gives image 1.
        If chkTrim.Checked Then
            If TrimLeft > 0 Then
                txtLog.AppendText("Program trim section image " & nextPtr.ToString & vbCrLf)
                If ProgramTrim(nextPtr) Then
                    chkTrim.BackColor = Color.LightGreen
                Else
                    chkTrim.BackColor = Color.Tomato
                End If
            Else
                txtLog.AppendText("No trim MTP left. Trim is not programmer" & vbCrLf)
            End If
        End If

        '///////////////////// Program User MTP
        nextPtr = Baxter_OTP_USER_MAX - UserLeft
        ' For the user section, UserLeft 4 gives 7 - 4 = image 3.
        If chkUser.Checked Then
            If UserLeft > 0 Then
                txtLog.AppendText("Program User section image " & nextPtr.ToString & vbCrLf)
                If ProgramUser(nextPtr) Then
                    chkUser.BackColor = Color.LightGreen
                Else
                    chkUser.BackColor = Color.Tomato
                End If
            Else
                txtLog.AppendText("No User MTP left. User section is not programmer" & vbCrLf)
            End If
        End If

        '///////////////////// Program Manufacturing MTP
        nextPtr = Baxter_OTP_MFR_MAX - MfrLeft
        If chkMfr.Checked Then
            If MfrLeft > 0 Then
                txtLog.AppendText("Program Mfr section image " & nextPtr.ToString & vbCrLf)
                If ProgramMfr(nextPtr) Then
                    chkMfr.BackColor = Color.LightGreen
                Else
                    chkMfr.BackColor = Color.Tomato
                End If
            Else
                txtLog.AppendText("No Mfr MTP left. Mfr is not programmer" & vbCrLf)
            End If
        End If

        Dim result As Integer
        ' After programming, the OTP read command, a full register reread and UpdateMtpLeft bring
        ' the counts and squares up to date for the log and display.
        ReadOTP()
        result = UsbCommandModule.i2cReadAllRegister()
        Call UpdateMtpLeft()
        txtLog.AppendText("Programming done")
        btnProgram.BackColor = Color.White
        ' Disabled so that the next run needs another successful check first.
        btnProgram.Enabled = False
    End Sub

    ''' <summary>
    ''' Enables the OTP clock, writes command 3E, waits 50 ms and reads the command register back.
    ''' Success needs a zero error code and the first three binary digits of the read-back value to
    ''' be 000.
    ''' </summary>
    Private Function ReadOTP() As Boolean
        Dim ErrorCode As Integer
        Dim tmpStr As String

        UsbCommandModule.UpdateRegisterValue(Baxter.OTP_CLOCK_EN, 1)
        ErrorCode = UsbCommandModule.i2cWriteRegister(Baxter.OTP_CLOCK_EN.Address)

        ' The command value is placed in the selected device's buffer at the command address
        ' before i2cWriteRegister is called with that address.
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(Baxter.OTP_COMMAND.Address) = "3E"
        ErrorCode = UsbCommandModule.i2cWriteRegister(Baxter.OTP_COMMAND.Address)

        System.Threading.Thread.Sleep(50)

        ' The read-back value replaces the same buffer entry, which is then converted to binary
        ' for the status test.
        ErrorCode = UsbCommandModule.I2cReadRegister(Baxter.OTP_COMMAND.Address)

        tmpStr = UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(Baxter.OTP_COMMAND.Address), -1).Substring(0, 3)

        If ErrorCode = 0 And tmpStr = "000" Then
            txtLog.AppendText("   Read OTP succeeded" & vbCrLf)
            Return True
        Else
            txtLog.AppendText("   Error : read OTP failed" & vbCrLf)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds the command from the fixed bits 01010 followed by the image index in three bits. For
    ''' example, nextPtr 2 gives 01010010, which is hex 52.
    ''' </summary>
    Private Function ProgramTrim(ByVal nextPtr As Integer) As Boolean
        Dim ErrorCode As Integer
        Dim tmpStr As String

        UsbCommandModule.UpdateRegisterValue(Baxter.OTP_CLOCK_EN, 1)
        ErrorCode = UsbCommandModule.i2cWriteRegister(Baxter.OTP_CLOCK_EN.Address)

        ' Software Trigger Trim programming
        ' Disable trim image ptr 
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(Baxter.OTP_COMMAND.Address) = _
            UtilityModule.Bin2Hex("01010" & Int2Bin(nextPtr, 3))
        ErrorCode = UsbCommandModule.i2cWriteRegister(Baxter.OTP_COMMAND.Address)

        System.Threading.Thread.Sleep(50)

        ' Or combines the write and read-back error codes, so a nonzero value from either step
        ' makes the function fail.
        ErrorCode = ErrorCode Or UsbCommandModule.I2cReadRegister(Baxter.OTP_COMMAND.Address)
        tmpStr = UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(Baxter.OTP_COMMAND.Address), -1).Substring(0, 3)
        If ErrorCode = 0 And tmpStr.Substring(0, 3) = "000" Then
            ' Sets the checkbox color here, and btnProgram_Click sets the same color again from
            ' the return value.
            chkTrim.BackColor = Color.LightGreen
            txtLog.AppendText("   Programming succeeded" & vbCrLf)
            Return True
        Else
            chkTrim.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed due to timeout" & vbCrLf)
            Return False
        End If
    End Function

    ''' <summary>
    ''' The prefix 0100 plus a four-bit index covers indexes 0 to 15; nextPtr 3 gives 01000011,
    ''' which is hex 43. This section waits 200 ms rather than 50 ms before the read-back.
    ''' </summary>
    Private Function ProgramUser(ByVal nextPtr As Integer) As Boolean
        Dim ErrorCode As Integer
        Dim tmpStr As String

        UsbCommandModule.UpdateRegisterValue(Baxter.OTP_CLOCK_EN, 1)
        ErrorCode = UsbCommandModule.i2cWriteRegister(Baxter.OTP_CLOCK_EN.Address)

        ' Software Trigger User programming
        ' Disable User image ptr 
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(Baxter.OTP_COMMAND.Address) = _
            UtilityModule.Bin2Hex("0100" & Int2Bin(nextPtr, 4))
        ErrorCode = UsbCommandModule.i2cWriteRegister(Baxter.OTP_COMMAND.Address)

        System.Threading.Thread.Sleep(200)
        ErrorCode = ErrorCode Or UsbCommandModule.I2cReadRegister(Baxter.OTP_COMMAND.Address)
        tmpStr = UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(Baxter.OTP_COMMAND.Address), -1).Substring(0, 3)
        If ErrorCode = 0 And tmpStr.Substring(0, 3) = "000" Then
            chkUser.BackColor = Color.LightGreen
            txtLog.AppendText("   Programming succeeded" & vbCrLf)
            Return True
        Else
            chkUser.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed due to timeout" & vbCrLf)
            Return False
        End If
    End Function

    ''' <summary>
    ''' The prefix 01011 plus a three-bit index gives, for nextPtr 1, the bits 01011001, which is
    ''' hex 59. The remaining steps and the status test match ProgramTrim.
    ''' </summary>
    Private Function ProgramMfr(ByVal nextPtr As Integer) As Boolean
        Dim ErrorCode As Integer
        Dim tmpStr As String

        UsbCommandModule.UpdateRegisterValue(Baxter.OTP_CLOCK_EN, 1)
        ErrorCode = UsbCommandModule.i2cWriteRegister(Baxter.OTP_CLOCK_EN.Address)

        ' Software Trigger Mfr programming
        ' Disable mfr image ptr
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(Baxter.OTP_COMMAND.Address) = _
            UtilityModule.Bin2Hex("01011" & Int2Bin(nextPtr, 3))
        ErrorCode = UsbCommandModule.i2cWriteRegister(Baxter.OTP_COMMAND.Address)

        System.Threading.Thread.Sleep(50)
        ErrorCode = ErrorCode Or UsbCommandModule.I2cReadRegister(Baxter.OTP_COMMAND.Address)

        tmpStr = UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(Baxter.OTP_COMMAND.Address), -1).Substring(0, 3)
        If ErrorCode = 0 And tmpStr.Substring(0, 3) = "000" Then
            chkMfr.BackColor = Color.LightGreen
            txtLog.AppendText("   Programming succeeded" & vbCrLf)
            Return True
        Else
            chkMfr.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed due to timeout" & vbCrLf)
            Return False
        End If
    End Function
End Class
