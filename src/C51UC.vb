''' <summary>
''' Shows and edits a device's over-temperature warning limit (PMBus command 0x51) through a track
''' bar and label, with read and write buttons and a help box. UpdateUC decodes a two-byte linear
''' value pushed in from outside and sets the track bar's range for the selected device family.
''' btnRead and btnWrite talk to the selected loop's PMBus address, and btnWrite first reads command
''' 0x4F so the warning limit is never written above it. CustomizeUC fills the help box and is
''' independent of the other members. All members read the selected device and loop from
''' GlobalVariables, so that selection must be set before any of them runs.
''' </summary>
Public Class C51UC
    Public WriteOnly Property UpdateUC As Byte()
        Set(ByVal value As Byte())
            Dim shPart, blPart As String
            Dim NewValue As Single
            Dim ValueInBinary As String

            ' The high byte's bits come first, so the leading five characters are the exponent
            ' field and the rest are the mantissa, as in the PMBus linear format. For example,
            ' value(0)=90 and value(1)=0 give "0000000001011010", which splits into exponent
            ' "00000" and mantissa "00001011010".
            ValueInBinary = Byte2Bin(value(1)) + Byte2Bin(value(0))

            blPart = ValueInBinary.Substring(5)
            shPart = ValueInBinary.Substring(0, 5)


            ' The result is mantissa times two to the exponent. In the example above this is 90 *
            ' 2^0 = 90, so the decoded value is 90.
            NewValue = Bin2Int(blPart, False) * 2 ^ Sbin2Sng(shPart)


            ' The decoded value is clamped to the track bar's current range before it is assigned,
            ' so an out-of-range device value cannot push the control outside its limits. This
            ' uses whatever range the track bar already has, because the family-specific range is
            ' only set further down.
            If (NewValue > trkOvtpThresh.Maximum) Then


                SetValue(trkOvtpThresh, trkOvtpThresh.Maximum)

            ElseIf (NewValue < trkOvtpThresh.Minimum) Then

                SetValue(trkOvtpThresh, trkOvtpThresh.Minimum)

            Else

                SetValue(trkOvtpThresh, NewValue)

            End If
            ' The label is refreshed here from the value just assigned, before the range changes
            ' below.
            lblOvtpThresh.Text = "VR_HOT : " + trkOvtpThresh.Value.ToString() + " °C"

            picRead.Image = Nothing
            picWrite.Image = Nothing
            ' TsenseMethod stays 0 for families that do not read a sensing-method register. For
            ' families that match no Case, the range is left as it already was.
            Dim TsenseMethod As Integer = 0
            Select Case (Device(GlobalVariables.SelectedDeviceIndex).Family)


                ' Baxter and Salem use a minimum of 64 and read the byte register for the selected
                ' loop. Loop index 0 selects the first loop's register and any other index selects
                ' the second.
                Case "Baxter"

                    trkOvtpThresh.Minimum = 64

                    If (GlobalVariables.SelectedLoopIndex = 0) Then
                        TsenseMethod = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, BaxterRegisterList.Baxter.LOOP_1_TSENSE_METHOD)
                    Else
                        TsenseMethod = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, BaxterRegisterList.Baxter.LOOP_2_TSENSE_METHOD)
                    End If

                    ' A sensing method of 0 gives an upper limit of 134; any nonzero value gives
                    ' 158. The same rule is used for every family that reads this register.
                    If (TsenseMethod = 0) Then

                        trkOvtpThresh.Maximum = 134
                    Else

                        trkOvtpThresh.Maximum = 158
                    End If


                ' The Acadia-type families read a word register instead and allow the range to
                ' start at 0.
                Case "Acadia"
                    trkOvtpThresh.Minimum = 0

                    If (GlobalVariables.SelectedLoopIndex = 0) Then
                        TsenseMethod = GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_D2A_TSEN_SEL_MODE_TSEN)
                    Else
                        TsenseMethod = GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_D2A_TSEN_SEL_MODE_TSEN)
                    End If

                    If (TsenseMethod = 0) Then
                        trkOvtpThresh.Maximum = 134
                    Else
                        trkOvtpThresh.Maximum = 158
                    End If

                Case "AcadiaR1"
                    trkOvtpThresh.Minimum = 0
                    If (GlobalVariables.SelectedLoopIndex = 0) Then
                        TsenseMethod = GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.CNFG_TSEN_SEL_MODE_TSEN1)
                    Else
                        TsenseMethod = GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.CNFG_TSEN_SEL_MODE_TSEN2)
                    End If

                    If (TsenseMethod = 0) Then
                        trkOvtpThresh.Maximum = 134
                    Else
                        trkOvtpThresh.Maximum = 158
                    End If


                ' TerminatorR0 reads the AcadiaR2 register list, so both families share the same
                ' register addresses here.
                Case "AcadiaR2", "TerminatorR0"
                    trkOvtpThresh.Minimum = 0
                    If (GlobalVariables.SelectedLoopIndex = 0) Then
                        TsenseMethod = GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.CNFG_TSEN_SEL_MODE_TSEN1)
                    Else
                        TsenseMethod = GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.CNFG_TSEN_SEL_MODE_TSEN2)
                    End If

                    If (TsenseMethod = 0) Then
                        trkOvtpThresh.Maximum = 134
                    Else
                        trkOvtpThresh.Maximum = 158
                    End If

                Case "AcadieR0"
                    trkOvtpThresh.Minimum = 0
                    If (GlobalVariables.SelectedLoopIndex = 0) Then
                        TsenseMethod = GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.CNFG_TSEN_SEL_MODE_TSEN1)
                    Else
                        TsenseMethod = GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.CNFG_TSEN_SEL_MODE_TSEN2)
                    End If

                    If (TsenseMethod = 0) Then
                        trkOvtpThresh.Maximum = 134
                    Else
                        trkOvtpThresh.Maximum = 158
                    End If

                Case "Salem"

                    trkOvtpThresh.Minimum = 64
                    If (GlobalVariables.SelectedLoopIndex = 0) Then
                        TsenseMethod = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_TSENSE_METHOD)
                    Else
                        TsenseMethod = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_TSENSE_METHOD)
                    End If


                    If (TsenseMethod = 0) Then

                        trkOvtpThresh.Maximum = 134
                    Else

                        trkOvtpThresh.Maximum = 158
                    End If

                ' These families read no register and get a fixed range of 0 to 255, the full span
                ' of the single data byte used by the read and write handlers.
                Case "Rocky", "RockyR2", "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    trkOvtpThresh.Maximum = 255
                    trkOvtpThresh.Minimum = 0
            End Select
            ' On a WinForms TrackBar, changing Minimum or Maximum can move Value into the new
            ' range, so the label is written again to match the final value.
            lblOvtpThresh.Text = "VR_HOT : " + trkOvtpThresh.Value.ToString() + " °C"
        End Set
    End Property

    ''' <summary>
    ''' Reads the warning limit from the device and shows it on the track bar, clamped to the
    ''' current range.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRead.Click

        Dim ret() As Byte = {0, 0}
        Dim TempVal As Integer
        ' The configured PMBus address is doubled to form the shifted bus address that pmbReadWord
        ' and pmbWriteWord take. The same expression is used in btnWrite.
        Dim pmbusAddress As Byte = Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2

        ' Both status icons are cleared first, so only the outcome of this click is shown.
        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' OT_WARN_LIMIT
        ret = pmbReadWord(pmbusAddress, &H51)

        ' UsbError is a shared status set by the read, and 0 means the read succeeded.
        If (0 = UsbError) Then

            picRead.Image = My.Resources.Ok
            ' Only the low byte is used as degrees Celsius, so the exponent is taken as 0 and the
            ' high byte is ignored. For example, {200, 0} with a maximum of 158 is clamped to 158.
            TempVal = ret(0)

            If (TempVal < trkOvtpThresh.Minimum) Then

                TempVal = trkOvtpThresh.Minimum

            ElseIf (TempVal > trkOvtpThresh.Maximum) Then

                TempVal = trkOvtpThresh.Maximum

            End If

            SetValue(trkOvtpThresh, CSng(TempVal))
            lblOvtpThresh.Text = "VR_HOT : " + trkOvtpThresh.Value.ToString() + " °C"

        Else
            picRead.Image = My.Resources.close
        End If

    End Sub
    ''' <summary>
    ''' Writes the track bar value as the warning limit, but only if it does not exceed the fault
    ''' limit currently held by the device.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWrite.Click

        Dim ret As Integer
        Dim DataFault As Integer
        Dim pmbusAddress As Byte = Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' OT_FAULT_LIMIT
        Dim buffr() As Byte = pmbReadWord(pmbusAddress, &H4F)
        If (0 <> UsbError) Then
            picWrite.Image = My.Resources.close
            Exit Sub
        End If

        ' The fault limit is also read as its low byte only, in whole degrees.
        DataFault = buffr(0)
        ' The comparison is strict, so a warning limit equal to the fault limit is accepted. For
        ' example, a fault limit of 125 rejects a value of 126 and accepts 125.
        If (trkOvtpThresh.Value > DataFault) Then
            MsgBox("OT_WARN_LIMIT should be less than or equal to OT_FAULT_LIMIT." + vbNewLine + "OT_FAULT_LIMIT :" + DataFault.ToString() + "°C")
            picWrite.Image = My.Resources.close
        Else

            ' Sending the temperature as the low byte with a high byte of 0 encodes mantissa =
            ' value and exponent = 0. For example, 120 °C is sent as bytes 0x78, 0x00, and the
            ' track bar's maximum of 255 still fits in one byte.
            Dim DataLow As Byte = trkOvtpThresh.Value
            Dim DataHigh As Byte = 0
            ' OT_WARN_LIMIT
            ret = pmbWriteWord(pmbusAddress, &H51, DataLow, DataHigh)

            ' pmbWriteWord returns 0 on success. The label is only refreshed once the device has
            ' accepted the value.
            If (ret = 0) Then
                picWrite.Image = My.Resources.Ok
                lblOvtpThresh.Text = "VR_HOT : " + trkOvtpThresh.Value.ToString() + " °C"
            Else
                picWrite.Image = My.Resources.close
            End If
        End If



    End Sub

    ''' <summary>
    ''' Moving the slider updates only the label. Nothing reaches the device until Write is pressed.
    ''' </summary>
    Private Sub trkOvtpThresh_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trkOvtpThresh.Scroll
        lblOvtpThresh.Text = "VR_HOT : " + trkOvtpThresh.Value.ToString() + " °C"
    End Sub


    ''' <summary>
    ''' Rebuilds the help text for the selected device family. It is cleared first, so repeated
    ''' calls do not stack text, and families that match no Case leave the box empty.
    ''' </summary>
    Public Sub CustomizeUC()
        txtHelp.Clear()
        Select Case (Device(GlobalVariables.SelectedDeviceIndex).Family)
            Case "Baxter"

                AppendRegularText(txtHelp, "The OT_WARN_LIMIT command sets the threshold, in degrees Celsius, for the Overtemperature Warning alarm. The two data bytes are formatted in the 11 Bit Linear Data format, with only a fixed exponent of 0 supported." + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "The range is 0 to 134°C (for NTC) or 0 to 158 °C (for Traveller/Mars Hill),  and anything lower than 64°C will default to 64°C, with a resolution of 1°C. .  The value can be set up to 255°C, however Baxter only supports temperature readings of 0 to 134°C or 0 to 158°C. " + vbNewLine + vbNewLine)
                AppendBoldText(txtHelp, "OT_WARN_LIMIT should be less than or equal to OT_FAULT_LIMIT." + vbNewLine + vbNewLine)
            Case "Salem"
                AppendRegularText(txtHelp, "The OT_WARN_LIMIT command sets the threshold, in degrees Celsius, for the Overtemperature Warning alarm. The two data bytes are formatted in the 11 Bit Linear Data format, with only a fixed exponent of 0 supported." + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "The range is  0 to 134°C (for NTC) or 0 to 158 °C (for Traveller/Mars Hill), and anything lower than 64°C will default to 64°C, with a resolution of 1°C. The value can be set up to 255°C, however Salem only supports temperature readings of 0 to 134°C or 0 to 158°C. " + vbNewLine + vbNewLine)
                AppendBoldText(txtHelp, "OT_WARN_LIMIT should be less than or equal to OT_FAULT_LIMIT." + vbNewLine + vbNewLine)

            Case "Rocky"
                AppendRegularText(txtHelp, "The OT_WARN_LIMIT command sets the threshold, in degrees Celsius, for the Overtemperature Warning alarm. The two data bytes are formatted in the 11 Bit Linear Data format, with ")
                AppendBoldText(txtHelp, "only a fixed exponent of 0 supported." + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "The range is 0 to 255°C, with a resolution of 1°C.  " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "In response to the OT_WARN_LIMIT being exceeded, the device:" + vbNewLine)
                AppendRegularText(txtHelp, "•" + vbTab + "Sets the TEMPERATURE bit in the STATUS_BYTE," + vbNewLine)
                AppendRegularText(txtHelp, "•" + vbTab + "Sets the OT_WARNING bit in the STATUS_TEMPERATURE register, and " + vbNewLine)
                AppendRegularText(txtHelp, "•" + vbTab + "Notifies the host as described in Section 10.2.1 of the PMBus spec." + vbNewLine + vbNewLine)
                AppendBoldText(txtHelp, "OT_WARN_LIMIT should be less than or equal to OT_FAULT_LIMIT.")
            Case "RockyR2"

                ' The extra note about the external power stage is shown only when the device has
                ' no internal driver and the first loop is selected. Every other RockyR2 case gets
                ' the standard text alone.
                If ((Device(GlobalVariables.SelectedDeviceIndex).InternalDriver = False) And GlobalVariables.SelectedLoopIndex = 0) Then
                    AppendBoldText(txtHelp, "There is no temperature feedback from the external power stage." + vbNewLine + "It is recommended OT_WARN_LIMIT for Switcher A be set to the same values as Switcher B." + vbNewLine)
                    AppendRegularText(txtHelp, "The OT_WARN_LIMIT command sets the threshold, in degrees Celsius, for the Overtemperature Warning alarm. The two data bytes are formatted in the 11 Bit Linear Data format, with ")
                    AppendBoldText(txtHelp, "only a fixed exponent of 0 supported." + vbNewLine + vbNewLine)
                    AppendRegularText(txtHelp, "The range is 0 to 255°C, with a resolution of 1°C.  " + vbNewLine + vbNewLine)
                    AppendRegularText(txtHelp, "In response to the OT_WARN_LIMIT being exceeded, the device:" + vbNewLine)
                    AppendRegularText(txtHelp, "•" + vbTab + "Sets the TEMPERATURE bit in the STATUS_BYTE," + vbNewLine)
                    AppendRegularText(txtHelp, "•" + vbTab + "Sets the OT_WARNING bit in the STATUS_TEMPERATURE register, and " + vbNewLine)
                    AppendRegularText(txtHelp, "•" + vbTab + "Notifies the host as described in Section 10.2.1 of the PMBus spec." + vbNewLine + vbNewLine)
                    AppendBoldText(txtHelp, "OT_WARN_LIMIT should be less than or equal to OT_FAULT_LIMIT.")
                Else
                    AppendRegularText(txtHelp, "The OT_WARN_LIMIT command sets the threshold, in degrees Celsius, for the Overtemperature Warning alarm. The two data bytes are formatted in the 11 Bit Linear Data format, with ")
                    AppendBoldText(txtHelp, "only a fixed exponent of 0 supported." + vbNewLine + vbNewLine)
                    AppendRegularText(txtHelp, "The range is 0 to 255°C, with a resolution of 1°C.  " + vbNewLine + vbNewLine)
                    AppendRegularText(txtHelp, "In response to the OT_WARN_LIMIT being exceeded, the device:" + vbNewLine)
                    AppendRegularText(txtHelp, "•" + vbTab + "Sets the TEMPERATURE bit in the STATUS_BYTE," + vbNewLine)
                    AppendRegularText(txtHelp, "•" + vbTab + "Sets the OT_WARNING bit in the STATUS_TEMPERATURE register, and " + vbNewLine)
                    AppendRegularText(txtHelp, "•" + vbTab + "Notifies the host as described in Section 10.2.1 of the PMBus spec." + vbNewLine + vbNewLine)
                    AppendBoldText(txtHelp, "OT_WARN_LIMIT should be less than or equal to OT_FAULT_LIMIT.")
                End If
            ' These five families share one block, which matches the 134/158 °C ranges set in
            ' UpdateUC.
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"

                AppendRegularText(txtHelp, "The OT_WARN_LIMIT command sets the threshold, in degrees Celsius, for the Overtemperature Warning alarm. The two data bytes are formatted in the 11 Bit Linear Data format, with only a fixed exponent of 0 supported.")
                AppendRegularText(txtHelp, "The range is  0 to 134°C (for NTC) or 0 to 158 °C (for Traveller/Mars Hill), with a resolution of 1°C.  ")
                AppendBoldText(txtHelp, "OT_WARN_LIMIT should be less than or equal to OT_FAULT_LIMIT.")

            Case "Manhattan", "ManhattanSVID"
                AppendRegularText(txtHelp, "The OT_WARN_LIMIT command set the temperature, in degrees Celsius, of the device  at which it should indicate an Overtemperature Warning Alarm. This command has two data bytes formatted in the Linear Data format. Manhattan supports a resolution of 1 deg. C, for this command, implying that the data word must have an exponent of 0.")


        End Select

        ' The box is made read-only after filling, so users cannot edit the help text.
        txtHelp.ReadOnly = True
    End Sub
End Class
