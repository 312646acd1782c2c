''' <summary>
''' Maps the input overvoltage fault limit of the selected device loop to and from a PMBus word in
''' the linear data format, where the top five bits hold a signed exponent and the low eleven bits a
''' mantissa. CustomizeUC configures the controls for the device family and should run first,
''' because the read and write paths rely on its Maximum, Increment and radio-button setup. Words
''' come in through the UpdateUC property or btnRead, are decoded and shown either as a numeric
''' value or as one of two Rocky radio choices. btnWrite reverses this, picking an exponent per
''' family before encoding. The exponent field is shared and overwritten by each decode and encode.
''' </summary>
Public Class C55UC
    Dim exponent As Single
    Public WriteOnly Property UpdateUC As Byte()
        Set(value As Byte())
            Dim sBinVal, nBin As String
            Dim nBinVal, threshold As Single
            ' Builds a 16-character bit string with the high byte first. For the Manhattan word
            ' F019, this gives exponent bits 11110 (-2) and mantissa 25, so the value is 25 * 0.25
            ' = 6.25 V.
            sBinVal = Byte2Bin(value(1)) + Byte2Bin(value(0))
            nBin = sBinVal.Substring(5)
            exponent = Sbin2Sng(sBinVal.Substring(0, 5))
            nBinVal = Bin2Int(nBin, False) * (2 ^ exponent)
            ' Rocky has only two allowed limits, so the decoded value selects a radio button
            ' rather than setting the numeric box. Anything above the lower option counts as the
            ' higher one.
            If Device(SelectedDeviceIndex).Family = "Rocky" Then
                If Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).SwitcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER Then
                    If nBinVal > 5.75 Then
                        radRockyThreshold2.Checked = True
                    Else
                        radRockyThreshold1.Checked = True
                    End If
                Else
                    If nBinVal > 3.75 Then
                        radRockyThreshold2.Checked = True
                    Else
                        radRockyThreshold1.Checked = True
                    End If
                End If
            Else
                ' Clamps to the range set by CustomizeUC so the control is never given a value
                ' above its Maximum.
                If nBinVal > nudVinOVFaultLimit.Maximum Then nBinVal = nudVinOVFaultLimit.Maximum
                SetValue(nudVinOVFaultLimit, nBinVal)
            End If

            ' Clears both status icons so an earlier read or write result is not shown against new
            ' data.
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        Dim pmbAddress As Byte
        Dim sBinVal, nBin As String
        Dim nBinVal, threshold As Single
        Dim ans(1) As Byte

        ' The stored bus address is doubled, which shifts it left one bit, before it is used for
        ' the transfer.
        pmbAddress = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        picWrite.Image = Nothing

        ans = pmbReadWord(pmbAddress, CONST_VIN_OV_FAULT_LIMIT)
        ' On a USB error it returns with both icons already cleared, and the displayed value is
        ' left unchanged.
        If UsbError <> 0 Then
            Return
        End If
        picRead.Image = My.Resources.Ok

        ' Uses the same decoding as the UpdateUC setter: mantissa times 2 to the power of the
        ' signed five-bit exponent.
        sBinVal = Byte2Bin(ans(1)) + Byte2Bin(ans(0))
        nBin = sBinVal.Substring(5)
        exponent = Sbin2Sng(sBinVal.Substring(0, 5))
        nBinVal = Bin2Int(nBin, False) * (2 ^ exponent)
        If Device(SelectedDeviceIndex).Family = "Rocky" Then
            If Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).SwitcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER Then
                If nBinVal > 5.75 Then
                    radRockyThreshold2.Checked = True
                Else
                    radRockyThreshold1.Checked = True
                End If
            Else
                If nBinVal > 3.75 Then
                    radRockyThreshold2.Checked = True
                Else
                    radRockyThreshold1.Checked = True
                End If
            End If
        Else
            If nBinVal > nudVinOVFaultLimit.Maximum Then nBinVal = nudVinOVFaultLimit.Maximum
            SetValue(nudVinOVFaultLimit, nBinVal)
        End If
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        Dim pmbAddress As Byte
        Dim nBinVal, threshold As Single
        Dim mantissa As Single
        Dim lowByte, highByte As Byte
        Dim errStatus As Integer

        pmbAddress = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        ' For Rocky this value is ignored and replaced by the checked radio option, because the
        ' numeric box is hidden for that family.
        threshold = Convert.ToSingle(nudVinOVFaultLimit.Value)

        picRead.Image = Nothing
        picWrite.Image = Nothing

        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                exponent = -2
                ' Manhattan accepts only four limits, so the requested value is rounded up to the
                ' next one, and anything above 20 V becomes 24 V.
                If threshold <= 6.25 Then
                    threshold = 6.25
                ElseIf threshold <= 15 Then
                    threshold = 15
                ElseIf threshold <= 20 Then
                    threshold = 20
                Else
                    threshold = 24
                End If
            Case "Rocky"
                If Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).SwitcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER Then
                    ' The two options differ by switcher type and match the radio labels set in
                    ' CustomizeUC.
                    If radRockyThreshold1.Checked = True Then
                        threshold = 5.75
                    Else
                        threshold = 13.8
                    End If
                Else
                    If radRockyThreshold1.Checked = True Then
                        threshold = 3.75
                    Else
                        threshold = 6
                    End If
                End If
                exponent = -4
            Case "RockyR2"
                ' Loops from index 4 onward use exponent -7 (7.8125 mV steps) to match the smaller
                ' range configured for them in CustomizeUC.
                If SelectedLoopIndex < 4 Then
                    exponent = -4
                Else
                    exponent = -7
                End If
            Case Else
                exponent = -4
        End Select
        
        'Convert threshold value to 16 bit linear data format (5 bit exponent, 11 bit mantissa)
        nBinVal = Math.Round(threshold / (2 ^ exponent))
        lowByte = nBinVal Mod 256
        ' exponent * 8 moves the exponent into the top five bits of the high byte, and adding 256
        ' makes a negative exponent its two's-complement form (-2 gives 0xF0). The mantissa bits
        ' above the low byte then fill the high byte's lowest three bits, so 15 V encodes as F03C.
        highByte = CByte(256 + exponent * 8) + CByte(nBinVal \ 256)

        errStatus = pmbWriteWord(pmbAddress, CONST_VIN_OV_FAULT_LIMIT, lowByte, highByte)
        ' A failed write shows the Close icon, while picRead stays cleared from the start of the
        ' handler.
        If errStatus = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
            Return
        End If

    End Sub

    Private Sub C55UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Public Sub CustomizeUC()

        ' Visibility and help text are reset on every call so that settings from a previously
        ' selected family do not carry over.
        txtHelp.Clear()
        radRockyThreshold1.Visible = False
        radRockyThreshold2.Visible = False
        nudVinOVFaultLimit.Visible = True
        Label13.Visible = True

        Select Case Device(SelectedDeviceIndex).Family

            Case "Baxter", "Salem"
                nudVinOVFaultLimit.DecimalPlaces = 3
                ' The exponent -4 step is 0.0625 V, so 15.9375 is 255 steps.
                nudVinOVFaultLimit.Maximum = 15.9375D
                nudVinOVFaultLimit.Increment = 0.0625D
                AppendRegularText(txtHelp, "The VIN_OV_FAULT_LIMIT command sets the threshold for the input overvoltage fault. The two data bytes are formatted in the 11 Bit Linear Data format with only an exponent of -4 supported. The range is 0 to 15.9375V and the resolution is 0.0625V per bit.")

            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                ' The increment is 1 V although the encoding step is 0.25 V; btnWrite snaps
                ' whatever value is entered to the four supported limits.
                nudVinOVFaultLimit.Maximum = 24
                nudVinOVFaultLimit.DecimalPlaces = 2

                nudVinOVFaultLimit.Increment = 1
                AppendRegularText(txtHelp, "The VIN_OV_FAULT_LIMIT command sets the value of the input voltage PVin, in volts, that causes an input overvoltage fault.. This command has two data bytes    formatted in the Linear Data format. Manhattan supports a resolution of 0.25V for this command, implying that the data word must have an exponent of -2.")
                AppendRegularText(txtHelp, "Any attempt to set an exponent other than -2 or to set a negative threshold will be rejected and result in an invalid data CML fault as follows:" + vbCrLf + vbCrLf)
                AppendRegularText(txtHelp, " Only 4 distinct values are supported as shown below, " + vbCrLf)
                AppendRegularText(txtHelp, "   F019 : 6.25V" + vbCrLf)
                AppendRegularText(txtHelp, "   F03C : 15V" + vbCrLf)
                AppendRegularText(txtHelp, "   F050 : 20V " + vbCrLf)
                AppendRegularText(txtHelp, "   F060 : 24V" + vbCrLf + vbCrLf)
                AppendRegularText(txtHelp, "Any intermediate commands (still with 0.25V resolution or -2 exponent) are rounded up to nearest higher supported value. Thresholds higher than 24V are saturated at 24V.")

            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                nudVinOVFaultLimit.DecimalPlaces = 4
                nudVinOVFaultLimit.Maximum = 63.9375D
                nudVinOVFaultLimit.Increment = 0.0625D
                AppendRegularText(txtHelp, "The VIN_OV_FAULT_LIMIT command sets the threshold for the input overvoltage fault. The two data bytes are formatted in the 11 Bit Linear Data format with only an exponent of -4 supported. The range is 0 to 63.9375V and the resolution is 0.0625V per bit.")

            Case "Rocky"
                radRockyThreshold1.Visible = True
                radRockyThreshold2.Visible = True
                ' The numeric box and its label are hidden for Rocky; the radio buttons carry the
                ' value instead.
                nudVinOVFaultLimit.Visible = False
                Label13.Visible = False
                If Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).SwitcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER Then
                    radRockyThreshold1.Text = "5.75 V"
                    radRockyThreshold2.Text = "13.8 V"
                    AppendRegularText(txtHelp, "The VIN_OV_FAULT_LIMIT command sets the threshold for the input overvoltage fault. RockyR0A accepts either 5.75V or 13.8V.")
                Else
                    radRockyThreshold1.Text = "3.75 V"
                    radRockyThreshold2.Text = "6.00 V"
                    AppendRegularText(txtHelp, "The VIN_OV_FAULT_LIMIT command sets the threshold for the input overvoltage fault. RockyR0A accepts either 3.75V or 6.00V.")
                End If

            Case "RockyR2"
                nudVinOVFaultLimit.DecimalPlaces = 4
                If SelectedLoopIndex < 4 Then
                    nudVinOVFaultLimit.Maximum = 63.9375D
                    nudVinOVFaultLimit.Increment = 0.0625D
                Else
                    ' The 7.9922 limit is 1023 steps of 7.8125 mV, rounded to the four decimal
                    ' places shown.
                    nudVinOVFaultLimit.Maximum = 7.9922D
                    nudVinOVFaultLimit.Increment = 0.0078125D
                End If
                AppendRegularText(txtHelp, "The VIN_OV_FAULT_LIMIT command sets the threshold for the input overvoltage fault. The two data bytes are formatted in the 11 Bit Linear Data format with only an exponent of -4 supported. The range is 0 to 63.9375V and the resolution is 0.0625V per bit.")
                AppendRegularText(txtHelp, "LDO has the range 0 - 7.9922V, with resolution 7.8125 mV.")
            ' Other families leave the numeric box with whatever DecimalPlaces, Maximum and
            ' Increment it had before.
            Case Else
        End Select

        txtHelp.ReadOnly = True
    End Sub

    Private Sub nudVinOVFaultLimit_LostFocus(sender As System.Object, e As System.EventArgs) Handles nudVinOVFaultLimit.LostFocus
        ' If the user clears the box's edit text, the value is set to 0 when focus leaves, so the
        ' text and the value cannot disagree.
        If nudVinOVFaultLimit.Controls(1).Text = "" Then
            SetValue(nudVinOVFaultLimit, 0)
        End If
    End Sub

End Class
