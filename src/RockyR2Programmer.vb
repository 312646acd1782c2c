' Programs the next free image of each chosen non-volatile section (CNFG, trim, user) of the
' selected RockyR2 device over PMBus, and shows how many slots each section has left as rows of
' coloured squares. UpdateMtpLeft turns pointer registers into the shared counts CnfgLeft,
' TrimLeft and UserLeft. btnProgram_Click turns those counts into image indices and calls
' ProgramCnfg, ProgramTrim or ProgramUser. Each of these puts a command word into the device
' Buffer, sends it through GetWordRegisterData and pmbWriteRegisterFast, then polls the command
' register for status bits; ProgramUser also confirms the result through VerifyUser and
' LoadOtpUser. The counts are only as fresh as the last UpdateMtpLeft call, and a button's Orange
' back colour serves as its busy flag.
Imports System.Threading

Public Class RockyR2Programmer
    ''' <summary>
    ''' Five CNFG squares; index 4 is drawn leftmost and index 0 rightmost, so square i stands for
    ''' bit i of the CNFG pointer register.
    ''' </summary>
    Dim lblCnfgSquare(4) As Label
    ''' <summary>
    ''' Three trim squares, laid out like the CNFG row: index 2 leftmost, index 0 rightmost, one per
    ''' bit of the trim pointer.
    ''' </summary>
    Dim lblTrimSquare(2) As Label
    ''' <summary>
    ''' Twenty-six user squares; indices 0-15 stand for bits 0-15 of the user LSB pointer and
    ''' indices 16-25 for bits 0-9 of the user MSB pointer.
    ''' </summary>
    Dim lblUserSquare(25) As Label


    ''' <summary>
    ''' Free-slot counts written by UpdateMtpLeft and read by btnProgram_Click to choose the next
    ''' image index.
    ''' </summary>
    Dim CnfgLeft As Integer
    Dim TrimLeft As Integer
    Dim UserLeft As Integer
    Dim NoImages As Integer

    Private Sub MultiDeviceProgrammer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Trim programming stays disabled unless the board user level is one of these two values.
        If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
            chkTrim.Enabled = True
        End If

        ' The squares must exist before UpdateMtpLeft colours them, so this order is required.
        AddMtpLeftSquare()
        UpdateMtpLeft()
    End Sub

    ''' <summary>
    ''' Builds the three rows of small labels once; UpdateMtpLeft only changes their colours
    ''' afterwards. The step is 13 and the width 14, so neighbouring squares overlap by one pixel
    ''' and share a border line.
    ''' </summary>
    Private Sub AddMtpLeftSquare()

        Dim i As Integer
        Dim aSquare As Label
        ' add the 'cnfg' sections
        For i = 0 To 4
            aSquare = New Label
            aSquare.AutoSize = False
            aSquare.Anchor = AnchorStyles.None
            aSquare.BackColor = Color.LightGray
            aSquare.Font = New Font("Arial", 5, FontStyle.Regular)
            aSquare.BorderStyle = BorderStyle.FixedSingle
            ' Positions are laid out on an unscaled grid and multiplied by the global scale
            ' factors; e.g. i = 0 gives x = 95 and i = 4 gives x = 147 before scaling.
            aSquare.Location = New Point((95 + i * 13) * GlobalVariables.Xscale, 12 * GlobalVariables.Yscale)
            aSquare.Size = New Size(14 * GlobalVariables.Xscale, 14 * GlobalVariables.Yscale)
            aSquare.Text = (4 - i).ToString
            aSquare.TextAlign = ContentAlignment.MiddleCenter
            aSquare.Name = "lblCnfgLeft" + i.ToString
            ' Stored in reverse so the array index equals the printed number and the bit position
            ' it shows.
            lblCnfgSquare(4 - i) = aSquare
            Me.Controls.Add(aSquare)
        Next

        'add the 'trim' square
        For i = 0 To 2
            aSquare = New Label
            aSquare.AutoSize = False
            aSquare.Anchor = AnchorStyles.None
            aSquare.BackColor = Color.LightGray
            aSquare.Font = New Font("Arial", 5, FontStyle.Regular)
            aSquare.BorderStyle = BorderStyle.FixedSingle
            aSquare.Location = New Point((95 + i * 13) * GlobalVariables.Xscale, 33 * GlobalVariables.Yscale)
            aSquare.Size = New Size(14 * GlobalVariables.Xscale, 14 * GlobalVariables.Yscale)
            aSquare.Text = (2 - i).ToString
            aSquare.TextAlign = ContentAlignment.MiddleCenter
            aSquare.Name = "lblCnfgLeft" + i.ToString
            lblTrimSquare(2 - i) = aSquare
            Me.Controls.Add(aSquare)
        Next

        ' add the user sections
        For i = 0 To 25
            aSquare = New Label
            aSquare.AutoSize = False
            aSquare.Anchor = AnchorStyles.None
            aSquare.BackColor = Color.LightGray
            aSquare.Font = New Font("Arial", 5, FontStyle.Regular)
            aSquare.BorderStyle = BorderStyle.FixedSingle
            ' Index 0 sits rightmost at x = 444 and each step moves 13 left, with an extra 4 after
            ' every group of four; e.g. i = 3 is at 405 and i = 4 at 444 - 52 - 4 = 388, leaving a
            ' visible gap between groups.
            aSquare.Location = New Point((444 - i * 13 - (i \ 4) * 4) * GlobalVariables.Xscale, 54 * GlobalVariables.Yscale)
            aSquare.Size = New Size(14 * GlobalVariables.Xscale, 14 * GlobalVariables.Yscale)
            aSquare.Text = i.ToString
            aSquare.TextAlign = ContentAlignment.MiddleCenter
            aSquare.Name = "lblCnfgLeft" + i.ToString
            lblUserSquare(i) = aSquare
            Me.Controls.Add(aSquare)
        Next

    End Sub

    ''' <summary>
    ''' Recolours every square and recomputes the three free counts from the pointer registers
    ''' returned by GetWordRegisterValue for the selected device. In each register it counts the
    ''' zero bits from the top tracked bit downward and stops at the first set bit. Used images are
    ''' therefore taken to fill from bit 0 upward, and the free ones are the run of clear bits above
    ''' them.
    ''' </summary>
    Private Sub UpdateMtpLeft()
        Dim i As Integer
        ' update the 'cnfg' sections
        CnfgLeft = 0
        ' upperReg is reused for all three sections and is destroyed by the Mod steps, so each
        ' section reloads it first.
        Dim upperReg As Integer = GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyR2.NVM_PTR_CNFG)

        ' assume Erased
        For i = 0 To 4
            lblCnfgSquare(i).BackColor = Color.LightGray
        Next

        ' Example: a CNFG pointer of 3 (bits 0 and 1 set) gives bits 4, 3 and 2 clear, so squares
        ' 4, 3 and 2 turn green, CnfgLeft = 3, and the loop exits at bit 1. Any bit above bit 4
        ' makes the first division non-zero, so the count is then 0.
        For i = 4 To 0 Step -1
            ' if not erased change color and increment LeftNum
            If upperReg \ (2 ^ i) = 0 Then
                lblCnfgSquare(i).BackColor = Color.YellowGreen
                CnfgLeft = CnfgLeft + 1
            Else
                Exit For
            End If
            ' Drops bit i, so the next pass tests bit i-1 on its own.
            upperReg = upperReg Mod 2 ^ i
        Next
        ' update label
        lblCnfgLeft.Text = CnfgLeft.ToString

        ' update the 'trim' section
        TrimLeft = 0

        ' Same leading-zero count as the CNFG row, but over bits 2 to 0 of the trim pointer.
        upperReg = GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyR2.NVM_PTR_TRIM)

        ' assume Erased
        For i = 0 To 2
            lblTrimSquare(i).BackColor = Color.LightGray
        Next

        For i = 2 To 0 Step -1
            ' if not erased change color and increment LeftNum
            If upperReg \ (2 ^ i) = 0 Then
                lblTrimSquare(i).BackColor = Color.YellowGreen
                TrimLeft = TrimLeft + 1
            Else
                Exit For
            End If
            upperReg = upperReg Mod 2 ^ i
        Next
        ' update label
        lblTrimLeft.Text = TrimLeft.ToString

        ' update the 'user' sections
        UserLeft = 0
        ' assume Erased
        For i = 0 To 25
            lblUserSquare(i).BackColor = Color.LightGray
        Next

        upperReg = GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyR2.NVM_PTR_USER_MSB)

        ' MSB bits 9 to 0 map to squares 25 to 16; UserLeft reaches 10 only if all ten are clear.
        For i = 9 To 0 Step -1
            ' if not erased change color and increment LeftNum
            If upperReg \ (2 ^ i) = 0 Then
                lblUserSquare(i + 16).BackColor = Color.YellowGreen
                UserLeft = UserLeft + 1
            Else
                Exit For
            End If
            upperReg = upperReg Mod 2 ^ i
        Next

        ' the LSB sections only count when all MSB sections are still erased
        If UserLeft = 10 Then
            ' Example: an LSB value of 0x00FF has bits 15-8 clear, adding 8 to give UserLeft = 18,
            ' so btnProgram_Click then picks image 26 - 18 = 8.
            upperReg = GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyR2.NVM_PTR_USER_LSB)
            For i = 15 To 0 Step -1
                ' if not erased change color and increment LeftNum
                If upperReg \ (2 ^ i) = 0 Then
                    lblUserSquare(i).BackColor = Color.YellowGreen
                    UserLeft = UserLeft + 1
                Else
                    Exit For
                End If
                upperReg = upperReg Mod 2 ^ i
            Next
        End If

        ' update label
        lblUserLeft.Text = UserLeft.ToString

    End Sub

    ''' <summary>
    ''' Builds the hex string for a 16-bit word write by joining the two Buffer byte strings high
    ''' byte first. An odd address is rounded down first, so either byte of the pair yields the same
    ''' word.
    ''' </summary>
    Private Function GetWordRegisterData(ByVal deviceIndex As Integer, ByVal address As Integer) As String
        ' ensure address is even so we can do a word write
        address = address - address Mod 2

        ' Example: address 5 becomes 4 and the result is Buffer(5) followed by Buffer(4).
        Return GlobalVariables.Device(deviceIndex).Buffer(address + 1) & GlobalVariables.Device(deviceIndex).Buffer(address)

    End Function

    ''' <summary>
    ''' Starts programming CNFG image imageIndex and waits for the device to report the result,
    ''' logging the outcome to txtLog. It returns True only when a status read shows both completion
    ''' and no error.
    ''' </summary>
    Private Function ProgramCnfg(ByVal imageIndex As Integer) As Boolean
        Dim i As Integer
        Dim Reply As String
        Dim wdata As String
        Dim ret As Integer

        ' setup the write parameters
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2.NVM_COMMAND.Address + 1) = Hex(imageIndex).PadLeft(2, "0")
        ' The low byte "12" selects the CNFG program command; the high byte set just above carries
        ' the image number as two hex digits, e.g. image 2 gives "02".
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2.NVM_COMMAND.Address) = "12"

        ' We need to perform a word write to the data fields [1:0]. otherwise the
        ' value of high byte will be overwritten after programming with default high
        ' byte
        wdata = GetWordRegisterData(GlobalVariables.SelectedDeviceIndex, RockyR2.NVM_COMMAND.Address)
        ret = pmbWriteRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2.NVM_COMMAND.Address, wdata)

        ' waiting for writing done
        Thread.Sleep(10)
        ' Up to 31 status reads follow with no delay between them, so the timeout is a count of
        ' reads rather than a fixed time.
        For i = 0 To 30
            ret = pmbReadRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2.NVM_COMMAND.Address)
            If ret = 0 Then ' good read
                'check pec
                Reply = Byte2Bin(UsbIOBuffer(2))

                ' The first character of the binary string built from UsbIOBuffer(2) marks
                ' completion and the second marks an error. While the first is "0", the loop keeps
                ' polling.
                If (Reply.Substring(0, 1) = "1") Then
                    If (Reply.Substring(1, 1) = "0") Then
                        txtLog.AppendText("    programming succeeded" + ControlChars.CrLf)
                        Return True
                    Else
                        txtLog.AppendText("   Error : programming command failed " + ControlChars.CrLf)
                        Return False
                    End If

                End If
            Else
                ' A failed bus read ends the attempt at once instead of retrying.
                txtLog.AppendText("    Error : check USB/i2c cconnection" + ControlChars.CrLf)
                Return False
            End If
        Next
        ' Reached only when all 31 reads came back good but never showed completion.
        txtLog.AppendText("   Error : programming failed due to timeout" + ControlChars.CrLf)
        Return False

    End Function

    ''' <summary>
    ''' Same write-then-poll sequence as ProgramCnfg, but with command low byte "22" and a 100 ms
    ''' wait before polling, as trim programming takes longer.
    ''' </summary>
    Private Function ProgramTrim(ByVal imageIndex As Integer) As Boolean
        Dim i As Integer
        Dim Reply As String
        Dim wdata As String
        Dim ret As Integer

        ' setup the write parameters
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2.NVM_COMMAND.Address + 1) = Hex(imageIndex).PadLeft(2, "0")
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2.NVM_COMMAND.Address) = "22"

        ' We need to perform a word write to the data fields [1:0]. otherwise the
        ' value of high byte will be overwritten after programming with default high
        ' byte
        wdata = GetWordRegisterData(GlobalVariables.SelectedDeviceIndex, RockyR2.NVM_COMMAND.Address)
        ret = pmbWriteRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2.NVM_COMMAND.Address, wdata)

        ' command should take less than 100ms
        Thread.Sleep(100)
        For i = 0 To 30
            ret = pmbReadRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2.NVM_COMMAND.Address)
            If ret = 0 Then ' good read
                'check pec
                Reply = Byte2Bin(UsbIOBuffer(2))

                If (Reply.Substring(0, 1) = "1") Then
                    If (Reply.Substring(1, 1) = "0") Then
                        txtLog.AppendText("    programming succeeded" + ControlChars.CrLf)
                        Return True
                    Else
                        txtLog.AppendText("   Error : programming command failed " + ControlChars.CrLf)
                        Return False
                    End If

                End If
            Else
                txtLog.AppendText("Error : check USB/i2c cconnection" + ControlChars.CrLf)
                Return False
            End If
        Next
        txtLog.AppendText("   Error : programming failed due to timeout" + ControlChars.CrLf)
        Return False
    End Function

    ''' <summary>
    ''' Starts programming user image imageIndex using command low byte Hex(66), which is "42".
    ''' After 500 ms it makes a single status read, and on completion it judges success by
    ''' VerifyUser instead of the status error bit.
    ''' </summary>
    Private Function ProgramUser(ByVal listIndex As Integer, ByVal imageIndex As Integer) As Boolean
        Dim i As Integer
        Dim Reply As String
        Dim wdata As String
        Dim ret As Integer

        ' setup the write parameters
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2.NVM_COMMAND.Address + 1) = Hex(imageIndex).PadLeft(2, "0")
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2.NVM_COMMAND.Address) = Hex(64 + 2)

        ' We need to perform a word write to the data fields [1:0]. otherwise the
        ' value of high byte will be overwritten after programming with default high
        ' byte
        wdata = GetWordRegisterData(GlobalVariables.SelectedDeviceIndex, RockyR2.NVM_COMMAND.Address)
        ret = pmbWriteRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2.NVM_COMMAND.Address, wdata)

        ' waiting for writing done
        ' about 200 ms
        Thread.Sleep(500)
        ' Only one read is made, so a device that is still busy at this point leads to the timeout
        ' message below.
        ret = pmbReadRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2.NVM_COMMAND.Address)
        If ret = 0 Then ' good read
            'check pec
            Reply = Byte2Bin(UsbIOBuffer(2))

            ' The second status character is not checked here; VerifyUser's comparison decides
            ' success or failure.
            If (Reply.Substring(0, 1) = "1") Then
                If VerifyUser() Then
                    chkUser.BackColor = Color.YellowGreen
                    txtLog.AppendText("    programming succeeded" + ControlChars.CrLf)
                    Return True
                Else
                    txtLog.AppendText("   Error : programming command failed " + ControlChars.CrLf)
                    Return False
                End If
            End If
        Else
            txtLog.AppendText("Error : check USB/i2c cconnection" + ControlChars.CrLf)
            Return False
        End If

        ' Reached when the single good read did not show completion.
        txtLog.AppendText("   Error : programming failed due to timeout" + ControlChars.CrLf)
        Return False

    End Function
    ''' <summary>
    ''' Takes the device Buffer before and after reloading the stored user image (LoadOtpUser with
    ''' index 63) and a full device readback. It then compares the first 6144 entries of the two,
    ''' each passed through RegMask with RockyR2.Mask, so only masked bits count. Any mismatch makes
    ''' the result False. It also calls UpdateMtpLeft, so the squares and counts reflect the
    ''' readback.
    ''' </summary>
    Private Function VerifyUser() As Boolean
        Dim i As Integer

        Dim Verify_User As Boolean = True

        ' compare the Buffer of the actual device with the golden user image
        ' take snapshot of the first image
        Dim BufferFromSelectedDevice() As String
        Dim BufferFromDevice() As String = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer


        ' Index 63 becomes high byte "3F" in the load command; the return value is not used here.
        LoadOtpUser(63)

        ' re-readback Buffer from the device
        i2cReadRockyR2Device()
        UpdateMtpLeft()
        ' verify with Buffered image
        BufferFromSelectedDevice = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer

        ' All entries are compared even after a mismatch is found; the result is the same as
        ' stopping early.
        For i = 0 To 6143


            If RegMask(BufferFromSelectedDevice(i), RockyR2.Mask(i)) <> RegMask(BufferFromDevice(i), RockyR2.Mask(i)) Then

                Verify_User = False
            End If

        Next

        If Verify_User Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Sends the load-user command (low byte Hex(65), which is "41") with imageIndex in the high
    ''' byte, after clearing IR_TRIM_LOCK on the device. It then polls the status like ProgramCnfg,
    ''' but for up to 21 reads.
    ''' </summary>
    Private Function LoadOtpUser(ByVal imageIndex As Integer) As Boolean
        ' otp_load_user command

        Dim wdata As String
        Dim ret As Integer

        Dim i As Integer
        Dim Reply As String

        ' first unlock the IR_TRIM register
        UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyR2.IR_TRIM_LOCK, 0)

        wdata = GetWordRegisterData(GlobalVariables.SelectedDeviceIndex, RockyR2.IR_TRIM_LOCK.Address)
        ret = pmbWriteRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2.IR_TRIM_LOCK.Address, wdata)

        ' setup the write parameters
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2.NVM_COMMAND.Address + 1) = Hex(imageIndex).PadLeft(2, "0")
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(RockyR2.NVM_COMMAND.Address) = Hex(64 + 1)

        ' We need to perform a word write to the data fields [1:0]. otherwise the
        ' value of high byte will be overwritten after programming with default high
        ' byte
        wdata = GetWordRegisterData(GlobalVariables.SelectedDeviceIndex, RockyR2.NVM_COMMAND.Address)
        ret = pmbWriteRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2.NVM_COMMAND.Address, wdata)

        ' command should take less than 10ms
        Thread.Sleep(10)
        For i = 0 To 20
            ret = pmbReadRegisterFast(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2.NVM_COMMAND.Address)
            If ret = 0 Then ' good read
                'check pec
                Reply = Byte2Bin(UsbIOBuffer(2))

                If (Reply.Substring(0, 1) = "1") Then
                    If (Reply.Substring(1, 1) = "0") Then
                        txtLog.AppendText("    Read the latest User section succeeded" + ControlChars.CrLf)
                        Return True
                    Else
                        txtLog.AppendText("    Error : Read User command failed" + ControlChars.CrLf)
                        Return False
                    End If

                End If
            Else
                txtLog.AppendText("Error : check USB/i2c cconnection" + ControlChars.CrLf)
                Return False
            End If
        Next
        txtLog.AppendText("    Error : Read User command failed due to timeout" + ControlChars.CrLf)

        Return False

    End Function

    ''' <summary>
    ''' Rereads the whole device, then recomputes the free counts so a replaced or re-plugged part
    ''' is reflected. The Program button is enabled only on a good read. The Orange back colour
    ''' blocks a second click while the read is running.
    ''' </summary>
    Private Sub btnCheckMtpLeft_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCheckMtpLeft.Click
        If btnCheckMtpLeft.BackColor <> Color.Orange Then
            btnCheckMtpLeft.BackColor = Color.Orange

            Dim ret As Integer
            ' refresh memory contend in case of user has unplugged and plugged the device
            ret = i2cReadRockyR2Device()
            If ret = 0 Then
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
    ''' Runs one programming pass in the order CNFG, trim, user, each only if its box is checked and
    ''' it has a free slot. The image index is the number of slots already used. Program is disabled
    ''' at the end, so a new pass needs Check MTP Left to reread the device first.
    ''' </summary>
    Private Sub btnProgram_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnProgram.Click
        If btnProgram.BackColor <> Color.Orange Then
            Dim ret As Integer
            Dim i As Integer
            btnProgram.BackColor = Color.Orange
            txtLog.Text = "Programming ..." + ControlChars.CrLf
            chkCnfg.BackColor = Color.White
            chkTrim.BackColor = Color.White
            chkUser.BackColor = Color.White

            If (chkCnfg.Checked = False) And (chkUser.Checked = False) And (chkTrim.Checked = False) Then
                txtLog.AppendText("    Please check User and/or CNFG section first." + ControlChars.CrLf)
                txtLog.AppendText("Programming aborted" + ControlChars.CrLf)
                btnProgram.BackColor = Color.White
                Exit Sub
            End If

            ' program CNFG first
            If chkCnfg.Checked = True Then
                ' Example: CnfgLeft = 3 means images 0 and 1 are used, so image 5 - 3 = 2 is
                ' programmed. With no slots left, the section is skipped without a log line.
                If CnfgLeft > 0 Then
                    txtLog.AppendText("Program CNFG section image " + (5 - CnfgLeft).ToString + ControlChars.CrLf)
                    If ProgramCnfg(5 - CnfgLeft) Then
                        chkCnfg.BackColor = Color.YellowGreen
                        txtLog.AppendText("    The CNFG section is programmed successfully." + ControlChars.CrLf)
                    Else
                        chkCnfg.BackColor = Color.Tomato
                        txtLog.AppendText("    The CNFG section programming is failed." + ControlChars.CrLf)
                    End If
                End If
            End If

            If chkTrim.Checked = True Then
                If TrimLeft > 0 Then
                    ' Trim has three slots, so e.g. TrimLeft = 1 programs image 2.
                    txtLog.AppendText("Program trim section image " + (3 - TrimLeft).ToString + ControlChars.CrLf)
                    If ProgramTrim(3 - TrimLeft) Then
                        chkTrim.BackColor = Color.YellowGreen
                        txtLog.AppendText("    The trim section is programmed successfully." + ControlChars.CrLf)
                    Else
                        chkTrim.BackColor = Color.Tomato
                        txtLog.AppendText("    The trim section programming is failed." + ControlChars.CrLf)
                    End If
                End If
            End If


            ' program USER
            'Try the usercount first because we dont know if there are locations left alrady
            i = 26 - UserLeft
            Do
                ' Each loop pass tries image i twice; only a double failure followed by the user
                ' agreeing moves on to image i + 1.
                If chkUser.Checked = True And i < 26 Then
                    txtLog.AppendText("Program User section image " + i.ToString + ControlChars.CrLf)
                    If ProgramUser(0, i) Then
                        chkUser.BackColor = Color.YellowGreen
                        txtLog.AppendText("    The User section is programmed successfully." + ControlChars.CrLf)
                        Exit Do
                    Else
                        'Try Programming again 
                        txtLog.AppendText("Program User section image " + i.ToString & " - Attempt #2" + ControlChars.CrLf)
                        ' The second attempt logs no success line of its own; only the check box
                        ' colour changes.
                        If ProgramUser(0, i) Then
                            chkUser.BackColor = Color.YellowGreen
                            Exit Do
                        Else
                            chkUser.BackColor = Color.Red
                            txtLog.AppendText("Error: Program User section image " + i.ToString & " Failed" + ControlChars.CrLf)
                            Dim MessBox As MsgBoxResult = -1
                            ' Image 25 is the last slot, so after it fails there is nothing
                            ' further to offer.
                            If i < 25 Then
                                MessBox = MsgBox("Programming for the User Section Image " + i.ToString & " failed. Would you like to attempt to program the next section?", MsgBoxStyle.YesNo, "Programming Failed")
                                If MessBox = MsgBoxResult.Yes Then
                                    ' refresh memory contain
                                    ret = i2cReadRockyR2Device()
                                    If ret = 0 Then
                                        txtLog.AppendText("    MTP left updated correctly. Ready for programming." + ControlChars.CrLf)
                                        UpdateMtpLeft()
                                        btnProgram.Enabled = True
                                    Else
                                        txtLog.AppendText("    Error : Check i2c/USB connections and the device Vcc" + ControlChars.CrLf)
                                        btnCheckMtpLeft.BackColor = Color.White
                                        Exit Do
                                    End If

                                Else
                                    txtLog.AppendText("User aborted programming attempt." + ControlChars.CrLf)
                                    Exit Do
                                End If
                            Else
                                txtLog.AppendText("    The User section has no more write locations available." + ControlChars.CrLf)
                                txtLog.AppendText("    You will need a new device to program a new configuration file." + ControlChars.CrLf)
                                Exit Do
                            End If
                        End If
                    End If
                Else
                    ' This branch is also taken when User is unchecked; the message appears only
                    ' when no user slots remain.
                    If UserLeft = 0 Then
                        txtLog.AppendText("    The User section has no more write locations available." + ControlChars.CrLf)
                        txtLog.AppendText("    You will need a new device to program a new configuration file." + ControlChars.CrLf)
                    End If
                    Exit Do
                End If
                i = i + 1
            Loop

            txtLog.AppendText("Programming done")

            btnProgram.BackColor = Color.White
            ' Disabling here forces a fresh device read through Check MTP Left before the next
            ' pass, since the counts may now be stale.
            btnProgram.Enabled = False
        End If
    End Sub

End Class
