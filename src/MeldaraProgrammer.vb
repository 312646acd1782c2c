' Reads the one-time-programmable slot pointers of the selected device, draws them as rows of
' squares, and burns the checked trim, user and manufacturer sections into the next free slot over
' I2C. The check button refreshes the registers with i2cReadAllRegister. UpdateMtpLeft then turns
' each pointer into a remaining count, kept in TrimLeft, UserLeft and MfrLeft. The program button
' turns those counts back into slot numbers for ProgramTrim, ProgramUser and ProgramMfr. Each of
' these enables the OTP clock, writes a command byte, waits, and reads the command register back
' to see whether its first three binary digits are clear. Programming is enabled only after a
' successful check and is disabled again when it finishes, so each burn uses counts read just
' before it.
Imports System.Threading

''' <summary>
''' Window that shows how many one-time-programmable slots remain in the trim, user and manufacturer
''' sections of the selected device, and burns the checked sections into the next free slot. Every
''' register access first checks whether the device family is "Meldara" and otherwise uses the MeldaraB
''' register list.
''' </summary>
Public Class MeldaraProgrammer

    Private MeldaraConfigData(256) As String

    ''' <summary>
    ''' Each array is indexed by slot number, so index 0 is the rightmost square, whose text is 0.
    ''' The arrays hold 3, 9 and 3 labels, the same counts as the _MAX constants below.
    ''' </summary>
    Dim lblTrimSquare(2) As Label
    Dim lblUserSquare(8) As Label
    Dim lblMfrSquare(2) As Label

    ''' <summary>
    ''' Free slots per section, set by UpdateMtpLeft and read by btnProgram_Click to pick the next
    ''' slot to burn.
    ''' </summary>
    Dim TrimLeft As Integer
    Dim UserLeft As Integer
    Dim MfrLeft As Integer

    'Number of image to be programmered
    Dim NoImages As Integer

    ''' <summary>
    ''' Slots per section, equal to the label counts and to the counts UpdateMtpLeft reports when a
    ''' pointer reads as all ones.
    ''' </summary>
    Const Meldara_OTP_TRIM_MAX As Integer = 3
    Const Meldara_OTP_USER_MAX As Integer = 9
    Const Meldara_OTP_MFR_MAX As Integer = 3


    ''' <summary>
    ''' The squares must be built before UpdateMtpLeft runs, because it sets BackColor on every
    ''' array entry and would hit Nothing otherwise. No i2cReadAllRegister call is made here, unlike
    ''' the check button, so the first display uses whatever values GetRegisterValue returns at
    ''' load.
    ''' </summary>
    Private Sub MultiDeviceProgrammer_Load(sender As Object, e As EventArgs) Handles Me.Load

        AddMtpLeftSquare()

        UpdateMtpLeft()

        ' Trim programming is switched on only for the MOUNTAIN and POWERUSER levels; for any
        ' other level chkTrim keeps its existing Enabled state.
        If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
            chkTrim.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Builds the three rows of square labels at fixed design coordinates scaled by Xscale and
    ''' Yscale: trim at y 24, user at 47, manufacturer at 70. Squares are 16 wide on a 15 step, so
    ''' neighbours share a one-pixel border. The loop index i runs left to right, while each label
    ''' is stored under and labelled with its mirrored slot number. For example, the trim square
    ''' drawn at x 132 (i = 0) becomes lblTrimSquare(2) and shows 2. Its Name still uses i, so
    ''' lblTrimLeft0 is slot 2.
    ''' </summary>
    Private Sub AddMtpLeftSquare()

        Dim i As Integer

        For i = 0 To 2
            Dim lblTempTRIM As New Label()
            lblTempTRIM.AutoSize = False
            lblTempTRIM.Anchor = AnchorStyles.None
            lblTempTRIM.BackColor = Color.LightGray
            lblTempTRIM.Font = New Font("Arial", 7, FontStyle.Regular)
            lblTempTRIM.BorderStyle = BorderStyle.FixedSingle
            lblTempTRIM.Location = New Point(CInt((132 + (15 * i)) * GlobalVariables.Xscale), CInt(24 * GlobalVariables.Yscale))
            lblTempTRIM.Size = New System.Drawing.Size(CInt(16 * GlobalVariables.Xscale), CInt(16 * GlobalVariables.Yscale))
            lblTempTRIM.Text = (2 - i).ToString()
            lblTempTRIM.TextAlign = ContentAlignment.MiddleCenter
            lblTempTRIM.Name = "lblTrimLeft" & i.ToString()
            lblTrimSquare(2 - i) = lblTempTRIM
            Me.Controls.Add(lblTempTRIM)
        Next

        ' Same layout for the nine user slots: i = 0 at x 132 is slot 8, and i = 8 at x 252 is
        ' slot 0.
        For i = 0 To 8
            Dim lblTempUser As New Label()
            lblTempUser.AutoSize = False
            lblTempUser.Anchor = AnchorStyles.None
            lblTempUser.BackColor = Color.LightGray
            lblTempUser.Font = New Font("Arial", 7, FontStyle.Regular)
            lblTempUser.BorderStyle = BorderStyle.FixedSingle
            lblTempUser.Location = New Point(CInt((132 + (15 * i)) * GlobalVariables.Xscale), CInt(47 * GlobalVariables.Yscale))
            lblTempUser.Size = New System.Drawing.Size(CInt(16 * GlobalVariables.Xscale), CInt(16 * GlobalVariables.Yscale))
            lblTempUser.Text = (8 - i).ToString()
            lblTempUser.TextAlign = ContentAlignment.MiddleCenter
            lblTempUser.Name = "lblUserLeft" & i.ToString()
            lblUserSquare(8 - i) = lblTempUser
            Me.Controls.Add(lblTempUser)
        Next

        ' Manufacturer row, mirrored the same way as the trim row.
        For i = 0 To 2
            Dim lblTempMfr As New Label()
            lblTempMfr.AutoSize = False
            lblTempMfr.Anchor = AnchorStyles.None
            lblTempMfr.BackColor = Color.LightGray
            lblTempMfr.Font = New Font("Arial", 7, FontStyle.Regular)
            lblTempMfr.BorderStyle = BorderStyle.FixedSingle
            lblTempMfr.Location = New Point(CInt((132 + (15 * i)) * GlobalVariables.Xscale), CInt(70 * GlobalVariables.Yscale))
            lblTempMfr.Size = New System.Drawing.Size(CInt(16 * GlobalVariables.Xscale), CInt(16 * GlobalVariables.Yscale))
            lblTempMfr.Text = (2 - i).ToString()
            lblTempMfr.TextAlign = ContentAlignment.MiddleCenter
            lblTempMfr.Name = "lblMfrLeft" & i.ToString()
            lblMfrSquare(2 - i) = lblTempMfr
            Me.Controls.Add(lblTempMfr)
        Next
    End Sub

    ''' <summary>
    ''' Converts each section's pointer register into a free-slot count and a colouring. Every
    ''' square first turns YellowGreen (free), then squares 0 through the pointer turn LightGray
    ''' (used). A pointer equal to its field's all-ones value means no slot is used: 7 for the
    ''' three-bit trim and manufacturer fields, &amp;HF for the four-bit user field. In that case
    ''' all squares stay green and the full count is reported.
    ''' </summary>
    Private Sub UpdateMtpLeft()

        Dim min As Integer
        Dim i As Integer

        ' Get the Trim's left
        TrimLeft = 0

        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Meldara" Then
            min = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.OTP_TRIM_PTR)
        Else
            min = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.OTP_TRIM_PTR)
        End If

        For i = 0 To 2
            lblTrimSquare(i).BackColor = Color.YellowGreen
        Next

        ' Example: pointer 1 grays slots 0 and 1 and leaves 2 - 1 = 1 free, while pointer 7 leaves
        ' all 3 free. Any value other than 7 must lie within 0 to 2, because the loop indexes
        ' squares 0 to min.
        If min <> &H7 Then

            For i = 0 To min
                lblTrimSquare(i).BackColor = Color.LightGray
            Next
            TrimLeft = 2 - min

        Else
            TrimLeft = 3
        End If

        ' The count also goes to the separate label beside the row, not only to the squares.
        lblTrimLeft.Text = TrimLeft.ToString()

        ' Get the User's left
        UserLeft = 0

        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Meldara" Then
            min = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.OTP_USR_PTR)
        Else
            min = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.OTP_USR_PTR)
        End If

        For i = 0 To 8
            lblUserSquare(i).BackColor = Color.YellowGreen
        Next

        ' Same rule over nine slots: pointer 4 grays slots 0 to 4 and leaves 8 - 4 = 4, and &HF
        ' leaves 9. Any other value must lie within 0 to 8.
        If min <> &HF Then

            For i = 0 To min
                lblUserSquare(i).BackColor = Color.LightGray
            Next
            UserLeft = 8 - min

        Else
            UserLeft = 9
        End If

        lblUserLeft.Text = UserLeft.ToString()

        ' Get the Mfr's left
        MfrLeft = 0
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Meldara" Then
            min = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.OTP_MFR_PTR)
        Else
            min = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.OTP_MFR_PTR)
        End If
        For i = 0 To 2
            lblMfrSquare(i).BackColor = Color.YellowGreen
        Next

        ' Decimal 7 here is the same all-ones value as &H7 in the trim check.
        If min <> 7 Then

            For i = 0 To min
                lblMfrSquare(i).BackColor = Color.LightGray
            Next
            MfrLeft = 2 - min

        Else
            MfrLeft = 3
        End If

        lblMfrLeft.Text = MfrLeft.ToString()
    End Sub

    ''' <summary>
    ''' Orange marks the button as busy: a click does nothing while it is orange, and the handler
    ''' sets it back to white when done. A status of 0 from i2cReadAllRegister is the success case,
    ''' and only then are the counts redrawn and btnProgram enabled. On failure the squares and
    ''' counts keep their previous values.
    ''' </summary>
    Private Sub btnCheckMtpLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckMtpLeft.Click

        If btnCheckMtpLeft.BackColor <> Color.Orange Then
            btnCheckMtpLeft.BackColor = Color.Orange
            ' Get MTP left
            Dim stautus As Integer
            stautus = UsbCommandModule.i2cReadAllRegister
            If stautus = 0 Then
                txtLog.Text = "    MTP left updated correctly. Ready for programming."
                UpdateMtpLeft()
                btnProgram.Enabled = True
            Else
                txtLog.Text = "    Error : Check i2c/USB connections and the device Vcc"
            End If
            btnCheckMtpLeft.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Programs each checked section in turn (trim, then user, then manufacturer) into its next
    ''' free slot. The sections are independent, so a failed or full section does not stop the next
    ''' one. Check box colours show each section's result, LightGreen or Tomato, and are reset to
    ''' white first so an earlier run's results are not shown.
    ''' </summary>
    Private Sub btnProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgram.Click
        Dim status As Boolean

        If btnProgram.BackColor <> Color.Orange Then

            btnProgram.BackColor = Color.Orange
            txtLog.Text = "Programming ..." & vbNewLine

            chkTrim.BackColor = Color.White
            chkUser.BackColor = Color.White
            chkMfr.BackColor = Color.White

            ' Nothing is sent to the device when no section is checked; the button returns to
            ' white and stays enabled.
            If chkUser.Checked = False And chkTrim.Checked = False And chkMfr.Checked = False Then
                txtLog.AppendText("    Please check a section first." & vbNewLine)
                txtLog.AppendText("Programming aborted" & vbNewLine)
                btnProgram.BackColor = Color.White
                Return
            Else
                Dim NoImage As Integer
                ' The next slot equals the number of used slots. With TrimLeft 3 (pointer 7,
                ' nothing used) NoImage is 0; with TrimLeft 1 (pointer 1) it is 2, one past the
                ' pointer. NoImage is computed even when chkTrim is unchecked but is only passed
                ' on inside the check.
                NoImage = 3 - TrimLeft
                If chkTrim.Checked = True Then
                    ' A full section (count 0) is skipped with a log line, and its check box stays
                    ' white.
                    If TrimLeft > 0 Then
                        txtLog.AppendText("Program trim section image " & NoImage.ToString() & vbNewLine)
                        status = ProgramTrim(NoImage)
                        If (status = True) Then
                            chkTrim.BackColor = Color.LightGreen
                        Else
                            chkTrim.BackColor = Color.Tomato
                        End If

                    Else
                        txtLog.AppendText("No trim MTP left. Trim is not programmer" & vbNewLine)
                    End If
                End If

                ' Same rule over nine slots: UserLeft 9 gives slot 0, and UserLeft 4 (pointer 4)
                ' gives slot 5.
                NoImage = 9 - UserLeft
                If chkUser.Checked = True Then
                    If UserLeft > 0 Then
                        txtLog.AppendText("Program User section image " & NoImage.ToString() & vbNewLine)
                        status = ProgramUser(NoImage)
                        If (status = True) Then
                            chkUser.BackColor = Color.LightGreen
                        Else
                            chkUser.BackColor = Color.Tomato
                        End If
                    Else
                        txtLog.AppendText("No User MTP left. User section is not programmer" & vbNewLine)
                    End If

                End If

                ' The manufacturer section uses the same three-slot rule as trim.
                NoImage = 3 - MfrLeft
                If chkMfr.Checked = True Then
                    If MfrLeft > 0 Then
                        txtLog.AppendText("Program Mfr section image " & NoImage.ToString() & vbNewLine)

                        status = ProgramMfr(NoImage)
                        If (status = True) Then
                            chkMfr.BackColor = Color.LightGreen
                        Else
                            chkMfr.BackColor = Color.Tomato
                        End If

                    Else
                        txtLog.AppendText("No Mfr MTP left. Mfr is not programmer" & vbNewLine)
                    End If
                End If

            End If

            ' ReadOTP's Boolean result is not used here; it only adds its own success or error
            ' line to the log. The reread that follows makes the squares show the burned slots. If
            ' the reread fails, the old counts stay on screen, but btnProgram is still disabled
            ' below, so they cannot drive another burn without a new check.
            ReadOTP()
            Dim stautus As Integer
            stautus = UsbCommandModule.i2cReadAllRegister
            If stautus = 0 Then
                UpdateMtpLeft()
            Else
                txtLog.AppendText("    Error : Check i2c/USB connections and the device Vcc" & vbNewLine)
            End If

            txtLog.AppendText("Programming done")
            btnProgram.BackColor = Color.White
            btnProgram.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Issues a read command to the OTP block using the same handshake as the program functions. It
    ''' sets the OTP clock enable field to 1 in the cached register and writes that register. It
    ''' then stores 3E as the command register's buffer entry, writes it, waits, and reads the
    ''' command register back. The result is True only when that read returns 0 and the first three
    ''' binary digits of the read-back value are 000.
    ''' </summary>
    Private Function ReadOTP() As Boolean
        Dim ret As Integer

        Dim OTP_REG As String

        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Meldara" Then
            UsbCommandModule.UpdateRegisterValue(MeldaraRegisterList.Meldara.OTP_CLOCK_EN, 1)
            ret = UsbCommandModule.i2cWriteRegister(MeldaraRegisterList.Meldara.OTP_CLOCK_EN.Address)
            ' The whole command value is replaced through the device buffer by address, not
            ' through UpdateRegisterValue, and i2cWriteRegister is then called with that same
            ' address.
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.OTP_COMMAND.Address) = "3E"
            ret = UsbCommandModule.i2cWriteRegister(MeldaraRegisterList.Meldara.OTP_COMMAND.Address)
        Else
            UsbCommandModule.UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.OTP_CLOCK_EN, 1)
            ret = UsbCommandModule.i2cWriteRegister(MeldaraBRegisterList.MeldaraB.OTP_CLOCK_EN.Address)
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address) = "3E"
            ret = UsbCommandModule.i2cWriteRegister(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address)
        End If

        ' A fixed wait before one read-back, with no retry, so a device still busy after 50 ms is
        ' reported as a failure.
        Thread.Sleep(50)

        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Meldara" Then
            ret = UsbCommandModule.I2cReadRegister(MeldaraRegisterList.Meldara.OTP_COMMAND.Address)
            ' Hex2Bin turns the buffered hex string for the register into binary digits, and only
            ' the first three of them are kept for the comparison.
            OTP_REG = (UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.OTP_COMMAND.Address), -1)).Substring(0, 3)
        Else
            ret = UsbCommandModule.I2cReadRegister(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address)
            OTP_REG = (UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address), -1)).Substring(0, 3)
        End If

        If ret = 0 And OTP_REG = "000" Then
            txtLog.AppendText("   Read OTP succeeded" & vbNewLine)
            Return True
        Else
            txtLog.AppendText("   Error : read OTP failed" & vbNewLine)
            Return False
        End If

    End Function

    ''' <summary>
    ''' Burns the trim section into slot nextPtr. The command is the binary prefix 01010 followed by
    ''' nextPtr as three binary digits, turned into hex by Bin2Hex and written through the device
    ''' buffer. For example, nextPtr 2 gives 01010 then 010. The three-digit field covers 0 to 7, so
    ''' the trim slots 0 to 2 fit.
    ''' </summary>
    Private Function ProgramTrim(ByVal nextPtr As Integer) As Boolean

        Dim ret As Integer

        Dim OTP_REG As String

        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Meldara" Then
            UsbCommandModule.UpdateRegisterValue(MeldaraRegisterList.Meldara.OTP_CLOCK_EN, 1)
            ret = UsbCommandModule.i2cWriteRegister(MeldaraRegisterList.Meldara.OTP_CLOCK_EN.Address)
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.OTP_COMMAND.Address) = UtilityModule.Bin2Hex("01010" & UtilityModule.Int2Bin(nextPtr, 3))
            ret = UsbCommandModule.i2cWriteRegister(MeldaraRegisterList.Meldara.OTP_COMMAND.Address)
        Else
            UsbCommandModule.UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.OTP_CLOCK_EN, 1)
            ret = UsbCommandModule.i2cWriteRegister(MeldaraBRegisterList.MeldaraB.OTP_CLOCK_EN.Address)
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address) = UtilityModule.Bin2Hex("01010" & UtilityModule.Int2Bin(nextPtr, 3))
            ret = UsbCommandModule.i2cWriteRegister(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address)
        End If
        ' Only the result of the command write decides this early exit; on failure the function
        ' returns at once, with no wait and no read-back.
        If ret <> 0 Then
            chkTrim.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed" & vbNewLine)
            Return False
        End If

        ' Trim and manufacturer wait 50 ms before the single read-back; user waits 200 ms.
        Thread.Sleep(50)

        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Meldara" Then
            ret = UsbCommandModule.I2cReadRegister(MeldaraRegisterList.Meldara.OTP_COMMAND.Address)
            OTP_REG = (UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.OTP_COMMAND.Address), -1)).Substring(0, 3)
        Else
            ret = UsbCommandModule.I2cReadRegister(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address)
            OTP_REG = (UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address), -1)).Substring(0, 3)
        End If

        ' Three leading zeros from a good read mean the command completed. Anything else,
        ' including a failed read, is logged as a timeout. The check box colour is set here as
        ' well as in btnProgram_Click, with the same result.
        If ret = 0 And OTP_REG.Substring(0, 3) = "000" Then
            chkTrim.BackColor = Color.LightGreen
            txtLog.AppendText("   Programming succeeded" & vbNewLine)
            Return True
        Else
            chkTrim.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed due to timeout" & vbNewLine)
            Return False
        End If

    End Function

    ''' <summary>
    ''' Same sequence as ProgramTrim, but for the user section. The prefix is the four digits 0100,
    ''' and nextPtr takes four binary digits because user slots run 0 to 8 and the empty pointer
    ''' value is &amp;HF. For example, nextPtr 5 gives 0100 then 0101.
    ''' </summary>
    Private Function ProgramUser(ByVal nextPtr As Integer) As Boolean

        Dim ret As Integer

        Dim OTP_REG As String

        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Meldara" Then
            ' Start the OTP_PROG with input data
            UsbCommandModule.UpdateRegisterValue(MeldaraRegisterList.Meldara.OTP_CLOCK_EN, 1)
            ret = UsbCommandModule.i2cWriteRegister(MeldaraRegisterList.Meldara.OTP_CLOCK_EN.Address)
            ' program next User
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.OTP_COMMAND.Address) = UtilityModule.Bin2Hex("0100" & UtilityModule.Int2Bin(nextPtr, 4))
            ret = UsbCommandModule.i2cWriteRegister(MeldaraRegisterList.Meldara.OTP_COMMAND.Address)
        Else
            ' Start the OTP_PROG with input data
            UsbCommandModule.UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.OTP_CLOCK_EN, 1)
            ret = UsbCommandModule.i2cWriteRegister(MeldaraBRegisterList.MeldaraB.OTP_CLOCK_EN.Address)
            ' program next User
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address) = UtilityModule.Bin2Hex("0100" & UtilityModule.Int2Bin(nextPtr, 4))
            ret = UsbCommandModule.i2cWriteRegister(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address)
        End If
        If ret <> 0 Then
            chkUser.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed" & vbNewLine)
            Return False
        End If

        ' Waits 200 ms, longer than the 50 ms used for trim and manufacturer, before the single
        ' read-back.
        Thread.Sleep(200)

        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Meldara" Then
            ret = UsbCommandModule.I2cReadRegister(MeldaraRegisterList.Meldara.OTP_COMMAND.Address)
            OTP_REG = (UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.OTP_COMMAND.Address), -1)).Substring(0, 3)
        Else
            ret = UsbCommandModule.I2cReadRegister(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address)
            OTP_REG = (UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address), -1)).Substring(0, 3)
        End If

        ' Success needs both a good read and 000 in the first three digits; any other outcome
        ' turns chkUser Tomato and returns False.
        If ret = 0 And OTP_REG.Substring(0, 3) = "000" Then
            chkUser.BackColor = Color.LightGreen
            txtLog.AppendText("   Programming succeeded" & vbNewLine)
            Return True
        Else
            chkUser.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed due to timeout" & vbNewLine)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Manufacturer counterpart of ProgramTrim: the prefix is 01011, with nextPtr as three binary
    ''' digits. For example, nextPtr 0 gives 01011 then 000. Clock enable, the 50 ms wait and the
    ''' read-back check are the same as for trim.
    ''' </summary>
    Private Function ProgramMfr(ByVal nextPtr As Integer) As Boolean

        Dim ret As Integer

        Dim OTP_REG As String

        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Meldara" Then
            UsbCommandModule.UpdateRegisterValue(MeldaraRegisterList.Meldara.OTP_CLOCK_EN, 1)
            ret = UsbCommandModule.i2cWriteRegister(MeldaraRegisterList.Meldara.OTP_CLOCK_EN.Address)
            ' program next Mfr
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.OTP_COMMAND.Address) = UtilityModule.Bin2Hex("01011" & UtilityModule.Int2Bin(nextPtr, 3))
            ret = UsbCommandModule.i2cWriteRegister(MeldaraRegisterList.Meldara.OTP_COMMAND.Address)
        Else
            UsbCommandModule.UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.OTP_CLOCK_EN, 1)
            ret = UsbCommandModule.i2cWriteRegister(MeldaraBRegisterList.MeldaraB.OTP_CLOCK_EN.Address)
            ' program next Mfr
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address) = UtilityModule.Bin2Hex("01011" & UtilityModule.Int2Bin(nextPtr, 3))
            ret = UsbCommandModule.i2cWriteRegister(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address)
        End If
        If ret <> 0 Then
            chkMfr.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed" & vbNewLine)
            Return False
        End If


        ' The same 50 ms wait as trim, before the single poll of the command register.
        Thread.Sleep(50)

        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Meldara" Then
            ret = UsbCommandModule.I2cReadRegister(MeldaraRegisterList.Meldara.OTP_COMMAND.Address)
            OTP_REG = (UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.OTP_COMMAND.Address), -1)).Substring(0, 3)
        Else
            ret = UsbCommandModule.I2cReadRegister(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address)
            OTP_REG = (UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.OTP_COMMAND.Address), -1)).Substring(0, 3)
        End If

        ' The same completion test as the other sections: a good read with 000 in the first three
        ' digits, otherwise logged as a timeout.
        If ret = 0 And OTP_REG.Substring(0, 3) = "000" Then
            chkMfr.BackColor = Color.LightGreen
            txtLog.AppendText("   Programming succeeded" & vbNewLine)
            Return True
        Else
            chkMfr.BackColor = Color.Tomato
            txtLog.AppendText("   Error : programming failed due to timeout" & vbNewLine)
            Return False
        End If

    End Function

End Class
