' Builds a read-only, two-list summary of a device's configuration by decoding the selected
' device's local register buffer. A fixed table gives each row's label, whether it is a section
' header, and which decode rule applies. UpdateSummary walks that table and fills a label/value
' grid. Values come from bit fields read by GetBufferValue, from user inputs in GlobalVariables,
' or from whole PMBus registers passed to PMBusDecode. It then copies rows 0–24 into the first
' list view and rows 25–50 into the second. The constructor runs it once after the designer
' creates the controls, and callers can run it again to refresh after the buffer changes.
Imports System.Resources

Public Class SvidWizardSummaryUC
    Dim currentRegister As stRegisterList
    Dim currentCatagory As String = ""
    Dim previousCatagory As String = ""
    ''' <summary>
    ''' Label (column 0) and decoded value (column 1) for each summary row. It has room for 53 rows,
    ''' while the table below fills 51 (0–50).
    ''' </summary>
    Dim lvwDecodeItem(52, 1) As String
    Dim registerBuffer As Integer = 0
    Dim localBuffer As Integer = 1
    ''' <summary>
    ''' Columns: 0 is "0" for a section header or "1" for a value row; 1 is the label; 2 is the key
    ''' that picks the decode branch; 3 is the register width in bytes for "pmb" rows; 4 is the
    ''' PMBus command code in hex. Row positions matter, because the display loops split the lists
    ''' at row 25.
    ''' </summary>
    Dim SummaryItem(,) As String = New String(,) {{"0", "General Settings", "", "", ""}, _
                                                  {"1", "Actual PMBus Address", "PMBus", "", ""}, _
                                                  {"1", "Actual I2C Address", "I2C", "", ""}, _
                                                  {"1", "FCCM Mode", "FCCM", "", ""}, _
                                                  {"1", "Vin Supply", "Vin", "", ""}, _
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
                                                  {"0", "SVID Settings", "", "", ""}, _
                                                  {"1", "SVID VID Step", "vid", "", ""}, _
                                                  {"1", "Mode", "mode", "1", ""}, _
                                                  {"1", "SVID Address", "svid address", "", ""}, _
                                                  {"1", "All Call Address", "allcall", "", ""}, _
                                                  {"1", "Icc Max", "icc", "", ""}, _
                                                  {"1", "Power In Max", "pwr", "1", ""}, _
                                                  {"1", "Temp Max", "temp", "", ""}, _
                                                  {"1", "Alert Delay", "delay", "", ""}, _
                                                  {"1", "Slew Rate Fast", "srf", "", ""}, _
                                                  {"1", "Slew Rate Slow", "srs", "", ""}}

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        UpdateSummary()
    End Sub


    Public Sub UpdateSummary()
        Dim regNumber As Integer
        ' Slew-rate table indexed by the 4-bit-range code (0–15). Only element 0 of each entry is
        ' read here, e.g. code 3 gives 25.
        Dim TimeScale()() As Integer = New Integer(15)() {New Integer() {10, 33, 33}, New Integer() {15, 33, 33}, _
                                    New Integer() {20, 33, 33}, New Integer() {25, 33, 33}, _
                                    New Integer() {30, 33, 33}, New Integer() {35, 33, 33}, _
                                    New Integer() {40, 33, 33}, New Integer() {45, 33, 33}, _
                                    New Integer() {50, 33, 33}, New Integer() {55, 33, 33}, _
                                    New Integer() {60, 33, 33}, New Integer() {65, 33, 33}, _
                                    New Integer() {70, 33, 33}, New Integer() {80, 33, 33}, _
                                    New Integer() {85, 33, 33}, New Integer() {90, 33, 33}}
        ' Multipliers that turn the fast slew rate into the slow one, indexed by the slow-rate
        ' code (0–3).
        Dim TimeScalePrecision As Single() = New Single() {0.5, 0.25, 0.125, 0.0625}

        ' Resets every cell to Nothing, so rows that are not reached in this pass show nothing
        ' rather than stale values.
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)
        Dim rowNumber As Integer = 0
        Dim StructIndex As Integer = 0
        ' Holds the register bytes handed to PMBusDecode; element 1 is filled only for two-byte
        ' registers.
        Dim regData(1) As Byte

        ' Any exception ends the whole decode loop without a message. Rows from the failing one
        ' onward stay empty, but both lists are still drawn below.
        Try

            For rowNumber = 0 To SummaryItem.GetUpperBound(0)
                lvwDecodeItem(rowNumber, 0) = SummaryItem(rowNumber, 1)

                If SummaryItem(rowNumber, 0) = "0" Then
                    lvwDecodeItem(rowNumber, 1) = ""
                Else

                    ' The key in column 2 is tested before column 3. So "mode" and "pwr" rows use
                    ' their own branches even though column 3 holds "1", and only "pmb" rows reach
                    ' the byte-width branches.
                    If SummaryItem(rowNumber, 2) = "PMBus" Then

                        ' The address is the buffer field plus the user's address offset, shown as
                        ' two hex digits, e.g. field 0x10 with offset 2 gives "0x12".
                        lvwDecodeItem(rowNumber, 1) = "0x" & Hex(GetBufferValue(ManhattanSVID.PMBUS_ADDRESS) + GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).UserInputAddrOffset).ToString.PadLeft(2, "0")

                    ElseIf SummaryItem(rowNumber, 2) = "I2C" Then

                        lvwDecodeItem(rowNumber, 1) = "0x" & Hex(GetBufferValue(ManhattanSVID.I2C_ADDRESS) + GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).UserInputAddrOffset).ToString.PadLeft(2, "0")

                    ElseIf SummaryItem(rowNumber, 2) = "FCCM" Then
                        ' A zero field means light-load power save; any nonzero value means forced
                        ' continuous conduction.
                        If GetBufferValue(ManhattanSVID.MFR_FCCM) = 0 Then

                            lvwDecodeItem(rowNumber, 1) = "Automatic PowerSave at Light Load"
                        Else
                            lvwDecodeItem(rowNumber, 1) = "Forced Continuous Conduction Mode"
                        End If

                    ElseIf SummaryItem(rowNumber, 2) = "Vin" Then
                        ' Taken from the user's wizard input, not from the register buffer.
                        lvwDecodeItem(rowNumber, 1) = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).UserInputVin.ToString & " V"

                    ElseIf SummaryItem(rowNumber, 2) = "Iout" Then
                        lvwDecodeItem(rowNumber, 1) = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).UserInputIoutMax.ToString & " A"

                    ElseIf SummaryItem(rowNumber, 2) = "Fsw" Then
                        ' Only loop 0's switching frequency is shown.
                        lvwDecodeItem(rowNumber, 1) = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).SwitchFrequency & " KHz"

                    ElseIf SummaryItem(rowNumber, 2) = "Startup" Then
                        ' Start Condition setting in Register 02 bit 4:5 ; 3 is don't care

                        Dim VoutStart As String = ""

                        ' The register byte as an 8-character binary string. Characters 3, 4 and 5
                        ' pick the startup text, and if character 3 is "1" while 4 and 5 are both
                        ' "0", no branch matches and the cell stays empty.
                        VoutStart = Int2Bin(GetBufferValue(ManhattanSVID.ON_OFF_CONFIG), 8)
                        If (VoutStart.Substring(3, 1) = "0") Then
                            lvwDecodeItem(rowNumber, 1) = "Start when Power present"
                        Else
                            If VoutStart.Substring(4, 1) = "1" And VoutStart.Substring(5, 1) = "1" Then
                                lvwDecodeItem(rowNumber, 1) = "Respond to Operation on/off AND EN pin"
                            ElseIf VoutStart.Substring(4, 1) = "1" Then
                                lvwDecodeItem(rowNumber, 1) = "Respond to Operation on/off only"
                            ElseIf VoutStart.Substring(5, 1) = "1" Then
                                lvwDecodeItem(rowNumber, 1) = "Respond to EN pin only"
                            End If
                        End If


                    ElseIf SummaryItem(rowNumber, 2) = "EN" Then
                        ' Always shown as High; no register is read for this row.
                        lvwDecodeItem(rowNumber, 1) = "High"

                    ElseIf SummaryItem(rowNumber, 2) = "Shutdown" Then
                        ' Character 7 of the binary string decides between following the shutdown
                        ' timing and stopping at once.
                        If Int2Bin(GetBufferValue(ManhattanSVID.ON_OFF_CONFIG), 8).Substring(7, 1) = "0" Then
                            lvwDecodeItem(rowNumber, 1) = "Follow Shutdown Time"
                        Else
                            lvwDecodeItem(rowNumber, 1) = "Shutdown Immediately"
                        End If

                    ElseIf SummaryItem(rowNumber, 2) = "vboot" Then
                        ' A step-select of 0 gives 0.005 V and 1 gives 0.010 V. This matches the
                        ' "vid" row below, which reports 5 mV only for 0.
                        Dim VID_STEP As Single = (GetBufferValue(ManhattanSVID.SVID_VID_STEP_SEL) + 1) * 0.005
                        Dim vboot As Byte = GetBufferValue(ManhattanSVID.SVID_VBOOT)
                        ' Codes 254 and 0 are shown as 0 V. Any other code gives (code + 49) × step, e.g.
                        ' code 51 at 5 mV: 100 × 0.005 = 0.500 V.
                        If vboot = 254 Or vboot = 0 Then
                            lvwDecodeItem(rowNumber, 1) = "0.000 V"
                        Else
                            lvwDecodeItem(rowNumber, 1) = Format(((vboot + 49) * VID_STEP), "0.000") & " V"
                        End If

                    ElseIf SummaryItem(rowNumber, 2) = "vid" Then
                        If GetBufferValue(ManhattanSVID.SVID_VID_STEP_SEL) <> 0 Then
                            lvwDecodeItem(rowNumber, 1) = "10 mV Step"
                        Else
                            lvwDecodeItem(rowNumber, 1) = "5 mV Step"
                        End If

                    ElseIf SummaryItem(rowNumber, 2) = "mode" Then
                        ' IMVP8 is checked first, so it wins if both flags are set. If neither is
                        ' set, the cell stays empty.
                        If (GetBufferValue(ManhattanSVID.IMVP8_MODE) <> 0) Then
                            lvwDecodeItem(rowNumber, 1) = "IMVP8"
                        ElseIf (GetBufferValue(ManhattanSVID.VR13_MODE) <> 0) Then
                            lvwDecodeItem(rowNumber, 1) = "VR13"
                        End If

                    ElseIf SummaryItem(rowNumber, 2) = "svid address" Then
                        lvwDecodeItem(rowNumber, 1) = "0x" & Hex(GetBufferValue(ManhattanSVID.SVID_LOCAL_ADDRESS)).PadLeft(2, "0")

                    ElseIf SummaryItem(rowNumber, 2) = "allcall" Then
                        ' The two fields are combined with a bitwise And. If they are one-bit
                        ' flags, this is nonzero only when both addresses are enabled.
                        If ((GetBufferValue(ManhattanSVID.SVID_ALLCALL_ADDR_0E) And GetBufferValue(ManhattanSVID.SVID_ALLCALL_ADDR_0F)) <> 0) Then
                            lvwDecodeItem(rowNumber, 1) = "0x0E & 0x0F"
                        ElseIf GetBufferValue(ManhattanSVID.SVID_ALLCALL_ADDR_0E) <> 0 Then
                            lvwDecodeItem(rowNumber, 1) = "0x0E"
                        ElseIf GetBufferValue(ManhattanSVID.SVID_ALLCALL_ADDR_0F) <> 0 Then
                            lvwDecodeItem(rowNumber, 1) = "0x0F"
                        Else
                            lvwDecodeItem(rowNumber, 1) = "No AllCall Address"
                        End If

                    ElseIf SummaryItem(rowNumber, 2) = "icc" Then
                        ' The raw field is shown directly as amperes.
                        lvwDecodeItem(rowNumber, 1) = GetBufferValue(ManhattanSVID.SVID_ICC_MAX).ToString & " A"

                    ElseIf SummaryItem(rowNumber, 2) = "pwr" Then
                        ' Each count is 2 W, e.g. code 50 shows "100 W".
                        lvwDecodeItem(rowNumber, 1) = (GetBufferValue(ManhattanSVID.SVID_PWR_IN_MAX) * 2).ToString & " W"

                    ElseIf SummaryItem(rowNumber, 2) = "temp" Then
                        ' The field is offset by 64 °C, e.g. code 36 shows "100 °C".
                        lvwDecodeItem(rowNumber, 1) = (GetBufferValue(ManhattanSVID.SVID_TEMP_MAX) + 64).ToString & " °C"

                    ElseIf SummaryItem(rowNumber, 2) = "delay" Then
                        ' Each count is about 0.6667 µs, rounded to one decimal, e.g. code 3 shows
                        ' "2.0 us".
                        lvwDecodeItem(rowNumber, 1) = Format((GetBufferValue(ManhattanSVID.SVID_ALERT_DELAY) * 0.6667), "0.0") & " us"

                    ElseIf SummaryItem(rowNumber, 2) = "srf" Then
                        ' A code above 15 indexes past TimeScale and throws, which ends decoding
                        ' through the Try above.
                        lvwDecodeItem(rowNumber, 1) = TimeScale(GetBufferValue(ManhattanSVID.SVID_SLEW_RATE_FAST))(0).ToString & " mV/s"

                    ElseIf SummaryItem(rowNumber, 2) = "srs" Then
                        ' The slow rate is the fast rate scaled by the slow-rate precision, e.g.
                        ' fast code 2 (20) with slow code 1 (0.25) gives "5 mV/s". A slow code
                        ' above 3 throws.
                        lvwDecodeItem(rowNumber, 1) = (TimeScale(GetBufferValue(ManhattanSVID.SVID_SLEW_RATE_FAST))(0) * TimeScalePrecision(GetBufferValue(ManhattanSVID.SVID_SLEW_RATE_SLOW))).ToString & " mV/s"


                    ElseIf SummaryItem(rowNumber, 3) = "1" Then
                        ' ManhattanAddressDict maps the PMBus command code to the index of its
                        ' first byte in LocalBuffer. LocalBuffer entries are hex strings, hence
                        ' the "&H" prefix before CByte.
                        regNumber = ManhattanAddressDict(CByte("&H" & SummaryItem(rowNumber, 4)))
                        regData(0) = CByte("&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(regNumber))

                        lvwDecodeItem(rowNumber, 1) = PMBusDecode(CByte("&H" & SummaryItem(rowNumber, 4)), regData)

                    Else
                        ' Two-byte registers occupy consecutive buffer entries.
                        regNumber = ManhattanAddressDict(CByte("&H" & SummaryItem(rowNumber, 4)))
                        ' The byte at the higher index goes into regData(0) and the lower one into
                        ' regData(1). PMBusDecode receives them in that order.
                        regData(0) = CByte("&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(regNumber + 1))
                        regData(1) = CByte("&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(regNumber))

                        lvwDecodeItem(rowNumber, 1) = PMBusDecode(CByte("&H" & SummaryItem(rowNumber, 4)), regData)

                    End If
                End If
            Next
        Catch ex As Exception

        End Try

        ' Alternating background colours for value rows. Section headers are painted YellowGreen
        ' instead.
        Dim colors() As Color = {Color.White, Color.LightGray}

        ' Mono lays the lists out only after the update; adding sub-items before that throws.
        lvwSummary1.BeginUpdate() : lvwSummary2.BeginUpdate()
        ' The first list shows table rows 0 through 24. Row 25, a header, starts the second list.
        lvwSummary1.Items.Clear()
        rowNumber = 0
        Do
            Dim oneItem As ListViewItem = lvwSummary1.Items.Add(lvwDecodeItem(rowNumber, 0))
            oneItem.SubItems.Add(lvwDecodeItem(rowNumber, 1))

            If SummaryItem(rowNumber, 0) = "0" Then
                oneItem.SubItems(0).BackColor = Color.YellowGreen
                oneItem.SubItems(1).BackColor = Color.YellowGreen
            Else
                ' Shading alternates on the absolute table row number, so even rows are white and
                ' odd rows light gray in both lists.
                oneItem.SubItems(0).BackColor = colors(rowNumber Mod 2)
                oneItem.SubItems(1).BackColor = colors(rowNumber Mod 2)
            End If
            rowNumber = rowNumber + 1
        Loop Until rowNumber = 25

        lvwSummary2.Items.Clear()
        ' The second list continues from row 25 through row 50, the last table row. The loop's end
        ' value must change if rows are added to the table.
        rowNumber = 25
        Do
            Dim oneItem As ListViewItem = lvwSummary2.Items.Add(lvwDecodeItem(rowNumber, 0))
            oneItem.SubItems.Add(lvwDecodeItem(rowNumber, 1))

            If SummaryItem(rowNumber, 0) = "0" Then
                oneItem.SubItems(0).BackColor = Color.YellowGreen
                oneItem.SubItems(1).BackColor = Color.YellowGreen
            Else
                oneItem.SubItems(0).BackColor = colors(rowNumber Mod 2)
                oneItem.SubItems(1).BackColor = colors(rowNumber Mod 2)
            End If
            rowNumber = rowNumber + 1
        Loop Until rowNumber = 51
        ' Both lists redraw only here, after every row has been added.
        lvwSummary1.EndUpdate() : lvwSummary2.EndUpdate()
    End Sub

    ''' <summary>
    ''' Extracts a bit field from the selected device's LocalBuffer. The byte's hex string is
    ''' converted to binary text, Length characters are taken starting at Offset, and those are
    ''' converted back to an integer.
    ''' </summary>
    Private Function GetBufferValue(ByVal register As stRegisterList) As Integer
        Dim buffer As Integer

        ' Offsets 8 and above refer to the next byte (Address + 1), with the start position
        ' rebased by 8. A field therefore comes from a single byte's string and cannot span two
        ' bytes; e.g. Offset 10 and Length 2 read characters 2–3 of byte Address + 1.
        If register.Offset > 7 Then
            buffer = Bin2Int(Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(register.Address + 1)).Substring(register.Offset - 8, register.Length))
        Else
            buffer = Bin2Int(Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(register.Address)).Substring(register.Offset, register.Length))
        End If


        Return buffer
    End Function

    Private Sub lvwSummary1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwSummary1.SelectedIndexChanged

    End Sub
End Class
