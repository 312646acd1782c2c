''' <summary>
''' A form that shows how many one-time-programmable images remain in the trim, user and
''' manufacturer sections of the selected device, and burns the next free image in each section the
''' user ticks. At load it builds three rows of small square labels and colours them from the
''' sections' pointer registers. The Check button reads every register over I2C, refreshes the
''' counts and enables Program. Program uses the counts kept in TrimLeft, UserLeft and MfrLeft to
''' choose each next image, then rereads the device, redraws the squares and disables itself until
''' the next check.
''' </summary>
Public Class ComancheProgrammer


    Private ComancheConfigData(256) As String
    ''' <summary>
    ''' One square per image: three trim, nine user and three manufacturer squares. Array index 0 is
    ''' the rightmost square on screen.
    ''' </summary>
    Dim lblTrimSquare(2) As Label
    Dim lblUserSquare(8) As Label
    Dim lblMfrSquare(2) As Label
    ''' <summary>
    ''' Images still free in each section. UpdateMtpLeft sets them and btnProgram_Click reads them,
    ''' so Program is only correct after the squares have been refreshed.
    ''' </summary>
    Dim TrimLeft As Integer
    Dim UserLeft As Integer
    Dim MfrLeft As Integer

    Dim NoImages As Integer


    Const Comanche_OTP_TRIM_MAX = 3
    Const Comanche_OTP_USER_MAX = 9
    Const Comanche_OTP_MFR_MAX = 3

    ''' <summary>
    ''' The squares must exist before UpdateMtpLeft colours them, so this order is required.
    ''' </summary>
    Private Sub MultiDeviceProgrammer_Load(sender As Object, e As EventArgs) Handles Me.Load


        Call AddMtpLeftSquare()
        Call UpdateMtpLeft()


        ' Only these user levels may select the trim section; for everyone else chkTrim keeps
        ' whatever state the designer gave it.
        If Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
            chkTrim.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Creates the 15 square labels at run time and places them by the global Xscale and Yscale
    ''' factors.
    ''' </summary>
    Private Sub AddMtpLeftSquare()


        Dim i As Integer
        Dim o As Label

        For i = 0 To 2
            o = New Label
            o.AutoSize = False
            o.Anchor = AnchorStyles.None
            o.BackColor = Color.LightGray
            o.Font = New Font("Arial", 7, FontStyle.Regular)
            o.BorderStyle = BorderStyle.FixedSingle
            ' The squares are 16 wide but only 15 apart, so neighbouring borders overlap by one
            ' pixel. For example, i = 2 sits at x = 162 before scaling.
            o.Location = New System.Drawing.Point((132 + 15 * i) * Xscale, 24 * Yscale)
            o.Size = New System.Drawing.Size(16 * Xscale, 16 * Yscale)
            o.Text = (2 - i).ToString
            o.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            o.Name = "lblTrimLeft" + i.ToString
            ' The square drawn at position i is stored at index 2 - i, so the leftmost square has
            ' index 2 and shows the text "2".
            lblTrimSquare(2 - i) = o
            Controls.Add(o)
        Next

        For i = 0 To 8
            o = New Label
            o.AutoSize = False
            o.Anchor = AnchorStyles.None
            o.BackColor = Color.LightGray
            o.Font = New Font("Arial", 7, FontStyle.Regular)
            o.BorderStyle = BorderStyle.FixedSingle
            o.Location = New System.Drawing.Point((132 + 15 * i) * Xscale, 47 * Yscale)
            o.Size = New System.Drawing.Size(16 * Xscale, 16 * Yscale)
            o.Text = (8 - i).ToString
            o.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            o.Name = "lblUserLeft" + i.ToString
            lblUserSquare(8 - i) = o
            Controls.Add(o)
        Next


        For i = 0 To 2
            o = New Label
            o.AutoSize = False
            o.Anchor = AnchorStyles.None
            o.BackColor = Color.LightGray
            o.Font = New Font("Arial", 7, FontStyle.Regular)
            o.BorderStyle = BorderStyle.FixedSingle
            o.Location = New System.Drawing.Point((132 + 15 * i) * Xscale, 70 * Yscale)
            o.Size = New System.Drawing.Size(16 * Xscale, 16 * Yscale)
            o.Text = (2 - i).ToString
            o.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            o.Name = "lblMfrLeft" + i.ToString
            lblMfrSquare(2 - i) = o
            Controls.Add(o)
        Next

    End Sub


    ''' <summary>
    ''' Turns each section's pointer register into grey squares for used images and green squares
    ''' for free ones, and stores the free count. The pointer holds the index of the last image
    ''' used, or all ones when no image has been used yet.
    ''' </summary>
    Private Sub UpdateMtpLeft()

        Dim i As Integer
        Dim RegValue As Integer

        TrimLeft = 0
        RegValue = GetRegisterValue(SelectedDeviceIndex, Comanche.OTP_TRIM_PTR)

        ' Every square starts green, and the used ones are then greyed from index 0 upward.
        For i = 0 To 2
            lblTrimSquare(i).BackColor = Color.YellowGreen
        Next


        ' For example, a pointer of 1 greys squares 0 and 1 and leaves 2 - 1 = 1 trim image free.
        ' The value &H7 means no image has been used, so all 3 stay green.
        If Not (RegValue = &H7) Then
            For i = 0 To RegValue
                lblTrimSquare(i).BackColor = Color.LightGray
            Next
            TrimLeft = 2 - RegValue
        Else
            TrimLeft = 3
        End If
        lblTrimLeft.Text = TrimLeft.ToString


        UserLeft = 0
        RegValue = GetRegisterValue(SelectedDeviceIndex, Comanche.OTP_USR_PTR)

        For i = 0 To 8
            lblUserSquare(i).BackColor = Color.YellowGreen
        Next

        ' The user pointer is four bits wide, so &HF is its no-image-used value. For example, a
        ' pointer of 4 greys squares 0 to 4 and leaves 8 - 4 = 4 free.
        If Not (RegValue = &HF) Then
            For i = 0 To RegValue
                lblUserSquare(i).BackColor = Color.LightGray
            Next
            UserLeft = 8 - RegValue
        Else
            UserLeft = 9
        End If
        lblUserLeft.Text = UserLeft.ToString

        MfrLeft = 0
        RegValue = GetRegisterValue(SelectedDeviceIndex, Comanche.OTP_MFR_PTR)
        For i = 0 To 2
            lblMfrSquare(i).BackColor = Color.YellowGreen
        Next

        If Not (RegValue = &H7) Then
            For i = 0 To RegValue
                lblMfrSquare(i).BackColor = Color.LightGray
            Next
            MfrLeft = 2 - RegValue
        Else
            MfrLeft = 3
        End If
        lblMfrLeft.Text = MfrLeft.ToString


    End Sub

    Private Sub btnCheckMtpLeft_Click(sender As Object, e As EventArgs) Handles btnCheckMtpLeft.Click

        ' Orange marks the button as busy, so a second click during the I2C read is ignored.
        If btnCheckMtpLeft.BackColor = Color.Orange Then Exit Sub
        btnCheckMtpLeft.BackColor = Color.Orange
        Dim ReadResult As Integer
        ReadResult = i2cReadAllRegister()
        If ReadResult = 0 Then
            txtLog.Text = "    MTP left updated correctly. Ready for programming."
            ' The counts are recomputed only after a successful read, and only then is programming
            ' allowed.
            Call UpdateMtpLeft()
            btnProgram.Enabled = True
        Else
            txtLog.Text = "    Error : Check i2c/USB connections and the device Vcc"
        End If
        btnCheckMtpLeft.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Burns the next image of each ticked section that still has one free. The section check boxes
    ''' turn light green or tomato to show each result.
    ''' </summary>
    Private Sub btnProgram_Click(sender As Object, e As EventArgs) Handles btnProgram.Click

        Dim ReadResult As Integer
        Dim ImageSlut As Integer

        If btnProgram.BackColor = Color.Orange Then Exit Sub
        btnProgram.BackColor = Color.Orange

        txtLog.Text = "Programming ..." & vbCrLf

        chkTrim.BackColor = Color.White
        chkUser.BackColor = Color.White
        chkMfr.BackColor = Color.White


        If chkUser.Checked = False And chkTrim.Checked = False And chkMfr.Checked = False Then

            txtLog.AppendText("    Please check a section first." & vbCrLf)
            txtLog.AppendText("Programming aborted" & vbCrLf)
            btnProgram.BackColor = Color.White
            Exit Sub

        End If


        ' The next image index is 3 minus the free count. For example, TrimLeft = 3 (pointer &H7)
        ' gives image 0, and TrimLeft = 1 (pointer 1) gives image 2, one past the pointer.
        ImageSlut = 3 - TrimLeft
        If chkTrim.Checked = True Then
            If TrimLeft > 0 Then

                txtLog.AppendText("Program trim section image " & (ImageSlut).ToString & vbCrLf)
                If ProgramTrim(ImageSlut) Then
                    chkTrim.BackColor = Color.LightGreen
                Else
                    chkTrim.BackColor = Color.Tomato

                End If

            Else
                txtLog.AppendText("No trim MTP left. Trim is not programmer" & vbCrLf)
            End If
        End If

        ' For the user section the next index is 9 minus the free count. For example, UserLeft = 4
        ' (pointer 4) gives image 5.
        ImageSlut = 9 - UserLeft
        If chkUser.Checked = True Then
            If UserLeft > 0 Then

                txtLog.AppendText("Program User section image " & (ImageSlut).ToString & vbCrLf)

                If ProgramUser(ImageSlut) Then
                    chkUser.BackColor = Color.LightGreen
                Else
                    chkUser.BackColor = Color.Tomato

                End If


            Else
                txtLog.AppendText("No User MTP left. User section is not programmer" & vbCrLf)
            End If
        End If

        ImageSlut = 3 - MfrLeft
        If chkMfr.Checked = True Then
            If MfrLeft > 0 Then


                txtLog.AppendText("Program Mfr section image " & (ImageSlut).ToString & vbCrLf)
                If ProgramMfr(ImageSlut) Then
                    chkMfr.BackColor = Color.LightGreen
                Else
                    chkMfr.BackColor = Color.Tomato

                End If

            Else
                txtLog.AppendText("No Mfr MTP left. Mfr is not programmer" & vbCrLf)
            End If
        End If

        ' The device is read back after burning, so the squares and counts reflect the pointers
        ' that were actually stored.
        ReadOTP()
        ReadResult = i2cReadAllRegister()

        Call UpdateMtpLeft()

        txtLog.AppendText("Programming done")
        btnProgram.BackColor = Color.White
        ' Programming stays off until the Check button succeeds again, so the counts cannot go
        ' stale between two burns.
        btnProgram.Enabled = False


    End Sub

    ''' <summary>
    ''' Enables the OTP clock, writes command "3E" to the OTP command register, waits, then reads
    ''' that register back. Success requires the read to return status 0 and the top three bits of
    ''' the read-back value to be "000".
    ''' </summary>
    Private Function ReadOTP() As Boolean

        Dim Value As Integer
        Dim VersionValue As String

        ' The clock enable is set in the register buffer and then written to the device before any
        ' OTP command is sent.
        UpdateRegisterValue(Comanche.OTP_CLOCK_EN, 1)
        Value = i2cWriteRegister(Comanche.OTP_CLOCK_EN.Address)

        Device(SelectedDeviceIndex).Buffer(Comanche.OTP_COMMAND.Address) = "3E"
        Value = i2cWriteRegister(Comanche.OTP_COMMAND.Address)
        System.Threading.Thread.Sleep(50)

        Value = I2cReadRegister(Comanche.OTP_COMMAND.Address)
        ' The hex buffer value is converted to a binary string, and its first three characters are
        ' the bits that must be clear.
        VersionValue = Hex2Bin(Device(SelectedDeviceIndex).Buffer(Comanche.OTP_COMMAND.Address), -1)
        VersionValue = VersionValue.Substring(0, 3)

        If Value = 0 And VersionValue = "000" Then
            txtLog.AppendText("   Read OTP succeeded" & vbCrLf)
            Return True
        Else
            txtLog.AppendText("   Error : read OTP failed" & vbCrLf)
            Return False
        End If

    End Function

    ''' <summary>
    ''' Burns trim image nextPtr. The command byte is the fixed bits "01010" followed by nextPtr in
    ''' three binary digits, converted to hex in the register buffer and written after the clock is
    ''' enabled.
    ''' </summary>
    Private Function ProgramTrim(ByVal nextPtr As Integer) As Boolean
        Dim Value As Integer
        Dim VersionValue As String
        UpdateRegisterValue(Comanche.OTP_CLOCK_EN, 1)
        Value = i2cWriteRegister(Comanche.OTP_CLOCK_EN.Address)

        ' For example, nextPtr = 1 gives "01010001".
        Device(SelectedDeviceIndex).Buffer(Comanche.OTP_COMMAND.Address) = Bin2Hex("01010" & Int2Bin(nextPtr, 3))
        Value = i2cWriteRegister(Comanche.OTP_COMMAND.Address)
        System.Threading.Thread.Sleep(50)

        ' The burn counts as done only if the write and the read succeed and the top three bits of
        ' the command register read back as "000".
        Value = Value Or I2cReadRegister(Comanche.OTP_COMMAND.Address)
        VersionValue = Hex2Bin(Device(SelectedDeviceIndex).Buffer(Comanche.OTP_COMMAND.Address), -1)
        VersionValue = VersionValue.Substring(0, 3)

        If Value = 0 And VersionValue.Substring(0, 3) = "000" Then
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
    ''' Burns user image nextPtr with the fixed bits "0100" followed by a four-digit pointer, since
    ''' the user section holds up to nine images.
    ''' </summary>
    Private Function ProgramUser(ByVal nextPtr As Integer) As Boolean
        Dim Value As Integer
        Dim VersionValue As String
        UpdateRegisterValue(Comanche.OTP_CLOCK_EN, 1)
        Value = i2cWriteRegister(Comanche.OTP_CLOCK_EN.Address)

        ' For example, nextPtr = 5 gives "01000101".
        Device(SelectedDeviceIndex).Buffer(Comanche.OTP_COMMAND.Address) = Bin2Hex("0100" & Int2Bin(nextPtr, 4))
        Value = i2cWriteRegister(Comanche.OTP_COMMAND.Address)
        ' This section waits 200 ms before reading back, four times longer than the trim and
        ' manufacturer burns.
        System.Threading.Thread.Sleep(200)

        Value = Value Or I2cReadRegister(Comanche.OTP_COMMAND.Address)
        VersionValue = Hex2Bin(Device(SelectedDeviceIndex).Buffer(Comanche.OTP_COMMAND.Address), -1)
        VersionValue = VersionValue.Substring(0, 3)

        If Value = 0 And VersionValue.Substring(0, 3) = "000" Then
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
    ''' Burns manufacturer image nextPtr with the fixed bits "01011" followed by a three-digit
    ''' pointer. The success test is the same as in ProgramTrim.
    ''' </summary>
    Private Function ProgramMfr(ByVal nextPtr As Integer) As Boolean
        Dim Value As Integer
        Dim VersionValue As String
        UpdateRegisterValue(Comanche.OTP_CLOCK_EN, 1)
        Value = i2cWriteRegister(Comanche.OTP_CLOCK_EN.Address)

        ' For example, nextPtr = 0 gives "01011000".
        Device(SelectedDeviceIndex).Buffer(Comanche.OTP_COMMAND.Address) = Bin2Hex("01011" & Int2Bin(nextPtr, 3))
        Value = i2cWriteRegister(Comanche.OTP_COMMAND.Address)
        System.Threading.Thread.Sleep(50)

        Value = Value Or I2cReadRegister(Comanche.OTP_COMMAND.Address)
        VersionValue = Hex2Bin(Device(SelectedDeviceIndex).Buffer(Comanche.OTP_COMMAND.Address), -1)
        VersionValue = VersionValue.Substring(0, 3)

        If Value = 0 And VersionValue.Substring(0, 3) = "000" Then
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
