Imports System.Threading

''' <summary>
''' Form that shows how many trim, user and mfr OTP slots are left and programs the checked sections
''' into the next free slot. Check MTP Left must succeed before Program is enabled.
''' </summary>
Public Class KatahdinProgrammer

    ' Form level
    Dim KatahdinConfigData(0 To 256) As String
    Dim lblTrimSquare(0 To 2) As Label ' Katahdin register OTP_TRIM_PTR
    Dim lblUserSquare(0 To 8) As Label ' Katahdin register OTP_USR_PTR
    Dim lblMfrSquare(0 To 2) As Label ' Katahdin register OTP_MFR_PTR
    Dim TrimLeft As Integer
    Dim UserLeft As Integer
    Dim MfrLeft As Integer
    Dim NoImages As Integer


    Const Katahdin_OTP_TRIM_MAX As Integer = 3 ' Mean 3 total
    Const Katahdin_OTP_USER_MAX As Integer = 9 ' Mean 9 total
    Const Katahdin_OTP_MFR_MAX As Integer = 3 ' Mean 3 total

    Private Sub MultiDeviceProgrammer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddMtpLeftSquare()
        UpdateMtpLeft()

        ' Only these user levels may program the trim section. For everyone else chkTrim stays
        ' disabled as set in the designer.
        If Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then chkTrim.Enabled = True

    End Sub


    ''' <summary>
    ''' Builds the slot squares. This must run before UpdateMtpLeft, which colours them through
    ''' these arrays.
    ''' </summary>
    Private Sub AddMtpLeftSquare()
        Dim i As Integer
        Dim sq As Label

        ' Add Katahdin board OTP_TRIM_PTR  MTP left (3)
        For i = 0 To 2
            sq = New Label()
            sq.AutoSize = False
            sq.Anchor = AnchorStyles.None

            sq.BackColor = Color.LightGray
            sq.Font = New Font("Arial", 7, FontStyle.Regular Or FontStyle.Regular)

            sq.BorderStyle = BorderStyle.FixedSingle

            ' Squares are 16 wide but step by 15, so neighbouring borders overlap by one pixel.
            sq.Location = New Point(CInt((132 + i * 15) * Xscale), CInt(24 * Yscale))
            sq.Size = New Size(CInt(16 * Xscale), CInt(16 * Yscale))
            sq.Text = (2 - i).ToString() ' Hard coded right to left
            sq.TextAlign = ContentAlignment.MiddleCenter
            sq.Name = "lblTrimLeft" & i.ToString
            ' Storing at 2 - i puts slot 0 in the rightmost square, so array index equals slot
            ' number.
            lblTrimSquare(2 - i) = sq
            Controls.Add(sq)
        Next

        ' Add Katahdin board OTP_USR_PTR MTP left from 0 To 8
        For i = 0 To 8

            sq = New Label()
            sq.AutoSize = False
            sq.Anchor = AnchorStyles.None
            sq.BackColor = Color.LightGray
            sq.Font = New Font("Arial", 7, FontStyle.Regular Or FontStyle.Regular)

            sq.BorderStyle = BorderStyle.FixedSingle

            sq.Location = New Point(CInt((132 + i * 15) * Xscale), CInt(47 * Yscale))
            sq.Size = New Size(CInt(16 * Xscale), CInt(16 * Yscale))
            sq.Text = (9 - (i + 1)).ToString() ' Hard coded right to left
            sq.TextAlign = ContentAlignment.MiddleCenter
            sq.Name = "lblUserLeft" & i.ToString
            ' Same reversal for 9 user slots: index 0 is the rightmost square.
            lblUserSquare(8 - i) = sq
            Controls.Add(sq)

        Next

        ' Add Katahdin board OTP_MFR_PTR MTP left (3)
        For i = 0 To 2
            sq = New Label()
            sq.AutoSize = False
            sq.Anchor = AnchorStyles.None
            sq.BackColor = Color.LightGray
            sq.Font = New Font("Arial", 7, FontStyle.Regular Or FontStyle.Regular)
            sq.BorderStyle = BorderStyle.FixedSingle
            sq.Location = New Point(CInt((132 + i * 15) * Xscale), CInt(70 * Yscale))
            sq.Size = New Size(CInt(16 * Xscale), CInt(16 * Yscale))
            sq.Text = (2 - i).ToString() ' Hard coded right to left
            sq.TextAlign = ContentAlignment.MiddleCenter
            sq.Name = "lblMfrLeft" & i.ToString
            lblMfrSquare(2 - i) = sq
            Controls.Add(sq)

        Next
    End Sub
    Private Sub UpdateMtpLeft()
        Dim i As Integer
        Dim value As Integer

        'This may be called when a different board is plugin. Clear the previous square color
        TrimLeft = 0
        value = GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.OTP_TRIM_PTR)

        'Reset the square color to green before updating
        For i = 0 To 2
            lblTrimSquare(i).BackColor = Color.YellowGreen
        Next


        ' A pointer of 7 (all ones in the 3-bit field) means no trim slot is used yet, so all 3
        ' squares stay green. Any other value is the last used slot. For example, 1 greys squares
        ' 0 and 1 and leaves 2 - 1 = 1.
        If value <> 7 Then
            For i = 0 To value
                lblTrimSquare(i).BackColor = Color.LightGray
            Next
            ' Convert to the right to left order
            TrimLeft = 2 - value

        Else
            TrimLeft = 3
        End If

        lblTrimLeft.Text = TrimLeft.ToString()

        UserLeft = 0
        value = GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.OTP_USR_PTR)

        'Reset the square color to green before updating
        For i = 0 To 8
            lblUserSquare(i).BackColor = Color.YellowGreen
        Next

        ' The user pointer is a 4-bit field, so 15 marks "none used" here. For example, a pointer
        ' of 4 greys squares 0 to 4 and leaves 8 - 4 = 4.
        If value <> 15 Then
            For i = 0 To value
                lblUserSquare(i).BackColor = Color.LightGray
            Next

            ' Convert to the right to left order
            UserLeft = 8 - value

        Else
            UserLeft = 9
        End If

        lblUserLeft.Text = UserLeft.ToString()

        MfrLeft = 0
        value = GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.OTP_MFR_PTR)

        'Reset the square color to green before updating
        For i = 0 To 2
            lblMfrSquare(i).BackColor = Color.YellowGreen
        Next

        ' Same rule as trim: 7 means all 3 mfr slots are free.
        If value <> 7 Then
            For i = 0 To value
                lblMfrSquare(i).BackColor = Color.LightGray
            Next

            ' Convert to the right to left order
            MfrLeft = 2 - value

        Else
            MfrLeft = 3
        End If

        lblMfrLeft.Text = MfrLeft.ToString()

    End Sub
    Private Sub btnCheckMtpLeft_Click(sender As Object, e As EventArgs) Handles btnCheckMtpLeft.Click
        Dim value As Integer

        ' Orange doubles as a busy flag, so a second click while a read is running is ignored.
        If btnCheckMtpLeft.BackColor = Color.Orange Then Exit Sub
        btnCheckMtpLeft.BackColor = Color.Orange


        ' Update the MTP left by reading the trim pointer, the rom pointer , and the mfr pointer registers
        value = i2cReadAllRegister()

        ' UpdateMtpLeft uses the register values refreshed by i2cReadAllRegister, so it only runs
        ' after a successful read.
        If value = FT_OK Then
            txtLog.Text = "    MTP left updated correctly. Ready for programming."
            UpdateMtpLeft()
            btnProgram.Enabled = True
        Else
            txtLog.Text = "    Error : Check i2c/USB connections and the device Vcc"
        End If


        btnCheckMtpLeft.BackColor = Color.White
    End Sub

    Private Sub btnProgram_Click(sender As Object, e As EventArgs) Handles btnProgram.Click
        ' Program checked section
        Dim nextptr As Integer
        Dim RegVal As Integer

        ' Orange marks the button busy, so repeated clicks are ignored until programming ends.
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

        ' Next free trim slot. For example, TrimLeft 3 (pointer 7) gives slot 0, and TrimLeft 1
        ' gives slot 2.
        nextptr = 3 - TrimLeft

        ' Each checked section is attempted on its own. A failure in one does not skip the ones
        ' after it.
        If chkTrim.Checked = True Then
            If TrimLeft > 0 Then
                txtLog.AppendText("Program trim section image " & nextptr.ToString() & vbCrLf)
                If ProgramTrim(nextptr) = True Then
                    chkTrim.BackColor = Color.LightGreen
                Else
                    chkTrim.BackColor = Color.Tomato
                End If

            Else
                txtLog.AppendText("No trim MTP left. Trim is not programmer" & vbCrLf)
            End If

        End If
        ' Next free user slot. For example, UserLeft 9 gives slot 0, and UserLeft 4 gives slot 5.
        nextptr = 9 - UserLeft
        If chkUser.Checked = True Then

            If UserLeft > 0 Then
                txtLog.AppendText("Program User section image " & nextptr.ToString() & vbCrLf)
                If ProgramUser(nextptr) = True Then
                    chkUser.BackColor = Color.LightGreen

                Else
                    chkUser.BackColor = Color.Tomato
                End If

            Else
                txtLog.AppendText("No User MTP left. User section is not programmer" & vbCrLf)
            End If
        End If


        ' Next free mfr slot, by the same rule as trim.
        nextptr = 3 - MfrLeft
        If chkMfr.Checked = True Then

            If MfrLeft > 0 Then
                txtLog.AppendText("Program Mfr section image " & nextptr.ToString() & vbCrLf)
                If ProgramMfr(nextptr) = True Then
                    chkMfr.BackColor = Color.LightGreen

                Else
                    chkMfr.BackColor = Color.Tomato
                End If

            Else
                txtLog.AppendText("No Mfr MTP left. Mfr is not programmer" & vbCrLf)
            End If
        End If

        ' Read back the OTP and update the i2C registers
        ReadOTP()

        ' The registers are re-read after the OTP read command so the pointer registers show the
        ' slots just used.
        RegVal = i2cReadAllRegister()

        ' Update the MTP left
        If RegVal = FT_OK Then
            UpdateMtpLeft()
        Else
            txtLog.AppendText("    Error : Check i2c/USB connections and the device Vcc" & vbCrLf)
        End If
        txtLog.AppendText("Programming done")
        btnProgram.BackColor = Color.White
        ' Program stays disabled until Check MTP Left is run again, so slot counts are refreshed
        ' before the next write.
        btnProgram.Enabled = False
    End Sub
    Private Function ReadOTP() As Boolean
        Dim Ret As Integer
        Dim Value As String
        Dim Status As String

        ' Enable the OTP clock to enable OTP communication
        UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.OTP_CLOCK_EN, 1)

        ' UpdateRegisterValue sets the buffered value first, and i2cWriteRegister sends that
        ' buffer. The same order applies to the command byte below.
        Ret = i2cWriteRegister(KatahdinRegisterList.Katahdin.OTP_CLOCK_EN.Address)
        ' Execute the read OTP command
        Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address) = "3E"
        Ret = i2cWriteRegister(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address)

        ' Need to wait the OTP memory to be transferred to the register
        Thread.Sleep(50)

        ' Read back the OTP status - Command register
        Ret = I2cReadRegister(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address)

        ' The first three characters of the binary form of the command register are the status.
        ' "000" counts as done.
        Value = Hex2Bin(Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address), -1)

        Status = Value.Substring(0, 3)

        If Ret = FT_OK And Status = "000" Then ' FT_OK and SPI_DONE is correct. 
            txtLog.AppendText("   Read OTP succeeded" & vbCrLf)
            Return True
        Else
            txtLog.AppendText("   Error : read OTP failed" & vbCrLf)
            Return False
        End If
    End Function
    Private Function ProgramTrim(ByVal nextPtr As Integer) As Boolean
        Dim Ret As Integer
        Dim Value As String
        Dim Status As String

        ' Enable the OTP clock to enable OTP communication
        UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.OTP_CLOCK_EN, 1)

        Ret = i2cWriteRegister(KatahdinRegisterList.Katahdin.OTP_CLOCK_EN.Address)

        ' Command : write the rom trim pointer
        ' 01010 to reference the OTP rom trim pointer , 3 bits for the pointer 0 to 7

        Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address) = Bin2Hex("01010" & Int2Bin(nextPtr, 3))
        ' The command byte is "01010" plus a 3-bit slot. For example, slot 2 gives "01010010".
        Ret = i2cWriteRegister(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address)
        If Ret <> FT_OK Then
            chkTrim.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed" & vbCrLf)
            Return False
        End If

        ' Need to wait the OTP memory to be transferred to the register
        Thread.Sleep(50)

        ' Read back the OTP status - Command register
        Ret = I2cReadRegister(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address)

        Value = Hex2Bin(Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address), -1)

        Status = Value.Substring(0, 3)

        ' Any status other than "000" after the wait is reported as a timeout, even when the I2C
        ' read itself failed.
        If Ret = FT_OK And Status.Substring(0, 3) = "000" Then ' FT_OK and SPI_DONE is correct. 
            chkTrim.BackColor = Color.LightGreen
            txtLog.AppendText("   Programming succeeded" & vbCrLf)
            Return True
        Else
            chkTrim.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed due to timeout" & vbCrLf)
            Return False

        End If
    End Function

    Private Function ProgramUser(ByVal nextPtr As Integer) As Boolean
        Dim Ret As Integer
        Dim Value As String
        Dim Status As String

        ' Enable the OTP clock to enable OTP communication
        UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.OTP_CLOCK_EN, 1)

        Ret = i2cWriteRegister(KatahdinRegisterList.Katahdin.OTP_CLOCK_EN.Address)

        ' Command : write the user pointer
        ' 0100 to reference the OTP user pointer , 4 bits for the pointer 0 to 15
        Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address) = Bin2Hex("0100" & Int2Bin(nextPtr, 4))
        ' The command byte is "0100" plus a 4-bit slot. For example, slot 5 gives "01000101".
        Ret = i2cWriteRegister(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address)
        If Ret <> FT_OK Then
            chkUser.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed" & vbCrLf)
            Return False
        End If

        ' Need to wait the OTP memory to be transferred to the register
        Thread.Sleep(200)

        ' Read back the OTP status - Command register
        Ret = I2cReadRegister(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address)

        Value = Hex2Bin(Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address), -1)

        Status = Value.Substring(0, 3)

        If Ret = FT_OK And Status.Substring(0, 3) = "000" Then ' FT_OK and SPI_DONE is correct. 
            chkUser.BackColor = Color.LightGreen
            txtLog.AppendText("   Programming succeeded" & vbCrLf)
            Return True
        Else
            chkUser.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed due to timeout" & vbCrLf)
            Return False

        End If
    End Function


    Private Function ProgramMfr(ByVal nextPtr As Integer) As Boolean
        Dim Ret As Integer
        Dim Value As String
        Dim Status As String

        ' Enable the OTP clock to enable OTP communication
        UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.OTP_CLOCK_EN, 1)

        Ret = i2cWriteRegister(KatahdinRegisterList.Katahdin.OTP_CLOCK_EN.Address)

        ' Command : write the mfr pointer
        ' 01011 to reference the OTP mfr pointer , 3 bits for the pointer 0 to 7

        Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address) = Bin2Hex("01011" & Int2Bin(nextPtr, 3))
        ' The command byte is "01011" plus a 3-bit slot. For example, slot 1 gives "01011001".
        Ret = i2cWriteRegister(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address)
        If Ret <> FT_OK Then
            chkMfr.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed" & vbCrLf)
            Return False
        End If

        ' Need to wait the OTP memory to be transferred to the register
        Thread.Sleep(50)

        ' Read back the OTP status - Command register
        Ret = I2cReadRegister(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address)

        Value = Hex2Bin(Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.OTP_COMMAND.Address), -1)

        Status = Value.Substring(0, 3)

        If Ret = FT_OK And Status.Substring(0, 3) = "000" Then ' FT_OK and SPI_DONE is correct. 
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
