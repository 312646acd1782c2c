''' <summary>
''' Lets the user choose analog test-bus selections and toggle analog test control bits for the
''' selected device, then store them in that device's register buffer and pass them to
''' pmbWriteRegister. On load, the ATBSignals and CoreBuses tables fill two list views, with rows
''' shaded in groups of four and blank rows shown as dark separators. Double-clicking a control-bus
''' row flips its bit in the list and in the matching ControlA to ControlD array, but nothing is
''' written until the update button is pressed. The button picks UpdateATBSingals or
''' UpdateControlBusesRegister by the selected tab caption. Each routine fills buffer entries
''' RegisterAddress and RegisterAddress + 1, using the button's Orange colour as a shared busy flag.
''' </summary>
Public Class RockyATBTests
    '----------------------------------------------------------------------
    Private Sub ATBTests_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Indexes 0 to 3 are the four shades cycled through for ordinary rows. Index 4 (DarkGray)
        ' is kept for blank separator rows and also signals that the cycle should restart.
        Dim ItemColor(4) As Color
        ' Current ItemColor index. Both counters are shared by the two fill loops below and are
        ' not reset between them, so the control-bus list starts wherever the ATB list left off.
        Dim ATBColor As Integer = 0
        ' Counts rows within the current shade; every fourth row moves ATBColor on to the next
        ' shade.
        Dim ColorIndex As Integer = 0
        Dim lItem As ListViewItem

        ItemColor(0) = Color.Wheat
        ItemColor(1) = Color.Khaki
        ItemColor(2) = Color.LightCyan
        ItemColor(3) = Color.LavenderBlush
        ItemColor(4) = Color.DarkGray

        ' Each ATBSignals row has six columns: a block name, a four-digit hex code that
        ' UpdateATBSingals later splits into two bytes, and four signal names. Rows with an empty
        ' first column become visual separators.
        For index As Integer = 0 To ATBSignals.GetLength(0) - 1
            ' Column 0 becomes the item text, which is what every blank-row check in this form
            ' tests. Columns 1 to 5 are added as sub-items in order, so SubItems(1) is the hex
            ' code.
            lItem = lvwATBSignals.Items.Add(ATBSignals(index, 0))
            lItem.SubItems.Add(ATBSignals(index, 1))
            lItem.SubItems.Add(ATBSignals(index, 2))
            lItem.SubItems.Add(ATBSignals(index, 3))
            lItem.SubItems.Add(ATBSignals(index, 4))
            lItem.SubItems.Add(ATBSignals(index, 5))

            ' A blank name marks a separator, so it is forced to DarkGray whatever point the shade
            ' cycle has reached.
            If ATBSignals(index, 0) = "" Then
                ATBColor = 4
            End If
            ' The row is shaded by setting BackColor on the item and on sub-items 0 to 4; sub-item
            ' 0 is the item's own text column.
            lItem.BackColor = ItemColor(ATBColor)
            lItem.SubItems(0).BackColor = ItemColor(ATBColor)
            lItem.SubItems(1).BackColor = ItemColor(ATBColor)
            lItem.SubItems(2).BackColor = ItemColor(ATBColor)
            lItem.SubItems(3).BackColor = ItemColor(ATBColor)
            lItem.SubItems(4).BackColor = ItemColor(ATBColor)

            ' After a DarkGray row the cycle restarts at Wheat with a zero count. For a
            ' sixteen-row block such as AFE Loop 0: rows 0-3 are Wheat, 4-7 Khaki, 8-11 LightCyan
            ' and 12-15 LavenderBlush. The sixteenth row pushes ATBColor to 4, the separator after
            ' it is DarkGray anyway, and the cycle resets. A block longer than sixteen rows would
            ' get DarkGray on its seventeenth row and restart from there.
            If ATBColor = 4 Then
                ATBColor = 0
                ColorIndex = 0
            Else
                ColorIndex += 1
                ' ColorIndex Mod 4 is zero each time the count reaches 4, so the shade advances
                ' every four rows. A twelve-row block such as Oscillator therefore ends on
                ' LightCyan before its separator.
                If ColorIndex Mod 4 = 0 Then
                    ColorIndex = 0
                    ATBColor += 1
                End If

            End If
        Next

        ' Because the last ATBSignals block has eight rows, the counters enter this loop at
        ' ATBColor 2 and ColorIndex 0. As a result, analog_test_ctrl_a rows 0-3 are LightCyan and
        ' rows 4-7 LavenderBlush, followed by the DarkGray separator at row 8.
        For index As Integer = 0 To CoreBuses.GetLength(0) - 1
            ' Same layout as the ATB list: the item text is the register bit name, and SubItems(1)
            ' shows the reset value, which the double-click handler later toggles.
            lItem = lvwControlBuses.Items.Add(CoreBuses(index, 0))
            lItem.SubItems.Add(CoreBuses(index, 1))
            lItem.SubItems.Add(CoreBuses(index, 2))

            ' The blank rows at 8, 17 and 26 restart the shade cycle, so analog_test_ctrl_b, _c
            ' and _d each start at Wheat, then Khaki for their second four rows.
            If CoreBuses(index, 0) = "" Then
                ATBColor = 4
            End If
            lItem.BackColor = ItemColor(ATBColor)
            lItem.SubItems(0).BackColor = ItemColor(ATBColor)
            lItem.SubItems(1).BackColor = ItemColor(ATBColor)

            If ATBColor = 4 Then
                ATBColor = 0
                ColorIndex = 0
            Else
                ColorIndex += 1
                If ColorIndex Mod 4 = 0 Then
                    ColorIndex = 0
                    ATBColor += 1
                End If

            End If
        Next

    End Sub
    '----------------------------------------------------------------------
    Private Sub lvwControlBuses_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwControlBuses.DoubleClick
        Dim SelectedItem As ListViewItem
        Dim index As Integer

        ' A double-click can happen with nothing selected, so the handler acts only when a row is
        ' selected, and it uses only the first selected item.
        If lvwControlBuses.SelectedItems.Count > 0 Then
            index = lvwControlBuses.SelectedItems(0).Index
            SelectedItem = lvwControlBuses.SelectedItems(0)
            ' Separator rows have empty text and map to no control bit, so they are ignored. This
            ' also keeps indexes 8, 17 and 26 out of the Select Case below.
            If SelectedItem.Text <> "" Then
                ' Toggles the displayed bit: "1" becomes "0", and any other text becomes "1".
                If SelectedItem.SubItems(1).Text = "1" Then SelectedItem.SubItems(1).Text = "0" Else SelectedItem.SubItems(1).Text = "1"

                ' Each list index maps to a Control array slot by subtracting the first row of its
                ' register block: 0, 9, 18 or 27. Every block lists bit 7 first, so slot 0 holds
                ' bit 7. For example, double-clicking row 9 (analog_test_ctrl_b[7]) writes
                ' ControlB(0).
                Select Case index
                    Case Is < 8
                        ' Only the array changes here; nothing reaches the device buffer until
                        ' btnUpdateTest is clicked.
                        ControlA(index) = SelectedItem.SubItems(1).Text
                    Case Is < 17
                        ControlB(index - 9) = SelectedItem.SubItems(1).Text
                    Case Is < 26
                        ControlC(index - 18) = SelectedItem.SubItems(1).Text
                    Case Else
                        ' CoreBuses has 35 rows, so rows 27 to 34 map to ControlD slots 0 to 7.
                        ControlD(index - 27) = SelectedItem.SubItems(1).Text
                End Select
            End If
        End If

    End Sub
    '----------------------------------------------------------------------
    Private Sub btnUpdateTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateTest.Click
        Dim SelectedItem As ListViewItem
        ' Routing depends on the tab caption. If a tab is renamed, the Case strings below must be
        ' changed to match, or the button does nothing for that tab.
        Dim TabText As String = tbcATB.SelectedTab.Text

        Select Case TabText
            Case Is = "ATB Signals"
                If lvwATBSignals.SelectedItems.Count > 0 Then
                    SelectedItem = lvwATBSignals.SelectedItems(0)
                    ' Blank separator rows are skipped. This also means UpdateATBSingals always
                    ' gets a row whose column 1 holds a four-character code for its Substring
                    ' calls.
                    If SelectedItem.Text <> "" Then UpdateATBSingals()
                End If

            Case Is = "Control Buses"
                If lvwControlBuses.SelectedItems.Count > 0 Then
                    SelectedItem = lvwControlBuses.SelectedItems(0)
                    ' The whole register pair is rebuilt from the Control arrays, so every toggle
                    ' made on that pair since the last update is sent together.
                    If SelectedItem.Text <> "" Then UpdateControlBusesRegister()
                End If

        End Select

    End Sub
    '----------------------------------------------------------------------
    Private Sub UpdateATBSingals()
        Dim WriteStatus As Integer = 0
        ' ANALOG_TB_SEL takes two buffer entries, RegisterAddress and RegisterAddress + 1.
        Dim RegisterAddress As Integer = Rocky.ANALOG_TB_SEL.Address
        Dim SelectedItem As ListViewItem
        Dim Mux2Signals As String
        Dim MSB, LSB As String

        ' Clearing the status icon first means an old Ok or Close icon never stays visible when
        ' the write is skipped.
        picWrite.Image = Nothing
        ' Reads the first selected item; btnUpdateTest_Click has already checked that one exists.
        SelectedItem = lvwATBSignals.SelectedItems(0)
        Mux2Signals = SelectedItem.SubItems(1).Text
        ' The four-digit code is split as text: for "0103", MSB is "01" and LSB is "03". The code
        ' must be at least four characters long for Substring(2, 2) to succeed; every non-blank
        ' ATBSignals row meets this.
        MSB = Mux2Signals.Substring(0, 2)
        LSB = Mux2Signals.Substring(2, 2)

        ' The high byte goes to the higher buffer entry and the low byte to the base address, the
        ' same layout UpdateControlBusesRegister uses.
        Device(SelectedDeviceIndex).Buffer(RegisterAddress + 1) = MSB
        Device(SelectedDeviceIndex).Buffer(RegisterAddress) = LSB

        ' An Orange button means a write is treated as in progress, so this call stops here. The
        ' buffer has already been updated above, but no write is made.
        If btnUpdateTest.BackColor = Color.Orange Then Exit Sub
        btnUpdateTest.BackColor = Color.Orange

        ' The write is attempted only when PMBusOK equals 2; otherwise the buffer change stays
        ' local and no icon is shown.
        If Device(SelectedDeviceIndex).LoopNumber(0).PMBusOK = 2 Then
            WriteStatus = pmbWriteRegister(RegisterAddress)
            ' pmbWriteRegister receives only the base address; its result is compared with
            ' ERROR_SUCCESS to choose the Ok or Close icon.
            If WriteStatus = ERROR_SUCCESS Then
                picWrite.Image = My.Resources.Ok
            Else
                picWrite.Image = My.Resources.Close
            End If
        End If

        ' Restores the colour that the Orange check above tests; this line runs whether or not the
        ' write was attempted.
        btnUpdateTest.BackColor = Color.White

    End Sub
    '----------------------------------------------------------------------
    Private Sub UpdateControlBusesRegister()
        Dim WriteStatus As Integer = 0
        Dim RegisterAddress As Integer
        Dim SelectedItem As ListViewItem
        Dim DataString As String
        ' The list index of the selected row decides which register pair is written; the caller
        ' has already checked that a non-blank row is selected.
        Dim index As Integer = lvwControlBuses.SelectedItems(0).Index
        Dim bitCounter As Integer

        picWrite.Image = Nothing
        SelectedItem = lvwControlBuses.SelectedItems(0)

        ' Rows below 17 belong to analog_test_ctrl_a and _b, which are written together at
        ' ANALOG_TEST_CTRL_A. Rows from 18 on belong to _c and _d, written at ANALOG_TEST_CTRL_C.
        If index < 17 Then
            RegisterAddress = Rocky.ANALOG_TEST_CTRL_A.Address
            DataString = ""

            ' Joining slots 0 to 7 puts bit 7 first. With reset values, ControlA gives "00000011",
            ' which Bin2Hex converts before it is stored.
            For bitCounter = 0 To 7
                DataString = DataString & ControlA(bitCounter)
            Next
            ' Register A goes to the higher entry and B to the base address, so A is the high byte
            ' of the pair.
            Device(SelectedDeviceIndex).Buffer(RegisterAddress + 1) = Bin2Hex(DataString)

            DataString = ""

            For bitCounter = 0 To 7
                DataString = DataString & ControlB(bitCounter)
            Next
            ' With reset values, ControlB produces "11000000" here.
            Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Bin2Hex(DataString)

            ' Same Orange busy check as in UpdateATBSingals; if it returns early, both buffer
            ' bytes have already been set.
            If btnUpdateTest.BackColor = Color.Orange Then Exit Sub
            btnUpdateTest.BackColor = Color.Orange

            ' As in UpdateATBSingals, the write and its status icon happen only when PMBusOK
            ' equals 2.
            If Device(SelectedDeviceIndex).LoopNumber(0).PMBusOK = 2 Then
                WriteStatus = pmbWriteRegister(RegisterAddress)
                If WriteStatus = ERROR_SUCCESS Then
                    picWrite.Image = My.Resources.Ok
                Else
                    picWrite.Image = My.Resources.Close
                End If
            End If

            btnUpdateTest.BackColor = Color.White

        Else
            ' Mirrors the A/B branch for analog_test_ctrl_c and _d: C is built into the higher
            ' entry and D into the base entry.
            RegisterAddress = Rocky.ANALOG_TEST_CTRL_C.Address
            DataString = ""

            For bitCounter = 0 To 7
                DataString = DataString & ControlC(bitCounter)
            Next
            ' With reset values, both ControlC and ControlD give "00000000".
            Device(SelectedDeviceIndex).Buffer(RegisterAddress + 1) = Bin2Hex(DataString)

            DataString = ""

            For bitCounter = 0 To 7
                DataString = DataString & ControlD(bitCounter)
            Next
            Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Bin2Hex(DataString)

            If btnUpdateTest.BackColor = Color.Orange Then Exit Sub
            btnUpdateTest.BackColor = Color.Orange

            If Device(SelectedDeviceIndex).LoopNumber(0).PMBusOK = 2 Then
                WriteStatus = pmbWriteRegister(RegisterAddress)
                If WriteStatus = ERROR_SUCCESS Then
                    picWrite.Image = My.Resources.Ok
                Else
                    picWrite.Image = My.Resources.Close
                End If
            End If

            btnUpdateTest.BackColor = Color.White
        End If
    End Sub
    '----------------------------------------------------------------------
    Private ATBSignals(,) As String = {{"AFE Loop 0", "0100", "V900_REF", "AGND", "-", "-"}, {"AFE Loop 0", "0300", "IN10U_INTR<1>", "IN20U_INTR", "-", "-"}, {"AFE Loop 0", "0500", "AGND", "AGND", "-", "-"}, {"AFE Loop 0", "0700", "VDDA18", "AGND", "-", "-"}, _
                                       {"AFE Loop 0", "0101", "buffered_v900_2", "buffered_v900", "-", "-"}, {"AFE Loop 0", "0301", "V900_REF", "VOUT", "-", "-"}, {"AFE Loop 0", "0501", "IN80U_VINP", "IN00U_VINM", "-", "-"}, {"AFE Loop 0", "0701", "AGND", "VDDA18", "-", "-"}, _
                                       {"AFE Loop 0", "0102", "OUT", "vcm_ref", "-", "-"}, {"AFE Loop 0", "0302", "Buffered_v900", "V900_ref", "-", "-"}, {"AFE Loop 0", "0502", "ISINK_OSP", "ISINK_OSM", "-", "-"}, {"AFE Loop 0", "0702", "vcm_input_fb", "vcm_refx", "-", "-"}, _
                                       {"AFE Loop 0", "0103", "VDDA18", "AGND", "-", "-"}, {"AFE Loop 0", "0303", "ovp_vth_p", "ovp_vth_m", "-", "-"}, {"AFE Loop 0", "0503", "uvp_vth_p", "uvp_vth_m", "-", "-"}, {"AFE Loop 0", "0703", "AGND", "AGND", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"AFE Loop 1", "0104", "V900_REF", "AGND", "-", "-"}, {"AFE Loop 1", "0304", "IN10U_INTR<1>", "IN20U_INTR", "-", "-"}, {"AFE Loop 1", "0504", "AGND", "AGND", "-", "-"}, {"AFE Loop 1", "0704", "VDDA18", "AGND", "-", "-"}, _
                                       {"AFE Loop 1", "0105", "buffered_v900_2", "buffered_v900", "-", "-"}, {"AFE Loop 1", "0305", "V900_REF", "VOUT", "-", "-"}, {"AFE Loop 1", "0505", "IN80U_VINP", "IN00U_VINM", "-", "-"}, {"AFE Loop 1", "0705", "AGND", "VDDA18", "-", "-"}, _
                                       {"AFE Loop 1", "0106", "OUT", "vcm_ref", "-", "-"}, {"AFE Loop 1", "0306", "Buffered_v900", "V900_ref", "-", "-"}, {"AFE Loop 1", "0506", "ISINK_OSP", "ISINK_OSM", "-", "-"}, {"AFE Loop 1", "0706", "vcm_input_fb", "vcm_refx", "-", "-"}, _
                                       {"AFE Loop 1", "0107", "VDDA18", "AGND", "-", "-"}, {"AFE Loop 1", "0307", "ovp_vth_p", "ovp_vth_m", "-", "-"}, {"AFE Loop 1", "0507", "uvp_vth_p", "uvp_vth_m", "-", "-"}, {"AFE Loop 1", "0707", "AGND", "AGND", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"AFE Loop 2", "0108", "V900_REF", "AGND", "-", "-"}, {"AFE Loop 2", "0308", "IN10U_INTR<1>", "IN20U_INTR", "-", "-"}, {"AFE Loop 2", "0508", "AGND", "AGND", "-", "-"}, {"AFE Loop 2", "0708", "VDDA18", "AGND", "-", "-"}, _
                                       {"AFE Loop 2", "0109", "buffered_v900_2", "buffered_v900", "-", "-"}, {"AFE Loop 2", "0309", "V900_REF", "VOUT", "-", "-"}, {"AFE Loop 2", "0509", "IN80U_VINP", "IN00U_VINM", "-", "-"}, {"AFE Loop 2", "0709", "AGND", "VDDA18", "-", "-"}, _
                                       {"AFE Loop 2", "010A", "OUT", "vcm_ref", "-", "-"}, {"AFE Loop 2", "030A", "Buffered_v900", "V900_ref", "-", "-"}, {"AFE Loop 2", "050A", "ISINK_OSP", "ISINK_OSM", "-", "-"}, {"AFE Loop 2", "070A", "vcm_input_fb", "vcm_refx", "-", "-"}, _
                                       {"AFE Loop 2", "010B", "VDDA18", "AGND", "-", "-"}, {"AFE Loop 2", "030B", "ovp_vth_p", "ovp_vth_m", "-", "-"}, {"AFE Loop 2", "050B", "uvp_vth_p", "uvp_vth_m", "-", "-"}, {"AFE Loop 2", "070B", "AGND", "AGND", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"AFE Loop 3", "010C", "V900_REF", "AGND", "-", "-"}, {"AFE Loop 3", "030C", "IN10U_INTR<1>", "IN20U_INTR", "-", "-"}, {"AFE Loop 3", "050C", "AGND", "AGND", "-", "-"}, {"AFE Loop 3", "070C", "VDDA18", "AGND", "-", "-"}, _
                                       {"AFE Loop 3", "010D", "buffered_v900_2", "buffered_v900", "-", "-"}, {"AFE Loop 3", "030D", "V900_REF", "VOUT", "-", "-"}, {"AFE Loop 3", "050D", "IN80U_VINP", "IN00U_VINM", "-", "-"}, {"AFE Loop 3", "070D", "AGND", "VDDA18", "-", "-"}, _
                                       {"AFE Loop 3", "010E", "OUT", "vcm_ref", "-", "-"}, {"AFE Loop 3", "030E", "Buffered_v900", "V900_ref", "-", "-"}, {"AFE Loop 3", "050E", "ISINK_OSP", "ISINK_OSM", "-", "-"}, {"AFE Loop 3", "070E", "vcm_input_fb", "vcm_refx", "-", "-"}, _
                                       {"AFE Loop 3", "010F", "VDDA18", "AGND", "-", "-"}, {"AFE Loop 3", "030F", "ovp_vth_p", "ovp_vth_m", "-", "-"}, {"AFE Loop 3", "050F", "uvp_vth_p", "uvp_vth_m", "-", "-"}, {"AFE Loop 3", "070F", "AGND", "AGND", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"Oscillator", "0110", "-", "-", "-", "-"}, {"Oscillator", "0310", "-", "-", "-", "-"}, {"Oscillator", "0510", "-", "-", "-", "-"}, {"Oscillator", "0710", "-", "-", "-", "-"}, _
                                       {"Oscillator", "0111", "-", "-", "-", "-"}, {"Oscillator", "0311", "-", "-", "-", "-"}, {"Oscillator", "0511", "-", "-", "-", "-"}, {"Oscillator", "0711", "-", "-", "-", "-"}, _
                                       {"Oscillator", "0112", "IN25U_EXTR1", "-", "-", "-"}, {"Oscillator", "0312", "IN25U_EXTR1", "-", "-", "-"}, {"Oscillator", "0512", "IN25U_EXTR1", "-", "-", "-"}, {"Oscillator", "0712", "VCM_BUFF", "-", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"BIAS CENTRAL LOOP2", "0113", "-", "AGND", "-", "-"}, {"BIAS CENTRAL LOOP2", "0313", "v750_flt", "AGND", "-", "-"}, {"BIAS CENTRAL LOOP2", "0513", "AGND", "v1250_flt", "-", "-"}, {"BIAS CENTRAL LOOP2", "0713", "VDDA18", "-", "-", "-"}, _
                                       {"BIAS CENTRAL LOOP1", "0114", "-", "AGND", "-", "-"}, {"BIAS CENTRAL LOOP1", "0314", "v750_flt", "AGND", "-", "-"}, {"BIAS CENTRAL LOOP1", "0514", "AGND", "v1250_flt", "-", "-"}, {"BIAS CENTRAL LOOP1", "0714", "VDDA18", "-", "-", "-"}, _
                                       {"BIAS CENTRAL LOOP0", "0115", "-", "AGND", "-", "-"}, {"BIAS CENTRAL LOOP0", "0315", "v750_flt", "AGND", "-", "-"}, {"BIAS CENTRAL LOOP0", "0515", "AGND", "v1250_flt", "-", "-"}, {"BIAS CENTRAL LOOP0", "0715", "VDDA18", "-", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"HSADC LOOPS 0/1", "0116", "V1250", "AGND", "-", "-"}, {"HSADC LOOPS 0/1", "0316", "V1150", "AGND", "-", "-"}, {"HSADC LOOPS 0/1", "0516", "V900", "AGND", "-", "-"}, {"HSADC LOOPS 0/1", "0716", "V650", "AGND", "-", "-"}, _
                                       {"HSADC LOOPS 0/1", "0117", "V18A", "AGND", "-", "-"}, {"HSADC LOOPS 0/1", "0317", "VREF_RAMP", "AGND", "-", "-"}, {"HSADC LOOPS 0/1", "0517", "vin1_th", "AGND", "-", "-"}, {"HSADC LOOPS 0/1", "0717", "vin2_th", "AGND", "-", "-"}, _
                                       {"HSADC LOOPS 0/1", "0118", "vref_ramp", "AGND", "-", "-"}, {"HSADC LOOPS 0/1", "0318", "vref_ramp_slave", "AGND", "-", "-"}, {"HSADC LOOPS 0/1", "0518", "V18A", "AGND", "-", "-"}, {"HSADC LOOPS 0/1", "0718", "I20U", "AGND", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"HSADC LOOPS 2/3", "0119", "V1250", "AGND", "-", "-"}, {"HSADC LOOPS 2/3", "0319", "V1150", "AGND", "-", "-"}, {"HSADC LOOPS 2/3", "0519", "V900", "AGND", "-", "-"}, {"HSADC LOOPS 2/3", "0719", "V650", "AGND", "-", "-"}, _
                                       {"HSADC LOOPS 2/3", "011A", "V18A", "AGND", "-", "-"}, {"HSADC LOOPS 2/3", "031A", "VREF_RAMP", "AGND", "-", "-"}, {"HSADC LOOPS 2/3", "051A", "vin1_th", "AGND", "-", "-"}, {"HSADC LOOPS 2/3", "071A", "vin2_th", "AGND", "-", "-"}, _
                                       {"HSADC LOOPS 2/3", "011B", "vref_ramp", "AGND", "-", "-"}, {"HSADC LOOPS 2/3", "031B", "vref_ramp_slave", "AGND", "-", "-"}, {"HSADC LOOPS 2/3", "051B", "V18A", "AGND", "-", "-"}, {"HSADC LOOPS 2/3", "071B", "I20U", "AGND", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"LSADC_CAL", "011C", "AGND", "VBG", "", ""}, {"LSADC_CAL", "031C", "AGND", "IN_10U<2>", "", ""}, {"LSADC_CAL", "051C", "AGND", "vout", "", ""}, {"LSADC_CAL", "071C", "AGND", "VFS", "", ""}, _
                                       {"", "", "", "", "", ""}, _
                                       {"LDO", "011D", "VDDA18", "AGND", "-", "-"}, {"LDO", "031D", "OUT_BUFF", "-", "-", "-"}, {"LDO", "051D", "OUT_BUFF", "IN_BUFF", "-", "-"}, {"LDO", "071D", "AAF_IN", "-", "-", "-"}, _
                                       {"LDO", "011E", "VIN_LDO_div", "GND_SNS", "-", "-"}, {"LDO", "031E", "VO_LDO_div_pre", "GND_SNS", "-", "-"}, {"LDO", "051E", "-", "CSA_IOUT", "-", "-"}, {"LDO", "071E", "AGND", "VDDA18", "-", "-"}, _
                                       {"LDO", "011F", "-", "-", "VREF_0p5V", "FB_REF_LDO"}, {"LDO", "031F", "-", "-", "0p25_VBOOST", "VDDA5"}, {"LDO", "051F", "-", "-", "SRC_SNSP_KEL", "SRS_SNSM_KEL"}, {"LDO", "071F", "-", "-", "SNK_SNSP_KEL", "SNK_SNSM_KEL"}, _
                                       {"LDO", "0120", "-", "-", "FB_IOS_SRC", "VFB_LDO"}, {"LDO", "0320", "-", "-", "FB_IOS_SNK", "VFB_LDO"}, {"LDO", "0520", "-", "-", "GND_SNS", "VREF_TRACK"}, {"LDO", "0720", "-", "-", "VREF_SRC", "VREF_SNK"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"MUX BUFFER", "0121", "mux2_vin1", "mux1_vin0", "-", "-"}, {"MUX BUFFER", "0321", "mux2_vin2", "mux1_vin1", "-", "-"}, {"MUX BUFFER", "0521", "Vdrv_div", "mux1_vin2", "-", "-"}, {"MUX BUFFER", "0721", "m3to1_vin0", "mux1_vin3", "-", "-"}, _
                                       {"MUX BUFFER", "0122", "mux_out", "AGND", "-", "-"}, {"MUX BUFFER", "0322", "mux_out", "AGND", "-", "-"}, {"MUX BUFFER", "0522", "mux_out", "AGND", "-", "-"}, {"MUX BUFFER", "0722", "mux_out", "AGND", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"INTERNAL ISENSE LOOP 0", "0123", "SW_LS", "PGND_LS", "-", "-"}, {"INTERNAL ISENSE LOOP 0", "0323", "OCP_Out", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 0", "0523", "-", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 0", "0723", "-", "-", "-", "-"}, _
                                       {"INTERNAL ISENSE LOOP 0", "0124", "-", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 0", "0324", "AMP1OutP", "AMP1OutN", "-", "-"}, {"INTERNAL ISENSE LOOP 0", "0524", "CSA_Vout", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 0", "0724", "-", "-", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"INTERNAL ISENSE LOOP 1", "0125", "SW_LS", "PGND_LS", "-", "-"}, {"INTERNAL ISENSE LOOP 1", "0325", "OCP_Out", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 1", "0525", "-", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 1", "0725", "-", "-", "-", "-"}, _
                                       {"INTERNAL ISENSE LOOP 1", "0126", "-", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 1", "0326", "AMP1OutP", "AMP1OutN", "-", "-"}, {"INTERNAL ISENSE LOOP 1", "0526", "CSA_Vout", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 1", "0726", "-", "-", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"INTERNAL ISENSE LOOP 2", "0127", "SW_LS", "PGND_LS", "-", "-"}, {"INTERNAL ISENSE LOOP 2", "0327", "OCP_Out", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 2", "0527", "-", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 2", "0727", "-", "-", "-", "-"}, _
                                       {"INTERNAL ISENSE LOOP 2", "0128", "-", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 2", "0328", "AMP1OutP", "AMP1OutN", "-", "-"}, {"INTERNAL ISENSE LOOP 2", "0528", "CSA_Vout", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 2", "0728", "-", "-", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"INTERNAL ISENSE LOOP 3", "0129", "SW_LS", "PGND_LS", "-", "-"}, {"INTERNAL ISENSE LOOP 3", "0329", "OCP_Out", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 3", "0529", "-", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 3", "0729", "-", "-", "-", "-"}, _
                                       {"INTERNAL ISENSE LOOP 3", "012A", "-", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 3", "032A", "AMP1OutP", "AMP1OutN", "-", "-"}, {"INTERNAL ISENSE LOOP 3", "052A", "CSA_Vout", "-", "-", "-"}, {"INTERNAL ISENSE LOOP 3", "072A", "-", "-", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"POR_EN_CENTRAL", "012B", "-", "-", "V5SB", "DGND"}, {"POR_EN_CENTRAL", "032B", "-", "-", "-", "-"}, {"POR_EN_CENTRAL", "052B", "-", "-", "-", "-"}, {"POR_EN_CENTRAL", "072B", "-", "-", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"POWER STAGE LOOP 0", "012C", "-", "-", "DGND", "-"}, {"POWER STAGE LOOP 0", "032C", "-", "-", "SUB", "-"}, {"POWER STAGE LOOP 0", "052C", "-", "-", "-", "-"}, {"POWER STAGE LOOP 0", "072C", "-", "-", "-", "-"}, _
                                       {"POWER STAGE LOOP 1", "012D", "-", "-", "DGND", "-"}, {"POWER STAGE LOOP 1", "032D", "-", "-", "SUB", "-"}, {"POWER STAGE LOOP 1", "052D", "-", "-", "-", "-"}, {"POWER STAGE LOOP 1", "072D", "-", "-", "-", "-"}, _
                                       {"POWER STAGE LOOP 2", "012E", "-", "-", "DGND", "-"}, {"POWER STAGE LOOP 2", "032E", "-", "-", "SUB", "-"}, {"POWER STAGE LOOP 2", "052E", "-", "-", "-", "-"}, {"POWER STAGE LOOP 2", "072E", "-", "-", "-", "-"}, _
                                       {"POWER STAGE LOOP 3", "012F", "-", "-", "DGND", "-"}, {"POWER STAGE LOOP 3", "032F", "-", "-", "SUB", "-"}, {"POWER STAGE LOOP 3", "052F", "-", "-", "-", "-"}, {"POWER STAGE LOOP 3", "072F", "-", "-", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"EXTERNAL ISENSE", "0130", "-", "-", "IN10U_IR<1>", "IN10U_IR<0>"}, {"EXTERNAL ISENSE", "0330", "-", "-", "tp_ncasc_bs", "AGND"}, {"EXTERNAL ISENSE", "0530", "-", "-", "tp_pcasc_bs", "AGND"}, {"EXTERNAL ISENSE", "0730", "-", "-", "VCS_ADC", "AGND"}, _
                                       {"EXTERNAL ISENSE", "0131", "-", "-", "VPBIAS", "VPCASC_FB"}, {"EXTERNAL ISENSE", "0331", "-", "-", "VPCASC", "VPBIAS_2"}, {"EXTERNAL ISENSE", "0531", "-", "-", "VNCASC", "VNBIAS_2"}, {"EXTERNAL ISENSE", "0731", "-", "-", "VNBIAS", "AGND"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"BIAS CENTRAL LOOP3", "0132", "-", "AGND", "-", "-"}, {"BIAS CENTRAL LOOP3", "0332", "v750_flt", "AGND", "-", "-"}, {"BIAS CENTRAL LOOP3", "0532", "AGND", "v1250_flt", "-", "-"}, {"BIAS CENTRAL LOOP3", "0732", "VDDA18", "-", "-", "-"}, _
                                       {"BIAS CENTRAL", "0133", "-", "AGND", "-", "-"}, {"BIAS CENTRAL", "0333", "v750_flt", "v750_fb", "-", "-"}, {"BIAS CENTRAL", "0533", "AGND", "v1250_flt_0", "-", "-"}, {"BIAS CENTRAL", "0733", "VDDA18", "-", "-", "-"}, _
                                       {"BIAS CENTRAL", "0134", "BGTP1", "BGTP1", "-", "-"}, {"BIAS CENTRAL", "0334", "BGTP2", "BGTP2", "-", "-"}, {"BIAS CENTRAL", "0534", "BGTP3", "BGTP4", "-", "-"}, {"BIAS CENTRAL", "0734", "BGTP5", "AGND", "-", "-"}, _
                                       {"", "", "", "", "", ""}, _
                                       {"TEMPERATURE SENSE", "0135", "VCSP", "VCSM", "-", "-"}, {"TEMPERATURE SENSE", "0335", "VDDA18", "AGND", "-", "-"}, {"TEMPERATURE SENSE", "0535", "inp2", "inm2", "-", "-"}, {"TEMPERATURE SENSE", "0735", "OUT", "AGND_KEL", "-", "-"}, _
                                       {"TEMPERATURE SENSE", "0136", "PNP_kel_locA", "IP_TSENSE_locA", "-", "-"}, {"TEMPERATURE SENSE", "0336", "PNP_kel_locB", "IP_TSENSE_locB", "-", "-"}, {"TEMPERATURE SENSE", "0536", "TSEN_in", "TSEN_BUFF", "-", "-"}, {"TEMPERATURE SENSE", "0736", "TSEN_in_5U", "VREF", "-", "-"}}

    ''' <summary>
    ''' Columns are register bit, Reset value and analog core name. Blank rows at positions 8, 17
    ''' and 26 separate the four registers. The index arithmetic in lvwControlBuses_DoubleClick and
    ''' UpdateControlBusesRegister depends on these exact positions.
    ''' </summary>
    Private CoreBuses(,) As String = {{"analog_test_ctrl_a[7]", "0", ""}, {"analog_test_ctrl_a[6]", "0", ""}, {"analog_test_ctrl_a[5]", "0", "d2a_lsc_fscal_bypass"}, {"analog_test_ctrl_a[4]", "0", "d2a_irs_bg_ref_enb"}, _
                                                    {"analog_test_ctrl_a[3]", "0", ""}, {"analog_test_ctrl_a[2]", "0", "d2a_bct_en_bg_cc"}, {"analog_test_ctrl_a[1]", "1", "d2a_ics_limiten_1"}, {"analog_test_ctrl_a[0]", "1", "d2a_ics_limiten_0"}, _
                                                    {"", "", ""}, _
                                                    {"analog_test_ctrl_b[7]", "1", "d2a_ics_limiten_3"}, {"analog_test_ctrl_b[6]", "1", "d2a_ics_limiten_2"}, {"analog_test_ctrl_b[5]", "0", ""}, {"analog_test_ctrl_b[4]", "0", ""}, _
                                                    {"analog_test_ctrl_b[3]", "0", ""}, {"analog_test_ctrl_b[2]", "0", ""}, {"analog_test_ctrl_b[1]", "0", ""}, {"analog_test_ctrl_b[0]", "0", ""}, _
                                                    {"", "", ""}, _
                                                    {"analog_test_ctrl_c[7]", "0", ""}, {"analog_test_ctrl_c[6]", "0", ""}, {"analog_test_ctrl_c[5]", "0", "d2a_pws_1_test[2]"}, {"analog_test_ctrl_c[4]", "0", "d2a_pws_1_test[1]"}, _
                                                    {"analog_test_ctrl_c[3]", "0", "d2a_pws_1_test[0]"}, {"analog_test_ctrl_c[2]", "0", "d2a_pws_0_test[2]"}, {"analog_test_ctrl_c[1]", "0", "d2a_pws_0_test[1]"}, {"analog_test_ctrl_c[0]", "0", "d2a_pws_0_test[0]"}, _
                                                    {"", "", ""}, _
                                                    {"analog_test_ctrl_d[7]", "0", ""}, {"analog_test_ctrl_d[6]", "0", ""}, {"analog_test_ctrl_d[5]", "0", "d2a_pws_3_test[2]"}, {"analog_test_ctrl_d[4]", "0", "d2a_pws_3_test[1]"}, _
                                                    {"analog_test_ctrl_d[3]", "0", "d2a_pws_3_test[0]"}, {"analog_test_ctrl_d[2]", "0", "d2a_pws_2_test[2]"}, {"analog_test_ctrl_d[1]", "0", "d2a_pws_2_test[1]"}, {"analog_test_ctrl_d[0]", "0", "d2a_pws_2_test[0]"}}

    ''' <summary>
    ''' Each Control array holds one register's bits as "0" or "1" text, with slot 0 being bit 7.
    ''' The initial values match the Reset column of CoreBuses that the list displays, so change the
    ''' two together. ControlA is bits 7..0 = 00000011.
    ''' </summary>
    Private ControlA() As String = {"0", "0", "0", "0", "0", "0", "1", "1"}
    ''' <summary>
    ''' Matches the analog_test_ctrl_b reset values, with bits 7 and 6 set.
    ''' </summary>
    Private ControlB() As String = {"1", "1", "0", "0", "0", "0", "0", "0"}
    ''' <summary>
    ''' Matches analog_test_ctrl_c, whose reset values are all zero; set from rows 18 to 25 and sent
    ''' to the higher entry at ANALOG_TEST_CTRL_C.
    ''' </summary>
    Private ControlC() As String = {"0", "0", "0", "0", "0", "0", "0", "0"}
    ''' <summary>
    ''' Set by double-clicks on rows 27 to 34 and read by the C/D branch of
    ''' UpdateControlBusesRegister into the base buffer entry.
    ''' </summary>
    Private ControlD() As String = {"0", "0", "0", "0", "0", "0", "0", "0"}
End Class
