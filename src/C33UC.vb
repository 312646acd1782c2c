''' <summary>
''' Lets the user read, edit and write a device's switching frequency in kHz over PMBus. The value
''' is a two-byte word whose top five bits are an exponent and whose low eleven bits are a mantissa.
''' CustomizeUC must run for the selected device family first. It sets the FswMin/FswMax range,
''' fills the help text, and chooses the input: advanced users get a free numeric box with exponent
''' radios, other Manhattan users a predefined list. UpdateUC (value supplied by the caller) and
''' btnRead_Click (value read from the bus) decode the word into FswKHz and refresh the same
''' controls and warnings. btnWrite_Click encodes the entered value with exponent 0 or 1, checks the
''' range and writes it, while the event handlers keep the warning label and exponent radios in step
''' with the numeric box.
''' </summary>
Public Class C33UC
    ''' <summary>
    ''' Last frequency decoded by UpdateUC or btnRead_Click, in kHz; btnWrite_Click works from the
    ''' controls and never reads it.
    ''' </summary>
    Dim FswKHz As Integer
    ''' <summary>
    ''' Accepted bounds in kHz, assigned only by CustomizeUC; both stay 0 until it runs, so every
    ''' range check and warning in this class depends on CustomizeUC having been called for the
    ''' current device.
    ''' </summary>
    Dim FswMax As Integer
    Dim FswMin As Integer
    ''' <summary>
    ''' Tooltip shown on picFswWarning in the list-based Manhattan path; its Active flag is toggled
    ''' together with the icon's visibility.
    ''' </summary>
    Dim fswWarningMsg As New ToolTip()

    Public Sub New()

        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Expects Bys(0) as the low byte and Bys(1) as the high byte, so the array needs at least two
    ''' elements; it runs the same decode and display logic as btnRead_Click without touching the
    ''' bus.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal Bys() As Byte)
            Dim Exponent As String, Mantissa As String, Bstr As String
            ' Putting the high byte first makes the string read most significant bit first, so the
            ' first five characters are the exponent and the other eleven the mantissa; bytes
            ' (&H21, &H03) give exponent 0 and mantissa 801, so 801 kHz.
            Bstr = Byte2Bin(Bys(1)) & Byte2Bin(Bys(0))
            Mantissa = Bstr.Substring(5)
            Exponent = Bstr.Substring(0, 5)
            ' With exponent 1, bytes (&H58, &H0A) give mantissa 600 and 600 * 2 = 1200 kHz; the ^
            ' result is a Double converted back to Integer.
            FswKHz = Bin2Int(Mantissa, False) * (2 ^ Bin2Int(Exponent, False))

            ' The Manhattan families end with Exit Property, so the code after End Select runs
            ' only for the other families.
            Select Case Device(SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    ' The same user levels in CustomizeUC make the numeric box visible, so this
                    ' branch updates that box and the other branch updates the list.
                    If Board.UserLevel = "FAE" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                        SetValue(nudFsw, FswKHz)
                        picFswWarning.Visible = False
                        fswWarningMsg.Active = False

                        If FswKHz < FswMin Or FswKHz > FswMax Then
                            lblWarning.Visible = True
                            lblWarning.Text = "The range of switching frequency" & vbCrLf & " is from " & FswMin & "KHz to " & FswMax & " KHz."
                        Else
                            lblWarning.Visible = False
                        End If
                        picRead.Image = Nothing
                        picWrite.Image = Nothing

                        ' Only exponents 0 and 1 move the radio selection; any other exponent
                        ' leaves the previous choice checked.
                        Select Case Bin2Int(Exponent, False)
                            Case 0
                                radExp0.Checked = True
                            Case 1
                                radExp1.Checked = True
                        End Select
                        ' Exponent 0 as encoded by btnWrite_Click covers only values up to 1023,
                        ' so larger values disable that radio; it is re-enabled only by
                        ' nudVout_ValueChanged_1 once the box drops to 1023 or below.
                        If FswKHz > 1023 Then
                            radExp0.Enabled = False
                        End If
                        ' Tests the box's value after SetValue, not FswKHz; below 166 this fixed
                        ' message replaces the range message set just above.
                        If (nudFsw.Value < 166) Then
                            lblWarning.Visible = True
                            lblWarning.Text = "The range of switching frequency" & vbCrLf & " is from 166KHz to 1500 KHz."
                        ElseIf FswKHz >= FswMin And FswKHz <= FswMax Then
                            lblWarning.Visible = False
                        End If

                    Else
                        ' Non-advanced users must have one of the list's predefined frequencies,
                        ' so an exact match is searched.
                        Dim flag As Boolean = False
                        For i As Integer = 0 To cboFsw.Items.Count - 1
                            ' Compares the list item object with the Integer through late binding.
                            If (cboFsw.Items(i) = FswKHz) Then
                                cboFsw.SelectedIndex = i
                                flag = True
                                Exit For
                            End If
                        Next

                        ' With a match, the tooltip text is cleared and the icon hidden; otherwise
                        ' the list selection is cleared so btnWrite_Click refuses to write until
                        ' the user picks a value.
                        If flag = True Then
                            fswWarningMsg.SetToolTip(picFswWarning, "")
                            picFswWarning.Visible = False
                            fswWarningMsg.Active = False
                        Else
                            fswWarningMsg.SetToolTip(picFswWarning, FswKHz & "Please select a predefined switching frequency.")
                            ' If this raises cboFsw_SelectedIndexChanged, that handler ignores -1,
                            ' so the warning icon set here stays visible.
                            cboFsw.SelectedIndex = -1
                            picFswWarning.Visible = True
                            fswWarningMsg.Active = True
                        End If
                    End If


                    Exit Property
            End Select
            ' Path for every non-Manhattan family: numeric box only, no list and no tooltip
            ' handling.
            SetValue(nudFsw, FswKHz)
            If FswKHz < FswMin Or FswKHz > FswMax Then
                lblWarning.Visible = True
                lblWarning.Text = "The range of switching frequency" & vbCrLf & " is from " & FswMin & "KHz to " & FswMax & " KHz."
            Else
                lblWarning.Visible = False
            End If
            picRead.Image = Nothing
            picWrite.Image = Nothing

            Select Case Bin2Int(Exponent, False)
                Case 0
                    radExp0.Checked = True
                Case 1
                    radExp1.Checked = True
            End Select
            If FswKHz > 1023 Then
                radExp0.Enabled = False
            End If
            ' Below 200 this fixed message overrides the range message from the check above.
            If (nudFsw.Value < 200) Then
                lblWarning.Visible = True
                lblWarning.Text = "The range of switching frequency" & vbCrLf & " is from 200KHz to 2MHz."
            ElseIf FswKHz >= FswMin And FswKHz <= FswMax Then
                lblWarning.Visible = False
            End If

        End Set
    End Property

    ''' <summary>
    ''' Reads FREQUENCY_SWITCH from the selected loop and marks the result on picRead; the bytes are
    ''' decoded exactly as in UpdateUC.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnRead.Click
        Dim Return4Bytes(1) As Byte
        ' Doubling the PMBus address shifts it left one bit; the address must stay below 128 for
        ' the product to fit a Byte.
        Dim CommandCode As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        Dim Exponent As String, Mantissa As String, Bstr As String

        ' Clearing both status icons first keeps a mark from the previous read or write from
        ' showing against this one.
        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' Success is judged by the global UsbError after the call, not by the returned bytes.
        Return4Bytes = pmbReadWord(CommandCode, C33X_CMD.FREQUENCY_SWITCH)

        If UsbError = UsbApiSuccess Then
            picRead.Image = My.Resources.Ok

            Bstr = Byte2Bin(Return4Bytes(1)) & Byte2Bin(Return4Bytes(0))
            Mantissa = Bstr.Substring(5)
            Exponent = Bstr.Substring(0, 5)
            FswKHz = Bin2Int(Mantissa, False) * (2 ^ Bin2Int(Exponent, False))

            ' The branches match UpdateUC, except that the advanced Manhattan path leaves
            ' picFswWarning untouched; the advanced Manhattan and Case Else paths also set picRead
            ' to Nothing again after it was set to Ok, so the Ok mark remains only on the
            ' list-based path.
            Select Case Device(SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    If Board.UserLevel = "FAE" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                        SetValue(nudFsw, FswKHz)

                        If FswKHz < FswMin Or FswKHz > FswMax Then
                            lblWarning.Visible = True
                            lblWarning.Text = "The range of switching frequency" & vbCrLf & " is from " & FswMin & "KHz to " & FswMax & " KHz."
                        Else
                            lblWarning.Visible = False
                        End If
                        picRead.Image = Nothing
                        picWrite.Image = Nothing

                        Select Case Bin2Int(Exponent, False)
                            Case 0
                                radExp0.Checked = True
                            Case 1
                                radExp1.Checked = True
                        End Select
                        If FswKHz > 1023 Then
                            radExp0.Enabled = False
                        End If
                        If (nudFsw.Value < 166) Then
                            lblWarning.Visible = True
                            lblWarning.Text = "The range of switching frequency" & vbCrLf & " is from 166KHz to 1500 KHz."
                        ElseIf FswKHz >= FswMin And FswKHz <= FswMax Then
                            lblWarning.Visible = False
                        End If

                    Else
                        Dim flag As Boolean = False
                        For i As Integer = 0 To cboFsw.Items.Count - 1
                            If (cboFsw.Items(i) = FswKHz) Then
                                cboFsw.SelectedIndex = i
                                flag = True
                                Exit For
                            End If
                        Next

                        If flag = True Then
                            fswWarningMsg.SetToolTip(picFswWarning, "")
                            picFswWarning.Visible = False
                            fswWarningMsg.Active = False
                        Else
                            fswWarningMsg.SetToolTip(picFswWarning, FswKHz & "Please select a predefined switching frequency.")
                            cboFsw.SelectedIndex = -1
                            picFswWarning.Visible = True
                            fswWarningMsg.Active = True
                        End If
                    End If


                Case Else
                    SetValue(nudFsw, FswKHz)
                    If FswKHz < FswMin Or FswKHz > FswMax Then
                        lblWarning.Visible = True
                        lblWarning.Text = "The range of switching frequency" & vbCrLf & " is from " & FswMin & "KHz to " & FswMax & " KHz."
                    Else
                        lblWarning.Visible = False
                    End If
                    picRead.Image = Nothing
                    picWrite.Image = Nothing

                    Select Case Bin2Int(Exponent, False)
                        Case 0
                            radExp0.Checked = True
                        Case 1
                            radExp1.Checked = True
                    End Select
                    If FswKHz > 1023 Then
                        radExp0.Enabled = False
                    End If
                    If (nudFsw.Value < 200) Then
                        lblWarning.Visible = True
                        lblWarning.Text = "The range of switching frequency" & vbCrLf & " is from 200KHz to 2MHz."
                    ElseIf FswKHz >= FswMin And FswKHz <= FswMax Then
                        lblWarning.Visible = False
                    End If
            End Select
        Else
            ' On a failed read the controls keep their previous values; only the read icon
            ' changes.
            picRead.Image = My.Resources.Close
        End If

    End Sub

    ''' <summary>
    ''' Takes the frequency from the box or the list, encodes it as low and high bytes, and writes
    ''' it only when it lies within FswMin..FswMax.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnWrite.Click

        Dim CommandCode As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        Dim Fsw As Integer = 0
        Dim lowerbyte As Byte, higherbyte As Byte
        Dim result As Integer
        Dim writebyte(1) As Byte
        Dim value As Single

        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                ' Only these user levels may type any frequency; the rest are limited to the list.
                Dim canModify As Boolean = False
                If Board.UserLevel = "FAE" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                    canModify = True
                End If
                'Frequency_Switch can be modified by advanced users
                If canModify Then
                    Fsw = nudFsw.Value
                Else
                    ' With nothing selected there is no value to send, so the write is refused
                    ' before any bus traffic.
                    If cboFsw.SelectedItem Is Nothing Then
                        picWrite.Image = My.Resources.Close
                        Exit Sub
                    End If
                    ' The item text is converted implicitly to Integer, so the list items must be
                    ' numeric.
                    Fsw = cboFsw.SelectedItem.ToString
                End If
            Case Else
                Fsw = nudFsw.Value
        End Select

        ' Above 1023 exponent 1 is forced whatever the radios show; for 1500, higherbyte = 8 + 2 =
        ' 10 and lowerbyte = 750 Mod 256 = 238, which decodes to mantissa 750 * 2 = 1500.
        If Fsw > 1023 Then
            ' 8 sets bit 3 of the high byte, which is the exponent field's lowest bit, giving
            ' exponent 1; Fsw \ 512 equals (Fsw \ 2) \ 256 and supplies the mantissa's upper bits.
            higherbyte = 8 + Fsw \ 512
            ' This is (Fsw \ 2) Mod 256. With exponent 1 only even
            ' frequencies can be represented, and an odd Fsw is truncated to the even value
            ' below.
            lowerbyte = (Fsw \ 2) Mod 256
        Else
            ' Exponent 0 is a plain 16-bit split: Fsw up to 1023 keeps higherbyte at 3 or less, so
            ' the exponent field stays 0; 801 gives 3 and 33, the word &H0321. If neither radio is
            ' checked, both bytes stay 0.
            If radExp0.Checked = True Then
                higherbyte = Fsw \ 256
                lowerbyte = Fsw Mod 256
            ElseIf radExp1.Checked = True Then
                higherbyte = 8 + Fsw \ 512
                lowerbyte = (Fsw \ 2) Mod 256
            End If
        End If

        ' Low byte first, the same order UpdateUC and btnRead_Click expect.
        writebyte(0) = lowerbyte
        writebyte(1) = higherbyte
        value = LinearDataFormat2Value(writebyte)

        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' The range test uses the unencoded Fsw and the bounds from CustomizeUC; an out-of-range
        ' value only shows the failure icon and sends nothing.
        If Fsw < FswMin Or Fsw > FswMax Then
            picWrite.Image = My.Resources.Close
            Exit Sub
        Else
            lblWarning.Visible = False
            picFswWarning.Visible = False

            ' The return value is compared with UsbApiSuccess to choose the write icon.
            result = pmbWriteWord(CommandCode, C33X_CMD.FREQUENCY_SWITCH, lowerbyte, higherbyte)

            If result = UsbApiSuccess Then
                picWrite.Image = My.Resources.Ok
            Else : picWrite.Image = My.Resources.Close
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Attaches the range-warning handler once the control loads, in addition to
    ''' nudVout_ValueChanged_1, which is wired through Handles.
    ''' </summary>
    Private Sub C33MUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddHandlers()

    End Sub
    ''' <summary>
    ''' Each call adds another subscription; since the handler only sets visibility, repeated calls
    ''' give the same visible result.
    ''' </summary>
    Public Sub AddHandlers()
        AddHandler nudFsw.ValueChanged, AddressOf nudVout_ValueChanged
    End Sub
    ''' <summary>
    ''' Only toggles lblWarning's visibility; its text stays whatever UpdateUC or btnRead_Click last
    ''' wrote. Values equal to FswMin or FswMax count as in range.
    ''' </summary>
    Private Sub nudVout_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If nudFsw.Value > FswMax Or nudFsw.Value < FswMin Then
            lblWarning.Visible = True
        Else
            lblWarning.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the help text and range for the current device's family; call it after selecting a
    ''' device and before reading or writing.
    ''' </summary>
    Public Sub CustomizeUC()
        txtHelp.Clear()

        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                ' 166..1500 matches the limits described in the help text below.
                FswMax = 1500
                FswMin = 166
                AppendRegularText(txtHelp, "The FREQUENCY_SWITCH command sets the switching frequency (in kHz). This command has two data bytes formatted in the 11 Bit Linear Data format with only exponents of 0 or 1 supported." & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, "Any intermediate frequency commands not covered by the table are truncated down to the closest lower value. However, any attempts to set the frequency lower than 166.089 kHz will result in a switching frequency of 166.089 kHz. Any attempts to set the frequency higher than 1500 kHz will result in a switching frequency of 1500 kHz." & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, "For example, a command of 00C2 will result in a switching frequency of 179.775 kHz, a command of 0321 will result in a switching frequency of 0320=800 kHz." & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, " Negative frequencies are not allowed. Any attempt to set an exponent that is not 0 or 1, or to set a negative frequency will result in an invalid data CML fault." & vbCrLf)        'Add a line in Help Message Box

                ' Advanced users get the numeric box and exponent radios, others only the
                ' predefined list; the other handlers and btnWrite_Click branch on the same
                ' user-level test.
                If Board.UserLevel = "FAE" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                    cboFsw.Visible = False
                    nudFsw.Visible = True
                    lblLinearFormatExponent.Visible = True
                    radExp0.Visible = True
                    radExp1.Visible = True
                Else
                    cboFsw.Visible = True
                    nudFsw.Visible = False
                    lblLinearFormatExponent.Visible = False
                    radExp0.Visible = False
                    radExp1.Visible = False
                End If
            ' Comanche and any family not listed set no range, keep FswMin/FswMax from the
            ' previous call, and leave the help box empty after the Clear above.
            Case "Comanche"
            Case "Baxter"
                FswMax = 2000
                FswMin = 200
                AppendRegularText(txtHelp, "The FREQUENCY_SWITCH command sets the switching frequency (in kHz). This command has two data bytes formatted in the 11 Bit Linear Data format with only exponents of 0 or 1 supported." & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, "The frequency range is from 200kHz to 2MHz. Negative frequencies are not allowed. Any attempt to set an exponent that is not 0 or 1, or to set a negative frequency will result in an invalid data CML fault.")        'Add a line in Help Message Box
                ' These families always use the numeric box, so the list-only warning icon and
                ' tooltip are switched off.
                cboFsw.Visible = False
                nudFsw.Visible = True
                picFswWarning.Visible = False
                fswWarningMsg.Active = False
            Case "Rocky", "RockyR2"
                FswMax = 2000
                FswMin = 200
                AppendRegularText(txtHelp, "The FREQUENCY_SWITCH command sets the switching frequency (in KHz). This command has two data bytes formatted in the 11 Bit Linear Data format with only exponents of 0 or 1 supported." & vbCrLf & vbCrLf)        'Add a line in Help Message Box

                AppendRegularText(txtHelp, "FREQUENCY_SWITCH is not a valid command for the LDO. Any attempt to write this command to the LDO will be NACKd." & vbCrLf & vbCrLf)        'Add a line in Help Message Box

                AppendRegularText(txtHelp, "While the command will accept any positive value with an exponent of 0 or 1, the frequency range is only from 200KHz to 2MHz. If FREQUENCY_SWITCH is set lower than 200KHz, the effective switching frequency will be 200KHz; likewise, if FREQUENCY_SWITCH is set higher than 2MHz, the effective switching frequency will be 2MHz." & vbCrLf & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, "The frequency set for SW-C will determine the switching frequency for all other switchers. SW-B and SW-D will have the same frequency as SW-C. If the setting for SW-A is less than the setting for SW-C, SW-A will switch at ½ the frequency of SW-C. If the setting for SW-A is greater than or equal to the setting for SW-C, it will switch at the same frequency as SW-C." & vbCrLf & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, "For switchers A, B and D this is still a R/W command. If written to a different value than determined by the setting of SW-C, the value will not be NACKd, it will simply be ignored. A corresponding READ will return the value last written, but the actual switching frequency will be unchanged." & vbCrLf & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, "Negative frequency settings are not allowed. Any attempt to set an exponent that is not 0 or 1, or to set a negative frequency will result in an Invalid Data CML fault .")        'Add a line in Help Message Box
                cboFsw.Visible = False
                nudFsw.Visible = True
                picFswWarning.Visible = False
                fswWarningMsg.Active = False

            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                FswMax = 2000
                FswMin = 200
                AppendRegularText(txtHelp, "The FREQUENCY_SWITCH command sets the switching frequency (in KHz). This command has two data bytes formatted in the 11 Bit Linear Data format with only exponents of 0 or 1 supported." & vbCrLf & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, "While the command will accept any positive value with an exponent of 0 or 1, the frequency range is only from 200KHz to 2MHz. If FREQUENCY_SWITCH is set lower than 200KHz, the effective switching frequency will be 200KHz; likewise, if FREQUENCY_SWITCH is set higher than 2MHz, the effective switching frequency will be 2MHz." & vbCrLf & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, "Negative frequency settings are not allowed. Any attempt to set an exponent that is not 0 or 1, or to set a negative frequency will result in an Invalid Data CML fault as follows:" & vbCrLf & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, ChrW(8226) & vbTab & "NACK the unsupported/invalid data bytes received before the next STOP condition, " & vbCrLf & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, ChrW(8226) & vbTab & "Flush or ignore the received command code and any received data,  " & vbCrLf & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, ChrW(8226) & vbTab & "Set the CML bit in the STATUS_BYTE,  " & vbCrLf & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, ChrW(8226) & vbTab & "Set the Invalid Or Unsupported Data Received bit in the STATUS_CML register   " & vbCrLf & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, ChrW(8226) & vbTab & "Notify the host by pulling down SALERT " & vbCrLf & vbCrLf)        'Add a line in Help Message Box
                cboFsw.Visible = False
                nudFsw.Visible = True
                picFswWarning.Visible = False
                fswWarningMsg.Active = False
            Case "Salem"
                FswMax = 2000
                FswMin = 200
                AppendRegularText(txtHelp, "The FREQUENCY_SWITCH command sets the switching frequency (in kHz). This command has two data bytes formatted in the 11 Bit Linear Data format with only exponents of 0 or 1 supported." & vbCrLf)        'Add a line in Help Message Box
                AppendRegularText(txtHelp, "The frequency range is from 200kHz to 2MHz. Negative frequencies are not allowed. Any attempt to set an exponent that is not 0 or 1, or to set a negative frequency will result in an invalid data CML fault." & vbCrLf)        'Add a line in Help Message Box
                ' Matches nudVout_ValueChanged_1, which forces exponent 1 above 1023.
                AppendBoldText(txtHelp, "Frequency greater than 1023KHz, can only set exponent to 1.")        'Add a line in Help Message Box
                cboFsw.Visible = False
                nudFsw.Visible = True
                picFswWarning.Visible = False
                fswWarningMsg.Active = False

        End Select
        'Restrict users to edit Help Message Box
        txtHelp.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Controls(1) is read as the box's edit text; an emptied field is set to 0, which is below the
    ''' minimum CustomizeUC sets for every family it configures, so the range warning appears.
    ''' </summary>
    Private Sub nudVout_LostFocus1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles nudFsw.LostFocus
        If nudFsw.Controls(1).Text = "" Then
            SetValue(nudFsw, 0)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the radios consistent with btnWrite_Click's encoding: above 1023 only exponent 1 is
    ''' possible, and at 1023 or below both are offered again without changing the current choice.
    ''' </summary>
    Private Sub nudVout_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles nudFsw.ValueChanged
        If nudFsw.Value > 1023 Then
            radExp0.Enabled = False
            radExp1.Checked = True
        Else
            radExp0.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Any real selection clears the list warning; -1, set by UpdateUC or btnRead_Click when no
    ''' item matches, is ignored so that warning persists.
    ''' </summary>
    Private Sub cboFsw_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles cboFsw.SelectedIndexChanged
        If cboFsw.SelectedIndex <> -1 Then
            picFswWarning.Visible = False
            fswWarningMsg.Active = False
        End If
    End Sub
End Class
