''' <summary>
''' Shows a read-only summary of the selected device's settings as two list views, decoded from the
''' hex text in that device's LocalBuffer. The constructor runs InitializeComponent before
''' UpdateSummary, because UpdateSummary fills the designer-created lists. UpdateSummary walks the
''' SummaryItem table row by row and writes a label and a display string into lvwDecodeItem. It then
''' copies rows 0–24 into lvwSummary1 and rows 25–50 into lvwSummary2, with section headers in
''' YellowGreen. GetBufferValue pulls each named bit field out of LocalBuffer, and PMBusDecode
''' formats the rows that hold plain PMBus command values.
''' </summary>
Public Class SvidR1WizardSummaryUC

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        UpdateSummary()
    End Sub

    Dim currentRegister As stRegisterList
    Private currentCatagory As String = ""
    Private previousCatagory As String = ""

   
    ' Format = {"Level","Summary Items","Register","Byte Number","ImvpAddr"}
    Dim SummaryItem(,) As String = {
    {"0", "General Settings", "", "", ""},
    {"1", "Actual PMBus Address", "PMBus", "", ""},
    {"1", "Actual I2C Address", "I2C", "", ""},
    {"1", "FCCM Mode", "FCCM", "", ""},
    {"1", "Vin Supply", "Vin", "", ""},
    {"1", "Switch Frequency", "Fsw", "", ""},
    {"0", "Startup & Shutdown Conditions", "", "", ""},
    {"1", "Startup Conditions", "Startup", "", ""},
    {"1", "Enable Pin Polarity", "EN", "", ""},
    {"1", "Startup Delay", "pmb", "2", "60"},
    {"1", "Startup rise Time", "pmb", "2", "61"},
    {"1", "Shutdown Delay", "pmb", "2", "64"},
    {"1", "Shutdown Fall Time", "pmb", "2", "65"},
    {"1", "Enable Pin Behavior", "Shutdown", "", ""},
    {"0", "Output voltage Limits", "", "", ""},
    {"1", "Vout OV Fault Limit", "pmb", "2", "40"},
    {"1", "Vout OV Fault response", "pmb", "1", "41"},
    {"1", "Vout OV Warn Limit", "pmb", "2", "42"},
    {"1", "Vout UV Warn Limit", "pmb", "2", "43"},
    {"1", "Vout UV Fault Limit", "pmb", "2", "44"},
    {"1", "Vout UV Fault response", "pmb", "1", "45"},
    {"0", "Ouput Current Limits", "", "", ""},
    {"1", "Iout OC fault Limit", "pmb", "2", "46"},
    {"1", "Iout OC Fault response", "pmb", "1", "47"},
    {"1", "Iout OC Warn Limit", "pmb", "2", "4A"},
    {"0", "Temperature Limits", "", "", ""},
    {"1", "Temp OT Fault Limit", "pmb", "2", "4F"},
    {"1", "Temp OT Fault response", "pmb", "1", "50"},
    {"1", "Temp OT Warn Limit", "pmb", "2", "51"},
    {"0", "Input Voltage Limits", "", "", ""},
    {"1", "Vin OV Fault Limit", "pmb", "2", "55"},
    {"1", "Vin OV Fault Response", "pmb", "1", "56"},
    {"1", "Vin On Threshold", "pmb", "2", "35"},
    {"1", "Vin Off Threshold", "pmb", "2", "36"},
    {"0", "Vout Settings", "", "", ""},
    {"1", "Vboot Voltage", "vboot", "2", "75"},
    {"1", "Vout Scale Loop Factor", "pmb", "2", "29"},
    {"1", "Vout Margin High", "pmb", "2", "25"},
    {"1", "Vout Margin Low", "pmb", "2", "26"},
    {"1", "Vout Transition Rate", "pmb", "2", "27"},
    {"0", "SVID Settings", "", "", ""},
    {"1", "SVID VID Step", "vid", "", ""},
    {"1", "Mode", "mode", "1", ""},
    {"1", "SVID Address", "svid address", "", ""},
    {"1", "All Call Address", "allcall", "", ""},
    {"1", "Icc Max", "icc", "", ""},
    {"1", "Power In Max", "pwr", "1", ""},
    {"1", "Temp Max", "temp", "", ""},
    {"1", "Alert Delay", "delay", "", ""},
    {"1", "Slew Rate Fast", "srf", "", ""},
    {"1", "Slew Rate Slow", "srs", "", ""}
    }
    ''' <summary>
    ''' Holds one row per SummaryItem row: column 0 is the label and column 1 is the decoded value.
    ''' The table has 51 rows (0–50), so rows 51 and 52 are never filled or shown.
    ''' </summary>
    Private lvwDecodeItem(52, 1) As String
    Dim registerBuffer As Integer = 0
    Dim localBuffer As Integer = 1
    '---------------------------------------------------------------
    'Update summary text box
    '---------------------------------------------------------------
    Public Sub UpdateSummary()
        ' Every cell becomes Nothing here, so a row that no branch fills, or that the loop never
        ' reaches, shows up blank in the lists.
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)
        Dim count As Integer = 0
        Dim itemCount As Integer = 0
        Dim Imvp8Addr As Integer
        ' tmpBuf is declared once for the whole loop, so a one-byte row leaves tmpBuf(1) holding
        ' whatever the last two-byte row wrote there.
        Dim tmpBuf(1) As Byte
        ' Slew-rate table in mV/s, indexed by the SVID_SLEW_RATE_FAST field. A field value of 3
        ' gives 25.
        Dim Offset() As Integer = {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}
        ' Fractions of the fast slew rate, indexed by the SVID_SLEW_RATE_SLOW field.
        Dim Rfb() As Single = {0.5, 0.25, 0.125, 0.0625}
        ' Any exception in the loop ends decoding at that row and is discarded. The rows decoded
        ' so far, and the blanks after them, are still shown below.
        Try
         
            ' Runs over table rows 0–50. Column 2 picks the decode branch, column 3 is the byte
            ' count and column 4 is the hex PMBus command code.
            For count = 0 To SummaryItem.GetUpperBound(0)
                lvwDecodeItem(count, 0) = SummaryItem(count, 1)

                ' Level "0" rows are section headers and have no value.
                If SummaryItem(count, 0) = "0" Then
                    lvwDecodeItem(count, 1) = ""
                Else
                    Select Case SummaryItem(count, 2)

                        Case "PMBus"
                            ' Adds the user's address offset to the register field and shows the
                            ' sum as two hex digits. For example, field 0x10 plus offset 3 gives
                            ' "0x13".
                            lvwDecodeItem(count, 1) = "0x" & Hex(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PMBUS_ADDRESS) + GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).UserInputAddrOffset).ToString.PadLeft(2, "0"c)
                        Case "I2C"
                            lvwDecodeItem(count, 1) = "0x" & Hex(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.I2C_ADDRESS) + GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).UserInputAddrOffset).ToString.PadLeft(2, "0"c)
                        Case "FCCM"
                            If GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM) = 0 Then
                                lvwDecodeItem(count, 1) = "Automatic PowerSave at Light Load"
                            Else
                                lvwDecodeItem(count, 1) = "Forced Continuous Conduction Mode"
                            End If
                        Case "Vin"
                            lvwDecodeItem(count, 1) = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).UserInputVin.ToString & " V"
                        Case "Iout"
                            lvwDecodeItem(count, 1) = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).UserInputIoutMax.ToString & " A"
                        Case "Fsw"
                            ' Only the first loop's switching frequency is shown.
                            lvwDecodeItem(count, 1) = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).SwitchFrequency & " KHz"
                        Case "Startup"
                            Dim nBinary As String = ""
                            ' Decodes characters of the Int2Bin text by position. Character 3
                            ' being "0" wins first; otherwise characters 4 and 5 choose among the
                            ' three modes. If both are "0", the row stays blank.
                            nBinary = Int2Bin(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.ON_OFF_CONFIG), 8)
                            If nBinary.Substring(3, 1) = "0" Then
                                lvwDecodeItem(count, 1) = "Start when Power present"

                            ElseIf nBinary.Substring(4, 1) = "1" And nBinary.Substring(5, 1) = "1" Then
                                lvwDecodeItem(count, 1) = "Respond to Operation on/off AND EN pin"

                            ElseIf nBinary.Substring(4, 1) = "1" Then
                                lvwDecodeItem(count, 1) = "Respond to Operation on/off only"

                            ElseIf nBinary.Substring(5, 1) = "1" Then
                                lvwDecodeItem(count, 1) = "Respond to EN pin only"

                            End If
                        Case "EN"
                            lvwDecodeItem(count, 1) = "High"

                        Case "Shutdown"
                            ' Only character 7 of the same binary text decides the shutdown
                            ' behaviour.
                            Dim nBinary As String = Int2Bin(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.ON_OFF_CONFIG), 8)
                            If nBinary.Substring(7, 1) = "0" Then
                                lvwDecodeItem(count, 1) = "Follow Shutdown Time"
                            Else
                                lvwDecodeItem(count, 1) = "Shutdown Immediately"
                            End If
                        Case "vboot"
                            Dim Step1 As Single
                            ' The step is (field + 1) × 5 mV. Field 0 gives 0.005 V and field 1
                            ' gives 0.010 V. CByte below throws if the VBOOT field is above 255.
                            Step1 = (((GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VID_STEP_SEL) + 1) * 0.005))
                            Dim temp As Byte = CByte(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VBOOT))
                            ' Codes 254 and 0 are shown as 0 V. Other codes map to (code + 49) * step,
                            ' e.g. 51 at 5 mV gives (51 + 49) * 0.005 = 0.500 V.
                            If temp = 254 Or temp = 0 Then
                                lvwDecodeItem(count, 1) = "0.000 V"
                            Else
                                lvwDecodeItem(count, 1) = Format((temp + 49) * Step1, "0.000") & " V"
                            End If
                        Case "vid"
                            ' Any nonzero step-select field is shown as 10 mV. This matches the
                            ' vboot step only while the field is 0 or 1.
                            If GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VID_STEP_SEL) <> 0 Then
                                lvwDecodeItem(count, 1) = "10 mV Step"
                            Else
                                lvwDecodeItem(count, 1) = "5 mV Step"
                            End If
                        Case "mode"
                            ' IMVP8 is checked before VR13. If neither field is set, the row stays
                            ' blank.
                            If GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IMVP8_MODE) <> 0 Then
                                lvwDecodeItem(count, 1) = "IMVP8"
                            ElseIf GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VR13_MODE) <> 0 Then
                                lvwDecodeItem(count, 1) = "VR13"
                            End If
                        Case "svid address"
                            lvwDecodeItem(count, 1) = "0x" & Hex(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_LOCAL_ADDRESS)).ToString.PadLeft(2, "0"c)
                        Case "allcall"
                            ' Tests the bitwise And of the two field values. Values 1 and 1 give 1
                            ' and show both addresses. Values 1 and 0 give 0, so the
                            ' single-address checks decide.
                            If (GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALLCALL_ADDR_0E) And GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALLCALL_ADDR_0F)) <> 0 Then
                                lvwDecodeItem(count, 1) = "0x0E & 0x0F"
                            ElseIf GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALLCALL_ADDR_0E) <> 0 Then
                                lvwDecodeItem(count, 1) = "0x0E"
                            ElseIf GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALLCALL_ADDR_0F) <> 0 Then
                                lvwDecodeItem(count, 1) = "0x0F"
                            Else
                                lvwDecodeItem(count, 1) = "No AllCall Address"
                            End If
                        Case "icc"
                            ' The Icc Max field value is shown directly in amperes.
                            lvwDecodeItem(count, 1) = GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ICC_MAX).ToString & " A"
                        Case "pwr"
                            ' The field counts in 2 W steps. A value of 50 shows "100 W".
                            lvwDecodeItem(count, 1) = (GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PWR_IN_MAX) * 2).ToString & " W"
                        Case "temp"
                            ' The field is offset by 64 °C. A value of 36 shows "100 °C".
                            lvwDecodeItem(count, 1) = (GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_TEMP_MAX) + 64).ToString & " °C"
                        Case "delay"
                            ' Each count is about 0.6667 us. A value of 3 gives 2.0001, shown as
                            ' "2.0 us".
                            lvwDecodeItem(count, 1) = Format(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_DELAY) * 0.6667, "0.0") & " us"
                        Case "srf"
                            ' A fast field value beyond the 16 Offset entries throws and ends
                            ' decoding through the Catch.
                            lvwDecodeItem(count, 1) = Offset(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_FAST)).ToString & " mV/s"
                        Case "srs"
                            ' The slow rate is the fast rate scaled by Rfb. Fast field 3 (25) with
                            ' slow field 1 (0.25) gives 6.25 mV/s.
                            lvwDecodeItem(count, 1) = (Offset(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_FAST)) * Rfb(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_SLOW))).ToString & " mV/s"
                            
                        Case Else
                            ' Handles the "pmb" rows. ManhattanAddressDict maps the hex command
                            ' code in column 4 to an index into LocalBuffer, whose entries are hex
                            ' text parsed by CByte("&H" & ...).
                            If SummaryItem(count, 3) = "1" Then
                                Imvp8Addr = ManhattanAddressDict(CByte("&H" & SummaryItem(count, 4)))
                                tmpBuf(0) = CByte("&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(Imvp8Addr))
                            Else
                                Imvp8Addr = ManhattanAddressDict(CByte("&H" & SummaryItem(count, 4)))
                                ' For two-byte values, tmpBuf(0) takes the entry after the mapped
                                ' index and tmpBuf(1) takes the entry at the index.
                                tmpBuf(0) = CByte("&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(Imvp8Addr + 1))
                                tmpBuf(1) = CByte("&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(Imvp8Addr))
                            End If
                            ' PMBusDecode receives the command code as a byte (for example "4A"
                            ' becomes 74) together with the bytes gathered above, and returns the
                            ' display text.
                            lvwDecodeItem(count, 1) = PMBusDecode(CByte("&H" & SummaryItem(count, 4)), tmpBuf)
                    End Select
                End If
            Next

        Catch ex As Exception
        End Try
        ' Value rows alternate white and light gray by their table index. Headers override this
        ' with YellowGreen.
        Dim rowColor As Color() = New Color() {Color.White, Color.LightGray}
        ' Mono lays the lists out only after the update; adding sub-items before that throws.
        lvwSummary1.BeginUpdate() : lvwSummary2.BeginUpdate()
        lvwSummary1.Items.Clear()
        ' Rows 0–24 cover the sections from General Settings through the output current limits.
        For count = 0 To 24
            Dim it As ListViewItem = lvwSummary1.Items.Add(lvwDecodeItem(count, 0))
            it.SubItems.Add(lvwDecodeItem(count, 1))
            If SummaryItem(count, 0) = "0" Then
                it.SubItems(0).BackColor = Color.YellowGreen
                it.SubItems(1).BackColor = Color.YellowGreen
            Else
                it.SubItems(0).BackColor = rowColor(count Mod 2)
                it.SubItems(1).BackColor = rowColor(count Mod 2)
            End If
        Next
        lvwSummary2.Items.Clear()
        ' Rows 25–50 cover the sections from Temperature Limits through SVID Settings, so together
        ' the two lists show every table row once.
        For count = 25 To 50

            Dim it As ListViewItem = lvwSummary2.Items.Add(lvwDecodeItem(count, 0))
            it.SubItems.Add(lvwDecodeItem(count, 1))
            If SummaryItem(count, 0) = "0" Then
                it.SubItems(0).BackColor = Color.YellowGreen
                it.SubItems(1).BackColor = Color.YellowGreen
            Else
                it.SubItems(0).BackColor = rowColor(count Mod 2)
                it.SubItems(1).BackColor = rowColor(count Mod 2)
            End If
        Next
        lvwSummary1.EndUpdate() : lvwSummary2.EndUpdate()

    End Sub

    '---------------------------------------------------------------
    ' Get register value based on offset and length
    '---------------------------------------------------------------
    Private Function GetBufferValue(register As stRegisterList) As Integer

        ' Offsets 0–7 pick characters within the LocalBuffer entry at Address. Offsets 8 and above
        ' subtract 8 and read the entry at Address + 1. Length characters are taken from the left
        ' of the Hex2Bin text and converted by Bin2Int, so offset 10 with length 2 reads
        ' characters 2–3 of the next entry.
        If register.Offset > 7 Then
            Return Bin2Int(Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(register.Address + 1), -1).Substring(register.Offset - 8, register.Length), False)
        Else
            Return Bin2Int(Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(register.Address), -1).Substring(register.Offset, register.Length), False)
        End If

    End Function

    Private Sub lvwSummary1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvwSummary1.SelectedIndexChanged

    End Sub

End Class
