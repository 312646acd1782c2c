''' <summary>
''' Builds a read-only summary of one device's configuration and shows it as label/value rows in two
''' list views. UpdateSummary walks the SummaryItem table in order and writes each row's label and
''' decoded text into lvwDecodeItem. Values come from Device(SelectedDeviceIndex): its LocalBuffer
''' hex strings (through GetBufferValue or PMBusDecode) or its user-input fields. Rows 0–25 then go
''' to lvwSummary1 and rows 26–48 to lvwSummary2. The constructor runs UpdateSummary once, so the
''' selected device must already be populated when the control is created.
''' </summary>
Public Class PvidWizardSummaryUC
    Dim currentRegister As stRegisterList
    Dim currentCatagory As String = ""
    Dim previousCatagory As String = ""
    ''' <summary>
    ''' Decoded output, one row per SummaryItem row: column 0 holds the label and column 1 holds the
    ''' display text. The table uses rows 0–48, and row indexes match SummaryItem one to one.
    ''' </summary>
    Dim lvwDecodeItem(52, 1) As String
    Dim registerBuffer As Integer = 0
    Dim localBuffer As Integer = 1
    ''' <summary>
    ''' Columns are: 0 is "0" for a header row or "1" for a value row; 1 is the label; 2 selects the
    ''' decoder in UpdateSummary; 3 is the byte count (1 or 2) for "pmb" rows or the PVID slot for
    ''' "pvidValue" rows; 4 is the PMBus command code in hex. Any selector without its own Case,
    ''' such as "pmb", falls to Case Else. The row order fixes the split between the two list views
    ''' at index 25/26, so inserting a row moves that boundary.
    ''' </summary>
    Dim SummaryItem(,) As String = {{"0", "General Settings", "", "", ""},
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

    Public Sub New()

        InitializeComponent()
        ' Must follow InitializeComponent because UpdateSummary fills lvwSummary1 and lvwSummary2,
        ' which exist only afterwards.
        UpdateSummary()

    End Sub
    Public Sub UpdateSummary()
        Dim itemIndex As Integer
        Dim arrayindex As Integer
        Dim hexRegValues(1) As Byte
        Dim TableList() As Integer = {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}
        Dim OcaRatioLookUpTable() As Single = {0.5, 0.25, 0.125, 0.0625}

        ' Clearing means that if decoding stops early, the later rows show nothing instead of text
        ' left over from a previous call.
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)
        'decode value
        Try
            ' GetUpperBound(0) is 48 for the current table, so every row is decoded, headers
            ' included.
            For arrayindex = 0 To SummaryItem.GetUpperBound(0)
                lvwDecodeItem(arrayindex, 0) = SummaryItem(arrayindex, 1)
                If SummaryItem(arrayindex, 0) = "0" Then
                    lvwDecodeItem(arrayindex, 1) = ""
                Else
                    Select Case SummaryItem(arrayindex, 2)
                        Case "PMBus"
                            ' The address is the register field plus the user's offset, shown as
                            ' two hex digits; a field of 0x20 with offset 3 gives 35, shown as
                            ' "0x23".
                            lvwDecodeItem(arrayindex, 1) = "0x" & (Hex(GetBufferValue(ManhattanSVID.PMBUS_ADDRESS) + Device(SelectedDeviceIndex).UserInputAddrOffset)).ToString.PadLeft(2, "0")
                        Case "I2C"
                            lvwDecodeItem(arrayindex, 1) = "0x" & (Hex(GetBufferValue(ManhattanSVID.I2C_ADDRESS) + Device(SelectedDeviceIndex).UserInputAddrOffset)).ToString.PadLeft(2, "0")
                        Case "FCCM"
                            If GetBufferValue(ManhattanSVID.MFR_FCCM) = 0 Then
                                lvwDecodeItem(arrayindex, 1) = "Automatic PowerSave at Light Load"
                            Else
                                lvwDecodeItem(arrayindex, 1) = "Forced Continuous Conduction Mode"
                            End If
                        Case "Vin"
                            lvwDecodeItem(arrayindex, 1) = Device(SelectedDeviceIndex).UserInputVin.ToString & " V"
                        Case "Iout"
                            lvwDecodeItem(arrayindex, 1) = Device(SelectedDeviceIndex).UserInputIoutMax.ToString & " A"
                        Case "Fsw"
                            lvwDecodeItem(arrayindex, 1) = Device(SelectedDeviceIndex).LoopNumber(0).SwitchFrequency & " KHz"
                        Case "Startup"
                            Dim regdata As String = ""
                            ' ON_OFF_CONFIG becomes an 8-character bit string. If character 3 is
                            ' "0", power-present startup wins regardless of characters 4 and 5.
                            ' Otherwise characters 4 and 5 pick the mode. If 3 is "1" and both 4
                            ' and 5 are "0", no branch matches and the cell stays empty.
                            regdata = Int2Bin(GetBufferValue(ManhattanSVID.ON_OFF_CONFIG), 8)
                            If regdata.Substring(3, 1) = "0" Then
                                lvwDecodeItem(arrayindex, 1) = "Start when Power present"
                            ElseIf regdata.Substring(4, 1) = "1" And regdata.Substring(5, 1) = "1" Then
                                lvwDecodeItem(arrayindex, 1) = "Respond to Operation on/off AND EN pin"
                            ElseIf regdata.Substring(4, 1) = "1" Then
                                lvwDecodeItem(arrayindex, 1) = "Respond to Operation on/off only"
                            ElseIf regdata.Substring(5, 1) = "1" Then
                                lvwDecodeItem(arrayindex, 1) = "Respond to EN pin only"
                            End If
                        Case "EN"
                            ' This value is fixed text and is not read from the buffer.
                            lvwDecodeItem(arrayindex, 1) = "High"
                        Case "Shutdown"
                            ' Character 7 of the same ON_OFF_CONFIG bit string chooses between the
                            ' two shutdown behaviours.
                            If Int2Bin(GetBufferValue(ManhattanSVID.ON_OFF_CONFIG), 8).Substring(7, 1) = "0" Then
                                lvwDecodeItem(arrayindex, 1) = "Follow Shutdown Time"
                            Else
                                lvwDecodeItem(arrayindex, 1) = "Shutdown Immediately"
                            End If
                        Case "vboot"
                            ' A step-select field of 0 gives 0.005 V and 1 gives 0.010 V, which
                            ' matches the "5 mV"/"10 mV" text the "vid" row shows.
                            Dim vdac_step As Single = (GetBufferValue(ManhattanSVID.SVID_VID_STEP_SEL) + 1) * 0.005
                            Dim vboot_value As Integer = GetBufferValue(ManhattanSVID.SVID_VBOOT)
                            ' Codes 254 and 0 are shown as 0 V. Other codes give (code + 49) * step, so
                            ' code 100 at 5 mV is 149 * 0.005 = 0.745 V.
                            If vboot_value = 254 Or vboot_value = 0 Then
                                lvwDecodeItem(arrayindex, 1) = "0.000" & " V"
                            Else
                                lvwDecodeItem(arrayindex, 1) = Format((vboot_value + 49) * vdac_step, "0.000") & " V"
                            End If
                        Case "vid"
                            If GetBufferValue(ManhattanSVID.SVID_VID_STEP_SEL) <> 0 Then
                                lvwDecodeItem(arrayindex, 1) = "10 mV Step"
                            Else
                                lvwDecodeItem(arrayindex, 1) = "5 mV Step"
                            End If
                        Case "control"
                            If GetBufferValue(ManhattanSVID.SVID_PVID_MODE) = 0 Then
                                lvwDecodeItem(arrayindex, 1) = "PMBus"
                            Else
                                lvwDecodeItem(arrayindex, 1) = "PVID"
                            End If
                        Case "pvidValue"
                            Dim pvidRegister() As stRegisterList = {ManhattanSVID.PVID_V0, _
                                                                        ManhattanSVID.PVID_V1, _
                                                                        ManhattanSVID.PVID_V2, _
                                                                        ManhattanSVID.PVID_V3}
                            Dim vdac_step As Single = (GetBufferValue(ManhattanSVID.SVID_VID_STEP_SEL) + 1) * 0.005
                            ' Column 3 ("0" to "3") is converted implicitly to an index into
                            ' pvidRegister, so slot 2 reads PVID_V2. Unlike vboot, code 0 is not
                            ' special here: it gives 49 * step, for example 0.245 V at 5 mV. Code
                            ' 100 at 10 mV gives 149 * 0.010 = 1.490 V.
                            Dim vdac_value As Integer = GetBufferValue(pvidRegister(SummaryItem(arrayindex, 3)))
                            If vdac_value = 254 Then
                                lvwDecodeItem(arrayindex, 1) = "0.000" & " V"
                            Else
                                lvwDecodeItem(arrayindex, 1) = Format((vdac_value + 49) * vdac_step, "0.000") & " V"
                            End If
                        Case "pvidDelay"
                            ' A field of zero means the 2.5 ms delay; any other value is shown as
                            ' no delay.
                            If GetBufferValue(ManhattanSVID.VBOOT_PVID_DELAY_SEL) = 0 Then
                                lvwDecodeItem(arrayindex, 1) = "2.5 ms"
                            Else
                                lvwDecodeItem(arrayindex, 1) = "0 ms"
                            End If

                        Case Else
                            If SummaryItem(arrayindex, 3) = "1" Then
                                ' ManhattanAddressDict maps the command code byte to its position
                                ' in LocalBuffer, whose entries are hex strings turned back into
                                ' bytes with "&H".
                                itemIndex = ManhattanAddressDict(CByte("&H" & SummaryItem(arrayindex, 4)))
                                hexRegValues(0) = CByte("&H" & Device(SelectedDeviceIndex).LocalBuffer(itemIndex))
                            Else
                                ' For two-byte commands, the byte at itemIndex + 1 goes first.
                                ' With LocalBuffer(i) = "34" and (i + 1) = "12", PMBusDecode
                                ' receives {&H12, &H34}. hexRegValues is shared across rows, so on
                                ' a one-byte row element 1 still holds the previous row's byte.
                                itemIndex = ManhattanAddressDict(CByte("&H" & SummaryItem(arrayindex, 4)))
                                hexRegValues(0) = CByte("&H" & Device(SelectedDeviceIndex).LocalBuffer(itemIndex + 1))
                                hexRegValues(1) = CByte("&H" & Device(SelectedDeviceIndex).LocalBuffer(itemIndex))
                            End If
                            ' PMBusDecode gets the command code as well as the raw bytes, so the
                            ' same bytes can decode differently per command.
                            lvwDecodeItem(arrayindex, 1) = PMBusDecode(CByte("&H" & SummaryItem(arrayindex, 4)), hexRegValues)
                    End Select
                End If
            Next
        Catch ex As Exception
            ' Any exception, such as a missing dictionary key or a bad hex string, ends decoding
            ' for all remaining rows. The lists below are still filled, and rows past the failure
            ' keep their cleared value.
            Exit Try
        End Try

        ' The shade comes from the absolute table index (even rows white, odd rows gray), so the
        ' pattern continues across both lists rather than restarting in each one.
        Dim alternatingColorPattern() As Color = {Color.White, Color.LightGray}
        ' Mono lays the lists out only after the update; adding sub-items before that throws.
        lvwSummary1.BeginUpdate() : lvwSummary2.BeginUpdate()
        lvwSummary1.Items.Clear()
        ' Rows 0–25 cover the general, startup/shutdown, output voltage and output current groups;
        ' their headers are at 0, 7, 15 and 22.
        For arrayindex = 0 To 25
            Dim lvItm = lvwSummary1.Items.Add(lvwDecodeItem(arrayindex, 0))
            lvItm.SubItems.Add(lvwDecodeItem(arrayindex, 1))
            ' Header rows, marked "0" in column 0 of SummaryItem, get a solid colour on both cells
            ' and an empty value.
            If SummaryItem(arrayindex, 0) = "0" Then
                lvItm.SubItems(0).BackColor = Color.YellowGreen
                lvItm.SubItems(1).BackColor = Color.YellowGreen
            Else

                ' Both sub-items get the same colour so the label and value cells of a row match.
                lvItm.SubItems(0).BackColor = alternatingColorPattern(arrayindex Mod 2)
                lvItm.SubItems(1).BackColor = alternatingColorPattern(arrayindex Mod 2)
            End If
        Next

        lvwSummary2.Items.Clear()
        ' Rows 26–48 cover the temperature, input voltage, Vout and PVID groups, with headers at
        ' 26, 30, 35 and 41. Both loop bounds must change if the table grows.
        For arrayindex = 26 To 48
            Dim lvItm = lvwSummary2.Items.Add(lvwDecodeItem(arrayindex, 0))
            lvItm.SubItems.Add(lvwDecodeItem(arrayindex, 1))
            If SummaryItem(arrayindex, 0) = "0" Then
                lvItm.SubItems(0).BackColor = Color.YellowGreen
                lvItm.SubItems(1).BackColor = Color.YellowGreen
            Else

                lvItm.SubItems(0).BackColor = alternatingColorPattern(arrayindex Mod 2)
                lvItm.SubItems(1).BackColor = alternatingColorPattern(arrayindex Mod 2)
            End If
        Next
        lvwSummary1.EndUpdate() : lvwSummary2.EndUpdate()

    End Sub
    ''' <summary>
    ''' Reads a bit field described by Address, Offset and Length from the selected device's
    ''' LocalBuffer. The byte's hex string is turned into a bit string, Length characters are taken
    ''' starting at Offset, and those characters are turned back into an integer.
    ''' </summary>
    Private Function GetBufferValue(ByVal register As stRegisterList) As Integer
        ' Offsets 8 and above select the next buffer entry with the offset reduced by 8. Offset 10
        ' with Length 2 reads characters 2–3 of the byte at Address + 1. A field therefore cannot
        ' span two buffer entries.
        If register.Offset > 7 Then
            Return Bin2Int(Hex2Bin(Device(SelectedDeviceIndex).LocalBuffer(register.Address + 1)).Substring(register.Offset - 8, register.Length))
        Else
            Return Bin2Int(Hex2Bin(Device(SelectedDeviceIndex).LocalBuffer(register.Address)).Substring(register.Offset, register.Length))
        End If
    End Function

    Private Sub lvwSummary1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwSummary1.SelectedIndexChanged

    End Sub
End Class
