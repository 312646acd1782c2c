' Guides the user through writing the CNFG, trim and User NVM sections of the selected RockyR2
' device, and shows how many images each section has left. A timer drives the flow. It animates a
' banner and reveals a label whose VisibleChanged event starts a full device read. Once that read
' succeeds, the timer shows the section checkboxes and the Program button. Clicking Program writes
' a command word into the NVM_COMMAND entry of the shared device Buffer, sends it over PMBus and
' polls its status byte; User writes are then checked by reloading and comparing the register
' image. UpdateMtpLeft turns the pointer registers into the CnfgLeft, TrimLeft and UserLeft
' counts, and these counts choose the next image index to write.
Imports System.Threading
Public Class RockyR2WizardProgrammer
    ''' <summary>
    ''' Indexed by bit number of NVM_PTR_CNFG, so element k is the square labelled k; five squares
    ''' cover bits 0 to 4.
    ''' </summary>
    Dim lblCnfgSquare(4) As Label
    ''' <summary>
    ''' Indexed by bit number of NVM_PTR_TRIM, bits 0 to 2.
    ''' </summary>
    Dim lblTrimSquare(2) As Label
    ''' <summary>
    ''' Elements 0 to 15 follow bits 0 to 15 of NVM_PTR_USER_LSB, and elements 16 to 25 follow bits
    ''' 0 to 9 of NVM_PTR_USER_MSB.
    ''' </summary>
    Dim lblUserSquare(25) As Label
    ''' <summary>
    ''' Free image counts set by UpdateMtpLeft; btnProgram_Click turns them into the next image
    ''' index as 5, 3 or 26 minus the count.
    ''' </summary>
    Dim CnfgLeft As Integer
    Dim TrimLeft As Integer
    Dim UserLeft As Integer
    Dim NoImages As Integer
    ''' <summary>
    ''' Set only by CheckMtpLeft; the timer shows the section choice once it is True.
    ''' </summary>
    Dim mtpCheckOk As Boolean = False
    ''' <summary>
    ''' True only after a Program run that added no section to the failure list.
    ''' </summary>
    Public programOk As Boolean = False
    ''' <summary>
    ''' Animation step for the timer, cycling 0 to 35.
    ''' </summary>
    Dim timetick As Integer = 0
    ''' <summary>
    ''' Drag state shared by the three MoveForm mouse handlers.
    ''' </summary>
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point
    Private Sub MultiDeviceProgrammer_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' Only these two user levels may choose trim; for others the checkbox is hidden, forced
        ' unchecked and disabled, so btnProgram_Click never programs trim for them.
        If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
            chkTrim.Visible = True
            lblTrim.Visible = False
            chkTrim.Enabled = True
        Else
            chkTrim.Visible = False
            lblTrim.Visible = True
            chkTrim.Checked = False
            chkTrim.Enabled = False
        End If

        ' The squares must exist before the first UpdateMtpLeft, which recolours them through the
        ' arrays.
        AddMtpLeftSquare()
    End Sub
    ''' <summary>
    ''' Builds the bit squares at runtime: one row each for CNFG and trim, and a 26-square row for
    ''' User, all scaled by Xscale and Yscale.
    ''' </summary>
    Private Sub AddMtpLeftSquare()
        Dim counter As Integer
        Dim bxx As Label
        For counter = 0 To 4
            bxx = New Label
            bxx.AutoSize = False
            bxx.Anchor = AnchorStyles.None
            bxx.BackColor = Color.LightGray
            bxx.Font = New Font("Arial", 9, FontStyle.Regular)
            bxx.BorderStyle = BorderStyle.FixedSingle
            ' Left to right the squares read 4 down to 0, so the highest bit sits leftmost; a step
            ' of 24 with a width of 25 makes neighbouring borders overlap by one pixel.
            bxx.Location = New Point((145 + 24 * counter) * Xscale, 35 * Yscale)
            bxx.Size = New Size(25 * Xscale, 25 * Yscale)

            bxx.Text = (4 - counter).ToString
            bxx.TextAlign = ContentAlignment.MiddleCenter
            bxx.Name = "lblCnfgLeft" & counter.ToString
            ' Storing at 4 - counter makes the array index equal the bit number shown on the
            ' square.
            lblCnfgSquare(4 - counter) = bxx
            Me.Controls.Add(bxx)
        Next
        For counter = 0 To 2
            bxx = New Label
            bxx.AutoSize = False
            bxx.Anchor = AnchorStyles.None
            bxx.BackColor = Color.LightGray
            bxx.Font = New Font("Arial", 9, FontStyle.Regular)
            bxx.BorderStyle = BorderStyle.FixedSingle
            bxx.Location = New Point((145 + 24 * counter) * Xscale, 71 * Yscale)
            bxx.Size = New Size(25 * Xscale, 25 * Yscale)

            bxx.Text = (2 - counter).ToString
            bxx.TextAlign = ContentAlignment.MiddleCenter
            bxx.Name = "lblTrimLeft" & counter.ToString
            ' Same reversal as CNFG, so element k is trim bit k.
            lblTrimSquare(2 - counter) = bxx
            Me.Controls.Add(bxx)
        Next
        'User is backwards and reversed
        For counter = 0 To 25
            bxx = New Label
            bxx.AutoSize = False
            bxx.Anchor = AnchorStyles.None
            bxx.BackColor = Color.LightGray
            bxx.Font = New Font("Arial", 9, FontStyle.Regular)
            bxx.BorderStyle = BorderStyle.FixedSingle
            ' Square 0 sits at x 787 and each next one moves 24 left, with an extra 7 after every
            ' four; counter 4 lands at 787 - 96 - 7 = 684, which groups the bits in fours from the
            ' right.
            bxx.Location = New Point((787 - 24 * counter - counter \ 4 * 7) * Xscale, 109 * Yscale)
            bxx.Size = New Size(25 * Xscale, 25 * Yscale)

            bxx.Text = (counter).ToString
            bxx.TextAlign = ContentAlignment.MiddleCenter
            bxx.Name = "lblUserLeft" & counter.ToString
            lblUserSquare(counter) = bxx
            Me.Controls.Add(bxx)
        Next

    End Sub
    ''' <summary>
    ''' Recolours the squares and sets the three free counts from the pointer registers. A section
    ''' is read as used from bit 0 upward, so the free images are the clear bits counted from the
    ''' top bit down to the first set bit.
    ''' </summary>
    Private Sub UpdateMtpLeft()
        Dim imageUseByte As Integer
        Dim bitPosition As Integer
        CnfgLeft = 0
        imageUseByte = UsbCommandModule.GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyR2RegisterList.RockyR2.NVM_PTR_CNFG)
        For bitPosition = 0 To 4
            lblCnfgSquare(bitPosition).BackColor = Color.LightGray
        Next
        ' imageUseByte \ 2^bit is zero only when this bit and all higher ones are clear, because
        ' the Mod below strips higher bits. Example: value 3 (00011) marks bits 4, 3 and 2 and
        ' stops at bit 1, giving CnfgLeft 3 and next image 5 - 3 = 2.
        For bitPosition = 4 To 0 Step -1
            If (imageUseByte \ (2 ^ bitPosition)) = 0 Then
                lblCnfgSquare(bitPosition).BackColor = Color.Aquamarine
                CnfgLeft += 1
            Else
                ' The first set bit ends the count, so clear bits below a used one are not counted
                ' as free.
                Exit For
            End If
            ' Drops the bit just tested so the next quotient sees only lower bits.
            imageUseByte = imageUseByte Mod (2 ^ bitPosition)

        Next
        lblCnfgLeft.Text = CnfgLeft.ToString

        TrimLeft = 0
        imageUseByte = UsbCommandModule.GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyR2RegisterList.RockyR2.NVM_PTR_TRIM)
        For bitPosition = 0 To 2
            lblTrimSquare(bitPosition).BackColor = Color.LightGray
        Next
        ' Same scan over trim bits 2 to 0; value 1 gives TrimLeft 2 and next image 1.
        For bitPosition = 2 To 0 Step -1
            If (imageUseByte \ (2 ^ bitPosition)) = 0 Then
                lblTrimSquare(bitPosition).BackColor = Color.Khaki
                TrimLeft += 1
            Else
                Exit For
            End If
            imageUseByte = imageUseByte Mod (2 ^ bitPosition)
        Next
        lblTrimLeft.Text = TrimLeft.ToString

        UserLeft = 0
        For bitPosition = 0 To 25
            lblUserSquare(bitPosition).BackColor = Color.LightGray
        Next
        ' The 26-bit User map is split: MSB register bits 9 to 0 feed squares 25 to 16, and LSB
        ' bits 15 to 0 feed squares 15 to 0.
        imageUseByte = UsbCommandModule.GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyR2RegisterList.RockyR2.NVM_PTR_USER_MSB)

        For bitPosition = 9 To 0 Step -1
            If (imageUseByte \ (2 ^ bitPosition)) = 0 Then
                lblUserSquare(bitPosition + 16).BackColor = Color.PeachPuff
                UserLeft += 1
            Else
                ' A set bit in the MSB part ends the scan, so the LSB register is not read at all.
                GoTo NextField
            End If
            imageUseByte = imageUseByte Mod (2 ^ bitPosition)
        Next
        ' Reached only when all ten MSB bits are clear, so counting continues from 10.
        imageUseByte = UsbCommandModule.GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyR2RegisterList.RockyR2.NVM_PTR_USER_LSB)

        ' Example: MSB 0 and LSB 7 give 10 + 13 = 23 free, and btnProgram_Click then starts at
        ' image 26 - 23 = 3.
        For bitPosition = 15 To 0 Step -1
            If (imageUseByte \ (2 ^ bitPosition)) = 0 Then
                lblUserSquare(bitPosition).BackColor = Color.PeachPuff
                UserLeft += 1
            Else
                Exit For
            End If
            imageUseByte = imageUseByte Mod (2 ^ bitPosition)
        Next
