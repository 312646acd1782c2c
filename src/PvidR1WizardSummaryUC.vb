''' <summary>
''' Builds a read-only, two-column summary of the selected device's configuration from its register
''' buffer and user inputs, and shows it in two list views. The SummaryItem table drives the work:
''' each row is either a group header or an item, and its key selects how the value is decoded.
''' UpdateSummary walks the table once, filling lvwDecodeItem with label/value pairs. Bit fields
''' come through GetBufferValue, and whole PMBus commands are decoded through the address dictionary
''' and PMBusDecode. It then copies rows 0–25 into lvwSummary1 and rows 26–48 into lvwSummary2, so
''' the split falls on the Temperature Limits header. Every read goes through
''' GlobalVariables.SelectedDeviceIndex, so calling UpdateSummary again reflects whichever device
''' and buffer are current.
''' </summary>
Public Class PvidR1WizardSummaryUC

    Private currentRegister As stRegisterList
    Private currentCatagory As String = ""     'record each catagory for highlighting
    Private previousCatagory As String = ""    'record each catagory for highlighting
    ''' <summary>
    ''' Holds one row per SummaryItem row: column 0 is the label and column 1 is the decoded text.
    ''' Only rows 0 to 48 are filled, and the last four rows stay empty.
    ''' </summary>
    Private lvwDecodeItem(52, 1) As String
    Private registerBuffer As Integer = 0
    Private localBuffer As Integer = 1
    ''' <summary>
    ''' Describes each summary row. Column 0 is "0" for a header and "1" for an item. Column 1 is
    ''' the label and column 2 is the decode key. For "pmb" rows, column 3 is the byte count and
    ''' column 4 is the PMBus command code in hex. For "pvidValue" rows, column 3 is the PVID index.
    ''' The "vboot" case never reads its columns 3 and 4.
    ''' </summary>
    Private SummaryItem(,) As String = { _
                                    {"0", "General Settings", "", "", ""}, _
                                    {"1", "Actual PMBus Address", "PMBus", "", ""}, _
                                    {"1", "Actual I2C Address", "I2C", "", ""}, _
                                    {"1", "FCCM Mode", "FCCM", "", ""}, _
                                    {"1", "Vin Supply", "Vin", "", ""}, _
                                    {"1", "Iout Max", "Iout", "", ""}, _
                                    {"1", "Switch Frequency", "Fsw", "", ""}, _
                                    {"0", "Startup & Shutdown Conditions", "", "", ""}, _
                                    {"1", "Startup Conditions", "Startup", "", ""}, _
                                    {"1", "Enable Pin Polarity", "EN", "", ""}, _
                                    {"1", "Startup Delay", "pmb", "2", "60"}, _
                                    {"1", "Startup rise Time", "pmb", "2", "61"}, _
                                    {"1", "Shutdown Delay", "pmb", "2", "64"}, _
                                    {"1", "Shutdown Fall Time", "pmb", "2", "65"}, _
                                    {"1", "Enable Pin Behavior", "Shutdown", "", ""}, _
                                    {"0", "Output voltage Limits", "", "", ""}, _
                                    {"1", "Vout OV Fault Limit", "pmb", "2", "40"}, _
                                    {"1", "Vout OV Fault response", "pmb", "1", "41"}, _
                                    {"1", "Vout OV Warn Limit", "pmb", "2", "42"}, _
                                    {"1", "Vout UV Warn Limit", "pmb", "2", "43"}, _
                                    {"1", "Vout UV Fault Limit", "pmb", "2", "44"}, _
                                    {"1", "Vout UV Fault response", "pmb", "1", "45"}, _
                                    {"0", "Ouput Current Limits", "", "", ""}, _
                                    {"1", "Iout OC fault Limit", "pmb", "2", "46"}, _
                                    {"1", "Iout OC Fault response", "pmb", "1", "47"}, _
                                    {"1", "Iout OC Warn Limit", "pmb", "2", "4A"}, _
                                    {"0", "Temperature Limits", "", "", ""}, _
                                    {"1", "Temp OT Fault Limit", "pmb", "2", "4F"}, _
                                    {"1", "Temp OT Fault response", "pmb", "1", "50"}, _
                                    {"1", "Temp OT Warn Limit", "pmb", "2", "51"}, _
                                    {"0", "Input Voltage Limits", "", "", ""}, _
                                    {"1", "Vin OV Fault Limit", "pmb", "2", "55"}, _
                                    {"1", "Vin OV Fault Response", "pmb", "1", "56"}, _
                                    {"1", "Vin On Threshold", "pmb", "2", "35"}, _
                                    {"1", "Vin Off Threshold", "pmb", "2", "36"}, _
                                    {"0", "Vout Settings", "", "", ""}, _
                                    {"1", "Vboot Voltage", "vboot", "2", "75"}, _
                                    {"1", "Vout Scale Loop Factor", "pmb", "2", "29"}, _
                                    {"1", "Vout Margin High", "pmb", "2", "25"}, _
                                    {"1", "Vout Margin Low", "pmb", "2", "26"}, _
                                    {"1", "Vout Transition Rate", "pmb", "2", "27"}, _
                                    {"0", "PVID Settings", "", "", ""}, _
                                    {"1", "Vboot to PVID Delay", "pvidDelay", "", ""}, _
                                    {"1", "Vout Control", "control", "", ""}, _
                                    {"1", "VID Step", "vid", "", ""}, _
                                    {"1", "PVID Value 0", "pvidValue", "0", ""}, _
                                    {"1", "PVID Value 1", "pvidValue", "1", ""}, _
                                    {"1", "PVID Value 2 ", "pvidValue", "2", ""}, _
                                    {"1", "PVID Value 3", "pvidValue", "3", ""}}

    ''' <summary>
    ''' InitializeComponent must run first because UpdateSummary writes straight into lvwSummary1
    ''' and lvwSummary2.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        UpdateSummary()
    End Sub

    'decode the data for display
    Public Sub UpdateSummary()
        ' Resetting every cell to Nothing means a decode that stops early, or a branch that
        ' assigns nothing, shows a blank instead of a value left from the previous call.
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)
        Dim i As Integer = 0    'loop
        Dim actualAddr As Integer = 0    'actual pb addr
        Dim pbData(1) As Byte

        Dim milliamps() As Integer = {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}
        Dim milliseconds() As Single = {0.5, 0.25, 0.125, 0.0625}

        ' Any exception ends the whole decode loop silently. Rows already decoded keep their text,
        ' and the rest stay blank, but the lists below are still rebuilt.
        Try
            'fill in decode data using offset and length info from summary
            For i = 0 To SummaryItem.GetUpperBound(0)
                lvwDecodeItem(i, 0) = SummaryItem(i, 1)
                ' Header rows carry no value and are shaded YellowGreen later.
                If SummaryItem(i, 0) = "0" Then
                    lvwDecodeItem(i, 1) = ""
                Else
                    Select Case SummaryItem(i, 2)

                        Case Is = "PMBus"
                            ' The register's address field plus the user offset is shown as
                            ' two-digit hex. For example, 0x10 plus offset 2 gives "0x12", and 5
                            ' plus offset 0 gives "0x05".
                            lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PMBUS_ADDRESS) + GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).UserInputAddrOffset).ToString.PadLeft(2, "0"c)
                        Case Is = "I2C"
                            lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.I2C_ADDRESS) + GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).UserInputAddrOffset).ToString.PadLeft(2, "0"c)

                        Case Is = "FCCM"
                            ' Zero selects power-save mode, and any other value means forced
                            ' continuous conduction.
                            If GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM) = 0 Then
                                lvwDecodeItem(i, 1) = "Automatic PowerSave at Light Load"
                            Else
                                lvwDecodeItem(i, 1) = "Forced Continuous Conduction Mode"
                            End If

                        Case Is = "Vin"
                            ' Vin, Iout and Fsw come from the user's wizard inputs, not from the
                            ' register buffer.
                            lvwDecodeItem(i, 1) = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).UserInputVin.ToString & " V"

                        Case Is = "Iout"
                            lvwDecodeItem(i, 1) = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).UserInputIoutMax.ToString & " A"

                        Case Is = "Fsw"
                            lvwDecodeItem(i, 1) = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).SwitchFrequency & " KHz"

                        Case Is = "Startup"
                            Dim startupReg As String = ""
                            ' The Int2Bin string is tested by character position from its left.
                            ' Character 3 equal to "0" overrides the rest. Otherwise characters 4
                            ' and 5 choose the on/off source. When both are "0", no branch assigns
                            ' anything and the cell stays blank.
                            startupReg = UtilityModule.Int2Bin(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.ON_OFF_CONFIG), 8)
                            If startupReg.Substring(3, 1) = "0" Then
                                lvwDecodeItem(i, 1) = "Start when Power present"
                            ElseIf startupReg.Substring(4, 1) = "1" And startupReg.Substring(5, 1) = "1" Then
                                lvwDecodeItem(i, 1) = "Respond to Operation on/off AND EN pin"
                            ElseIf startupReg.Substring(4, 1) = "1" Then
                                lvwDecodeItem(i, 1) = "Respond to Operation on/off only"
                            ElseIf startupReg.Substring(5, 1) = "1" Then
                                lvwDecodeItem(i, 1) = "Respond to EN pin only"
                            End If

                        Case Is = "EN"
                            ' Fixed text; no register is read for this row.
                            lvwDecodeItem(i, 1) = "High"

                        Case Is = "Shutdown"
                            ' Character 7 of the same ON_OFF_CONFIG string decides between a timed
                            ' and an immediate shutdown.
                            If UtilityModule.Int2Bin(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.ON_OFF_CONFIG), 8).Substring(7, 1) = "0" Then
                                lvwDecodeItem(i, 1) = "Follow Shutdown Time"
                            Else
                                lvwDecodeItem(i, 1) = "Shutdown Immediately"
                            End If

                        Case Is = "vboot"
                            ' A step field of 0 gives 0.005 V and 1 gives 0.010 V. With a step
                            ' field of 0 and a VBOOT code of 100, the result is (100 + 49) × 0.005
                            ' = 0.745, shown as "0.745 V". The same code gives 1.490 V when the
                            ' step field is 1.
                            Dim vidStep As Single = (GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VID_STEP_SEL) + 1) * 0.005
                            Dim result As Integer = GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VBOOT)
                            If result = 254 Or result = 0 Then    'FF is rounded up by 1 to represent infinity
                                lvwDecodeItem(i, 1) = "0.000 V"
                            Else
                                lvwDecodeItem(i, 1) = Format((result + 49) * vidStep, "0.000") & " V"
                            End If

                        Case Is = "vid"
                            ' Any nonzero step field is reported as 10 mV.
                            If GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VID_STEP_SEL) <> 0 Then
                                lvwDecodeItem(i, 1) = "10 mV Step"
                            Else
                                lvwDecodeItem(i, 1) = "5 mV Step"
                            End If

                        Case Is = "control"
                            If GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE) = 0 Then
                                lvwDecodeItem(i, 1) = "PMBus"
                            Else
                                lvwDecodeItem(i, 1) = "PVID"
                            End If

                        Case Is = "pvidValue"
                            ' Maps the row's column-3 index ("0" to "3") to the matching PVID
                            ' register.
                            Dim stPVID() As stRegisterList = {ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_V0, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_V1, _
                                                              ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_V2, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_V3}

                            Dim vidStep As Single = (GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VID_STEP_SEL) + 1) * 0.005
                            Dim result As Integer = GetBufferValue(stPVID(CInt(SummaryItem(i, 3))))
                            ' Unlike the VBOOT case, only 254 is shown as 0.000 V here; a code of
                            ' 0 goes through the formula and gives 49 × step.
                            If result = 254 Then    'FF is rounded up by 1 to represent infinity
                                lvwDecodeItem(i, 1) = "0.000 V"
                            Else
                                lvwDecodeItem(i, 1) = Format((result + 49) * vidStep, "0.000") & " V"
                            End If

                        Case Is = "pvidDelay"
                            ' A zero field means the 2.5 ms delay, and any other value means no
                            ' delay.
                            If GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VBOOT_PVID_DELAY_SEL) = 0 Then
                                lvwDecodeItem(i, 1) = "2.5 ms"
                            Else
                                lvwDecodeItem(i, 1) = "0 ms"
                            End If

                        Case Else

                            ' ManhattanAddressDict turns the PMBus command code into an index into
                            ' LocalBuffer, which holds bytes as hex strings. A one-byte command
                            ' reads only that entry.
                            If SummaryItem(i, 3) = "1" Then
                                actualAddr = UsbCommandModule.ManhattanAddressDict(CByte("&H" & SummaryItem(i, 4)))
                                pbData(0) = CByte("&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(actualAddr))
                            Else
                                actualAddr = UsbCommandModule.ManhattanAddressDict(CByte("&H" & SummaryItem(i, 4)))
                                ' For two-byte commands, the entry after the base index goes into
                                ' pbData(0) and the base entry into pbData(1), so PMBusDecode
                                ' receives the higher-indexed byte first.
                                pbData(0) = CByte("&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(actualAddr + 1))
                                pbData(1) = CByte("&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(actualAddr))
                            End If
                            ' PMBusDecode gets the command code as well as the bytes, so it can
                            ' pick the formatting for that command.
                            lvwDecodeItem(i, 1) = UtilityModule.PMBusDecode(CByte("&H" & SummaryItem(i, 4)), pbData)
                    End Select
                End If
            Next
        Catch ex As Exception
        End Try

        'select color and add items to listview
        Dim c() As Color = {Color.White, Color.LightGray}
        ' Alternate shading uses the absolute row index (i Mod 2), so the pattern continues across
        ' headers instead of restarting in each group.
        Dim itm As ListViewItem

        ' Mono lays the lists out only after the update; adding sub-items before that throws.
        lvwSummary1.BeginUpdate() : lvwSummary2.BeginUpdate()
        lvwSummary1.Items.Clear()
        ' Rows 0–25 hold the first four groups, ending with the output current limits.
        For i = 0 To 25

            itm = lvwSummary1.Items.Add(lvwDecodeItem(i, 0))
            itm.SubItems.Add(lvwDecodeItem(i, 1))

            If SummaryItem(i, 0) = "0" Then
                itm.SubItems(0).BackColor = Color.YellowGreen
                itm.SubItems(1).BackColor = Color.YellowGreen
            Else
                itm.SubItems(0).BackColor = c(i Mod 2)
                itm.SubItems(1).BackColor = c(i Mod 2)
            End If
        Next

        lvwSummary2.Items.Clear()
        ' Rows 26–48 start at the Temperature Limits header and run to the last PVID value, which
        ' is the final SummaryItem row.
        For i = 26 To 48

            itm = lvwSummary2.Items.Add(lvwDecodeItem(i, 0))
            itm.SubItems.Add(lvwDecodeItem(i, 1))

            If SummaryItem(i, 0) = "0" Then
                itm.SubItems(0).BackColor = Color.YellowGreen
                itm.SubItems(1).BackColor = Color.YellowGreen
            Else
                itm.SubItems(0).BackColor = c(i Mod 2)
                itm.SubItems(1).BackColor = c(i Mod 2)
            End If
        Next
        ' Both lists are repainted together only after all rows and colours are set.
        lvwSummary1.EndUpdate() : lvwSummary2.EndUpdate()

    End Sub

    ''' <summary>
    ''' Reads a bit field from a register that may span two buffer entries. An Offset of 0–7 reads
    ''' from the entry at Address. Larger offsets read from Address + 1 with the offset reduced by
    ''' 8. For example, Offset 10 with Length 2 takes Substring(2, 2) of the second entry's binary
    ''' string. The selected characters are then converted back to an integer.
    ''' </summary>
    Private Function GetBufferValue(ByVal register As stRegisterList) As Integer
        If register.Offset > 7 Then
            Return UtilityModule.Bin2Int(UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(register.Address + 1), -1).Substring(register.Offset - 8, register.Length), False)
        Else
            Return UtilityModule.Bin2Int(UtilityModule.Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(register.Address), -1).Substring(register.Offset, register.Length), False)
        End If
    End Function

    Private Sub lvwSummary1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwSummary1.SelectedIndexChanged

    End Sub
End Class
