''' <summary>
''' A Windows Forms control that reads, edits and writes the one-byte PMBus command D6h for the
''' currently selected device and loop, with help text about the 7-bit I2C base address it sets.
''' Values come in three ways: a caller pushes a byte through UpdateUC, the Read button fetches it
''' over the bus, or the user types hex into txtLow. Write then sends the text back. The read and
''' push paths share the same family-dependent formatting, so a change to one should be mirrored in
''' the other. Each action first clears the picRead/picWrite status icons and then shows Ok or Close
''' for its own outcome. The shared globals Device, SelectedDeviceIndex and SelectedLoopIndex pick
''' the target, so they must be valid before any button or property is used.
''' </summary>
Public Class CD6UC
    ''' <summary>
    ''' Only element 0 of the array is used, so a caller must pass at least one byte; an empty array
    ''' raises IndexOutOfRangeException.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            Select Case Device(SelectedDeviceIndex).Family
                ' For these families the first of the eight characters from Int2Bin is replaced
                ' with "0" before conversion, so only the remaining seven characters carry into
                ' the displayed value, matching the 7 LSBs described in the help text.
                Case "Baxter", "Comanche"
                    txtLow.Text = Bin2Hex("0" + Int2Bin(value(0), 8).Substring(1))
                Case Else
                    ' Other families show the raw byte as two hex digits, e.g. 5 becomes "05" and
                    ' 171 becomes "AB".
                    txtLow.Text = Hex(value(0)).PadLeft(2, "0")
            End Select

            ' A pushed value is not the result of a bus read or write, so stale success or failure
            ' icons are cleared and the help text is rebuilt for the current family.
            picRead.Image = Nothing
            picWrite.Image = Nothing
            UpdateDescription()
        End Set
    End Property
    Private Sub btnRead_Click(sender As System.Object, e As System.EventArgs) Handles btnRead.Click
        ' The 7-bit PMBus address is shifted left one bit to form the 8-bit bus address, e.g. 40h
        ' becomes 80h; an address above 127 makes the product exceed 255 and CByte throws
        ' OverflowException.
        Dim SADDR As Byte = CByte(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2)
        Dim DataV As Byte
        picRead.Image = Nothing
        picWrite.Image = Nothing
        ' Success is judged afterwards from the global UsbError rather than from the returned
        ' byte, so DataV is only meaningful when UsbError is 0.
        DataV = pmbReadByte(SADDR, &HD6)
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            Select Case Device(SelectedDeviceIndex).Family
                Case "Baxter", "Comanche"
                    ' Same display rule as UpdateUC, keeping a read and a pushed value formatted
                    ' alike.
                    txtLow.Text = Bin2Hex("0" + Int2Bin(DataV, 8).Substring(1))
                Case Else
                    txtLow.Text = Hex(DataV).PadLeft(2, "0")
            End Select
        Else
            ' On failure txtLow keeps its previous text, so the box may show an old value next to
            ' the failure icon.
            picRead.Image = My.Resources.Close
        End If

    End Sub

    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        ' Same address derivation as btnRead_Click, including the 127 limit on PMBusAddress.
        Dim SADDR As Byte = CByte(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2)
        Dim DataW As Byte
        picRead.Image = Nothing
        picWrite.Image = Nothing
        Try
            ' Prefixing "&H" lets CByte parse the text as hex, e.g. "1A" becomes 26; empty text
            ' yields "&H", which raises InvalidCastException, while a value above FF such as "1FF"
            ' raises OverflowException, which this Catch does not handle.
            DataW = CByte("&H" + txtLow.Text)
        Catch ex As InvalidCastException
            ' A text that does not parse sends nothing to the device and only shows the failure
            ' icon.
            picWrite.Image = My.Resources.Close
            Exit Sub
        End Try
        ' Unlike the read path, the write reports success through its return value, where 0 means
        ' success; the byte is sent exactly as typed, with no family-specific masking.
        If pmbWriteByte(SADDR, &HD6, DataW) = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub
    Private Sub UpdateDescription()
        ' Converts a field Offset into a bit number counted down from bit 15 of a 16-bit register,
        ' e.g. Offset 0 is bit 15 and a field with Offset 2 and Length 7 spans bits 13:7.
        Dim STARTINDEX As Integer = 15
        ' Same conversion for families with 8-bit registers, e.g. Offset 1 with Length 7 spans
        ' bits 6:0.
        Dim BAXTERCOMANCHESTARTINDEX As Integer = 7
        ' The box is cleared first because every call appends to it, so repeated calls would
        ' otherwise stack copies of the text.
        txtHelp.Clear()
        AppendRegularText(txtHelp, "This is a manufacturer specific command, the 7 LSBs" +
                         " of which allow the user to set the 7-bit I2C base address for the " +
                          "device. The device will then respond to I2C commands sent to this" +
                           " address, plus the address offset set by the offset setting" +
                            " resistor on the ADDR pin." + vbCrLf + vbCrLf)
        AppendRegularText(txtHelp, "For example, if MFR_I2C_ADDRESS=10h, and the resistor on" +
                          " the address pin sets an offset of +05h, the device will respond" +
                           " to commands sent to address 15h." + vbCrLf + vbCrLf)
        ' The general text is written even with no devices, and this exit comes before Device is
        ' indexed. In that case ReadOnly is not set below.
        If Device.Count = 0 Then Exit Sub
        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia"
                ' The Acadia-style and Rocky-style families name their fields I2C_PMB_ADDR_LOCK
                ' and I2C_DEVICE_ADDR, describe 16-bit registers, and print four-digit register
                ' addresses with STARTINDEX.
                With AcadiaRegisterList.Acadia
                    AppendRegularText(txtHelp, "Note: The " & .I2C_PMB_ADDR_LOCK.Name.ToUpper() + " bit" +
                                    " (I2C register " & Hex(.I2C_PMB_ADDR_LOCK.Address).PadLeft(4, "0") &
                                    "h, bit " & (STARTINDEX - .I2C_PMB_ADDR_LOCK.Offset) &
                                    ") must be set to a 0 to unlock the " & .I2C_DEVICE_ADDR.Name.ToUpper() &
                                    " register (I2C register " & Hex(.I2C_DEVICE_ADDR.Address).PadLeft(4, "0") &
                                    "h, bits " & (STARTINDEX - .I2C_DEVICE_ADDR.Offset) & ":" &
                                    (STARTINDEX - .I2C_DEVICE_ADDR.Offset - .I2C_DEVICE_ADDR.Length + 1) &
                                    " before this command will take effect.")
                End With
            Case "AcadiaR1"
                With AcadiaR1RegisterList.AcadiaR1
                    AppendRegularText(txtHelp, "Note: The " & .I2C_PMB_ADDR_LOCK.Name.ToUpper() + " bit" +
                                                              " (I2C register " & Hex(.I2C_PMB_ADDR_LOCK.Address).PadLeft(4, "0") &
                                                              "h, bit " & (STARTINDEX - .I2C_PMB_ADDR_LOCK.Offset) &
                                                              ") must be set to a 0 to unlock the " & .I2C_DEVICE_ADDR.Name.ToUpper() &
                                                              " register (I2C register " & Hex(.I2C_DEVICE_ADDR.Address).PadLeft(4, "0") &
                                                              "h, bits " & (STARTINDEX - .I2C_DEVICE_ADDR.Offset) & ":" &
                                                              (STARTINDEX - .I2C_DEVICE_ADDR.Offset - .I2C_DEVICE_ADDR.Length + 1) &
                                                              " before this command will take effect.")
                End With
            ' Three family names share the AcadiaR2 register list; the names are matched exactly
            ' as written.
            Case "AcadiaR2", "TerminatorR0", "AcadieR0"
                With AcadiaR2RegisterList.AcadiaR2
                    AppendRegularText(txtHelp, "Note: The " & .I2C_PMB_ADDR_LOCK.Name.ToUpper() + " bit" +
                                                             " (I2C register " & Hex(.I2C_PMB_ADDR_LOCK.Address).PadLeft(4, "0") &
                                                             "h, bit " & (STARTINDEX - .I2C_PMB_ADDR_LOCK.Offset) &
                                                             ") must be set to a 0 to unlock the " & .I2C_DEVICE_ADDR.Name.ToUpper() &
                                                             " register (I2C register " & Hex(.I2C_DEVICE_ADDR.Address).PadLeft(4, "0") &
                                                             "h, bits " & (STARTINDEX - .I2C_DEVICE_ADDR.Offset) & ":" &
                                                             (STARTINDEX - .I2C_DEVICE_ADDR.Offset - .I2C_DEVICE_ADDR.Length + 1) &
                                                             " before this command will take effect.")
                End With
            Case "Baxter"
                ' The Baxter-style families, together with Katahdin, Meldara, MeldaraB and Salem,
                ' name their fields I2C_LOCK and I2C_ADDRESS, describe 8-bit registers, and print
                ' two-digit register addresses with BAXTERCOMANCHESTARTINDEX.
                With BaxterRegisterList.Baxter
                    AppendRegularText(txtHelp, "Note: The " & .I2C_LOCK.Name.ToUpper() + " bit" +
                                                   " (I2C register " & Hex(.I2C_LOCK.Address).PadLeft(2, "0") &
                                                   "h, bit " & (BAXTERCOMANCHESTARTINDEX - .I2C_LOCK.Offset) &
                                                   ") must be set to a 0 to unlock the " & .I2C_ADDRESS.Name.ToUpper() &
                                                   " register (I2C register " & Hex(.I2C_ADDRESS.Address).PadLeft(2, "0") &
                                                   "h, bits " & (BAXTERCOMANCHESTARTINDEX - .I2C_ADDRESS.Offset) & ":" &
                                                   (BAXTERCOMANCHESTARTINDEX - .I2C_ADDRESS.Offset - .I2C_ADDRESS.Length + 1) &
                                                   " before this command will take effect.")
                End With
            Case "Comanche"
                With ComancheRegisterList.Comanche
                    AppendRegularText(txtHelp, "Note: The " & .I2C_LOCK.Name.ToUpper() + " bit" +
                                                  " (I2C register " & Hex(.I2C_LOCK.Address).PadLeft(2, "0") &
                                                  "h, bit " & (BAXTERCOMANCHESTARTINDEX - .I2C_LOCK.Offset) &
                                                  ") must be set to a 0 to unlock the " & .I2C_ADDRESS.Name.ToUpper() &
                                                  " register (I2C register " & Hex(.I2C_ADDRESS.Address).PadLeft(2, "0") &
                                                  "h, bits " & (BAXTERCOMANCHESTARTINDEX - .I2C_ADDRESS.Offset) & ":" &
                                                  (BAXTERCOMANCHESTARTINDEX - .I2C_ADDRESS.Offset - .I2C_ADDRESS.Length + 1) &
                                                  " before this command will take effect.")
                End With
            Case "Katahdin"
                With KatahdinRegisterList.Katahdin
                    AppendRegularText(txtHelp, "Note: The " & .I2C_LOCK.Name.ToUpper() + " bit" +
                                                   " (I2C register " & Hex(.I2C_LOCK.Address).PadLeft(2, "0") &
                                                   "h, bit " & (BAXTERCOMANCHESTARTINDEX - .I2C_LOCK.Offset) &
                                                   ") must be set to a 0 to unlock the " & .I2C_ADDRESS.Name.ToUpper() &
                                                   " register (I2C register " & Hex(.I2C_ADDRESS.Address).PadLeft(2, "0") &
                                                   "h, bits " & (BAXTERCOMANCHESTARTINDEX - .I2C_ADDRESS.Offset) & ":" &
                                                   (BAXTERCOMANCHESTARTINDEX - .I2C_ADDRESS.Offset - .I2C_ADDRESS.Length + 1) &
                                                   " before this command will take effect.")
                End With
            Case "Meldara"
                With MeldaraRegisterList.Meldara
                    AppendRegularText(txtHelp, "Note: The " & .I2C_LOCK.Name.ToUpper() + " bit" +
                                                    " (I2C register " & Hex(.I2C_LOCK.Address).PadLeft(2, "0") &
                                                    "h, bit " & (BAXTERCOMANCHESTARTINDEX - .I2C_LOCK.Offset) &
                                                    ") must be set to a 0 to unlock the " & .I2C_ADDRESS.Name.ToUpper() &
                                                    " register (I2C register " & Hex(.I2C_ADDRESS.Address).PadLeft(2, "0") &
                                                    "h, bits " & (BAXTERCOMANCHESTARTINDEX - .I2C_ADDRESS.Offset) & ":" &
                                                    (BAXTERCOMANCHESTARTINDEX - .I2C_ADDRESS.Offset - .I2C_ADDRESS.Length + 1) &
                                                    " before this command will take effect.")
                End With
            Case "MeldaraB"
                With MeldaraBRegisterList.MeldaraB
                    AppendRegularText(txtHelp, "Note: The " & .I2C_LOCK.Name.ToUpper() + " bit" +
                                                                    " (I2C register " & Hex(.I2C_LOCK.Address).PadLeft(2, "0") &
                                                                    "h, bit " & (BAXTERCOMANCHESTARTINDEX - .I2C_LOCK.Offset) &
                                                                    ") must be set to a 0 to unlock the " & .I2C_ADDRESS.Name.ToUpper() &
                                                                    " register (I2C register " & Hex(.I2C_ADDRESS.Address).PadLeft(2, "0") &
                                                                    "h, bits " & (BAXTERCOMANCHESTARTINDEX - .I2C_ADDRESS.Offset) & ":" &
                                                                    (BAXTERCOMANCHESTARTINDEX - .I2C_ADDRESS.Offset - .I2C_ADDRESS.Length + 1) &
                                                                    " before this command will take effect.")
                End With

            ' Manhattan and ManhattanSVID add no note, so their help shows only the two general
            ' paragraphs.
            Case "Manhattan"

            Case "ManhattanSVID"
            Case "Rocky"
                ' Register text comes from each family's register list rather than fixed strings,
                ' so names, addresses and bit ranges follow those tables.
                With RockyRegisterList.Rocky
                    AppendRegularText(txtHelp, "Note: The " & .I2C_PMB_ADDR_LOCK.Name.ToUpper() + " bit" +
                                                               " (I2C register " & Hex(.I2C_PMB_ADDR_LOCK.Address).PadLeft(4, "0") &
                                                               "h, bit " & (STARTINDEX - .I2C_PMB_ADDR_LOCK.Offset) &
                                                               ") must be set to a 0 to unlock the " & .I2C_DEVICE_ADDR.Name.ToUpper() &
                                                               " register (I2C register " & Hex(.I2C_DEVICE_ADDR.Address).PadLeft(4, "0") &
                                                               "h, bits " & (STARTINDEX - .I2C_DEVICE_ADDR.Offset) & ":" &
                                                               (STARTINDEX - .I2C_DEVICE_ADDR.Offset - .I2C_DEVICE_ADDR.Length + 1) &
                                                               " before this command will take effect.")
                End With
            Case "RockyR2"
                With RockyR2RegisterList.RockyR2
                    AppendRegularText(txtHelp, "Note: The " & .I2C_PMB_ADDR_LOCK.Name.ToUpper() + " bit" +
                                                                   " (I2C register " & Hex(.I2C_PMB_ADDR_LOCK.Address).PadLeft(4, "0") &
                                                                   "h, bit " & (STARTINDEX - .I2C_PMB_ADDR_LOCK.Offset) &
                                                                   ") must be set to a 0 to unlock the " & .I2C_DEVICE_ADDR.Name.ToUpper() &
                                                                   " register (I2C register " & Hex(.I2C_DEVICE_ADDR.Address).PadLeft(4, "0") &
                                                                   "h, bits " & (STARTINDEX - .I2C_DEVICE_ADDR.Offset) & ":" &
                                                                   (STARTINDEX - .I2C_DEVICE_ADDR.Offset - .I2C_DEVICE_ADDR.Length + 1) &
                                                                   " before this command will take effect.")
                End With
            Case "Salem"
                With SalemRegisterList.Salem
                    AppendRegularText(txtHelp, "Note: The " & .I2C_LOCK.Name.ToUpper() + " bit" +
                                                   " (I2C register " & Hex(.I2C_LOCK.Address).PadLeft(2, "0") &
                                                   "h, bit " & (BAXTERCOMANCHESTARTINDEX - .I2C_LOCK.Offset) &
                                                   ") must be set to a 0 to unlock the " & .I2C_ADDRESS.Name.ToUpper() &
                                                   " register (I2C register " & Hex(.I2C_ADDRESS.Address).PadLeft(2, "0") &
                                                   "h, bits " & (BAXTERCOMANCHESTARTINDEX - .I2C_ADDRESS.Offset) & ":" &
                                                   (BAXTERCOMANCHESTARTINDEX - .I2C_ADDRESS.Offset - .I2C_ADDRESS.Length + 1) &
                                                   " before this command will take effect.")
                End With
            ' Unknown families also get only the general paragraphs.
            Case Else
        End Select
        ' The help box is set to read-only after it is filled, so the user can read the text but
        ' not edit it.
        txtHelp.ReadOnly = True
    End Sub
    Private Sub txtLow_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLow.KeyPress
        ' Backspace (Chr 8) is let through so the user can delete characters, even though it is
        ' not a hex digit.
        If e.KeyChar = Chr(8) Then Exit Sub
        ' Setting Handled drops any other non-hex key, so typed input stays hex. The length is not
        ' limited, which is why the write path can see values above FF.
        If isHex(e.KeyChar) = False Then e.Handled = True
    End Sub
End Class
