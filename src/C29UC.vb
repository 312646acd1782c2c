''' <summary>
''' Displays and edits a VOUT_SCALE_LOOP setting (PMBus command 29h) for the currently selected
''' device loop, using four radio buttons for the scales 1, 1/2, 1/4 and 1/8. Reads decode the
''' returned word from the 11-bit linear format and check the matching radio; writes send the
''' selected mantissa with a fixed exponent byte of E8h. Each transfer clears both status images
''' first, then shows an Ok or error image for its own result. CustomizeUC should run after a device
''' is selected, since it decides per family which scales are enabled and whether writing is
''' allowed, and it fills the help box. UpdateUC lets a caller push an already read word into the
''' radios without a bus transfer.
''' </summary>
Public Class C29UC

    ''' <summary>
    ''' Takes a byte array whose first element is the mantissa byte of a VOUT_SCALE_LOOP word and
    ''' checks the matching radio: 8, 4, 2 and 1 stand for scales 1, 1/2, 1/4 and 1/8 under the
    ''' fixed exponent of -3 (8 × 2^-3 = 1). Any other value leaves the radios unchanged, and an
    ''' empty array throws on value(0).
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(value As Byte())
            Select Case value(0)
                Case &H8
                    rad1.Checked = True
                Case &H4
                    rad0p5.Checked = True
                Case &H2
                    rad0p25.Checked = True
                Case &H1
                    rad0p125.Checked = True
                Case &H3

            End Select
            ' Clear image
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(sender As System.Object, e As System.EventArgs) Handles btnRead.Click

        Dim Temp As Byte
        ' The loop's PMBus address is doubled, which shifts it left one bit to form the 8-bit bus
        ' address byte. The device and loop come from the shared selection indexes as they stand
        ' at click time.
        Temp = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        ' Clear image
        picRead.Image = Nothing
        picWrite.Image = Nothing

        Dim b(1) As Byte

        ' Read 2 Byte
        b = pmbReadWord(Temp, &H29)
        Dim Binary, Mantissa, Exponent As String
        ' The high byte b(1) goes first so the string runs from the most significant bit, as the
        ' linear format is laid out.
        Binary = Byte2Bin(b(1)) & Byte2Bin(b(0))

        ' In the linear format the top five bits are the exponent and the remaining eleven are the
        ' mantissa. For E808h the exponent bits 11101 give -3 and the mantissa is 8, so y = 8 ×
        ' 2^-3 = 1.
        Mantissa = Binary.Substring(5)
        Exponent = Binary.Substring(0, 5)
        Dim y As Single
        y = Sbin2Sng(Mantissa) * Math.Pow(2, Sbin2Sng(Exponent))

        ' The decoded value is applied to the radios only when the USB transfer reported no error;
        ' on failure the radios keep their previous state.
        If UsbError = 0 Then    ' Update UI
            ' Display Ok image
            picRead.Image = My.Resources.Ok
            ' Exact comparisons work because each supported scale is a power of two that a Single
            ' holds exactly. Any other decoded value checks no radio and leaves the current
            ' selection as it was.
            Select Case y
                Case 1
                    rad1.Checked = True
                Case 0.5
                    rad0p5.Checked = True
                Case 0.25
                    rad0p25.Checked = True
                Case 0.125
                    rad0p125.Checked = True
            End Select
        Else
            ' Display error image
            picRead.Image = My.Resources.Close
        End If

    End Sub

    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click

        Dim Temp As Byte
        Dim y As Integer
        ' The bus address is formed the same way as in the read handler.
        Temp = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        ' Clear image
        picRead.Image = Nothing
        picWrite.Image = Nothing

        Dim dataByte As Byte
        Dim dataWord As Byte
        ' If no radio is checked, dataByte stays 0 and a mantissa of 0 is sent.
        If rad1.Checked = True Then
            dataByte = 8
        ElseIf rad0p5.Checked = True Then
            dataByte = 4
        ElseIf rad0p25.Checked = True Then
            dataByte = 2
        ElseIf rad0p125.Checked = True Then
            dataByte = 1
        End If
        ' E8h is the high byte whose top five bits, 11101, encode exponent -3. With dataByte it
        ' forms a word such as E804h when 1/2 is selected, which decodes as 4 × 2^-3 = 0.5.
        dataWord = &HE8
        y = pmbWriteWord(Temp, &H29, dataByte, dataWord)

        ' A return of zero from the write helper means success and shows the Ok image; any other
        ' value shows the error image.
        If y = 0 Then    ' Update UI
            ' Display Ok image
            picWrite.Image = My.Resources.Ok
        Else
            ' Display error image
            picWrite.Image = My.Resources.Close
        End If

    End Sub

    Private Sub C29UC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Rebuilds the help text and sets which scale radios and whether the write button are enabled,
    ''' according to the selected device's family. It should therefore run again whenever the
    ''' selection changes. A family not listed here leaves the help box empty and every control in
    ''' whatever state the previous call left it. rad1 is touched only in the Rocky case, so
    ''' elsewhere it keeps its earlier enabled state.
    ''' </summary>
    Public Sub CustomizeUC()

        ' Clear helpbox text
        txtHelp.Clear()

        Dim Temp As String
        Temp = Device(SelectedDeviceIndex).Family

        Select Case Temp
            Case "AcadieR0"
                AppendRegularText(txtHelp, "VOUT_SCALE_LOOP is meant to scale the reported output voltage to the control circuit of the VR when using an " & _
                             "external resistor divider from Vout to Vout sense, so that the output voltage is reported accurately. This command has two " & _
                             "data bytes formatted in the 11 Bit Linear Data format. The value is dimensionless." & vbNewLine & vbNewLine)
                ' Help text always start on a new line
                AppendRegularText(txtHelp, "The values supported in Acadie are a scale of 1 and 1/2. Only an exponent of -3 is supported. " & _
                                  "The default data, byte, therefore, is fixed to E808h. " & vbNewLine & vbNewLine)

                ' Acadie accepts 1 and 1/2, so writing stays on and only the two smaller scales
                ' are disabled.
                btnWrite.Enabled = True
                rad0p5.Enabled = True
                rad0p25.Enabled = False
                rad0p125.Enabled = False
            Case "Baxter"
                AppendRegularText(txtHelp, "VOUT_SCALE_LOOP is meant to scale the reported output voltage to the control circuit of the VR when using an " & _
                             "external resistor divider (as shown in figure 1) from Vout to Vout sense, so that the output voltage is reported accurately." & _
                             " This command has two data bytes formatted in the 11 Bit Linear Data format. The value is dimensionless." & vbNewLine & vbNewLine)
                ' Help text always start on a new line
                AppendRegularText(txtHelp, "The only value supported in Baxter is a scale of 1. Only an exponent of -3 is supported. The default data, byte, therefore," & _
                                  " is fixed to E808h. This command is read only." & vbNewLine & vbNewLine)
                ' Baxter is read-only at scale 1: writing is blocked and the sub-unity radios are
                ' disabled, leaving reads as the only action.
                btnWrite.Enabled = False
                rad0p5.Enabled = False
                rad0p25.Enabled = False
                rad0p125.Enabled = False

            Case "Salem"
                AppendRegularText(txtHelp, "VOUT_SCALE_LOOP is meant to scale the reported output voltage to the control circuit of the VR when using an " & _
                             "external resistor divider (as shown in figure 1) from Vout to Vout sense, so that the output voltage is reported accurately." & _
                             " This command has two data bytes formatted in the 11 Bit Linear Data format. The value is dimensionless." & vbNewLine & vbNewLine)
                ' Help text always start on a new line
                AppendRegularText(txtHelp, "The only value supported in Salem is a scale of 1. Only an exponent of -3 is supported. The default data, byte, therefore," & _
                                  " is fixed to E808h. This command is read only." & vbNewLine & vbNewLine)

                ' Salem is handled like Baxter: it is read-only at scale 1.
                btnWrite.Enabled = False
                rad0p5.Enabled = False
                rad0p25.Enabled = False
                rad0p125.Enabled = False

            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "This command has two data bytes formatted in the Linear Data format. The value is dimensionless." & vbNewLine & vbNewLine)
                ' Help text always start on a new line
                AppendRegularText(txtHelp, "The default value is 1. Only an exponent of -3 is supported. The default data, byte, therefore, is E808h." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "Only 4 values are accepted as valid inputs: 1, ½, ¼ and 1/8." & vbNewLine & vbNewLine)

                AppendRegularText(txtHelp, "The devices of the Manhattan platform offer the user the flexibility to set the output voltage with or without a resistive divider " & _
                                  "at the feedback and sense pins. The resistive divider reduces, or scales, the output voltage so that when the output voltage " & _
                                  "is correct, the value supplied to the control circuit is equal to the reference voltage. However, commands sent over the PMBus command the output voltage, not the reference voltage. Hence, if a resistive divider is used, one must make sure that the reference voltage VREF to the error amplifier is obtained by scaling down the output voltage command by the same amount." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "To allow PMBus devices to map between the commanded voltage (such as 4 V), and the voltage at the feedback pin (e.g. 4 V divided down to match a reference voltage of 0.5 V), the VOUT_SCALE_LOOP command is used." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "In general, if the output voltage, VOUT, is processed through a resistive divider which scales down it down by a factor KR, such that KR = Vref/Vout , for proper operation at the desired output voltage, therefore, VOUT_SCALE_LOOP must be set=KR." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "Suppose, for example, the output voltage was 4 V and that the desired voltage at the feedback pin to the PMBus device is 0.5V. Then KR = Vref/Voutis calculated as  =1/8 and VOUT_SCALE_LOOP must be set to E808h=1/8" & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "Manhattan devices do not provide a separate VOUT_SCALE_MONITOR command for output voltage sensing for telemetry and output " & _
                                  "UV and OV protection. Therefore, when generating the value reported in response to the READ_VOUT command, the sensed value " & _
                                  "should be divided by the value of VOUT_SCALE_LOOP. For example, using the same resistor divider ratio as above (0.125, a voltage " & _
                                  "at the monitoring pin of 0.5 V would result in the value 4 being returned in response to a READ_VOUT command. " & _
                                  "Similarly in calculating the OV threshold for the output voltage, VOUT_SCALE_LOOP is used as the scale factor.")

                ' Manhattan accepts all four scales, so writing and every sub-unity radio are
                ' enabled.
                btnWrite.Enabled = True
                rad0p5.Enabled = True
                rad0p25.Enabled = True
                rad0p125.Enabled = True
            Case "Rocky", "RockyR2"
                ' Rocky enables 1 and 1/2 and disables the smaller scales. This is the only case
                ' that explicitly re-enables rad1.
                btnWrite.Enabled = True
                rad1.Enabled = True
                rad0p5.Enabled = True
                rad0p25.Enabled = False
                rad0p125.Enabled = False
                AppendRegularText(txtHelp, "VOUT_SCALE_LOOP is meant to scale the reported output voltage to the control circuit of the VR when using an " & _
                             "external resistor divider (as shown in figure 1) from Vout to Vout sense, so that the output voltage is reported accurately." & _
                             " This command has two data bytes formatted in the 11 Bit Linear Data format. The value is dimensionless. " & vbNewLine & vbNewLine)
                ' Help text always start on a new line
                AppendRegularText(txtHelp, "The only values supported in Rocky are a scale of 1 or 0.5. Only an exponent of -3 is supported. " & vbNewLine & vbNewLine)
                AppendBoldText(txtHelp, "VOUT_SCALE_LOOP is not a valid command for the LDO. Any attempt to write this command to the LDO will be NACKd." & vbNewLine & vbNewLine)
        End Select
        ' The box is made read-only after filling so the user cannot edit the help text.
        txtHelp.ReadOnly = True

    End Sub

    Private Sub txtHelp_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtHelp.TextChanged

    End Sub
End Class