NextField:
        lblUserLeft.Text = UserLeft.ToString

    End Sub
    ''' <summary>
    ''' Builds the 16-bit register text from the Buffer's hex byte strings, high byte first; an odd
    ''' address is first rounded down to the even one. Buffer(addr+1) = "02" and Buffer(addr) = "12"
    ''' give "0212".
    ''' </summary>
    Private Function GetWordRegisterData(ByVal deviceIndex As Integer, ByVal address As Integer) As String
        address = address - (address Mod 2)
        Return GlobalVariables.Device(deviceIndex).Buffer(address + 1) & GlobalVariables.Device(deviceIndex).Buffer(address)
    End Function
    ''' <summary>
    ''' Requests CNFG image programming: the upper command byte holds the image index as two hex
    ''' digits, the lower byte holds command code 12, and the device status is then polled.
    ''' </summary>
    Private Function ProgramCnfg(ByVal imageIndex As Integer) As Boolean
        Dim i As Integer
        Dim tmpStr As String
        Dim retValue As Integer
        Dim txt As String
        ' The command is staged in the shared Buffer first, because GetWordRegisterData reads the
        ' text to send from there.
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2RegisterList.RockyR2.NVM_COMMAND.Address + 1) = Hex(imageIndex).PadLeft(2, "0")
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2RegisterList.RockyR2.NVM_COMMAND.Address) = "12"

        txt = GetWordRegisterData(GlobalVariables.SelectedDeviceIndex, RockyR2RegisterList.RockyR2.NVM_COMMAND.Address)
        retValue = UsbCommandModule.pmbWriteRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2RegisterList.RockyR2.NVM_COMMAND.Address, txt)
        Thread.Sleep(10)
        ' Up to 31 status reads run back to back. Treating Byte2Bin text of the status byte: a
        ' first character of 1 marks completion, and then a second character of 0 marks success
        ' while 1 marks a reported failure.
        For i = 0 To 30
            retValue = UsbCommandModule.pmbReadRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2RegisterList.RockyR2.NVM_COMMAND.Address)
            ' Any non-zero return from the read is treated as a link failure and ends the attempt
            ' at once.
            If retValue = 0 Then
                tmpStr = UtilityModule.Byte2Bin(UsbCommandModule.UsbIOBuffer(2))
                If tmpStr.Substring(0, 1) = "1" Then
                    If tmpStr.Substring(1, 1) = "0" Then
                        txtLog.AppendText("    programming succeeded" & ControlChars.CrLf)
                        Return True
                    Else
                        txtLog.AppendText("   Error : programming command failed " & ControlChars.CrLf)
                        Return False
                    End If
                End If
            Else
                txtLog.AppendText("    Error : check USB/i2c cconnection" & ControlChars.CrLf)
                Return False
            End If
        Next
        ' None of the 31 reads showed the completion flag.
        txtLog.AppendText("   Error : programming failed due to timeout" & ControlChars.CrLf)
        Return False
    End Function

    ''' <summary>
    ''' Same sequence as ProgramCnfg, with command code 22 and a 100 ms wait before polling.
    ''' </summary>
    Private Function ProgramTrim(ByVal imageIndex As Integer) As Boolean
        Dim i As Integer
        Dim tmpStr As String
        Dim retValue As Integer
        Dim txt As String
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2RegisterList.RockyR2.NVM_COMMAND.Address + 1) = Hex(imageIndex).PadLeft(2, "0")
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2RegisterList.RockyR2.NVM_COMMAND.Address) = "22"

        txt = GetWordRegisterData(GlobalVariables.SelectedDeviceIndex, RockyR2RegisterList.RockyR2.NVM_COMMAND.Address)
        retValue = UsbCommandModule.pmbWriteRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2RegisterList.RockyR2.NVM_COMMAND.Address, txt)
        Thread.Sleep(100)
        For i = 0 To 30
            retValue = UsbCommandModule.pmbReadRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2RegisterList.RockyR2.NVM_COMMAND.Address)
            If retValue = 0 Then
                tmpStr = UtilityModule.Byte2Bin(UsbCommandModule.UsbIOBuffer(2))
                If tmpStr.Substring(0, 1) = "1" Then
                    If tmpStr.Substring(1, 1) = "0" Then
                        txtLog.AppendText("    programming succeeded" & ControlChars.CrLf)
                        Return True
                    Else
                        txtLog.AppendText("   Error : programming command failed " & ControlChars.CrLf)
                        Return False
                    End If
                End If
            Else
                txtLog.AppendText("Error : check USB/i2c cconnection" & ControlChars.CrLf)
                Return False
            End If
        Next
        txtLog.AppendText("   Error : programming failed due to timeout" & ControlChars.CrLf)
        Return False
    End Function

    ''' <summary>
    ''' Command code 42 with a 500 ms wait and a single status read instead of a poll loop; success
    ''' also needs VerifyUser to match the register image.
    ''' </summary>
    Private Function ProgramUser(ByVal listIndex As Integer, ByVal imageIndex As Integer) As Boolean
        Dim i As Integer
        Dim tmpStr As String
        Dim retValue As Integer
        Dim txt As String

        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2RegisterList.RockyR2.NVM_COMMAND.Address + 1) = Hex(imageIndex).PadLeft(2, "0")
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2RegisterList.RockyR2.NVM_COMMAND.Address) = "42"

        txt = GetWordRegisterData(GlobalVariables.SelectedDeviceIndex, RockyR2RegisterList.RockyR2.NVM_COMMAND.Address)
        retValue = UsbCommandModule.pmbWriteRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2RegisterList.RockyR2.NVM_COMMAND.Address, txt)
        Thread.Sleep(500)

        retValue = UsbCommandModule.pmbReadRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2RegisterList.RockyR2.NVM_COMMAND.Address)
        If retValue = 0 Then
            tmpStr = UtilityModule.Byte2Bin(UsbCommandModule.UsbIOBuffer(2))
            ' If the completion flag is not set yet, control falls through to the timeout message
            ' and False, and btnProgram_Click then tries again.
            If tmpStr.Substring(0, 1) = "1" Then
                If VerifyUser() = True Then
                    txtLog.AppendText("    programming succeeded" & ControlChars.CrLf)
                    Return True
                Else
                    txtLog.AppendText("   Error : programming command failed " & ControlChars.CrLf)
                    Return False
                End If
            End If
        Else
            txtLog.AppendText("Error : check USB/i2c cconnection" & ControlChars.CrLf)
            Return False
        End If
        txtLog.AppendText("   Error : programming failed due to timeout" & ControlChars.CrLf)
        Return False
    End Function
    ''' <summary>
    ''' Loads the User section through LoadOtpUser with index 63, rereads the whole device,
    ''' refreshes the squares and counts, then compares entries 0 to 6143 of the Buffer taken before
    ''' and after the reread under RockyR2.Mask through RegMask.
    ''' </summary>
    Private Function VerifyUser() As Boolean
        Dim i As Integer
        Dim compareOk As Boolean = True
        ' Captures the Buffer reference before i2cReadRockyR2Device refreshes the device data.
        Dim trimBuffer() As String = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer

        LoadOtpUser(63)
        UsbCommandModule.i2cReadRockyR2Device()
        ' This also updates UserLeft, which btnProgram_Click reads in its later branches.
        UpdateMtpLeft()

        Dim otpbuffer() As String = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer
        ' Every entry is checked; one mismatch fails the result, but the loop does not stop early.
        For i = 0 To 6143 Step 1
            If (RegMask(otpbuffer(i), RockyR2RegisterList.RockyR2.Mask(i)) <> RegMask(trimBuffer(i), RockyR2RegisterList.RockyR2.Mask(i))) Then
                compareOk = False
            End If
        Next
        If compareOk = True Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Sets IR_TRIM_LOCK to 0 and sends it, then sends command code 41 with the image index and
    ''' polls up to 21 status reads, using the same flag meaning as ProgramCnfg.
    ''' </summary>
    Private Function LoadOtpUser(ByVal imageIndex As Integer) As Boolean
        Dim i As Integer
        Dim tmpStr As String
        Dim retValue As Integer
        Dim txt As String

        UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyR2RegisterList.RockyR2.IR_TRIM_LOCK, 0)
        txt = GetWordRegisterData(GlobalVariables.SelectedDeviceIndex, RockyR2RegisterList.RockyR2.IR_TRIM_LOCK.Address)
        retValue = UsbCommandModule.pmbWriteRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2RegisterList.RockyR2.IR_TRIM_LOCK.Address, txt)

        'write NVM_COMMAND upper byte with the image index, lower byte 41
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2RegisterList.RockyR2.NVM_COMMAND.Address + 1) = Hex(imageIndex).PadLeft(2, "0")
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2RegisterList.RockyR2.NVM_COMMAND.Address) = "41"

        txt = GetWordRegisterData(GlobalVariables.SelectedDeviceIndex, RockyR2RegisterList.RockyR2.NVM_COMMAND.Address)
        retValue = UsbCommandModule.pmbWriteRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2RegisterList.RockyR2.NVM_COMMAND.Address, txt)
        'read NVM_COMMAND status
        Thread.Sleep(10)
        For i = 0 To 20
            retValue = UsbCommandModule.pmbReadRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2RegisterList.RockyR2.NVM_COMMAND.Address)
            If retValue = 0 Then
                tmpStr = UtilityModule.Byte2Bin(UsbCommandModule.UsbIOBuffer(2))
                If tmpStr.Substring(0, 1) = "1" Then
                    If tmpStr.Substring(1, 1) = "0" Then
                        txtLog.AppendText("    Read the latest User section succeeded" & ControlChars.CrLf)
                        Return True
                    Else
                        txtLog.AppendText("    Error : Read User command failed" & ControlChars.CrLf)
                        Return False
                    End If
                End If
            Else
                txtLog.AppendText("Error : check USB/i2c cconnection" & ControlChars.CrLf)
                Return False
            End If
        Next
        txtLog.AppendText("    Error : Read User command failed due to timeout" & ControlChars.CrLf)
        Return False
    End Function
    ''' <summary>
    ''' Orange on the button marks a check in progress, so a call during a running check does
    ''' nothing; the colour goes back to White at the end either way.
    ''' </summary>
    Private Sub CheckMtpLeft()
        Dim retValue As Integer
        If btnCheckMtpLeft.BackColor <> Color.Orange Then
            btnCheckMtpLeft.BackColor = Color.Orange
            ' Reads the full device image; 0 means success, after which the squares are
            ' recoloured, Program is enabled and the retry button is hidden.
            retValue = UsbCommandModule.i2cReadRockyR2Device
            If retValue = 0 Then
                txtLog.Text = "    MTP left updated correctly. Ready for programming."
                picMTPCheck.Image = My.Resources.Ok
                UpdateMtpLeft()
                btnProgram.Enabled = True
                btnCheckMtpLeft.Visible = False
                lblCheckMTPLeftFail.Visible = False
                mtpCheckOk = True
            Else
                txtLog.Text = "    Error : Check i2c/USB connections and the device Vcc"
                picMTPCheck.Image = My.Resources.Close
                btnCheckMtpLeft.Visible = True
                lblCheckMTPLeftFail.Visible = True
                mtpCheckOk = False
            End If
            btnCheckMtpLeft.BackColor = Color.White
        End If

    End Sub
    ''' <summary>
    ''' Programs each checked section in order: CNFG, then trim, then User. Each one uses the next
    ''' free image from the counts, and the names of failed sections are collected in failImageList
    ''' for the final status.
    ''' </summary>
    Private Sub btnProgram_Click(sender As Object, e As EventArgs) Handles btnProgram.Click
        Dim failImageList As String = ""
        Dim index As Integer
        Dim retValue As Integer
        ' Orange doubles as a busy flag that blocks a second click until the run ends.
        If btnProgram.BackColor <> Color.Orange Then
            btnProgram.BackColor = Color.Orange
            txtLog.Text = "Programming ..." & ControlChars.CrLf
            chkCnfg.BackColor = Color.White
            chkTrim.BackColor = Color.White
            chkUser.BackColor = Color.White
            ' With nothing checked the run stops here and the colour is reset.
            If chkCnfg.Checked = False And chkUser.Checked = False And chkTrim.Checked = False Then
                txtLog.AppendText("    Please check User and/or CNFG section first." & ControlChars.CrLf)
                txtLog.AppendText("Programming aborted" & ControlChars.CrLf)
                btnProgram.BackColor = Color.White
                Exit Sub
            End If
            'send command to program cnfg

            If chkCnfg.Checked = True AndAlso CnfgLeft > 0 Then
                ' The next CNFG image is the number already used, so CnfgLeft 3 gives image 2;
                ' with CnfgLeft 0 the section is skipped without logging or recording a failure.
                txtLog.AppendText("Program CNFG section image " & (5 - CnfgLeft).ToString & ControlChars.CrLf)
                If ProgramCnfg(5 - CnfgLeft) Then
                    txtLog.AppendText("    The CNFG section is programmed successfully." & ControlChars.CrLf)
                    lblCnfgProgram.Image = My.Resources.RockyDesignWizardDefaultPCDFileBackground
                Else
                    txtLog.AppendText("    The CNFG section programming is failed." & ControlChars.CrLf)
                    lblCnfgProgram.Image = Nothing
                    lblCnfgProgram.BackColor = Color.Tomato
                    failImageList &= "cnfg"
                End If
            End If

            ' Trim uses 3 - TrimLeft the same way, and a zero count again skips it silently.
            If chkTrim.Checked = True AndAlso TrimLeft > 0 Then
                txtLog.AppendText("Program trim section image " & (3 - TrimLeft).ToString & ControlChars.CrLf)

                If ProgramTrim(3 - TrimLeft) Then
                    txtLog.AppendText("    The trim section is programmed successfully." & ControlChars.CrLf)
                    lblTrimProgram.Image = My.Resources.RockyDesignWizardDefaultPCDFileBackground
                Else
                    txtLog.AppendText("    The trim section programming is failed." & ControlChars.CrLf)
                    lblTrimProgram.Image = Nothing
                    lblTrimProgram.BackColor = Color.Tomato
                    If failImageList <> "" Then
                        failImageList &= ", trim"
                    Else
                        failImageList = "trim"
                    End If
                End If
            End If
            ' Bounds are fixed when the loop starts, so UserLeft 23 runs from 3 to 26. Index 26
            ' only reaches the Else branch, which reports an empty section when UserLeft is 0.
            ' With User unchecked, the first pass also goes to Else and leaves the loop.
            For index = 26 - UserLeft To 26
                If chkUser.Checked = True And index < 26 Then
                    txtLog.AppendText("Program User section image " & index.ToString & ControlChars.CrLf)
                    ' Each image gets two tries, and success on either ends the loop.
                    If ProgramUser(0, index) Then
                        txtLog.AppendText("    The User section is programmed successfully." & ControlChars.CrLf)
                        lblUserProgram.Image = My.Resources.RockyDesignWizardDefaultPCDFileBackground
                        Exit For
                    Else
                        txtLog.AppendText("Program User section image " & index.ToString & " - Attempt #2" & ControlChars.CrLf)
                        If ProgramUser(0, index) Then
                            txtLog.AppendText("Program User section image " & index.ToString & " - Attempt #2 is successful." & ControlChars.CrLf)
                            lblUserProgram.Image = My.Resources.RockyDesignWizardDefaultPCDFileBackground
                            Exit For
                        Else
                            txtLog.AppendText("Error: Program User section image " & index.ToString & " Failed" & ControlChars.CrLf)
                            lblUserProgram.Image = Nothing
                            lblUserProgram.BackColor = Color.Tomato
                            retValue = -1
                            ' Below the last image the user may move on to the next index; the
                            ' device is reread first so the squares show the failed write.
                            If index < 25 Then
                                If MsgBox("Programming for the User Section Image " & index.ToString & " failed. Would you like to attempt to program the next section?", MsgBoxStyle.YesNo, "Programming Failed") = MsgBoxResult.Yes Then
                                    ' After a successful reread the loop continues with the next
                                    ' index. The earlier failure is not added to failImageList, so
                                    ' a later success leaves the run marked OK.
                                    retValue = UsbCommandModule.i2cReadRockyR2Device
                                    If retValue = 0 Then
                                        txtLog.AppendText("    MTP left updated correctly. Ready for programming." & ControlChars.CrLf)
                                        UpdateMtpLeft()
                                        btnProgram.Enabled = True
                                    Else
                                        txtLog.AppendText("    Error : Check i2c/USB connections and the device Vcc" & ControlChars.CrLf)
                                        btnCheckMtpLeft.BackColor = Color.White
                                        failImageList &= If(failImageList <> "", ", user", "user")
                                        Exit For
                                    End If
                                Else
                                    txtLog.AppendText("User aborted programming attempt." & ControlChars.CrLf)
                                    lblUserProgram.Image = Nothing
                                    lblUserProgram.BackColor = Color.Tomato
                                    If failImageList <> "" Then
                                        failImageList &= ", user"
                                    Else
                                        failImageList = "user"
                                    End If
                                    Exit For
                                End If
                            Else
                                ' Image 25 is the last User slot, so a double failure there leaves
                                ' nothing to try.
                                txtLog.AppendText("    The User section has no more write locations available." & ControlChars.CrLf)
                                txtLog.AppendText("    You will need a new device to program a new configuration file." & ControlChars.CrLf)
                                lblUserProgram.Image = Nothing
                                lblUserProgram.BackColor = Color.Tomato
                                If failImageList <> "" Then
                                    failImageList &= ", user"
                                Else
                                    failImageList = "user"
                                End If
                                Exit For
                            End If
                        End If
                    End If
                Else
                    ' Only an empty section with User checked is reported; an unchecked User box
                    ' leaves the loop with no entry.
                    If UserLeft = 0 And chkUser.Checked = True Then
                        txtLog.AppendText("    The User section has no more write locations available." & ControlChars.CrLf)
                        txtLog.AppendText("    You will need a new device to program a new configuration file." & ControlChars.CrLf)
                        lblUserProgram.Image = Nothing
                        lblUserProgram.BackColor = Color.Tomato
                        If failImageList <> "" Then
                            failImageList &= ", user"
                        Else
                            failImageList = "user"
                        End If
                    End If
                    Exit For
                End If
            Next
            ' An empty failure list is the only case that sets programOk to True.
            If failImageList = "" Then
                lblProgramFail.Visible = False
                picProgramUser.Image = My.Resources.Ok
                programOk = True
            Else
                lblProgramFail.Text = "For section " & failImageList & "There is no more write locations available." & ControlChars.CrLf & " You will need a new device to program a new configuration file."
                lblProgramFail.Visible = True
                picProgramUser.Image = My.Resources.Close
                programOk = False
            End If
            txtLog.AppendText("Programming done")
            btnProgram.BackColor = Color.White
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every two ticks the banner gains a letter; case 30 leaves it whole until the counter wraps
    ''' at 36. At tick 4 lblCheckMTPLeft is made visible, and its VisibleChanged handler starts the
    ''' device check only when the visibility actually changes.
    ''' </summary>
    Private Sub tmrWizardProgrammer_Tick(sender As System.Object, e As System.EventArgs) Handles tmrWizardProgrammer.Tick
        Select Case timetick
            Case 0
                lblProgramming.Text = ""
            Case 2
                lblProgramming.Text = "P"
            Case 4
                lblProgramming.Text = "Pr"
                lblCheckMTPLeft.Visible = True
            Case 6
                lblProgramming.Text = "Pro"
            Case 8
                lblProgramming.Text = "Prog"
            Case 10
                lblProgramming.Text = "Progr"
            Case 12
                lblProgramming.Text = "Progra"
            Case 14
                lblProgramming.Text = "Program"
            Case 16
                lblProgramming.Text = "Programm"
            Case 18
                lblProgramming.Text = "Programmi"
            Case 20
                lblProgramming.Text = "Programmin"
            Case 22
                lblProgramming.Text = "Programming"

            Case 24
                lblProgramming.Text = "Programming."
            Case 26
                lblProgramming.Text = "Programming.."
            Case 28
                lblProgramming.Text = "Programming..."
            Case 30
        End Select
        timetick += 1
        If timetick = 36 Then
            timetick = 0
        End If
        ' The section choice appears only after a successful check; from then on, each tick shows
        ' or hides Program according to the checkboxes.
        If mtpCheckOk = True Then
            lblSelectSection.Visible = True
        End If
        If lblSelectSection.Visible = True Then

            If chkCnfg.Checked = True Or chkTrim.Checked = True Or chkUser.Checked = True Then
                lblProgramStart.Visible = True
                btnProgram.Visible = True
                btnProgram.Visible = True
                picSelectSection.Image = My.Resources.Ok
            Else
                lblProgramStart.Visible = False
                btnProgram.Visible = False
                btnProgram.Visible = False
                picSelectSection.Image = My.Resources.Close
            End If
        End If

    End Sub
    ''' <summary>
    ''' A left press records the grab point in form coordinates so that MouseMove can drag the form.
    ''' </summary>
    Public Sub MoveForm_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        If e.Button = MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public Sub MoveForm_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        If MoveForm Then
            ' Shifts the form by how far the cursor moved from the grab point, which keeps that
            ' point under the cursor.
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub

    ''' <summary>
    ''' Releasing the left button ends the drag and restores the cursor.
    ''' </summary>
    Public Sub MoveForm_MouseUp(sender As Object, e As MouseEventArgs) Handles MyBase.MouseUp
        If e.Button = MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Retry path, shown after a failed check.
    ''' </summary>
    Private Sub btnCheckMtpLeft_Click(sender As Object, e As EventArgs) Handles btnCheckMtpLeft.Click
        CheckMtpLeft()
    End Sub

    ''' <summary>
    ''' Runs the check each time the label becomes visible; the timer first does this at tick 4.
    ''' </summary>
    Private Sub lblCheckMTPLeft_VisibleChanged(sender As Object, e As EventArgs) Handles lblCheckMTPLeft.VisibleChanged
        If lblCheckMTPLeft.Visible = True Then
            CheckMtpLeft()
        End If
    End Sub


End Class
