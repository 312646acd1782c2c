''' <summary>
''' Programs the User section of a RockyR2 device and shows how many of its 26 user image slots are
''' still free. On each timer tick a caption is animated, and when timetick reaches 4
''' lblCheckMTPLeft is made visible; its VisibleChanged handler then runs CheckMtpLeft, which reads
''' the device and colours the free slots. Once that read succeeds, later ticks reveal the Program
''' button. Its handler programs the next free image through ProgramUser, which sends an NVM command
''' and confirms the result with VerifyUser, which reloads the user image, rereads the device and
''' compares masked buffers. Free-slot state lives in UserLeft and lblUserSquare, and an orange
''' button colour marks a handler as busy so it cannot be re-entered.
''' </summary>
Public Class RockyR2WizardProgrammerNew

    ''' <summary>
    ''' Twenty-six slot labels, indexes 0 to 25; btnProgram_Click uses the same index as the user
    ''' image number it programs.
    ''' </summary>
    Private lblUserSquare(25) As Label

    ''' <summary>
    ''' Count of free user slots, recomputed only by UpdateMtpLeft; btnProgram_Click programs images
    ''' 26 - UserLeft to 25, so 0 leaves nothing to program.
    ''' </summary>
    Private UserLeft As Integer
    Dim NoImages As Integer
    ''' <summary>
    ''' Set only after a successful device read in CheckMtpLeft; each timer tick checks it to decide
    ''' whether to show the Program controls.
    ''' </summary>
    Private mtpCheckOk As Boolean = False
    Public programOk As Boolean = False

    ''' <summary>
    ''' Animation counter for tmrWizardProgrammer_Tick, cycling 0 to 35.
    ''' </summary>
    Private timetick As Integer = 0

    Private Sub MultiDeviceProgrammer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The squares must exist before UpdateMtpLeft runs, because it indexes lblUserSquare
        ' directly.
        AddMtpLeftSquare()

    End Sub

    Private Sub AddMtpLeftSquare()

        Dim i As Integer
        For i = 0 To 25
            Dim A As New Label
            With A
                .AutoSize = False
                .Anchor = AnchorStyles.None
                .BackColor = Color.LightGray
                .Font = New Font("Arial", 9, FontStyle.Regular)
                .BorderStyle = BorderStyle.FixedSingle
                ' Squares sit 24 units apart but are 25 wide, so neighbouring borders overlap by
                ' one unit; Xscale and Yscale scale both position and size.
                .Location = New Point((145 + 24 * i) * Xscale, 35 * Yscale)
                .Size = New Size(25 * Xscale, 25 * Yscale)
                .Text = i.ToString()
                .TextAlign = ContentAlignment.MiddleCenter
                .Name = "lblUserLeft" & i.ToString
            End With
            lblUserSquare(i) = A
            Me.Controls.Add(A)
        Next

    End Sub

    Private Sub UpdateMtpLeft()

        Dim i As Integer
        Dim nvm_ptr_user As Integer = 0

        ' Every square is reset to grey first, so only slots found free in this pass end up
        ' PeachPuff.
        UserLeft = 0
        For i = 0 To 25
            lblUserSquare(i).BackColor = Color.LightGray
        Next

        'Check User section image left
        nvm_ptr_user = GetWordRegisterValue(SelectedDeviceIndex, RockyR2.NVM_PTR_USER_MSB)

        ' MSB bits 9 down to 0 stand for squares 25 down to 16; each zero bit scanned before the
        ' first set bit counts as a free slot. The quotient is nonzero when the tested bit or any
        ' higher bit is set, so a set bit 9 stops the scan at once with UserLeft 0.
        For i = 9 To 0 Step -1
            If (nvm_ptr_user \ (2 ^ i)) Then
                ' A set bit in the MSB means the LSB slots are all used, so the LSB scan is
                ' skipped.
                GoTo ShowUserLeft
            Else
                lblUserSquare(i + 16).BackColor = Color.PeachPuff
                UserLeft = UserLeft + 1
            End If
            nvm_ptr_user = nvm_ptr_user Mod (2 ^ i)
        Next

        ' Reached only when the ten MSB bits are all zero; LSB bits 15 to 0 map to squares 15 to
        ' 0. Example: LSB 0x0004 stops at bit 2, giving 10 + 13 = 23 free slots.
        nvm_ptr_user = GetWordRegisterValue(SelectedDeviceIndex, RockyR2.NVM_PTR_USER_LSB)

        For i = 15 To 0 Step -1
            If (nvm_ptr_user \ (2 ^ i)) Then
                Exit For
            Else
                lblUserSquare(i).BackColor = Color.PeachPuff
                UserLeft = UserLeft + 1
            End If
            nvm_ptr_user = nvm_ptr_user Mod (2 ^ i)
        Next

ShowUserLeft:
        lblUserLeft.Text = UserLeft.ToString()

    End Sub

    Private Function GetWordRegisterData(ByVal deviceIndex As Integer, ByVal address As Integer) As String

        ' Rounds down to the even address, then joins the high byte and the low byte as hex text.
        ' Example: address &H25 becomes &H24, and buffer entries "14" at &H25 and "42" at &H24
        ' give "1442".
        address = address - (address Mod &H2)
        Return Device(deviceIndex).Buffer(address + 1) & Device(deviceIndex).Buffer(address)

    End Function

    Private Function ProgramUser(ByVal listIndex As Integer, ByVal imageIndex As Integer) As Boolean

        Dim temp As String = ""
        Dim i2cstatus As Integer = 0
        Dim responded As Boolean = False
        Dim response As String

        ' High byte carries the image index in two hex digits and the low byte the command, so
        ' image 20 is sent as "1442".
        Device(SelectedDeviceIndex).Buffer(RockyR2.NVM_COMMAND.Address + 1) = Hex$(imageIndex).PadLeft(2, "0"c)
        Device(SelectedDeviceIndex).Buffer(RockyR2.NVM_COMMAND.Address) = "42" ' program user image
        temp = GetWordRegisterData(SelectedDeviceIndex, RockyR2.NVM_COMMAND.Address)
        i2cstatus = pmbWriteRegisterFast(Device(SelectedDeviceIndex).Family, Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2.NVM_COMMAND.Address, temp)
        ' A fixed 500 ms wait is the only time the device gets to finish before its status is read
        ' once.
        Threading.Thread.Sleep(500)

        i2cstatus = pmbReadRegisterFast(Device(SelectedDeviceIndex).Family, Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2.NVM_COMMAND.Address)
        If (i2cstatus = 0) Then
            response = Byte2Bin(UsbIOBuffer(2))
            ' Only the first bit of the returned status byte is checked; success is then decided
            ' by comparing buffers in VerifyUser.
            If (response.Substring(0, 1) = "1") Then  ' possible to change to read back the real user image
                If (VerifyUser() = True) Then 'checking MTP (OTP) left to know the pass of failure
                    txtLog.AppendText("    programming succeeded" + vbCrLf)
                    Return True
                Else
                    txtLog.AppendText("   Error : programming command failed " & vbCrLf)
                    Return False
                End If
            End If
        Else
            txtLog.AppendText("Error : check USB/i2c cconnection" + vbCrLf)
            Return False
        End If
        ' Reached when the status read succeeds but its first bit is not 1, which is reported as a
        ' timeout.
        txtLog.AppendText("   Error : programming failed due to timeout" & vbCrLf)
        Return False

    End Function


    Private Function VerifyUser() As Boolean

        Dim i As Integer
        Dim status As Boolean
        Dim device_register2() As String
        Dim device_register1() As String

        status = True
        'store current user buffer
        device_register1 = Device(SelectedDeviceIndex).Buffer
        'read the latest user buffer
        LoadOtpUser(63)
        ' The device is reread after loading image 63, and UpdateMtpLeft then refreshes UserLeft
        ' and the squares, so a programmed slot shows as used.
        i2cReadRockyR2Device()
        UpdateMtpLeft()
        device_register2 = Device(SelectedDeviceIndex).Buffer

        ' Each of the 6144 entries is compared only through its RockyR2.Mask bits; a single
        ' mismatch makes the result False, yet the loop still checks every entry.
        For i = 0 To 6143
            If (RegMask(device_register2(i), RockyR2.Mask(i)) <> RegMask(device_register1(i), RockyR2.Mask(i))) Then
                status = False
            End If
        Next i

        If (status = True) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function LoadOtpUser(ByVal imageindex As Integer) As Boolean
        Dim i As Integer
        Dim temp As String = ""
        Dim i2cstatus As Integer = 0
        Dim responded As Boolean = False
        Dim response As String

        ' IR_TRIM_LOCK is set to 0 in the buffer and written to the device before the read-image
        ' command is sent.
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.IR_TRIM_LOCK, &H0)
        temp = GetWordRegisterData(SelectedDeviceIndex, RockyR2.IR_TRIM_LOCK.Address)
        i2cstatus = pmbWriteRegisterFast(Device(SelectedDeviceIndex).Family, Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2.IR_TRIM_LOCK.Address, temp)

        Device(SelectedDeviceIndex).Buffer(RockyR2.NVM_COMMAND.Address + 1) = Hex$(imageindex).PadLeft(2, "0"c)
        Device(SelectedDeviceIndex).Buffer(RockyR2.NVM_COMMAND.Address) = "41" ' read user image
        temp = GetWordRegisterData(SelectedDeviceIndex, RockyR2.NVM_COMMAND.Address)
        i2cstatus = pmbWriteRegisterFast(Device(SelectedDeviceIndex).Family, Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2.NVM_COMMAND.Address, temp)
        Threading.Thread.Sleep(10)

        ' Up to 21 status reads with no delay between them: a first bit of 0 means the command is
        ' still running, so the loop keeps polling; bits 1,0 mean success and 1,1 mean failure.
        For i = 0 To 20
            i2cstatus = pmbReadRegisterFast(Device(SelectedDeviceIndex).Family, Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2.NVM_COMMAND.Address)
            If (i2cstatus = 0) Then
                response = Byte2Bin(UsbIOBuffer(2))
                If (response.Substring(0, 1) = "1") Then  'RockyR2.GO(0) = 1 -- possible to change to read back the real user image
                    If (response.Substring(1, 1) = "0") Then  'RockyR2.DONE(1) = 0, read done
                        txtLog.AppendText("    Read the latest User section succeeded" & vbCrLf)
                        Return True
                    Else
                        txtLog.AppendText("    Error : Read User command failed" & vbCrLf)
                        Return False
                    End If
                End If
            Else
                txtLog.AppendText("Error : check USB/i2c cconnection" + vbCrLf)
                Return False
            End If
        Next
        txtLog.AppendText("    Error : Read User command failed due to timeout" & vbCrLf)
        Return False

    End Function

    Private Sub CheckMtpLeft()

        ' Orange marks a check as running, so a second trigger during the read does nothing.
        If (btnCheckMtpLeft.BackColor <> Color.Orange) Then
            btnCheckMtpLeft.BackColor = Color.Orange
            ' A status of 0 means the read succeeded; any other value is treated as a connection
            ' or power fault.
            Dim status As Integer = i2cReadRockyR2Device()

            If (status = 0) Then
                txtLog.Text = "    MTP left updated correctly. Ready for programming."
                picMTPCheck.Image = My.Resources.Ok
                ' Runs only after a successful read, so the slot display reflects the freshly read
                ' pointer registers.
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


    Private Sub btnProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgram.Click
        Dim i As Integer
        Dim section As String = ""
        ' Same orange busy marker as CheckMtpLeft, so a second click is ignored while programming
        ' runs.
        If (btnProgram.BackColor <> Color.Orange) Then
            btnProgram.BackColor = Color.Orange
            txtLog.Text = "Programming ..." & vbCrLf

            lblUser.BackColor = Color.White

            ' With no free slots the loop below starts at 26 and never runs, so only the failure
            ' is recorded.
            If (UserLeft = 0) Then
                txtLog.AppendText("    The User section has no more write locations available." & vbCrLf)
                txtLog.AppendText("    You will need a new device to program a new configuration file." & vbCrLf)
                lblUserProgram.Image = Nothing
                lblUserProgram.BackColor = Color.Tomato
                If (section <> "") Then
                    section = section + ", user"
                Else
                    section = "user"
                End If
            End If

            'Program User section
            For i = (26 - UserLeft) To 25
                ' Tries images from the lowest free slot upward; with UserLeft 3 they are 23, 24
                ' and 25, and the first success ends the loop.
                txtLog.AppendText("Program User section image " + (i).ToString() + vbCrLf)
                ' Each image gets two attempts before the user is asked whether to move on to the
                ' next slot.
                If (ProgramUser(0, i) = True) Then
                    txtLog.AppendText("    The User section is programmed successfully." & vbCrLf)
                    lblUserProgram.Image = My.Resources.RockyDesignWizardDefaultPCDFileBackground
                    Exit For
                Else
                    txtLog.AppendText("Program User section image " + (i).ToString() + " - Attempt #2" & vbCrLf)
                    If (ProgramUser(0, i) = True) Then
                        txtLog.AppendText("Program User section image " + (i).ToString() + " - Attempt #2 is successful." & vbCrLf)
                        lblUserProgram.Image = My.Resources.RockyDesignWizardDefaultPCDFileBackground
                        Exit For
                    Else
                        txtLog.AppendText("Error: Program User section image " + (i).ToString() + " Failed" & vbCrLf)
                        lblUserProgram.Image = Nothing
                        lblUserProgram.BackColor = Color.Tomato
                        Dim tmpLeft As Integer = -1
                        ' Image 25 is the last slot, so its failure cannot be followed by another
                        ' attempt.
                        If (i < 25) Then
                            Dim userresponse As MsgBoxResult = MsgBox("Programming for the User Section Image " + (i).ToString + " failed. Would you like to attempt to program the next section?", MsgBoxStyle.YesNo, "Programming Failed")
                            If userresponse = MsgBoxResult.Yes Then
                                ' A status of 0 means the reread succeeded, and UpdateMtpLeft then
                                ' redraws the free slots.
                                tmpLeft = i2cReadRockyR2Device()
                                If (tmpLeft = 0) Then
                                    txtLog.AppendText("    MTP left updated correctly. Ready for programming." + vbCrLf)
                                    ' The For bounds were fixed when the loop began, so a new
                                    ' UserLeft does not change which images are tried next; the
                                    ' loop just moves on to i + 1.
                                    UpdateMtpLeft()
                                    btnProgram.Enabled = True
                                Else
                                    txtLog.AppendText("    Error : Check i2c/USB connections and the device Vcc" + vbCrLf)
                                    btnCheckMtpLeft.BackColor = Color.White
                                    section = If(section <> "", section + ", user", "user")
                                    Exit For
                                End If
                            Else
                                txtLog.AppendText("User aborted programming attempt." & vbCrLf)
                                lblUserProgram.Image = Nothing
                                lblUserProgram.BackColor = Color.Tomato
                                If (section <> "") Then
                                    section = section + ", user"
                                Else
                                    section = "user"
                                End If
                                Exit For
                            End If
                        Else
                            txtLog.AppendText("    The User section has no more write locations available." & vbCrLf)
                            txtLog.AppendText("    You will need a new device to program a new configuration file." & vbCrLf)
                            lblUserProgram.Image = Nothing
                            lblUserProgram.BackColor = Color.Tomato
                            If (section <> "") Then
                                section = section + ", user"
                            Else
                                section = "user"
                            End If
                            Exit For
                        End If
                    End If
                End If
            Next

            ' An empty section means no branch recorded a failure, so the run counts as successful
            ' and programOk is set.
            If (section = "") Then
                lblProgramFail.Visible = False
                picProgramUser.Image = My.Resources.Ok
                programOk = True
            Else
                lblProgramFail.Text = "For section " + section + "There is no more write locations available." & vbCrLf & " You will need a new device to program a new configuration file."
                lblProgramFail.Visible = True
                picProgramUser.Image = My.Resources.Close
                programOk = False
            End If

            ' The busy marker is cleared only after all attempts and messages are done.
            txtLog.AppendText("Programming done")
            btnProgram.BackColor = Color.White
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Closes the form without changing programOk.
        Me.Close()

    End Sub

    Private Sub tmrWizardProgrammer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWizardProgrammer.Tick

        With lblProgramming
            ' Each letter shows on an even tick, so "Programming..." builds over ticks 0 to 28;
            ' the text then holds until the counter wraps at 36 and clears.
            Select Case timetick
                Case 0
                    .Text = ""
                Case 2
                    .Text = "P"
                Case 4
                    .Text = "Pr"
                    ' Making the label visible fires its VisibleChanged handler, which starts the
                    ' first device check; it fires again only if the visibility changes.
                    lblCheckMTPLeft.Visible = True
                Case 6
                    .Text = "Pro"
                Case 8
                    .Text = "Prog"
                Case 10
                    .Text = "Progr"
                Case 12
                    .Text = "Progra"
                Case 14
                    .Text = "Program"
                Case 16
                    .Text = "Programm"
                Case 18
                    .Text = "Programmi"
                Case 20
                    .Text = "Programmin"
                Case 22
                    .Text = "Programming"
                Case 24
                    .Text = "Programming."
                Case 26
                    .Text = "Programming.."
                Case 28
                    .Text = "Programming..."
                Case 30
            End Select

        End With

        timetick += 1
        If (timetick = 36) Then
            timetick = 0
        End If

        ' Checked on every tick, so the Program controls appear within one tick after a successful
        ' check.
        If (mtpCheckOk = True) Then
            lblProgramStart.Visible = True
            btnProgram.Visible = True
        End If

    End Sub

    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        If e.Button = MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            ' The grab point is kept in form coordinates and used as the reference for each later
            ' move.
            MoveForm_MousePosition = e.Location
        End If

    End Sub

    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        If MoveForm Then
            ' Moving the form by the cursor's offset from the grab point keeps that point under
            ' the cursor, since e.Location is measured relative to the moving form.
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If

    End Sub

    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        If e.Button = MouseButtons.Left Then
            ' Ends dragging only on a left release, matching the left press that started it.
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub btnCheckMtpLeft_Click(sender As System.Object, e As System.EventArgs) Handles btnCheckMtpLeft.Click
        ' Lets the user retry the device check after a failed read, since a failure leaves this
        ' button visible.
        CheckMtpLeft()
    End Sub

    Private Sub lblCheckMTPLeft_VisibleChanged(sender As Object, e As System.EventArgs) Handles lblCheckMTPLeft.VisibleChanged
        ' Runs the check only when the label becomes visible, not when it is hidden.
        If (lblCheckMTPLeft.Visible = True) Then
            CheckMtpLeft()
        End If
    End Sub

End Class
