''' <summary>
''' Shows and edits a device's overcurrent fault limit, held in the PMBus word at command &amp;H46,
''' through either a numeric box or a drop-down list. UpdateUC decodes a word handed in by the
''' caller, and btnRead_Click fetches the same word over the bus and decodes it the same way. Both
''' split the 16 bits into a 5-bit exponent and an 11-bit mantissa and compute mantissa ×
''' 2^exponent. btnWrite_Click does the reverse, dividing the shown amps by a family-specific step
''' to get the mantissa and packing it with the matching exponent bits. CustomizeUC should run for
''' the selected device and loop first, because it sets the maximum, increment, decimal places,
''' which input control and write button are visible, and the help text that the read and write
''' paths depend on.
''' </summary>
Public Class C46UC
    ''' <summary>
    ''' Takes a two-element byte array with the low byte at index 0 and the high byte at index 1,
    ''' and decodes it as btnRead_Click does but without any bus access. An array shorter than two
    ''' elements throws on the index.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            Dim strIoutOCFault As String
            Dim highByte As String
            Dim lowByte As String
            Dim mantissa As Integer
            Dim exponent As Integer
            Dim Iout As Single
            Dim partNumber As String

            ' Builds the 16-bit string with the high byte first. For example, bytes &H50 and &HF8
            ' give "1111100001010000".
            strIoutOCFault = Byte2Bin(value(1)) & Byte2Bin(value(0))
            ' The 11 bits after the first five are the mantissa. In the example that is
            ' "00001010000", which is 80.
            lowByte = strIoutOCFault.Substring(5)
            ' The top five bits are the exponent, read as signed. In the example "11111" is -1,
            ' the same pattern btnWrite_Click uses to encode -1.
            highByte = strIoutOCFault.Substring(0, 5)

            mantissa = Bin2Int(lowByte, False)
            exponent = Sbin2Sng(highByte)
            ' The example gives 80 × 2^-1 = 40 A.
            Iout = mantissa * 2 ^ exponent

            ' Only this family gets a part-number warning and the choice between the list and the
            ' numeric box. All other families fall straight through to the SetValue below.
            If Device(SelectedDeviceIndex).Family = "ManhattanSVIDR1" Then
                partNumber = Device(SelectedDeviceIndex).PartNumber
                ' Any part number not listed here leaves lblWarning with whatever text it already
                ' had.
                Select Case partNumber
                    Case "IR38163R1", "IR38165R1"
                        lblWarning.Text = "OCP Setting needs to be a multiple of 4 and should" & ControlChars.NewLine & "be set to at least 16A for good accuracy."
                    Case "IR38363R1", "IR38365R1"
                        lblWarning.Text = "OCP Settings needs to be a multiple of 4" & ControlChars.NewLine & "and cannot be less than 12A."
                End Select
                ' This user level edits through the numeric box, so the value is clamped to its
                ' Maximum (118 from CustomizeUC) before it is shown.
                If Board.UserLevel = "MOUNTAIN" Then
                    If Iout > nudIoutOCFaultLimit.Maximum Then Iout = nudIoutOCFaultLimit.Maximum
                    SetValue(nudIoutOCFaultLimit, Iout)
                Else
                    ' The selection is cleared first so that, when no item matches, nothing stays
                    ' selected and the check below can show the warning.
                    cboOCFaultLimit.SelectedItem = Nothing
                    For Each sngItem As Object In cboOCFaultLimit.Items
                        ' Needs an exact match against the item's integer value. A decoded 40.5 A
                        ' therefore matches no item and raises the warning.
                        If Iout = CInt(sngItem) Then
                            cboOCFaultLimit.SelectedItem = sngItem
                            Exit For
                        End If
                    Next
                    If cboOCFaultLimit.SelectedItem = Nothing Then
                        lblWarning.Visible = True
                    Else
                        lblWarning.Visible = False
                    End If
                End If
                ' A second clamp, which also covers the list path, before the shared SetValue
                ' call. This keeps the numeric box at or below its Maximum for this family.
                If Iout > nudIoutOCFaultLimit.Maximum Then Iout = nudIoutOCFaultLimit.Maximum
            End If
            SetValue(nudIoutOCFaultLimit, Iout)
            ' Clears both status icons so an earlier read or write result is not shown next to
            ' freshly loaded data.
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Reads command &amp;H46 from the selected loop and shows it with the same decoding as
    ''' UpdateUC. For the list it picks the nearest entry instead of requiring an exact match.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim array(1) As Byte
        Dim SelectedLoop As Byte
        Dim highByte As String
        Dim lowByte As String
        Dim mantissa As Integer
        Dim exponent As Integer
        Dim Iout As Single
        ' Doubling the loop's PMBus address shifts it left one bit into the address byte form that
        ' is passed to pmbReadWord.
        SelectedLoop = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        picWrite.Image = Nothing

        'Read word from PMBUS
        array = pmbReadWord(SelectedLoop, &H46)

        ' The Ok icon is shown right after the read returns, then replaced at the end according to
        ' UsbError.
        picRead.Image = My.Resources.Ok

        ' The names are swapped relative to their contents: after the split, highByte holds the 11
        ' mantissa bits and lowByte holds the 5 exponent bits.
        lowByte = Byte2Bin(array(1)) & Byte2Bin(array(0))
        highByte = lowByte.Substring(5)
        lowByte = lowByte.Substring(0, 5)

        mantissa = Bin2Int(highByte, False)
        exponent = Sbin2Sng(lowByte)
        Iout = mantissa * 2 ^ exponent

        If Device(SelectedDeviceIndex).Family = "ManhattanSVIDR1" Then
            If Board.UserLevel = "MOUNTAIN" Then
                If Iout > nudIoutOCFaultLimit.Maximum Then Iout = nudIoutOCFaultLimit.Maximum
                SetValue(nudIoutOCFaultLimit, Iout)
            Else
                cboOCFaultLimit.SelectedItem = Nothing
                For Each sngItem As Object In cboOCFaultLimit.Items
                    ' Selects the first item, in list order, whose value is at least the decoded
                    ' current. If the items were 32 then 36, a read of 34 would select 36. Only a
                    ' value above every item leaves nothing selected.
                    If Iout <= sngItem Then
                        cboOCFaultLimit.SelectedItem = sngItem
                        Exit For
                    End If
                Next
                If cboOCFaultLimit.SelectedItem = Nothing Then
                    lblWarning.Visible = True
                Else
                    lblWarning.Visible = False
                End If
            End If
            If Iout > nudIoutOCFaultLimit.Maximum Then Iout = nudIoutOCFaultLimit.Maximum
        End If
        SetValue(nudIoutOCFaultLimit, Iout)

        ' The final icon depends on the shared UsbError value: zero shows Ok, and anything else
        ' shows Close.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    ''' <summary>
    ''' Encodes the shown limit in linear format for the selected family and writes it to command
    ''' &amp;H46. The mantissa is the amps divided by the step, and the step's power of two sets the
    ''' 5-bit exponent in the top of the high byte.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim nIndex As Byte
        Dim arrayByte As Integer
        Dim lowByte As Byte
        Dim highByte As Byte
        Dim Iout As Single

        ' Uses the same doubled address as btnRead_Click.
        nIndex = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        picWrite.Image = Nothing

        Select Case Device(SelectedDeviceIndex).Family
            Case "ManhattanSVIDR1"
                If Board.UserLevel = "MOUNTAIN" Then
                    ' Math.Round rounds midpoints to even. For example, 40 A / 0.5 gives 80, so
                    ' lowByte is 80 (&H50).
                    Iout = Math.Round(nudIoutOCFaultLimit.Value / 0.5)
                    lowByte = Iout Mod 256
                    ' &HF8 holds exponent -1 in its top five bits. Iout \ 256 adds mantissa bits 8
                    ' to 10: 480 A gives 960, so the bytes are 192 and &HFB.
                    highByte = Bin2Byte("11111000") + (Iout \ 256)
                Else
                    ' With no list entry chosen, nothing is written. The warning and the Close
                    ' icon are shown instead.
                    If cboOCFaultLimit.SelectedItem Is Nothing Then
                        lblWarning.Visible = True
                        picWrite.Image = My.Resources.Close
                        Exit Sub
                    End If
                    ' The chosen list value goes through the same 0.5 A encoding as the numeric
                    ' box.
                    Iout = Math.Round(cboOCFaultLimit.SelectedItem / 0.5)
                    lowByte = Iout Mod 256
                    highByte = Bin2Byte("11111000") + (Iout \ 256)
                End If
            Case "Manhattan", "Baxter", "Salem", "ManhattanSVID"
                Iout = Math.Round(nudIoutOCFaultLimit.Value / 0.5)
                lowByte = Iout Mod 256
                highByte = Bin2Byte("11111000") + (Iout \ 256)
            Case "Rocky", "RockyR2"
                ' Only loops 0 to 3 are encoded. CustomizeUC hides the write button for the other
                ' loops of these families.
                If SelectedLoopIndex < 4 Then
                    If (Device(SelectedDeviceIndex).InternalDriver = False) And (SelectedLoopIndex = 0) Then
                        ' Uses a 0.25 A step with exponent -2 ("11110"). The 255.75 A maximum
                        ' gives mantissa 1023, the largest positive 11-bit value: low byte 255,
                        ' high byte &HF3.
                        Iout = Math.Round(nudIoutOCFaultLimit.Value / 0.25)
                        lowByte = Iout Mod 256
                        highByte = Bin2Byte("11110000") + (Iout \ 256)
                        'Enabling 255.75A for Loop1 as per spec version 2.6.
                        nudIoutOCFaultLimit.Maximum = 25575 / 100
                    Else
                        ' Uses a 0.03125 A step with exponent -5 ("11011"). A maximum of 15.969
                        ' rounds to mantissa 511, giving low byte 255 and high byte &HD9.
                        Iout = Math.Round(nudIoutOCFaultLimit.Value / 0.03125)

                        lowByte = Iout Mod 256
                        highByte = Bin2Byte("11011000") + (Iout \ 256)
                        nudIoutOCFaultLimit.Maximum = 15969 / 1000
                    End If
                End If
            ' Uses a 2 A step with exponent +1 ("00001"). For example, 100 A gives mantissa 50, so
            ' the bytes are 50 and &H08.
            Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "Evsanor", "AcadieR0"
                Iout = Math.Round(nudIoutOCFaultLimit.Value / 2)
                lowByte = Iout Mod 256
                highByte = Bin2Byte("00001000") + (Iout \ 256)
            Case Else
                Iout = Math.Round(nudIoutOCFaultLimit.Value / 0.5)
                lowByte = Iout Mod 256
                highByte = Bin2Byte("11111000") + (Iout \ 256)
        End Select

        ' A zero return from the write shows Ok, and any other value shows Close.
        arrayByte = pmbWriteWord(nIndex, &H46, lowByte, highByte)

        If arrayByte = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
        ' The list warning is hidden after every write attempt that reaches this point, whether it
        ' succeeded or not.
        lblWarning.Visible = False
    End Sub

    Private Sub C46UC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Sets up the help text and the input controls for the selected device family and loop.
    ''' Maximum and Increment set here bound what btnWrite_Click can encode, so this should run
    ''' before reads and writes.
    ''' </summary>
    Public Sub CustomizeUC()
        ' The help box is cleared first because every branch appends to it.
        txtHelp.Clear()
        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2"
                ' Only loops 0 to 3 are editable. Higher loops get a read-only box and a hidden
                ' write button.
                If SelectedLoopIndex < 4 Then
                    If (Device(SelectedDeviceIndex).InternalDriver = False) And (SelectedLoopIndex = 0) Then
                        ' Loop 0 without the internal driver allows 0.25 A steps up to 255.75 A.
                        ' Other editable loops allow 0.03125 A steps up to 15.969.
                        nudIoutOCFaultLimit.Maximum = 25575 / 100
                        'Enabling 255.75A for Loop1 as per spec version 2.6.
                        nudIoutOCFaultLimit.Increment = 25 / 100
                        nudIoutOCFaultLimit.DecimalPlaces = 2
                        AppendRegularText(txtHelp, "The IOUT_OC_FAULT_LIMIT command sets the threshold, in amperes, for the overcurrent fault condition." & ControlChars.NewLine & ControlChars.NewLine)
                        AppendRegularText(txtHelp, "The range is 0 to 255.75A with a resolution of 0.25A. The exponent is -2." & ControlChars.NewLine & ControlChars.NewLine)
                        AppendRegularText(txtHelp, "For the LDO this is a READ ONLY command and will return the value of 0.72A.")
                    Else
                        nudIoutOCFaultLimit.Maximum = 15969 / 1000
                        nudIoutOCFaultLimit.Increment = 3125 / 100000
                        nudIoutOCFaultLimit.DecimalPlaces = 3
                        AppendRegularText(txtHelp, "The IOUT_OC_FAULT_LIMIT command sets the threshold, in amperes, for the overcurrent fault condition." & ControlChars.NewLine & ControlChars.NewLine)
                        AppendRegularText(txtHelp, "The range is 0 to 15.96875A with a resolution of 0.031A. The exponent is -5." & ControlChars.NewLine & ControlChars.NewLine)
                        AppendRegularText(txtHelp, "For the LDO this is a READ ONLY command and will return the value of 0.72A.")
                    End If
                    btnWrite.Visible = True
                    nudIoutOCFaultLimit.ReadOnly = False
                Else
                    ' These loops keep their previous Maximum and Increment, because only the
                    ' decimal places change here.
                    nudIoutOCFaultLimit.DecimalPlaces = 2
                    btnWrite.Visible = False
                    nudIoutOCFaultLimit.ReadOnly = True
                End If
                nudIoutOCFaultLimit.Visible = True
                cboOCFaultLimit.Visible = False
            Case "Acadia"
                ' For the customer value tested here, only the write button is hidden. The numeric
                ' box itself stays editable.
                If Board.Customer = "HP" Then
                    btnWrite.Visible = False
                    AppendRegularText(txtHelp, "This command is read-only under HP mode." & ControlChars.NewLine & ControlChars.NewLine)
                Else
                    btnWrite.Visible = True
                End If
                nudIoutOCFaultLimit.Visible = True
                cboOCFaultLimit.Visible = False
                AppendRegularText(txtHelp, "The IOUT_OC_FAULT_LIMIT command sets the threshold, in amperes, for the overcurrent fault condition. " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "The range is 0 to 511A with a resolution of 2A. Only an exponent of +1 is accepted." & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "Any attempt to set an exponent other than 1, or to set a negative threshold will be rejected and result in an Invalid Data CML fault as follows:" & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "NACK the unsupported/invalid data bytes received before the next STOP condition, " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "Flush or ignore the received command code and any received data,  " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "Set the CML bit in the STATUS_BYTE,  " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "Set the Invalid Or Unsupported Data Received bit in the STATUS_CML register   " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "Notify the host by pulling down SALERT " & ControlChars.NewLine & ControlChars.NewLine)
                nudIoutOCFaultLimit.Maximum = 511
                nudIoutOCFaultLimit.Increment = 2
                nudIoutOCFaultLimit.ReadOnly = False
                nudIoutOCFaultLimit.DecimalPlaces = 0
            Case "AcadiaR1", "AcadiaR2", "TerminatorR0", "Evsanor"
                AppendRegularText(txtHelp, "The IOUT_OC_FAULT_LIMIT command sets the threshold, in amperes, for the overcurrent fault condition. " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "The range is 0 to 511A with a resolution of 2A. Only an exponent of +1 is accepted." & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "Any attempt to set an exponent other than 1, or to set a negative threshold will be rejected and result in an Invalid Data CML fault as follows:" & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "NACK the unsupported/invalid data bytes received before the next STOP condition, " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "Flush or ignore the received command code and any received data,  " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "Set the CML bit in the STATUS_BYTE,  " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "Set the Invalid Or Unsupported Data Received bit in the STATUS_CML register   " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "Notify the host by pulling down SALERT " & ControlChars.NewLine & ControlChars.NewLine)
                nudIoutOCFaultLimit.Maximum = 511
                nudIoutOCFaultLimit.Increment = 2
                nudIoutOCFaultLimit.ReadOnly = False
                nudIoutOCFaultLimit.DecimalPlaces = 0
                nudIoutOCFaultLimit.Visible = True
                cboOCFaultLimit.Visible = False
                btnWrite.Visible = True
            Case "AcadieR0"
                AppendRegularText(txtHelp, "The IOUT_OC_FAULT_LIMIT command sets the threshold, in amperes, for the overcurrent fault condition. " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "The range is 0 to 1022A with a resolution of 2A. Only an exponent of +1 is accepted." & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "Any attempt to set an exponent other than 1, or to set a negative threshold will be rejected and result in an Invalid Data CML fault as follows:" & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "NACK the unsupported/invalid data bytes received before the next STOP condition, " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "Flush or ignore the received command code and any received data,  " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "Set the CML bit in the STATUS_BYTE,  " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "Set the Invalid Or Unsupported Data Received bit in the STATUS_CML register   " & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "•" & ControlChars.Tab & "Notify the host by pulling down SALERT " & ControlChars.NewLine & ControlChars.NewLine)
                ' This family doubles the range to 1022 A with the same 2 A step and +1 exponent,
                ' so the largest mantissa is 511.
                nudIoutOCFaultLimit.Maximum = 1022
                nudIoutOCFaultLimit.Increment = 2
                nudIoutOCFaultLimit.ReadOnly = False
                nudIoutOCFaultLimit.DecimalPlaces = 0
                nudIoutOCFaultLimit.Visible = True
                cboOCFaultLimit.Visible = False
                btnWrite.Visible = True
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "The IOUT_OC_FAULT_LIMIT command sets the value of the output current, in amperes, that causes the overcurrent detector to indicate an overcurrent fault condition. ")
                AppendRegularText(txtHelp, "This command has two data bytes  formatted in the Linear Data format. Manhattan supports a resolution of 0.5A for this command, implying that the data word must have an exponent of -1. ")
                nudIoutOCFaultLimit.Maximum = 118
                nudIoutOCFaultLimit.ReadOnly = False
                nudIoutOCFaultLimit.Increment = 0.5
                nudIoutOCFaultLimit.DecimalPlaces = 1
                btnWrite.Visible = True
                ' Matches the rule in UpdateUC and btnRead_Click: this family uses the list except
                ' at the MOUNTAIN user level, where the numeric box is used.
                If Device(SelectedDeviceIndex).Family = "ManhattanSVIDR1" And Board.UserLevel <> "MOUNTAIN" Then
                    nudIoutOCFaultLimit.Visible = False
                    cboOCFaultLimit.Visible = True
                Else
                    nudIoutOCFaultLimit.Visible = True
                    cboOCFaultLimit.Visible = False
                End If
            Case Else
                AppendRegularText(txtHelp, "The IOUT_OC_FAULT_LIMIT command sets the threshold, in amperes, for the overcurrent fault condition." & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "The two data bytes are in 11 Bit Linear Data format, with a fixed exponent of -1." & ControlChars.NewLine & ControlChars.NewLine)
                AppendRegularText(txtHelp, "Any attempt to set the value higher than the LOOP_X_MAX_CURRENT_SUPPORT in I2C will be NACK’d. The range is 0 to 480A and the resolution is 0.5A.")
                btnWrite.Visible = True
                ' Other families get a 0 to 480 A range in 0.5 A steps, which matches the default
                ' encoding in btnWrite_Click.
                nudIoutOCFaultLimit.Maximum = 480
                nudIoutOCFaultLimit.ReadOnly = False
                nudIoutOCFaultLimit.Increment = 5 / 10
                nudIoutOCFaultLimit.DecimalPlaces = 1
                nudIoutOCFaultLimit.Visible = True
                cboOCFaultLimit.Visible = False
        End Select
        ' The help box is set read-only after the text is added, so the user cannot edit it.
        txtHelp.ReadOnly = True
    End Sub

    ''' <summary>
    ''' When the user leaves the box with its text cleared, this sets the value back to 0 so the box
    ''' does not stay blank.
    ''' </summary>
    Private Sub nudIoutOCFaultLimit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIoutOCFaultLimit.LostFocus
        ' Index 1 of the NumericUpDown's child controls is its text-entry part, which holds what
        ' the user has typed.
        If nudIoutOCFaultLimit.Controls(1).Text = "" Then
            SetValue(nudIoutOCFaultLimit, 0)
        End If
    End Sub

End Class
