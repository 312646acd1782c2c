''' <summary>
''' Checks the selected power-stage device's register image against expected values and ranges, then
''' offers to write corrections back over I2C. A Check click turns the chosen switching frequency
''' and output voltage into expected register bytes held in class fields. It then runs at most one
''' check routine, picked from the device mode, the part number and, for the dual-mode families, the
''' device's own SVID_PVID_MODE setting. Each routine is a fixed sequence of helper calls that read
''' a register and, on a mismatch, append an entry with the current and proposed hex values to
''' ManhattanCheckerList, counted by TotalCheckerList. The entries are drawn as numbered rows in
''' lvwChecker, and the two fix buttons map row numbers back to entries to write the proposed
''' values. The frequency and voltage fields must therefore be computed before a routine runs, and
''' the list must be rebuilt after each check.
''' </summary>
Public Class ManhattanSVIDR1Checker
    Dim Mode As String
    ''' <summary>
    ''' Output voltage in volts, copied from nudVout at each check; it feeds the byte split below
    ''' and the 85 percent undervoltage-warning target in CheckIR38263_30A_PMBUS_mode.
    ''' </summary>
    Dim USER_VOUT_VAL As Single
    ''' <summary>
    ''' High and low bytes of the output voltage counted in 1/256 V steps, filled by btnCheck_Click
    ''' and compared exactly with VOUT_HIGH and VOUT_LOW by the PMBus routines. Example: 1.0 V is
    ''' 256 steps, so the high byte is 1 and the low byte 0.
    ''' </summary>
    Dim USER_VOUT_HIGH As Integer
    Dim USER_VOUT_LOW As Integer
    ''' <summary>
    ''' Expected high and low bytes of the switching-frequency word. btnCheck_Click sets both from
    ''' cboFsw before calling any check routine, and each routine compares FREQUENCY_SWITCH_HIGH and
    ''' FREQUENCY_SWITCH_LOW with them, so they must be computed first; as class fields they hold 0
    ''' until the first check.
    ''' </summary>
    Dim USER_FSW_HIGH As Integer
    Dim USER_FSW_LOW As Integer

    ''' <summary>
    ''' Runs one full check: it resets the result count, derives the expected frequency and voltage
    ''' bytes from the form, dispatches to one routine, then redraws lvwChecker from the entries
    ''' that routine appended. A mode or part number that matches no case runs no routine, so the
    ''' list is left empty. The number in column 0 is the 1-based entry index that the fix buttons
    ''' read back.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        Dim USER_FSW As Integer
        Dim coeff As Integer

        Dim vout_offset As Integer


        ' Reset before any routine runs. Each helper writes at
        ' ManhattanCheckerList(TotalCheckerList) and then increments the count, so without this
        ' reset the new findings would land after those of the previous click, and the old rows
        ' would be drawn again.
        TotalCheckerList = 0

        ' The combo box supplies the frequency in kHz as an item such as 607; CInt turns it into
        ' the integer that is encoded below.
        USER_FSW = CInt(cboFsw.SelectedItem)
        ' The frequency word keeps a 5-bit exponent in its top bits and an 11-bit mantissa below
        ' them, the layout CheckSpecialCases decodes. Values up to 1023 fit the mantissa with
        ' exponent 0. Larger values are halved and stored with exponent 1, which stays within the
        ' layout while Fsw \ 2 fits in 11 bits, that is up to 4095.
        If USER_FSW > 1023 Then
            ' Adding 8 sets bit 3 of the high byte, which is word bit 11 and the lowest exponent
            ' bit, giving exponent 1; Fsw \ 512 supplies mantissa bits 10 to 8. Example 1500: 8 +
            ' 2 = 10 gives 0x0A, the low byte becomes 750 Mod 256 = 238 (0xEE), and 0x0AEE decodes
            ' to 750 x 2 = 1500.
            USER_FSW_HIGH = CByte(8 + USER_FSW \ 512)
            ' Integer division drops the .5 of an odd Fsw. Example 1091: 545 Mod 256 = 33 = 0x21,
            ' so the word 0x0A21 reads back as 1090 kHz.
            USER_FSW_LOW = CByte((USER_FSW \ 2) Mod 256)
        Else
            ' With exponent 0 the high byte carries only bits 9 and 8 of the value, so the top
            ' five bits stay zero. Example: 607 gives high byte 2 and low byte 95 (0x5F), the word
            ' 0x025F.
            USER_FSW_HIGH = CByte(USER_FSW \ 256)
            USER_FSW_LOW = CByte(USER_FSW Mod 256)
        End If

        ' nudVout.Value is a Decimal. It is converted to Single once here and reused by the byte
        ' split and by the PMBus undervoltage target.
        USER_VOUT_VAL = Convert.ToSingle(nudVout.Value)

        coeff = -8
        ' Dividing by 2^-8 multiplies by 256, turning volts into a count of 1/256 V steps; storing
        ' the Double in an Integer rounds to the nearest step. Examples: 0.5 V gives 128, split
        ' into high 0 and low 0x80; 1.2 V gives 307.2, stored as 307, split into high 1 and low
        ' 0x33.
        vout_offset = USER_VOUT_VAL / 2 ^ coeff
        ' CByte needs each half in 0 to 255, which holds for step counts from 0 to 65535.
        USER_VOUT_HIGH = CByte(vout_offset \ 256)
        USER_VOUT_LOW = CByte(vout_offset Mod 256)

        'Call a Control subroutine, depending on the DEVICE mode.
        Select Case Device(SelectedDeviceIndex).DeviceMode
            ' SVID-only parts: the part number alone picks the routine, and a part number not
            ' listed here runs nothing.
            Case "SVID"

                Select Case Device(SelectedDeviceIndex).PartNumber
                    Case "IR38165"
                        CheckIR38165_30A_SVID_only()
                    Case "IR38365"
                        CheckIR38365_15A_SVID_mode_only()

                End Select


            Case "PVID"

                ' In PVID mode this routine runs whatever the part number is.
                CheckIR38265_30A_PVID_only()

            Case "SVIDPmbus"

                ' Dual-mode parts are checked in whichever mode the device currently selects.
                ' SVID_PVID_MODE equal to 1 picks the SVID routines below, and any other value
                ' falls through to the PMBus routines. Example: an IR38164 reading 0 goes to
                ' CheckIR38164_30A_PMBUS_mode, which in turn expects that field to stay 0.
                If GetWordRegisterValue(SelectedDeviceIndex, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE) = 1 Then
                    Select Case Device(SelectedDeviceIndex).PartNumber
                        Case "IR38163R1"
                            CheckIR38163_30A_SVID_mode()
                        Case "IR38263R1"
                            ' The IR38263R1 case calls the routine named for IR38363, here and in
                            ' the PMBus branch below.
                            CheckIR38363_15A_SVID_mode()
                        Case "IR38164"
                            CheckIR38164_30A_SVID_mode()
                    End Select
                Else
                    Select Case Device(SelectedDeviceIndex).PartNumber

                        Case "IR38163R1"

                            CheckIR38163_30A_PMBUS_mode()

                        Case "IR38263R1"

                            CheckIR38363_15A_PMBUS_mode()

                        Case "IR38164"

                            CheckIR38164_30A_PMBUS_mode()

                    End Select

                End If

            Case "PVIDPmbus"


                ' The device's SVID_PVID_MODE again picks the routine: 1 means the PVID check and
                ' any other value the PMBus check, with no part-number test.
                If GetWordRegisterValue(SelectedDeviceIndex, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE) = 1 Then

                    CheckIR38263_30A_PVID_mode()

                Else

                    CheckIR38263_30A_PMBUS_mode()
                End If


        End Select

        ' Two colours indexed by row parity give the list its stripes.
        Dim backColors() As Color = {Color.White, Color.LightGray}
        ' Clearing removes the rows of the earlier check together with any X marks set on them, so
        ' marks never carry over to a new result.
        lvwChecker.Items.Clear()
        'display the Check list
        Dim Itm As ListViewItem
        Dim i As Integer
        Dim HexAddress As String
        Dim leftByte As String
        Dim rightByte As String
        ' Rows follow the order in which the routine appended its findings. With TotalCheckerList
        ' at 0 the loop body never runs and the list stays empty.
        For i = 0 To TotalCheckerList - 1
            ' Column 0 holds i + 1. btnFixX_Click and btnFixAll_Click subtract 1 from this text to
            ' find the entry again, so the row order must match the entry order.
            Itm = lvwChecker.Items.Add((i + 1).ToString)
            Itm.SubItems.Add(ManhattanCheckerList(i).Register.Name)
            HexAddress = Hex(ManhattanCheckerList(i).Register.Address)
            ' The bit range is printed most significant bit first, with Offset counted down from
            ' bit 7. Examples: Offset 0 and Length 8 give [7:0]; Offset 1 and Length 1 give [6:6];
            ' Offset 4 and Length 3 give [3:1].
            leftByte = (7 - ManhattanCheckerList(i).Register.Offset).ToString
            rightByte = (8 - ManhattanCheckerList(i).Register.Offset - ManhattanCheckerList(i).Register.Length).ToString
            ' The address column reads as x, the hex address and the bit range, for example
            ' xD2[7:0] for a full-byte field at address 0xD2.
            Itm.SubItems.Add("x" + HexAddress + "[" + leftByte + ":" + rightByte + "]")
            Itm.SubItems.Add(ManhattanCheckerList(i).ValueHex.ToString)
            Itm.SubItems.Add(ManhattanCheckerList(i).NewValueHex.ToString)
            Itm.SubItems.Add(ManhattanCheckerList(i).Explained)
            ' Column 6 doubles as the row marker: lvwChecker_click toggles it between empty and X,
            ' btnFixX_Click writes the rows marked X, and btnFixAll_Click skips the rows marked W.
            ' The checks in this class set Warning to an empty string, so each row starts
            ' unmarked.
            Itm.SubItems.Add(ManhattanCheckerList(i).Warning)

            ' i Mod 2 is only ever 0 or 1, so even rows are white and odd rows light gray.
            Itm.SubItems(0).BackColor = backColors((i Mod 2))
        Next i
        lblNote.Visible = True
    End Sub


    ''' <summary>
    ''' Further checks built on the same helpers: a part-specific errata bit, a range test on the
    ''' decoded switching frequency, and fixed values for the SVID alert and slew settings. Its
    ''' findings go into the same ManhattanCheckerList as those of the per-part routines.
    ''' </summary>
    Private Sub CheckSpecialCases()

        ' Only the IR38263R1 and IR38265R1 part numbers get the PVID_IGNORE_VBOOT check.
        If Device(SelectedDeviceIndex).PartNumber = "IR38263R1" Or Device(SelectedDeviceIndex).PartNumber = "IR38265R1" Then
            CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_IGNORE_VBOOT, 0,
                           "This register should be fixed to 0 to avoid Errata issue. (PG at start-up)")

        End If

        ' Joins the high and low frequency bytes as eight binary digits each, high byte first,
        ' giving the 16-character word that the next line splits.
        Dim temp As String = Int2Bin(GetRegisterValue(SelectedDeviceIndex, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH), 8) & Int2Bin(GetRegisterValue(SelectedDeviceIndex, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_LOW), 8)
        ' The first five characters are the exponent and the other eleven the mantissa, so the
        ' frequency is mantissa x 2^exponent. Examples: 0x025F gives exponent 0 and 607; 0x0A21
        ' gives exponent 1 and mantissa 545, so 1090.
        Dim FREQUENCY_SWITCH As Integer = Bin2Int(temp.Substring(5), False) * 2 ^ Bin2Int(temp.Substring(0, 5), False)

        If Device(SelectedDeviceIndex).PartNumber = "IR38164" Then
            ' For IR38164 the accepted window is 500 to 1500 inclusive.
            If FREQUENCY_SWITCH > 1500 Or FREQUENCY_SWITCH < 500 Then
                ' Both calls below compare the same high byte, once with 3 and once with 32. That
                ' byte cannot equal both, so at least one row is added whenever the decoded
                ' frequency is out of range.
                CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, 3,
                            "The valid range for frequency switch is 150kHz to 1.5MHz.")
                CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, 32,
                            "The valid range for frequency switch is 150kHz to 1.5MHz.")
            End If
        Else
            ' Other parts accept 150 to 1500 inclusive. Example: the word 0x0064 decodes to 100
            ' and fails the lower bound, while 607 passes and adds nothing.
            If FREQUENCY_SWITCH > 1500 Or FREQUENCY_SWITCH < 150 Then
                CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, 3,
                            "The valid range for frequency switch is 150kHz to 1.5MHz.")
                CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, 32,
                            "The valid range for frequency switch is 150kHz to 1.5MHz.")
            End If

        End If


        ' From here on the checks apply to any part that reaches this routine, in any mode; each
        ' compares one SVID control field with a fixed value.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_IN_DECAY, 1,
                           "Intel specs for VR12.5 (Rev 1.5), IMPV8 (Rev 1.2), VR13 & VR13HC (Rev 1.3) show that we need to assert alert after Vout has reached its target for a decay command when the voltage is not 0V.")
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_ON_0V, 0,
                   "Intel specs for VR12.5 (Rev 1.5), IMPV8 (Rev 1.2), VR13 & VR13HC (Rev 1.3) state that we should not assert alert after a VID to 0V.")
        ' Exact 0: a device with the auto-alert bit set to 1 is listed with 00 proposed.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_AUTO_ALERT, 0,
                           "If set to 1 alert will assert every 384us.")
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_DISABLE_PS_IN_DVID, 1,
                   "Intel specs for VR12.5 (Rev 1.5), IMPV8 (Rev 1.2), VR13 & VR13HC (Rev 1.3) state that we need to reject during a DVID")
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_LOCK_VID, 0,
                           "If set to 1, the VID code and PS will be locked.")
        ' Fast slew-rate codes from 0 to 8 pass. Any other code is listed with the midpoint, 4, as
        ' its proposal.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_FAST, 0, 8,
                           "Max slew rate supported by the Intel SVID 1.7 Spec protocol is 50mV/us")

    End Sub

    ''' <summary>
    ''' Expected setup of the IR38163 family in SVID mode: fault and warning limits, the frequency
    ''' bytes derived from the form, identification bytes that must read zero, and the SVID alert,
    ''' power-state, slew, boot and maximum-voltage fields, with SVID_PVID_MODE fixed at 1.
    ''' Output-voltage bytes are not compared here. Findings appear in call order, and because
    ''' IOUT_CAL_OFFSET_HIGH is compared with F0 twice, a wrong value there produces two rows.
    ''' </summary>
    Private Sub CheckIR38163_30A_SVID_mode()
        '0x28
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OCP_CLEAR_CYCLES, 0, 6,
                "Default Value (0x06, Bits, [2;0])")

        '0x42
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_HIGH, 0,
                 "Coerce to 00, high byte reserved.")

        ' Inclusive window 0 to 150: a reading of 0x96 (150) passes, while 0x97 is listed with 4B,
        ' the midpoint 75, proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_LOW, 0, 150,
                "Default Value 0x7D (125 degC)")

        '0x43
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_HIGH, 0,
                 "Coerce to 00, high byte reserved.")

        ' Checked on its own, independent of the fault limit, with the same window; a reading of
        ' 200 (0xC8) is listed with 4B proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_LOW, 0, 150,
                "Default Value 0x64 (100 DegC)")

        '0x48
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Needed for 0.25A LSB")

        '0x49 0x4A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x4B 0x4C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x59
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        ' Accepts 0 to 0x30 (48). A reading out of range gets the midpoint, 24 (0x18), as its
        ' proposal.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_LOW, 0, &H30,
                "Valid Range 0.0 - 24.0V in 0.5V steps, Default Value 7.5V, 0x0F.")

        '0xD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM, 1,
                "Default Value (1, CCM) , Reg 20 bit 7  ")

        '0xD2
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, USER_FSW_HIGH,
                "Default Value 0x03 (978kHz)")

        '0xD3
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_LOW, USER_FSW_LOW,
                "Default Value 0xD2 (978kHz)")

        '0xD4
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Default Value 0xF0.   LSB 0.25")

        '0xD6
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' Readings 0 to 10 pass; 11 or more are listed with 05 proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_LOW, 0, 10,
                "Default 0x00 (0mS delay)")

        '0x99
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE0, 82,
                "The mfr id for the chip the default is I in ascii.")

        '0x9A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE1, 73,
                "The mfr id for the chip the default is R in ascii.")

        '0x9B
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE0, 0,
                "Default 0x00 .If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE1, 0,
                "Default 0x00. If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE0, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0x9F
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE1, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XA0
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.POLE_FALLING, &H40,
                "Default 0x40 (bits [6:0] , VID DAC2 filter pole for DVID down )")

        '0XDB
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_DELAY, 0, 63,
                "Default 0x00,(Zero delay, Sets delay from DAC2 reaching target to alert assertion. resolution is 666.7ns, range is 42 us)")

        '0XDC 
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_IN_DECAY, 1,
                "Default 0x01, (Bit  [3] , (SVID alert is set to trigger during SVID decay)")
        ' The alert fields around here are exact-value checks, so any reading other than the given
        ' value becomes a row, not only one outside a range.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_ON_0V, 0,
                "Default 0x00, (Bit  [2] , (SVID alert will be issued when Vout reaches 0V)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_AUTO_ALERT, 0,
                "Default Value (0x00, Bit [4],  default is disabled, alert will not automatically assert every 384us)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_DISABLE_PS_IN_DVID, 1,
                "Default Value (0x01, Bit [5],  default rejects PS command during a DVID)")

        '0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ICC_MAX, 0, &H2D,
                "Default 0x28  (default is 40A, Sets the max Icc value in 1A resolution, Restricting Range to 0 -50A)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE, 1,
                "Default 0x01, (Bit [6] ,Selects SVID or PVID mode depending on svid_pvid_sel, set to SVID)")


        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PS_OVERRIDE, 1,
                "Default 0x01, (Bit  [6] , Forces the power state to be PS0 by default )")

        'COLD 0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PS_OVERRIDE_VAL, 0,
                "Default 0x0, (3-bit hex, [7:5] ,   SVID mode: Manually force the Power State, default at PS0.)")


        'L_SIDE:0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_FAST, 0, 8,
                "Default 0x00, (Bits  [3:0] , (Default value is 10mV/us for the  fast slew rate. Max range allowed for SVID .17 spec protocol is 50mV/us)")
        'L_SIDE:0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_SLOW, 0, 3,
                "Default 0x01, (Bits[4:5] , (Default is 1/4)")

        'L_SIDE:0XD7
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VBOOT, 0, &H76,
                "Default 0x76  (This is 1.0V, Values in VID resolution, This register can also be used in PVID mode)")

        'L_SIDE:0XDA
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VOUT_MAX, 0, &HFB,
                "Default 0xFB  (Sets the max Vout value in SVID, default corresponds to 1.5V)")

        '0X3A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        ' Inclusive 0 to 127: a reading of 0x80 is listed with 3F, the midpoint 63, proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_LOW, 0, 127,
                "Default 0x00.  Range: 0 to 127mS. Default Value (0mS delay)")

        '0X39
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' The lower bound is 1, so a reading of 0 fails here. The proposal is (1 + 127) \ 2 = 64,
        ' shown as 40.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_LOW, 1, 127,
                "Default 0x01 . Range: 0 to 127mS options, Default Value (1mS )")

        '0X29
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        ' The window starts at 0, so a zero turn-on delay passes, unlike the rise time checked
        ' next.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_LOW, 0, 127,
                "Default 0x00 (0mS delay), Range: 0 to 127mS ")

        ' 0X5E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' As with TOFF_FALL_LOW, the minimum of 1 rejects a zero rise time and proposes 40.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_LOW, 1, 127,
                "Default 0x01 (1mS), Range: 0 to 127mS ")

        '0X5D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_HIGH, 0,
                "Default 0x00 (0mS ), Range: 0 to 127mS ")
        ' Zero passes here; 0x80 and above are listed with 3F proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_LOW, 0, 127,
                "0 to 127mS options, Default Value 0x00 (Feature is disabled)")


        '0X55
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_HIGH, &HF8,
                "Coerce to F8")
        ' Accepts 0 to 64; a reading of 0x41 (65) is listed with 20, the midpoint 32, proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (7.0 V) 0x0E.")

        '0X35
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_HIGH, &HF8,
                "Coerce to F8")
        ' Checked with the same 0 to 64 window as VIN_OFF_LOW.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (8.0V) 0x10.")

        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OV_FAULT_LIMIT_HIGH, &HF0,
                "Coerce to F0")

        ' Exact comparison with E8: any other high byte becomes a row, with no tolerance.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_SCALE_LOOP_HIGH, &HE8, "Coerce to E8")

    End Sub

    ''' <summary>
    ''' PMBus-mode counterpart of the IR38163 SVID check. It keeps the limit, frequency and
    ''' identification checks, but requires SVID_PVID_MODE to read 0, keeps only the auto-alert bit
    ''' among the SVID alert settings, and compares the output-voltage bytes with the value entered
    ''' in nudVout. btnCheck_Click reaches it for IR38163R1 when the device's SVID_PVID_MODE is not
    ''' 1.
    ''' </summary>
    Private Sub CheckIR38163_30A_PMBUS_mode()

        '0x28
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OCP_CLEAR_CYCLES, 0, 6,
                "Default Value (0x06, Bits, [2;0])")

        '0x42
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_HIGH, 0,
                 "Coerce to 00, high byte reserved.")

        ' Same 0 to 150 window as in SVID mode: a reading of 0xFF is listed with 4B proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_LOW, 0, 150,
                "Default Value 0x7D (125 degC)")

        '0x43
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_HIGH, 0,
                 "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_LOW, 0, 150,
                "Default Value 0x64 (100 DegC)")

        '0x48
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Needed for 0.25A LSB")

        '0x49 0x4A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x4B 0x4C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x59
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        ' A reading of 0x31 (49) is one past the bound and is listed with 18 proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_LOW, 0, &H30,
                "Valid Range 0.0 - 24.0V in 0.5V steps, Default Value 7.5V, 0x0F.")

        '0xD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM, 1,
                "Default Value (1, CCM) , Reg 20 bit 7  ")

        '0xD2
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, USER_FSW_HIGH,
                "Default Value 0x03 (978kHz)")

        '0xD3
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_LOW, USER_FSW_LOW,
                "Default Value 0xD2 (978kHz)")

        '0xD4
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Default Value 0xF0.   LSB 0.25")

        '0xD6
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' A reading of 0x0B fails the 0 to 10 window, and 05 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_LOW, 0, 10,
                "Default 0x00 (0mS delay)")

        '0x99
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE0, 82,
                "The mfr id for the chip the default is I in ascii.")

        '0x9A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE1, 73,
                "The mfr id for the chip the default is R in ascii.")

        '0x9B
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE0, 0,
                "Default 0x00 .If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE1, 0,
                "Default 0x00. If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE0, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0x9F
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE1, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XA0
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.POLE_FALLING, &H40,
                "Default 0x40 (bits [6:0] , VID DAC2 filter pole for DVID down )")

        ' Compared with 0 even though PMBus mode is active, so a 1 left over from SVID use shows
        ' up as a row.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_AUTO_ALERT, 0,
                " Leave at 0 just in case .  Feature  should only be active in SVID mode")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE, 0,
         "In PMBUS mode needs to be 0x00 for mode to be activated ( Default 38163 is in SVID mode hence 0x01 at Bit [6] )")


        '0X3A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_LOW, 0, 127,
                "Default 0x00.  Range: 0 to 127mS. Default Value (0mS delay)")

        '0X39
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' Zero fails because the minimum is 1; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_LOW, 1, 127,
                "Default 0x01 . Range: 0 to 127mS options, Default Value (1mS )")

        '0X29
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_LOW, 0, 127,
                "Default 0x00 (0mS delay), Range: 0 to 127mS ")

        ' 0X5E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_LOW, 1, 127,
                "Default 0x01 (1mS), Range: 0 to 127mS ")

        '0X5D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_HIGH, 0,
                "Default 0x00 (0mS ), Range: 0 to 127mS ")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_LOW, 0, 127,
                "0 to 127mS options, Default Value 0x00 (Feature is disabled)")

        '0X55
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_HIGH, &HF8,
                "Coerce to F8")
        ' Accepts 0 to 64 and proposes 20 on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (7.0 V) 0x0E.")

        '0X35
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_HIGH, &HF8,
                "Coerce to F8")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (8.0V) 0x10.")

        ' Exact F0; no range is allowed for this high byte.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OV_FAULT_LIMIT_HIGH, &HF0,
                "Coerce to F0")

        ' Exact comparison with the high byte computed in btnCheck_Click. With 0.5 V entered the
        ' expected bytes are 00 and 80, so a device at 1.0 V (01 and 00) produces two rows,
        ' proposing 00 and 80.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_HIGH, USER_VOUT_HIGH,
                "Default Value 0x01 ")

        ' Low byte of the same 1/256 V count. A voltage that is not a whole number of steps is
        ' compared against the rounded step from btnCheck_Click.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_LOW, USER_VOUT_LOW,
                "Default Value  0x00(1.0V)")

        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_SCALE_LOOP_HIGH, &HE8,
                "Coerce to E8")

    End Sub

    ''' <summary>
    ''' IR38263 family in PVID mode, run for PVIDPmbus devices whose SVID_PVID_MODE reads 1. Besides
    ''' the shared limit, frequency and identification checks, it requires PVID_IGNORE_VBOOT to be 0
    ''' and PVID_VRDY_CONTROL, VBOOT_PVID_DELAY_SEL and SVID_PVID_MODE to be 1. It also requires a
    ''' fast slew code of exactly 0 and a slow code from 0 to 3, and replaces a zero SVID_VBOOT.
    ''' </summary>
    Private Sub CheckIR38263_30A_PVID_mode()
        '0x28
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OCP_CLEAR_CYCLES, 0, 6,
                "Default Value (0x06, Bits, [2;0])")

        '0x42
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        ' Inclusive 0 to 150; a reading of 0xA0 is listed with 4B proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_LOW, 0, 150,
                "Default Value 0x7D (125 degC)")

        '0x43
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_LOW, 0, 150,
                "Default Value 0x64 (100 DegC)")

        '0x48
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Needed for 0.25A LSB")

        '0x49 0x4A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x4B 0x4C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x59
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        ' A reading above 0x30 is listed with 18 proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_LOW, 0, &H30,
                "Valid Range 0.0 - 24.0V in 0.5V steps, Default Value 7.5V, 0x0F.")

        '0xD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM, 1,
                "Default Value (1, CCM) , Reg 20 bit 7 ")

        '0xD2
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, USER_FSW_HIGH,
                "Default Value 0x03 (978kHz)")

        '0xD3
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_LOW, USER_FSW_LOW,
                "Default Value 0xD2 (978kHz)")

        '0xD4
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Default Value 0xF0.   LSB 0.25")

        '0xD6
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' Readings 0 to 10 pass; 05 is proposed otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_LOW, 0, 10,
                "Default 0x00 (0mS delay)")

        '0x99
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE0, 82,
                "The mfr id for the chip the default is I in ascii.")

        '0x9A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE1, 73,
                "The mfr id for the chip the default is R in ascii.")

        '0x9B
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE0, 0,
                "If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE1, 0,
                "If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE2, 0,
                "If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE0, 0,
                "If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0x9F
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE1, 0,
                "If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XA0
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE2, 0,
                "If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.POLE_FALLING, &H40,
                "Default 0x40 (bits [6:0] , VID DAC2 filter pole for DVID down )")


        ' Exact 0: a device reading 1 is listed with 00 proposed.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_IGNORE_VBOOT, 0, "Fix at 0, for PG errata. Default 0x0, (Bit  [7] , (Default value allows initial ramp up to the svid_vboot value instead of the PVID register value)")

        ' Exact 1: a device reading 0 is listed with 01 proposed.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_VRDY_CONTROL, 1, "Fix at 1 for PG Errata. Default 0x01, (Bit  [6] , (Default value sets VRDY to assert when Vout reaches PVID value)")

        ' Exact 0 even in PVID mode, so an auto-alert bit left at 1 becomes a row.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_AUTO_ALERT, 0, " Leave at 0 just in case .  Feature  should only be active in SVID mode")

        ' Value 1 is the one that sent btnCheck_Click to this routine for PVIDPmbus devices.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE, 1, "In PVID mode, needs to be 1, for mode to be enabled. Default 0x01, (Bit [6] , (Selects PVID mode  when svid_pvid_sel is set to 1)")

        ' Exact value 0 here, whereas the SVID routines accept any fast slew code from 0 to 8; a
        ' device at 4 gets a row proposing 00.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_FAST, 0,
                "Default 0x00, (Bits  [3:0] , (Default value is 10mV/us for the  fast slew rate. Max range allowed for SVID .17 spec protocol is 50mV/us)")
        'L_SIDE:0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_SLOW, 0, 3,
                "Default 0x03, (Bits[4:5] , (Default is 1/16)")

        ' Flags only a boot value of zero and proposes 76; any nonzero reading passes without a
        ' row.
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VBOOT, 0, &H76,
                "Default 0x6F,(Default sets svid_vboot = 0.8V, needed to bypass a PVID issue)")

        '0X3A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_LOW, 0, 127,
                "0 to 127mS options, Default Value (0mS delay)")

        '0X39
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_HIGH, 0,
                "Coerce to 00")
        ' The minimum of 1 makes a zero fall time fail; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_LOW, 1, 127,
                "0 to 127mS options, Default Value 0x02 (2mS delay)")

        '0X29
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_LOW, 0, 127,
                "Default 0x00 (0mS delay), Range: 0 to 127mS ")

        ' 0X5E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_LOW, 1, 127,
                "Default 0x01 (1mS), Range: 0 to 127mS ")

        '0X5D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_HIGH, 0,
                "Default 0x00 (0mS ), Range: 0 to 127mS ")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_LOW, 0, 127,
                "0 to 127mS options, Default Value 0x00 (Feature is disabled)")

        ' Exact 1: a reading of 0 is listed with 01 proposed.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VBOOT_PVID_DELAY_SEL, 1,
                    "Fix value due to Errata PG issue. Default 0x01, (bit  [7] , (Default has a 0 delay, from when Vout reaches Vboot to when PVID ramp starts)")

        '0X55
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_HIGH, &HF8,
                "Coerce to F8")
        ' Accepts 0 to 64 and proposes 20 on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (7.0 V) 0x0E.")

        '0X35
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_HIGH, &HF8,
                "Coerce to F8")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (8.0V) 0x10.")

        ' Exact F0 for the high byte.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OV_FAULT_LIMIT_HIGH, &HF0,
                "Coerce to F0")

        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_SCALE_LOOP_HIGH, &HE8,
                "Coerce to E8")

    End Sub

    ''' <summary>
    ''' IR38263 family in PMBus mode, run for PVIDPmbus devices whose mode field is not 1. It
    ''' requires SVID_PVID_MODE to be 0 and compares the VOUT bytes with the entered voltage. Unlike
    ''' the other PMBus routines, it also checks an undervoltage-warning threshold derived from that
    ''' voltage. PVID_IGNORE_VBOOT, PVID_VRDY_CONTROL and VBOOT_PVID_DELAY_SEL keep the same fixed
    ''' values as in the PVID routine.
    ''' </summary>
    Private Sub CheckIR38263_30A_PMBUS_mode()

        '0x28
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OCP_CLEAR_CYCLES, 0, 6,
                "Default Value (0x06, Bits, [2;0])")

        '0x42
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_HIGH, 0,
                 "Coerce to 00, high byte reserved.")

        ' Inclusive 0 to 150 with 4B proposed on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_LOW, 0, 150,
                "Default Value 0x7D (125 degC)")

        '0x43
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_HIGH, 0,
                 "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_LOW, 0, 150,
                "Default Value 0x64 (100 DegC)")

        '0x48
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Needed for 0.25A LSB")

        '0x49 0x4A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x4B 0x4C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x59
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        ' Accepts 0 to 0x30 and proposes 18 otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_LOW, 0, &H30,
                "Valid Range 0.0 - 24.0V in 0.5V steps, Default Value 7.5V, 0x0F.")

        '0x5e
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_UV_WARN_LIMIT_HIGH, CInt((0.85 * USER_VOUT_VAL / 0.00390625) \ 256),
                "Default Value 0x00  (0.75V)")

        ' The expected warning level is 85 percent of the entered voltage in 1/256 V steps, since
        ' 0.00390625 is 1/256. At 1.0 V that is 217.6 steps: the integer division above first
        ' rounds its operand to 218, giving high byte 0, and CInt here rounds to 218, giving low
        ' byte 0xDA. At 1.2 V, 261.12 rounds to 261, giving high 1 and low 5.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_UV_WARN_LIMIT_LOW, CInt(0.85 * USER_VOUT_VAL / 0.00390625) Mod 256,
                        "Default Value 0xC0 (0.75V)")


        '0xD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM, 1,
                "Default Value (1, CCM) , Reg 20 bit 7 ")

        '0xD2
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, USER_FSW_HIGH,
                "Default Value 0x03 (978kHz)")

        '0xD3
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_LOW, USER_FSW_LOW,
                "Default Value 0xD2 (978kHz)")

        '0xD4
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Default Value 0xF0.   LSB 0.25")

        '0xD6
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' Readings 0 to 10 pass; 05 is proposed otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_LOW, 0, 10,
                "Default 0x00 (0mS delay)")

        '0x99
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE0, 82,
                "The mfr id for the chip the default is I in ascii.")

        '0x9A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE1, 73,
                "The mfr id for the chip the default is R in ascii.")

        '0x9B
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE0, 0,
                "If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE1, 0,
                "If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE2, 0,
                "If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE0, 0,
                "If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0x9F
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE1, 0,
                "If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XA0
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE2, 0,
                "If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.POLE_FALLING, &H40,
                "Default 0x40 (bits [6:0] , VID DAC2 filter pole for DVID down )")


        ' Exact 0, the same value the PVID routine requires; a reading of 1 is listed with 00
        ' proposed.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_IGNORE_VBOOT, 0, "Default 0x0, (Bit  [7] , (Default value allows initial ramp up to the svid_vboot value instead of the PVID register value)")

        ' Exact 1: a reading of 0 proposes 01.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_VRDY_CONTROL, 1, "Default 0x01, (Bit  [6] , (Default value sets VRDY to assert when Vout reaches PVID value)")

        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_AUTO_ALERT, 0, " Leave at 0 just in case .  Feature  should only be active in SVID mode")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE, 0,
                "PMBUS mode in PVID mode. Bit needs to be 0, to go into PMBUS.  Default 0x01, (Bit [6] ) but default setting of IC is in PVID mode")


        '0X3A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_LOW, 0, 127,
                "0 to 127mS options, Default Value (0mS delay)")

        '0X39
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_HIGH, 0,
                "Coerce to 00")
        ' The minimum of 1 rejects a zero fall time; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_LOW, 1, 127,
                "0 to 127mS options, Default Value 0x02 (2mS delay)")

        '0X29
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_LOW, 0, 127,
                "Default 0x00 (0mS delay), Range: 0 to 127mS ")

        ' 0X5E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_LOW, 1, 127,
                "Default 0x01 (1mS), Range: 0 to 127mS ")

        '0X5D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_HIGH, 0,
                "Default 0x00 (0mS ), Range: 0 to 127mS ")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_LOW, 0, 127,
                "0 to 127mS options, Default Value 0x00 (Feature is disabled)")

        ' Same fixed value of 1 as in PVID mode; a 0 reading proposes 01.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VBOOT_PVID_DELAY_SEL, 1,
            "Fix value due to Errata PG issue. Default 0x01, (bit  [7] , (Default has a 0 delay, from when Vout reaches Vboot to when PVID ramp starts)")

        '0X55
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_HIGH, &HF8,
                "Coerce to F8")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (7.0 V) 0x0E.")

        '0X35
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_HIGH, &HF8,
                "Coerce to F8")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (8.0V) 0x10.")

        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OV_FAULT_LIMIT_HIGH, &HF0,
                "Coerce to F0")

        ' Compared with the high byte from btnCheck_Click, for example 00 when 0.5 V is entered.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_HIGH, USER_VOUT_HIGH,
                "Default Value 0x01 ")

        ' Compared with the low byte from btnCheck_Click, for example 80 when 0.5 V is entered.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_LOW, USER_VOUT_LOW,
                "Default Value  0x00(1.0V)")

        ' Exact E8 for the high byte.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_SCALE_LOOP_HIGH, &HE8,
                "Coerce to E8")

    End Sub

    ''' <summary>
    ''' Check for the PVID-only IR38265 family, run for any device in PVID mode whatever its part
    ''' number. Beyond the checks it shares with the IR38263 PVID routine, it requires PMBUS_ADDRESS
    ''' to read 0. The fast slew code must be exactly 0, and a zero SVID_VBOOT is replaced by 76.
    ''' </summary>
    Private Sub CheckIR38265_30A_PVID_only()

        '0x28
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OCP_CLEAR_CYCLES, 0, 6,
                "Default Value (0x06, Bits, [2;0])")

        '0x42
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        ' Inclusive 0 to 150; a failing reading gets 4B proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_LOW, 0, 150,
                "Default Value 0x7D (125 degC)")

        '0x43
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_LOW, 0, 150,
                "Default Value 0x64 (100 DegC)")

        '0x48
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Needed for 0.25A LSB")

        '0x49 0x4A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x4B 0x4C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x59
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        ' Accepts 0 to 0x30 and proposes 18 otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_LOW, 0, &H30,
                "Valid Range 0.0 - 24.0V in 0.5V steps, Default Value 7.5V, 0x0F.")

        '0xD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM, 1,
                "Default Value (1, CCM) , Reg 20 bit 7 ")

        '0xD2
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, USER_FSW_HIGH,
                "Default Value 0x03 (978kHz)")

        '0xD3
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_LOW, USER_FSW_LOW,
                "Default Value 0xD2 (978kHz)")

        '0xD4
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PMBUS_ADDRESS, 0,
                "Disables PMBUS address when Default Value 0x00")

        '0xD4
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Default Value 0xF0.   LSB 0.25")

        '0xD6
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' Readings 0 to 10 pass; 05 is proposed otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_LOW, 0, 10,
                "Default 0x00 (0mS delay)")

        '0x99
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE0, 82,
                "The mfr id for the chip the default is I in ascii.")

        '0x9A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE1, 73,
                "The mfr id for the chip the default is R in ascii.")

        '0x9B
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE0, 0,
                "If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE1, 0,
                "If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE2, 0,
                "If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE0, 0,
                "If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0x9F
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE1, 0,
                "If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XA0
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE2, 0,
                "If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.POLE_FALLING, &H40,
                "Default 0x40 (bits [6:0] , VID DAC2 filter pole for DVID down )")


        ' Exact 0: a device reading 1 is listed with 00 proposed.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_IGNORE_VBOOT, 0, "Fix at 0, for PG errata. Default 0x0, (Bit  [7] , (Default value allows initial ramp up to the svid_vboot value instead of the PVID register value)")

        ' Exact 1: a reading of 0 proposes 01.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_VRDY_CONTROL, 1, "Fix at 1 for PG Errata. Default 0x01, (Bit  [6] , (Default value sets VRDY to assert when Vout reaches PVID value)")

        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_AUTO_ALERT, 0, " Leave at 0 just in case .  Feature  should only be active in SVID mode")

        ' Requires 1, yet btnCheck_Click sends all PVID-mode devices here without reading this
        ' field first, so a device reading 0 gets a row proposing 01.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE, 1, "In PVID mode, needs to be 1, for mode to be enabled. Default 0x01, (Bit [6] , (Selects PVID mode  when svid_pvid_sel is set to 1)")

        ' Exact 0 rather than the 0 to 8 window used in the SVID routines.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_FAST, 0,
                "Default 0x00, (Bits  [3:0] , (Default value is 10mV/us) Want to keep the slowest slew rate if possible.")
        'L_SIDE:0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_SLOW, 0, 3,
                "Default 0x03, (Bits[4:5] , (Default is 1/16)")

        ' Only a zero boot value is flagged, with 76 proposed.
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VBOOT, 0, &H76,
                "Default 0x6F,(Default sets svid_vboot = 0.8V, needed to bypass a PVID issue)")

        '0X3A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_LOW, 0, 127,
                "0 to 127mS options, Default Value (0mS delay)")

        '0X39
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_HIGH, 0,
                "Coerce to 00")
        ' The minimum of 1 rejects a zero fall time; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_LOW, 1, 127,
                "0 to 127mS options, Default Value 0x02 (2mS delay)")

        '0X29
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_LOW, 0, 127,
                "Default 0x00 (0mS delay), Range: 0 to 127mS ")

        ' 0X5E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_LOW, 1, 127,
                "Default 0x01 (1mS), Range: 0 to 127mS ")

        '0X5D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_HIGH, 0,
                "Default 0x00 (0mS ), Range: 0 to 127mS ")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_LOW, 0, 127,
                "0 to 127mS options, Default Value 0x00 (Feature is disabled)")

        ' Exact 1: a reading of 0 proposes 01.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VBOOT_PVID_DELAY_SEL, 1,
                    "Fix value due to Errata PG issue. Default 0x01, (bit  [7] , (Default has a 0 delay, from when Vout reaches Vboot to when PVID ramp starts)")

        '0X55
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_HIGH, &HF8,
                "Coerce to F8")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (7.0 V) 0x0E.")

        '0X35
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_HIGH, &HF8,
                "Coerce to F8")
        ' Accepts 0 to 64 and proposes 20 on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (8.0V) 0x10.")

        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OV_FAULT_LIMIT_HIGH, &HF0,
                "Coerce to F0")

        ' Exact E8 for the high byte.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_SCALE_LOOP_HIGH, &HE8,
                "Coerce to E8")

    End Sub

    ''' <summary>
    ''' IR38164 in SVID mode. It follows the same sequence as the IR38163 SVID check except that
    ''' SVID_PVID_MODE is not compared; btnCheck_Click only sends a device here after reading 1 from
    ''' that field.
    ''' </summary>
    Private Sub CheckIR38164_30A_SVID_mode()
        '0x28
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OCP_CLEAR_CYCLES, 0, 6,
                "Default Value (0x06, Bits, [2;0])")

        '0x42
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        ' Inclusive 0 to 150 with 4B proposed on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_LOW, 0, 150,
                "Default Value 0x7D (125 degC)")

        '0x43
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_LOW, 0, 150,
                "Default Value 0x64 (100 DegC)")

        '0x48
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Needed for 0.25A LSB")

        '0x49 0x4A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x4B 0x4C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x59
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        ' Accepts 0 to 0x30 and proposes 18 otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_LOW, 0, &H30,
                "Valid Range 0.0 - 24.0V in 0.5V steps, Default Value 7.5V, 0x0F.")

        '0xD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM, 1,
                "Default Value (1, CCM) , Reg 20 bit 7  ")

        '0xD2
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, USER_FSW_HIGH,
                "Default Value 0x03 (978kHz)")

        '0xD3
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_LOW, USER_FSW_LOW,
                "Default Value 0xD2 (978kHz)")

        '0xD4
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Default Value 0xF0.   LSB 0.25")

        '0xD6
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' Readings 0 to 10 pass; 05 is proposed otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_LOW, 0, 10,
                "Default 0x00 (0mS delay)")

        '0x99
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE0, 82,
                "The mfr id for the chip the default is I in ascii.")

        '0x9A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE1, 73,
                "The mfr id for the chip the default is R in ascii.")

        '0x9B
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE0, 0,
                "Default 0x00 .If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE1, 0,
                "Default 0x00. If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE0, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0x9F
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE1, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XA0
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.POLE_FALLING, &H40,
                "Default 0x40 (bits [6:0] , VID DAC2 filter pole for DVID down )")

        '0XDB
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_DELAY, 0, 63,
                "Default 0x00,(Zero delay, Sets delay from DAC2 reaching target to alert assertion. resolution is 666.7ns, range is 42 us)")

        '0XDC 
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_IN_DECAY, 1,
                "Default 0x01, (Bit  [3] , (SVID alert is set to trigger during SVID decay)")
        ' Exact 0: a device that asserts alert on a move to 0 V (bit set to 1) is listed with 00
        ' proposed.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_ON_0V, 0,
                "Default 0x00, (Bit  [2] , (SVID alert will be issued when Vout reaches 0V)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_AUTO_ALERT, 0,
                "Default Value (0x00, Bit [4],  default is disabled, alert will not automatically assert every 384us)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_DISABLE_PS_IN_DVID, 1,
                "Default Value (0x01, Bit [5],  default rejects PS command during a DVID)")

        '0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ICC_MAX, 0, &H2D,
                "Default 0x28  (default is 40A, Sets the max Icc value in 1A resolution, Restricting Range to 0 -50A)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PS_OVERRIDE, 1,
                "Default 0x01, (Bit  [6] , Forces the power state to be PS0 by default )")

        'COLD 0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PS_OVERRIDE_VAL, 0,
                "Default 0x0, (3-bit hex, [7:5] ,   SVID mode: Manually force the Power State, default at PS0.)")


        'L_SIDE:0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_FAST, 0, 8,
                "Default 0x00, (Bits  [3:0] , (Default value is 10mV/us for the  fast slew rate. Max range allowed for SVID .17 spec protocol is 50mV/us)")
        'L_SIDE:0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_SLOW, 0, 3,
                "Default 0x01, (Bits[4:5] , (Default is 1/4)")

        'L_SIDE:0XD7
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VBOOT, 0, &H76,
                "Default 0x76  (This is 1.0V, Values in VID resolution, This register can also be used in PVID mode)")

        'L_SIDE:0XDA
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VOUT_MAX, 0, &HFB,
                "Default 0xFB  (Sets the max Vout value in SVID, default corresponds to 1.5V)")

        '0X3A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        ' Inclusive 0 to 127; 3F is proposed on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_LOW, 0, 127,
                "Default 0x00.  Range: 0 to 127mS. Default Value (0mS delay)")

        '0X39
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' The minimum of 1 rejects zero; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_LOW, 1, 127,
                "Default 0x01 . Range: 0 to 127mS options, Default Value (1mS )")

        '0X29
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_LOW, 0, 127,
                "Default 0x00 (0mS delay), Range: 0 to 127mS ")

        ' 0X5E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' The minimum of 1 rejects a zero rise time; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_LOW, 1, 127,
                "Default 0x01 (1mS), Range: 0 to 127mS ")

        '0X5D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_HIGH, 0,
                "Default 0x00 (0mS ), Range: 0 to 127mS ")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_LOW, 0, 127,
                "0 to 127mS options, Default Value 0x00 (Feature is disabled)")


        '0X55
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_HIGH, &HF8,
                "Coerce to F8")
        ' Accepts 0 to 64 and proposes 20 on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (7.0 V) 0x0E.")

        '0X35
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_HIGH, &HF8,
                "Coerce to F8")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (8.0V) 0x10.")

        ' Exact F0 for the high byte.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OV_FAULT_LIMIT_HIGH, &HF0,
                "Coerce to F0")

        ' Exact E8 for the high byte.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_SCALE_LOOP_HIGH, &HE8, "Coerce to E8")

    End Sub

    ''' <summary>
    ''' IR38164 in PMBus mode, following the same sequence as the IR38163 PMBus check:
    ''' SVID_PVID_MODE must read 0, and VOUT_HIGH and VOUT_LOW must match the bytes derived from
    ''' nudVout.
    ''' </summary>
    Private Sub CheckIR38164_30A_PMBUS_mode()

        '0x28
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OCP_CLEAR_CYCLES, 0, 6,
                "Default Value (0x06, Bits, [2;0])")

        '0x42
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_HIGH, 0,
                 "Coerce to 00, high byte reserved.")

        ' Inclusive 0 to 150 with 4B proposed on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_LOW, 0, 150,
                "Default Value 0x7D (125 degC)")

        '0x43
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_HIGH, 0,
                 "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_LOW, 0, 150,
                "Default Value 0x64 (100 DegC)")

        '0x48
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Needed for 0.25A LSB")

        '0x49 0x4A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x4B 0x4C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x59
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        ' Accepts 0 to 0x30 and proposes 18 otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_LOW, 0, &H30,
                "Valid Range 0.0 - 24.0V in 0.5V steps, Default Value 7.5V, 0x0F.")

        '0xD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM, 1,
                "Default Value (1, CCM) , Reg 20 bit 7  ")

        '0xD2
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, USER_FSW_HIGH,
                "Default Value 0x03 (978kHz)")

        '0xD3
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_LOW, USER_FSW_LOW,
                "Default Value 0xD2 (978kHz)")

        '0xD4
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Default Value 0xF0.   LSB 0.25")

        '0xD6
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' Readings 0 to 10 pass; 05 is proposed otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_LOW, 0, 10,
                "Default 0x00 (0mS delay)")

        '0x99
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE0, 82,
                "The mfr id for the chip the default is I in ascii.")

        '0x9A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE1, 73,
                "The mfr id for the chip the default is R in ascii.")

        '0x9B
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE0, 0,
                "Default 0x00 .If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE1, 0,
                "Default 0x00. If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE0, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0x9F
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE1, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XA0
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.POLE_FALLING, &H40,
                "Default 0x40 (bits [6:0] , VID DAC2 filter pole for DVID down )")

        ' Exact 0 even though PMBus mode is active.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_AUTO_ALERT, 0,
                " Leave at 0 just in case .  Feature  should only be active in SVID mode")


        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE, 0,
                "In PMBUS mode needs to be 0x00 for mode to be activated ( Default 38163 is in SVID mode hence 0x01 at Bit [6] )")


        '0X3A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_LOW, 0, 127,
                "Default 0x00.  Range: 0 to 127mS. Default Value (0mS delay)")

        '0X39
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' The minimum of 1 rejects a zero fall time; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_LOW, 1, 127,
                "Default 0x01 . Range: 0 to 127mS options, Default Value (1mS )")

        '0X29
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_LOW, 0, 127,
                "Default 0x00 (0mS delay), Range: 0 to 127mS ")

        ' 0X5E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' The minimum of 1 rejects a zero rise time; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_LOW, 1, 127,
                "Default 0x01 (1mS), Range: 0 to 127mS ")

        '0X5D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_HIGH, 0,
                "Default 0x00 (0mS ), Range: 0 to 127mS ")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_LOW, 0, 127,
                "0 to 127mS options, Default Value 0x00 (Feature is disabled)")

        '0X55
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_HIGH, &HF8,
                "Coerce to F8")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (7.0 V) 0x0E.")

        '0X35
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_HIGH, &HF8,
                "Coerce to F8")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (8.0V) 0x10.")

        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OV_FAULT_LIMIT_HIGH, &HF0,
                "Coerce to F0")

        ' Example: with 1.2 V entered, a high byte of 01 is expected, from 307 steps split into 1
        ' and 0x33.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_HIGH, USER_VOUT_HIGH,
                "Default Value 0x01 ")

        ' With 1.2 V entered, a low byte of 33 is expected; a device at 0x32 is listed with 33
        ' proposed.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_LOW, USER_VOUT_LOW,
                "Default Value  0x00(1.0V)")

        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_SCALE_LOOP_HIGH, &HE8, "Coerce to E8")

    End Sub

    ''' <summary>
    ''' SVID-only IR38165 check, chosen by part number when the device mode is SVID. It matches the
    ''' IR38163 SVID sequence, including SVID_PVID_MODE at 1, and adds the requirement that
    ''' PMBUS_ADDRESS read 0.
    ''' </summary>
    Private Sub CheckIR38165_30A_SVID_only()
        '0x28
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OCP_CLEAR_CYCLES, 0, 6,
                "Default Value (0x06, Bits, [2;0])")

        '0x42
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        ' Inclusive 0 to 150 with 4B proposed on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_LOW, 0, 150,
                "Default Value 0x7D (125 degC)")

        '0x43
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_LOW, 0, 150,
                "Default Value 0x64 (100 DegC)")

        '0x48
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Needed for 0.25A LSB")

        '0x49 0x4A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x4B 0x4C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x59
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        ' Accepts 0 to 0x30 and proposes 18 otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_LOW, 0, &H30,
                "Valid Range 0.0 - 24.0V in 0.5V steps, Default Value 7.5V, 0x0F.")

        '0xD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM, 1,
                "Default Value (1, CCM) , Reg 20 bit 7  ")

        '0xD2
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, USER_FSW_HIGH,
                "Default Value 0x03 (978kHz)")

        '0xD3
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_LOW, USER_FSW_LOW,
                "Default Value 0xD2 (978kHz)")

        '0xD4
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PMBUS_ADDRESS, 0,
                "Disables PMBUS address when Default Value 0x00")

        '0xD4
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Default Value 0xF0.   LSB 0.25")

        '0xD6
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' Readings 0 to 10 pass; 05 is proposed otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_LOW, 0, 10,
                "Default 0x00 (0mS delay)")

        '0x99
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE0, 82,
                "The mfr id for the chip the default is I in ascii.")

        '0x9A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE1, 73,
                "The mfr id for the chip the default is R in ascii.")

        '0x9B
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE0, 0,
                "Default 0x00 .If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE1, 0,
                "Default 0x00. If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE0, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0x9F
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE1, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XA0
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.POLE_FALLING, &H40,
                "Default 0x40 (bits [6:0] , VID DAC2 filter pole for DVID down )")

        '0XDB
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_DELAY, 0, 63,
                "Default 0x00,(Zero delay, Sets delay from DAC2 reaching target to alert assertion. resolution is 666.7ns, range is 42 us)")

        '0XDC 
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_IN_DECAY, 1,
                "Default 0x01, (Bit  [3] , (SVID alert is set to trigger during SVID decay)")
        ' Exact 0 for the alert-on-0V bit; a 1 reading proposes 00.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_ON_0V, 0,
                "Default 0x00, (Bit  [2] , (SVID alert will be issued when Vout reaches 0V)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_AUTO_ALERT, 0,
                "Default Value (0x00, Bit [4],  default is disabled, alert will not automatically assert every 384us)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_DISABLE_PS_IN_DVID, 1,
                "Default Value (0x01, Bit [5],  default rejects PS command during a DVID)")

        '0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ICC_MAX, 0, &H2D,
                "Default 0x28  (default is 40A, Sets the max Icc value in 1A resolution, Restricting Range to 0 -50A)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE, 1,
                "Default 0x01, (Bit [6] ,Selects SVID or PVID mode depending on svid_pvid_sel, set to SVID)")


        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PS_OVERRIDE, 1,
                "Default 0x01, (Bit  [6] , Forces the power state to be PS0 by default )")

        'COLD 0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PS_OVERRIDE_VAL, 0,
                "Default 0x0, (3-bit hex, [7:5] ,   SVID mode: Manually force the Power State, default at PS0.)")


        'L_SIDE:0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_FAST, 0, 8,
                "Default 0x00, (Bits  [3:0] , (Default value is 10mV/us for the  fast slew rate. Max range allowed for SVID .17 spec protocol is 50mV/us)")
        'L_SIDE:0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_SLOW, 0, 3,
                "Default 0x01, (Bits[4:5] , (Default is 1/4)")

        'L_SIDE:0XD7
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VBOOT, 0, &H76,
                "Default 0x76  (This is 1.0V, Values in VID resolution, This register can also be used in PVID mode)")

        'L_SIDE:0XDA
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VOUT_MAX, 0, &HFB,
                "Default 0xFB  (Sets the max Vout value in SVID, default corresponds to 1.5V)")

        '0X3A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_LOW, 0, 127,
                "Default 0x00.  Range: 0 to 127mS. Default Value (0mS delay)")

        '0X39
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' The minimum of 1 rejects zero; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_LOW, 1, 127,
                "Default 0x01 . Range: 0 to 127mS options, Default Value (1mS )")

        '0X29
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_LOW, 0, 127,
                "Default 0x00 (0mS delay), Range: 0 to 127mS ")

        ' 0X5E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' The minimum of 1 rejects a zero rise time; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_LOW, 1, 127,
                "Default 0x01 (1mS), Range: 0 to 127mS ")

        '0X5D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_HIGH, 0,
                "Default 0x00 (0mS ), Range: 0 to 127mS ")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_LOW, 0, 127,
                "0 to 127mS options, Default Value 0x00 (Feature is disabled)")


        '0X55
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_HIGH, &HF8,
                "Coerce to F8")
        ' Accepts 0 to 64 and proposes 20 on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (7.0 V) 0x0E.")

        '0X35
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_HIGH, &HF8,
                "Coerce to F8")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (8.0V) 0x10.")

        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OV_FAULT_LIMIT_HIGH, &HF0,
                "Coerce to F0")

        ' Exact E8 for the high byte.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_SCALE_LOOP_HIGH, &HE8, "Coerce to E8")

    End Sub

    ''' <summary>
    ''' IR38363 SVID check, reached for IR38263R1 parts in SVIDPmbus mode whose mode field reads 1.
    ''' It follows the IR38163 SVID sequence, except that SVID_ICC_MAX is limited to 0 to 0x19
    ''' instead of 0 to 0x2D.
    ''' </summary>
    Private Sub CheckIR38363_15A_SVID_mode()
        '0x28
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OCP_CLEAR_CYCLES, 0, 6,
                "Default Value (0x06, Bits, [2;0])")

        '0x42
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        ' Inclusive 0 to 150 with 4B proposed on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_LOW, 0, 150,
                "Default Value 0x7D (125 degC)")

        '0x43
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_LOW, 0, 150,
                "Default Value 0x64 (100 DegC)")

        '0x48
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Needed for 0.25A LSB")

        '0x49 0x4A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x4B 0x4C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x59
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        ' Accepts 0 to 0x30 and proposes 18 otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_LOW, 0, &H30,
                "Valid Range 0.0 - 24.0V in 0.5V steps, Default Value 7.5V, 0x0F.")

        '0xD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM, 1,
                "Default Value (1, CCM) , Reg 20 bit 7  ")

        '0xD2
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, USER_FSW_HIGH,
                "Default Value 0x03 (978kHz)")

        '0xD3
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_LOW, USER_FSW_LOW,
                "Default Value 0xD2 (978kHz)")

        '0xD4
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Default Value 0xF0.   LSB 0.25")

        '0xD6
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' Readings 0 to 10 pass; 05 is proposed otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_LOW, 0, 10,
                "Default 0x00 (0mS delay)")

        '0x99
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE0, 82,
                "The mfr id for the chip the default is I in ascii.")

        '0x9A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE1, 73,
                "The mfr id for the chip the default is R in ascii.")

        '0x9B
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE0, 0,
                "Default 0x00 .If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE1, 0,
                "Default 0x00. If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE0, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0x9F
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE1, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XA0
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.POLE_FALLING, &H40,
                "Default 0x40 (bits [6:0] , VID DAC2 filter pole for DVID down )")

        '0XDB
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_DELAY, 0, 63,
                "Default 0x00,(Zero delay, Sets delay from DAC2 reaching target to alert assertion. resolution is 666.7ns, range is 42 us)")

        '0XDC 
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_IN_DECAY, 1,
                "Default 0x01, (Bit  [3] , (SVID alert is set to trigger during SVID decay)")
        ' Exact-value alert check as in the 30 A routines. The lower current ceiling appears
        ' further down in the SVID_ICC_MAX check, which accepts 0 to 0x19 (25) and proposes 0C,
        ' the midpoint 12, on failure.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_ON_0V, 0,
                "Default 0x00, (Bit  [2] , (SVID alert will be issued when Vout reaches 0V)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_AUTO_ALERT, 0,
                "Default Value (0x00, Bit [4],  default is disabled, alert will not automatically assert every 384us)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_DISABLE_PS_IN_DVID, 1,
                "Default Value (0x01, Bit [5],  default rejects PS command during a DVID)")

        '0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ICC_MAX, 0, &H19,
                "Default 0x14  (default is 20A, Sets the max Icc value in 1A resolution, Restricting Range to 0 -25A)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE, 1,
                "Default 0x01, (Bit [6] ,Selects SVID or PVID mode depending on svid_pvid_sel, set to SVID)")


        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PS_OVERRIDE, 1,
                "Default 0x01, (Bit  [6] , Forces the power state to be PS0 by default )")

        'COLD 0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PS_OVERRIDE_VAL, 0,
                "Default 0x0, (3-bit hex, [7:5] ,   SVID mode: Manually force the Power State, default at PS0.)")


        'L_SIDE:0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_FAST, 0, 8,
                "Default 0x00, (Bits  [3:0] , (Default value is 10mV/us for the  fast slew rate. Max range allowed for SVID .17 spec protocol is 50mV/us)")
        'L_SIDE:0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_SLOW, 0, 3,
                "Default 0x01, (Bits[4:5] , (Default is 1/4)")

        'L_SIDE:0XD7
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VBOOT, 0, &H76,
                "Default 0x83  (This is 0.9V, Values in VID resolution, This register can also be used in PVID mode)")

        'L_SIDE:0XDA
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VOUT_MAX, 0, &HFB,
                "Default 0xFB  (Sets the max Vout value in SVID, default corresponds to 1.5V)")

        '0X3A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_LOW, 0, 127,
                "Default 0x00.  Range: 0 to 127mS. Default Value (0mS delay)")

        '0X39
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' The minimum of 1 rejects zero; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_LOW, 1, 127,
                "Default 0x01 . Range: 0 to 127mS options, Default Value (1mS )")

        '0X29
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_LOW, 0, 127,
                "Default 0x00 (0mS delay), Range: 0 to 127mS ")

        ' 0X5E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' The minimum of 1 rejects a zero rise time; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_LOW, 1, 127,
                "Default 0x01 (1mS), Range: 0 to 127mS ")

        '0X5D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_HIGH, 0,
                "Default 0x00 (0mS ), Range: 0 to 127mS ")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_LOW, 0, 127,
                "0 to 127mS options, Default Value 0x00 (Feature is disabled)")


        '0X55
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_HIGH, &HF8,
                "Coerce to F8")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (7.0 V) 0x0E.")

        '0X35
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_HIGH, &HF8,
                "Coerce to F8")
        ' Accepts 0 to 64 and proposes 20 on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (8.0V) 0x10.")

        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OV_FAULT_LIMIT_HIGH, &HF0,
                "Coerce to F0")

        ' Exact E8 for the high byte.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_SCALE_LOOP_HIGH, &HE8, "Coerce to E8")

    End Sub

    ''' <summary>
    ''' IR38363 PMBus check, reached for IR38263R1 parts in SVIDPmbus mode when the mode field is
    ''' not 1. It follows the IR38163 PMBus sequence, comparing SVID_PVID_MODE with 0 and the VOUT
    ''' bytes with the entered voltage.
    ''' </summary>
    Private Sub CheckIR38363_15A_PMBUS_mode()

        '0x28
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OCP_CLEAR_CYCLES, 0, 6,
                "Default Value (0x06, Bits, [2;0])")

        '0x42
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_HIGH, 0,
                 "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_LOW, 0, 150,
                "Default Value 0x7D (125 degC)")

        '0x43
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_HIGH, 0,
                 "Coerce to 00, high byte reserved.")

        ' Inclusive 0 to 150 with 4B proposed on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_LOW, 0, 150,
                "Default Value 0x64 (100 DegC)")

        '0x48
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Needed for 0.25A LSB")

        '0x49 0x4A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x4B 0x4C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x59
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        ' Accepts 0 to 0x30 and proposes 18 otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_LOW, 0, &H30,
                "Valid Range 0.0 - 24.0V in 0.5V steps, Default Value 7.5V, 0x0F.")

        '0xD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM, 1,
                "Default Value (1, CCM) , Reg 20 bit 7  ")

        '0xD2
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, USER_FSW_HIGH,
                "Default Value 0x03 (978kHz)")

        '0xD3
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_LOW, USER_FSW_LOW,
                "Default Value 0xD2 (978kHz)")

        '0xD4
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Default Value 0xF0.   LSB 0.25")

        '0xD6
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' Readings 0 to 10 pass; 05 is proposed otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_LOW, 0, 10,
                "Default 0x00 (0mS delay)")

        '0x99
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE0, 82,
                "The mfr id for the chip the default is I in ascii.")

        '0x9A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE1, 73,
                "The mfr id for the chip the default is R in ascii.")

        '0x9B
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE0, 0,
                "Default 0x00 .If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE1, 0,
                "Default 0x00. If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE0, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0x9F
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE1, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XA0
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.POLE_FALLING, &H40,
                "Default 0x40 (bits [6:0] , VID DAC2 filter pole for DVID down )")

        ' Exact 0 even though PMBus mode is active.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_AUTO_ALERT, 0,
         " Leave at 0 just in case .  Feature  should only be active in SVID mode")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE, 0,
         "In PMBUS mode needs to be 0x00 for mode to be activated ( Default 38163 is in SVID mode hence 0x01 at Bit [6] )")


        '0X3A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_LOW, 0, 127,
                "Default 0x00.  Range: 0 to 127mS. Default Value (0mS delay)")

        '0X39
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' The minimum of 1 rejects a zero fall time; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_LOW, 1, 127,
                "Default 0x01 . Range: 0 to 127mS options, Default Value (1mS )")

        '0X29
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_LOW, 0, 127,
                "Default 0x00 (0mS delay), Range: 0 to 127mS ")

        ' 0X5E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' The minimum of 1 rejects a zero rise time; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_LOW, 1, 127,
                "Default 0x01 (1mS), Range: 0 to 127mS ")

        '0X5D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_HIGH, 0,
                "Default 0x00 (0mS ), Range: 0 to 127mS ")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_LOW, 0, 127,
                "0 to 127mS options, Default Value 0x00 (Feature is disabled)")

        '0X55
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_HIGH, &HF8,
                "Coerce to F8")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (7.0 V) 0x0E.")

        '0X35
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_HIGH, &HF8,
                "Coerce to F8")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (8.0V) 0x10.")

        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OV_FAULT_LIMIT_HIGH, &HF0,
                "Coerce to F0")

        ' Compared with the high byte from btnCheck_Click; at 0.5 V a device reading 01 is listed
        ' with 00 proposed.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_HIGH, USER_VOUT_HIGH,
                "Default Value 0x01 ")

        ' Compared with the low byte from btnCheck_Click; at 0.5 V a device reading 00 is listed
        ' with 80 proposed.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_LOW, USER_VOUT_LOW,
                "Default Value  0x00(1.0V)")
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_SCALE_LOOP_HIGH, &HE8,
                "Coerce to E8")

    End Sub

    ''' <summary>
    ''' IR38365 SVID-only check, chosen by part number in SVID mode. It follows the IR38363 SVID
    ''' sequence, with the 0 to 0x19 current ceiling, and adds the requirement that PMBUS_ADDRESS
    ''' read 0.
    ''' </summary>
    Private Sub CheckIR38365_15A_SVID_mode_only()

        '0x28
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OCP_CLEAR_CYCLES, 0, 6,
                "Default Value (0x06, Bits, [2;0])")

        '0x42
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_HIGH, 0,
                 "Coerce to 00, high byte reserved.")

        ' Inclusive 0 to 150 with 4B proposed on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_LIMIT_LOW, 0, 150,
                "Default Value 0x7D (125 degC)")

        '0x43
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_HIGH, 0,
                 "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_WARN_LIMIT_LOW, 0, 150,
                "Default Value 0x64 (100 DegC)")

        '0x48
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Needed for 0.25A LSB")

        '0x49 0x4A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x4B 0x4C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        '0x59
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_HIGH, &HF8,
                "Coerce to F8, high byte reserved.")

        ' Accepts 0 to 0x30 and proposes 18 otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_UV_WARN_LIMIT_LOW, 0, &H30,
                "Valid Range 0.0 - 24.0V in 0.5V steps, Default Value 7.5V, 0x0F.")

        '0xD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM, 1,
                "Default Value (1, CCM) , Reg 20 bit 7  ")

        '0xD2
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_HIGH, USER_FSW_HIGH,
                "Default Value 0x03 (978kHz)")

        '0xD3
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.FREQUENCY_SWITCH_LOW, USER_FSW_LOW,
                "Default Value 0xD2 (978kHz)")

        '0xD4
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PMBUS_ADDRESS, 0,
                "Disables PMBUS address when Default Value 0x00")

        '0xD4
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_CAL_OFFSET_HIGH, &HF0,
                "Default Value 0xF0.   LSB 0.25")

        '0xD6
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' Readings 0 to 10 pass; 05 is proposed otherwise.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_TPGDLY_LOW, 0, 10,
                "Default 0x00 (0mS delay)")

        '0x99
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE0, 82,
                "The mfr id for the chip the default is I in ascii.")

        '0x9A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_ID_BYTE1, 73,
                "The mfr id for the chip the default is R in ascii.")

        '0x9B
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE0, 0,
                "Default 0x00 .If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9C
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE1, 0,
                "Default 0x00. If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_MODEL_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are set to zero, reading the command will return the value in the product_id_otp.")

        '0x9E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE0, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0x9F
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE1, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XA0
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_REVISION_BYTE2, 0,
                "Default 0x00.If all 3 bytes of this command are zero, reading the command will return the silicon revision.")

        '0XD1
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.POLE_FALLING, &H40,
                "Default 0x40 (bits [6:0] , VID DAC2 filter pole for DVID down )")

        '0XDB
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_DELAY, 0, 63,
                "Default 0x00,(Zero delay, Sets delay from DAC2 reaching target to alert assertion. resolution is 666.7ns, range is 42 us)")

        '0XDC 
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_IN_DECAY, 1,
                "Default 0x01, (Bit  [3] , (SVID alert is set to trigger during SVID decay)")
        ' Exact 0 for the alert-on-0V bit; SVID_ICC_MAX below accepts 0 to 0x19 and proposes 0C on
        ' failure.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_ON_0V, 0,
                "Default 0x00, (Bit  [2] , (SVID alert will be issued when Vout reaches 0V)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_AUTO_ALERT, 0,
                "Default Value (0x00, Bit [4],  default is disabled, alert will not automatically assert every 384us)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_DISABLE_PS_IN_DVID, 1,
                "Default Value (0x01, Bit [5],  default rejects PS command during a DVID)")

        '0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ICC_MAX, 0, &H19,
                "Default 0x14  (default is 20A, Sets the max Icc value in 1A resolution, Restricting Range to 0 -25A)")

        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE, 1,
                "Default 0x01, (Bit [6] ,Selects SVID or PVID mode depending on svid_pvid_sel, set to SVID)")


        '0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PS_OVERRIDE, 1,
                "Default 0x01, (Bit  [6] , Forces the power state to be PS0 by default )")

        'COLD 0XDD
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PS_OVERRIDE_VAL, 0,
                "Default 0x0, (3-bit hex, [7:5] ,   SVID mode: Manually force the Power State, default at PS0.)")


        'L_SIDE:0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_FAST, 0, 8,
                "Default 0x00, (Bits  [3:0] , (Default value is 10mV/us for the  fast slew rate. Max range allowed for SVID .17 spec protocol is 50mV/us)")
        'L_SIDE:0XDE
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_SLOW, 0, 3,
                "Default 0x01, (Bits[4:5] , (Default is 1/4)")

        'L_SIDE:0XD7
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VBOOT, 0, &H76,
                "Default 0x83  (This is 0.9V, Values in VID resolution, This register can also be used in PVID mode)")

        'L_SIDE:0XDA
        CheckInvalidRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VOUT_MAX, 0, &HFB,
                "Default 0xFB  (Sets the max Vout value in SVID, default corresponds to 1.5V)")

        '0X3A
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_DELAY_LOW, 0, 127,
                "Default 0x00.  Range: 0 to 127mS. Default Value (0mS delay)")

        '0X39
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' The minimum of 1 rejects zero; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TOFF_FALL_LOW, 1, 127,
                "Default 0x01 . Range: 0 to 127mS options, Default Value (1mS )")

        '0X29
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_HIGH, 0,
                "Coerce to 00, high byte reserved.")

        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_DELAY_LOW, 0, 127,
                "Default 0x00 (0mS delay), Range: 0 to 127mS ")

        ' 0X5E
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_HIGH, 0,
                "Coerce to 00, high byte reserved.")
        ' The minimum of 1 rejects a zero rise time; 40 is proposed.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_RISE_LOW, 1, 127,
                "Default 0x01 (1mS), Range: 0 to 127mS ")

        '0X5D
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_HIGH, 0,
                "Default 0x00 (0mS ), Range: 0 to 127mS ")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.TON_MAX_FAULT_LIMIT_LOW, 0, 127,
                "0 to 127mS options, Default Value 0x00 (Feature is disabled)")


        '0X55
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_HIGH, &HF8,
                "Coerce to F8")
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OFF_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (7.0 V) 0x0E.")

        '0X35
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_HIGH, &HF8,
                "Coerce to F8")
        ' Accepts 0 to 64 and proposes 20 on failure.
        CheckRegisterRange(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_ON_LOW, 0, 64,
                "0 - 32V, 0.5V steps, Default Value (8.0V) 0x10.")

        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VIN_OV_FAULT_LIMIT_HIGH, &HF0,
                "Coerce to F0")

        ' Exact E8 for the high byte.
        CheckRegisterValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_SCALE_LOOP_HIGH, &HE8, "Coerce to E8")

    End Sub

    ''' <summary>
    ''' Writes the proposed value of each row marked X into the register image through
    ''' UpdateRegisterValue. When the device link state allows, it then sends the image with
    ''' i2cWriteBlockRegister and reports the result in the status strip.
    ''' </summary>
    Private Sub btnFixX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixX.Click
        Dim RegisterIndex As Integer
        Dim ret As Integer
        Dim Itm As ListViewItem

        ' The orange status colour acts as a busy flag: it is set below and cleared at the end, so
        ' a click arriving in between returns at once.
        If tssMessage.BackColor = Color.Orange Then Exit Sub

        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."

        For Each Itm In lvwChecker.Items

            ' Only rows toggled to X by lvwChecker_click are written; unmarked rows keep the value
            ' read from the device.
            If Itm.SubItems(6).Text = "X" Then
                ' The item text is the 1-based row number written by btnCheck_Click, and
                ' subtracting 1 gives the entry index; for example, row 3 maps to entry 2.
                RegisterIndex = Itm.Text - 1
                ' NewValueHex holds the proposal as hex text such as 4B, which Hex2Int turns back
                ' into 75 before it is stored for the entry's register.
                UpdateRegisterValue(ManhattanCheckerList(RegisterIndex).Register, Hex2Int(ManhattanCheckerList(RegisterIndex).NewValueHex))
            End If
        Next

        ' The block write is attempted only when i2cOK equals 2; otherwise the status simply
        ' returns to Ready.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            ret = i2cWriteBlockRegister(0, 256)
            ' Return code 0 counts as success, -1 as a USB link problem, and any other value as a
            ' device power or address problem; the last two are shown in red.
            If (ret = 0) Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf (ret = -1) Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
        Else
            tssMessage.Text = "Ready"
        End If

        ' Restoring white re-enables both fix buttons, since each one returns early while the
        ' status is orange.
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Same flow as btnFixX_Click, differing only in which rows are written.
    ''' </summary>
    Private Sub btnFixAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixAll.Click
        Dim RegisterIndex As Integer
        Dim ret As Integer
        Dim Itm As ListViewItem

        If tssMessage.BackColor = Color.Orange Then Exit Sub

        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."

        For Each Itm In lvwChecker.Items

            ' Writes every row except those marked W. Because the checks here leave column 6 empty
            ' until a click sets it to X, all listed rows are written, marked or not.
            If Itm.SubItems(6).Text <> "W" Then
                RegisterIndex = Itm.Text - 1
                UpdateRegisterValue(ManhattanCheckerList(RegisterIndex).Register, Hex2Int(ManhattanCheckerList(RegisterIndex).NewValueHex))
            End If
        Next

        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            ret = i2cWriteBlockRegister(0, 256)
            If (ret = 0) Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf (ret = -1) Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
        Else
            tssMessage.Text = "Ready"
        End If

        tssMessage.BackColor = Color.White
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking a row flips its column 6 marker between empty and X, which chooses it for
    ''' btnFixX_Click. Any other marker text, such as W, is left unchanged.
    ''' </summary>
    Private Sub lvwChecker_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwChecker.Click
        Dim Item As ListViewItem

        'if no item is selected
        If lvwChecker.SelectedItems.Count <= 0 Then Exit Sub

        ' Only the first selected item is toggled.
        Item = lvwChecker.SelectedItems(0)

        If Item.SubItems(6).Text = "X" Then
            Item.SubItems(6).Text = ""
        ElseIf Item.SubItems(6).Text = "" Then
            Item.SubItems(6).Text = "X"
        End If
    End Sub

    Private Sub CheckModeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Exact-value check: it reads the register through GetRegisterValue and appends an entry only
    ''' when the reading differs from correctValue, proposing correctValue itself. Example: a
    ''' reading of 0x40 checked against 0 adds a row from 40 to 00.
    ''' </summary>
    Private Sub CheckRegisterValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        Dim ch As stManhattanCheckerList
        Dim devValue As Integer = 0

        'read register value from the Device
        devValue = GetRegisterValue(SelectedDeviceIndex, register)

        If devValue = correctValue Then Exit Sub

        ch = New stManhattanCheckerList
        ch.Register = register
        ' Hex gives at least one digit. PadLeft widens single digits to two (6 becomes 06) but
        ' never cuts longer values, so 0x1F4 stays 1F4.
        ch.ValueHex = Hex(devValue).PadLeft(2, "0"c)
        ch.NewValueHex = Hex(correctValue).PadLeft(2, "0"c)
        ch.Explained = reason
        ch.Warning = ""

        ' The entry is stored before the increment, because the counter is both the next free
        ' index and, afterwards, the number of entries btnCheck_Click displays.
        ManhattanCheckerList(TotalCheckerList) = ch
        TotalCheckerList = TotalCheckerList + 1
    End Sub

    ''' <summary>
    ''' Range check with inclusive bounds: a reading from min to max adds nothing, and any other
    ''' reading gets an entry proposing the midpoint (min + max) \ 2, rounded down by integer
    ''' division. Examples: 0 to 150 proposes 75 (4B), 1 to 127 proposes 64 (40), and 0 to 3
    ''' proposes 1 (01).
    ''' </summary>
    Private Sub CheckRegisterRange(ByVal register As stRegisterList, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim ch As stManhattanCheckerList
        Dim devValue As Integer = 0

        'read register value from the Device
        devValue = GetRegisterValue(SelectedDeviceIndex, register)

        If devValue >= min And devValue <= max Then Exit Sub

        ch = New stManhattanCheckerList
        ch.Register = register
        ch.ValueHex = Hex(devValue).PadLeft(2, "0"c)
        ' The midpoint is proposed rather than the nearer bound, so a reading just above max, such
        ' as 151 for the window 0 to 150, is pulled to 75, not to 150.
        ch.NewValueHex = Hex((min + max) \ 2).PadLeft(2, "0"c)
        ch.Explained = reason
        ch.Warning = ""

        ManhattanCheckerList(TotalCheckerList) = ch
        TotalCheckerList = TotalCheckerList + 1
    End Sub

    ''' <summary>
    ''' Accepts either one exact value or any value in the inclusive range, and otherwise proposes
    ''' the range midpoint as CheckRegisterRange does. Example with value 0 and range 5 to 10:
    ''' readings 0 and 7 pass, while 3 is listed with 07 proposed.
    ''' </summary>
    Private Sub CheckValueOrRange(ByVal register As stRegisterList, ByVal value As Integer, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim ch As stManhattanCheckerList
        Dim devValue As Integer = 0

        'read register value from the Device
        devValue = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, register)

        ' The exact value is tested first, so it passes even when it lies outside min to max.
        If devValue = value Then Exit Sub
        If devValue >= min And devValue <= max Then Exit Sub

        ch = New stManhattanCheckerList
        ch.Register = register
        ch.ValueHex = Hex(devValue).PadLeft(2, "0"c)
        ch.NewValueHex = Hex((min + max) \ 2).PadLeft(2, "0"c)
        ch.Explained = reason
        ch.Warning = ""

        ManhattanCheckerList(TotalCheckerList) = ch
        TotalCheckerList = TotalCheckerList + 1
    End Sub

    ''' <summary>
    ''' Inverse of CheckRegisterValue: it flags a register only when the register holds the one
    ''' forbidden value, and then proposes defaultValue. All calls here forbid 0, so an
    ''' OCP_CLEAR_CYCLES reading of 0 gives a row from 00 to 06, while readings of 1, 6 or 7 add
    ''' nothing.
    ''' </summary>
    Private Sub CheckInvalidRegisterValue(ByVal register As stRegisterList, ByVal invalidValue As Integer, ByVal defaultValue As Integer, ByVal reason As String)
        Dim ch As stManhattanCheckerList
        Dim devValue As Integer

        devValue = GetRegisterValue(SelectedDeviceIndex, register)
        ' Passing readings leave here, so only an exact match with invalidValue reaches the entry
        ' below.
        If devValue <> invalidValue Then Exit Sub

        ch = New stManhattanCheckerList
        ch.Register = register
        ch.ValueHex = Hex(devValue).PadLeft(2, "0"c)
        ch.NewValueHex = Hex(defaultValue).PadLeft(2, "0"c)
        ch.Explained = reason
        ch.Warning = ""

        ManhattanCheckerList(TotalCheckerList) = ch
        TotalCheckerList = TotalCheckerList + 1

    End Sub

    ''' <summary>
    ''' Rebuilds rows from the current ManhattanCheckerList entries with the same number, name,
    ''' address, value and explanation columns as btnCheck_Click, but writes an empty column 6
    ''' instead of the entry's Warning, so each row starts unmarked. lvwChecker is not cleared
    ''' first, so these rows are added after any that are already present.
    ''' </summary>
    Private Sub ConfigurationChecker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim Itm As ListViewItem
        Dim HexAddress As String
        Dim leftByte As String
        Dim rightByte As String
        Dim backColors() As Color = {Color.White, Color.LightGray}

        For i = 0 To TotalCheckerList - 1
            Itm = lvwChecker.Items.Add((i + 1).ToString)
            Itm.SubItems.Add(ManhattanCheckerList(i).Register.Name)
            HexAddress = Hex(ManhattanCheckerList(i).Register.Address)
            leftByte = (7 - ManhattanCheckerList(i).Register.Offset).ToString
            rightByte = (8 - ManhattanCheckerList(i).Register.Offset - ManhattanCheckerList(i).Register.Length).ToString
            Itm.SubItems.Add("x" + HexAddress + "[" + leftByte + ":" + rightByte + "]")
            Itm.SubItems.Add(ManhattanCheckerList(i).ValueHex)
            Itm.SubItems.Add(ManhattanCheckerList(i).NewValueHex)
            Itm.SubItems.Add(ManhattanCheckerList(i).Explained)
            Itm.SubItems.Add("")
            Itm.SubItems(0).BackColor = backColors((i Mod 2))
        Next i
    End Sub

    ''' <summary>
    ''' Sets the start-up inputs, 0.5 V and 607 kHz. It then records each column's width as a
    ''' fraction of the list width, so that lvwChecker_SizeChanged can keep the proportions.
    ''' </summary>
    Private Sub ManhattanChecker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetValue(nudVout, 0.5!)
        ' With 607 selected, btnCheck_Click expects the frequency bytes 02 and 5F.
        cboFsw.SelectedItem = "607"

        For labelAuto As Integer = 0 To lvwChecker.Columns.Count - 1
            ' Example: a 150-pixel column in a 600-pixel list stores 0.25.
            columnWidthCoefficient(labelAuto) = CType(lvwChecker.Columns(labelAuto).Width / lvwChecker.Size.Width, Single)
        Next
    End Sub

    ''' <summary>
    ''' One coefficient for each column index from 0 to 6, matching the seven subitems each row
    ''' gets: number, name, address, current value, proposed value, explanation and marker.
    ''' </summary>
    Private columnWidthCoefficient(6) As Single
    Private Sub lvwChecker_SizeChanged(sender As Object, e As EventArgs) Handles lvwChecker.SizeChanged
        For labelAuto As Integer = 0 To lvwChecker.Columns.Count - 1
            ' Each width becomes its stored fraction of the new list width; for example, 0.25 of
            ' 800 pixels gives 200. The fractions are the ones captured in ManhattanChecker_Load.
            lvwChecker.Columns(labelAuto).Width = CType(columnWidthCoefficient(labelAuto) * lvwChecker.Size.Width, Integer)
        Next
    End Sub
End Class
