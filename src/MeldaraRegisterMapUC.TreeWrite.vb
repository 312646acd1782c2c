' Writes one register field, picked by row trvIndex of the reg table, to the selected device and
' keeps the on-screen register map in step. The write handler copies the register's hex text from
' lblRegisterMap into Device(SelectedDeviceIndex).Buffer, splices the value from nudTreeValue into
' it as a binary string, converts it back to hex and updates the label. Then, if the link is
' marked usable, it writes the register over I2C and reads it back. Columns 3 to 6 of a reg row
' give the register name, address, first bit index and bit width. Two current-scale fields and two
' manual VID fields span two registers, and each has its own case that updates both registers.
' Pressing Enter in the value box only refreshes the address, hex and decoded labels.
Partial Public Class MeldaraRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Each path builds the new register contents before any device traffic, so the buffer and the
    ''' label agree before the first I2C call. Any exception raised inside the Select, such as a
    ''' Substring index out of range, is caught and reported in tssMessage instead of leaving the
    ''' handler.
    ''' </summary>
    Private Sub btnTreeWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeWrite.Click
        Dim i2cReply As Integer
        Dim regVal As String, STRING1 As String, strNp As String, strValue As String
        Dim Start As Integer, Len As Integer
        ' ValidValue starts True on every click, and only the general case calls ValueValidation
        ' and tests the flag afterwards. The paired-register cases therefore write without that
        ' check.
        ValidValue = True
        ' An orange status strip serves as a busy marker: a click that arrives while an earlier
        ' write is still running returns at once. The colour is set back to White after the Try
        ' block.
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        Try
            ' Column 4 of the reg row holds the register address. The four named cases are fields
            ' wider than one register, so each needs two buffer entries updated and two I2C
            ' writes.
            Select Case reg(trvIndex, 4)
                ' A 13-bit value: its top 5 bits go into bits 4:0 of the MSB register, which keeps
                ' its own top 3 bits, and its low 8 bits fill the LSB register. For value 4660
                ' (0x1234) the 13-character string is 1001000110100, so 10010 goes to the MSB and
                ' 00110100 (0x34) to the LSB. An MSB register holding 101xxxxx becomes 10110010
                ' (0xB2).
                Case MeldaraRegisterList.Meldara.LOOP_1_ISCALE_LSB.Address
                    ' The MSB register's current value comes from its label, so its upper 3 bits
                    ' survive the splice.
                    Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address) = lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address).Text
                    regVal = Hex2Bin(Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address))
                    Start = 3
                    Len = 5
                    ' Substring(0, 5) takes the first five characters of the 13-character string,
                    ' which are the high part of the value.
                    strValue = Int2Bin(nudTreeValue.Value, 13).Substring(0, 5)
                    strNp = regVal.Substring(0, Start)
                    regVal = strNp & strValue
                    Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address) = Bin2Hex(regVal)
                    ' A label turns YellowGreen whenever the new text differs from what it showed,
                    ' which marks the registers changed by this click. Nothing in this handler
                    ' clears that colour.
                    If lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address) Then lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address).BackColor = Color.YellowGreen
                    lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address).Text = Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address)
                    ' Characters 5 to 12 of the same string become the whole LSB register, which
                    ' is the selected row's own address.
                    regVal = Int2Bin(nudTreeValue.Value, 13).Substring(5, 8)
                    Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) = Bin2Hex(regVal)
                    If lblRegisterMap(reg(trvIndex, 4)).Text <> Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) Then lblRegisterMap(reg(trvIndex, 4)).BackColor = Color.YellowGreen
                    lblRegisterMap(reg(trvIndex, 4)).Text = Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4))
                    ' Device traffic happens only when the device's i2cOK equals 2 or
                    ' ForceI2cPMBusOk is set. Otherwise the change stays in the buffer and labels.
                    ' Or does not short-circuit, so both operands are evaluated.
                    If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                        ' The LSB register is written before the MSB, and then both are read back.
                        ' Each call's return is added into i2cReply, with a fixed 5 ms sleep after
                        ' every transfer.
                        i2cReply = i2cWriteRegister(reg(trvIndex, 4))    'write to device
                        Threading.Thread.Sleep(5)
                        i2cReply += i2cWriteRegister(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address)    'write to device
                        Threading.Thread.Sleep(5)
                        i2cReply += I2cReadRegister(reg(trvIndex, 4))  'read from device to ensure write have been effectuated
                        Threading.Thread.Sleep(5)
                        i2cReply += I2cReadRegister(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address)  'read from device to ensure write have been effectuated
                        Threading.Thread.Sleep(5)
                        ' If the buffer now differs from the label, for example because the
                        ' read-back stored another value, the label shows the buffer and is
                        ' highlighted.
                        If lblRegisterMap(reg(trvIndex, 4)).Text <> Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) Then
                            lblRegisterMap(reg(trvIndex, 4)).Text = Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4))
                            lblRegisterMap(reg(trvIndex, 4)).BackColor = Color.YellowGreen
                        End If
                        If lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address) Then
                            lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address).Text = Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address)
                            lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address).BackColor = Color.YellowGreen
                        End If
                        ' The summed result is tested only against zero, so a failure in any of
                        ' the four transfers gives one shared connection message. The separate -1
                        ' message of the general case does not occur here.
                        If i2cReply = 0 Then
                            tssMessage.Text = "Ready"
                            tssMessage.ForeColor = Color.Black
                        Else
                            tssMessage.Text = "Check USB and i2c connection/address"
                            tssMessage.ForeColor = Color.Red
                        End If
                    End If
                ' This uses the same split as loop 1 but with the loop 2 registers: the 5 high
                ' bits go into MSB bits 4:0 and the 8 low bits into the LSB register.
                Case MeldaraRegisterList.Meldara.LOOP_2_ISCALE_LSB.Address
                    Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address) = lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address).Text
                    regVal = Hex2Bin(Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address))
                    Start = 3
                    Len = 5
                    strValue = Int2Bin(nudTreeValue.Value, 13).Substring(0, 5)
                    strNp = regVal.Substring(0, Start)
                    regVal = strNp & strValue
                    Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address) = Bin2Hex(regVal)
                    If lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address) Then lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address).BackColor = Color.YellowGreen
                    lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address).Text = Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address)
                    regVal = Int2Bin(nudTreeValue.Value, 13).Substring(5, 8)
                    Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) = Bin2Hex(regVal)
                    If lblRegisterMap(reg(trvIndex, 4)).Text <> Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) Then lblRegisterMap(reg(trvIndex, 4)).BackColor = Color.YellowGreen
                    lblRegisterMap(reg(trvIndex, 4)).Text = Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4))
                    ' The write order matches loop 1: LSB first, then MSB, then both are read back
                    ' and the returns are summed.
                    If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                        i2cReply = i2cWriteRegister(reg(trvIndex, 4))    'write to device
                        Threading.Thread.Sleep(5)
                        i2cReply += i2cWriteRegister(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address)    'write to device
                        Threading.Thread.Sleep(5)
                        i2cReply += I2cReadRegister(reg(trvIndex, 4))  'read from device to ensure write have been effectuated
                        Threading.Thread.Sleep(5)
                        i2cReply += I2cReadRegister(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address)  'read from device to ensure write have been effectuated
                        Threading.Thread.Sleep(5)
                        If lblRegisterMap(reg(trvIndex, 4)).Text <> Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) Then
                            lblRegisterMap(reg(trvIndex, 4)).Text = Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4))
                            lblRegisterMap(reg(trvIndex, 4)).BackColor = Color.YellowGreen
                        End If
                        If lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address) Then
                            lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address).Text = Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address)
                            lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address).BackColor = Color.YellowGreen
                        End If
                        If i2cReply = 0 Then
                            tssMessage.Text = "Ready"
                            tssMessage.ForeColor = Color.Black
                        Else
                            tssMessage.Text = "Check USB and i2c connection/address"
                            tssMessage.ForeColor = Color.Red
                        End If
                    End If
                ' A 9-bit value: its upper 8 bits form the whole MANUAL_VID register, and its
                ' lowest bit replaces the first character of the MANUAL_VID_LSB string while the
                ' other 7 characters are kept. Value 301 gives 100101101, so 10010110 (0x96) goes
                ' to MANUAL_VID and 1 goes into the LSB register. An LSB register holding 00110101
                ' becomes 10110101 (0xB5).
                Case MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID.Address
                    Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address) = lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address).Text
                    regVal = Hex2Bin(Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address))
                    Start = MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Offset
                    Len = 1
                    ' Substring(8, 1) is the last character of the 9-character string, the least
                    ' significant bit of the value.
                    strValue = Int2Bin(nudTreeValue.Value, 9).Substring(8, 1)
                    ' Substring(1) keeps characters 1 to 7 of the existing register, so only its
                    ' first character is replaced.
                    STRING1 = regVal.Substring(1)
                    regVal = strValue & STRING1
                    Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address) = Bin2Hex(regVal)
                    If lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address) Then lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address).BackColor = Color.YellowGreen
                    lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address).Text = Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address)
                    ' Characters 0 to 7 of the 9-character string make up the MANUAL_VID register,
                    ' which is written at the selected row's address.
                    regVal = Int2Bin(nudTreeValue.Value, 9).Substring(0, 8)
                    Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) = Bin2Hex(regVal)
                    If lblRegisterMap(reg(trvIndex, 4)).Text <> Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) Then lblRegisterMap(reg(trvIndex, 4)).BackColor = Color.YellowGreen
                    lblRegisterMap(reg(trvIndex, 4)).Text = Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4))
                    If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                        ' Here the selected register, MANUAL_VID, is written first and the LSB
                        ' register second. Both are then read back, and all four returns are
                        ' summed into i2cReply.
                        i2cReply = i2cWriteRegister(reg(trvIndex, 4))    'write to device
                        Threading.Thread.Sleep(5)
                        i2cReply += i2cWriteRegister(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address)    'write to device
                        Threading.Thread.Sleep(5)
                        i2cReply += I2cReadRegister(reg(trvIndex, 4))  'read from device to ensure write have been effectuated
                        Threading.Thread.Sleep(5)
                        i2cReply += I2cReadRegister(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address)  'read from device to ensure write have been effectuated
                        Threading.Thread.Sleep(5)
                        If lblRegisterMap(reg(trvIndex, 4)).Text <> Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) Then
                            lblRegisterMap(reg(trvIndex, 4)).Text = Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4))
                            lblRegisterMap(reg(trvIndex, 4)).BackColor = Color.YellowGreen
                        End If
                        If lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address) Then
                            lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address).Text = Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address)
                            lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address).BackColor = Color.YellowGreen
                        End If
                        If i2cReply = 0 Then
                            tssMessage.Text = "Ready"
                            tssMessage.ForeColor = Color.Black
                        Else
                            tssMessage.Text = "Check USB and i2c connection/address"
                            tssMessage.ForeColor = Color.Red
                        End If
                    End If
                ' This has the same layout as loop 1's VID: the upper 8 bits go to
                ' LOOP_2_MANUAL_VID and the lowest bit into the first character of
                ' LOOP_2_MANUAL_VID_LSB.
                Case MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID.Address
                    Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address) = lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address).Text
                    regVal = Hex2Bin(Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address))
                    Start = MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Offset
                    Len = 1
                    strValue = Int2Bin(nudTreeValue.Value, 9).Substring(8, 1)
                    STRING1 = regVal.Substring(1)
                    regVal = strValue & STRING1
                    Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address) = Bin2Hex(regVal)
                    If lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address) Then lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address).BackColor = Color.YellowGreen
                    lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address).Text = Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address)
                    regVal = Int2Bin(nudTreeValue.Value, 9).Substring(0, 8)
                    Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) = Bin2Hex(regVal)
                    If lblRegisterMap(reg(trvIndex, 4)).Text <> Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) Then lblRegisterMap(reg(trvIndex, 4)).BackColor = Color.YellowGreen
                    lblRegisterMap(reg(trvIndex, 4)).Text = Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4))
                    If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                        i2cReply = i2cWriteRegister(reg(trvIndex, 4))    'write to device
                        Threading.Thread.Sleep(5)
                        i2cReply += i2cWriteRegister(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address)    'write to device
                        Threading.Thread.Sleep(5)
                        i2cReply += I2cReadRegister(reg(trvIndex, 4))  'read from device to ensure write have been effectuated
                        Threading.Thread.Sleep(5)
                        i2cReply += I2cReadRegister(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address)  'read from device to ensure write have been effectuated
                        Threading.Thread.Sleep(5)
                        If lblRegisterMap(reg(trvIndex, 4)).Text <> Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) Then
                            lblRegisterMap(reg(trvIndex, 4)).Text = Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4))
                            lblRegisterMap(reg(trvIndex, 4)).BackColor = Color.YellowGreen
                        End If
                        If lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address) Then
                            lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address).Text = Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address)
                            lblRegisterMap(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address).BackColor = Color.YellowGreen
                        End If
                        If i2cReply = 0 Then
                            tssMessage.Text = "Ready"
                            tssMessage.ForeColor = Color.Black
                        Else
                            tssMessage.Text = "Check USB and i2c connection/address"
                            tssMessage.ForeColor = Color.Red
                        End If
                    End If
                ' A general field inside one register: column 5 is the index of the field's first
                ' character in the binary string and column 6 its width. For example, register
                ' 10110011 with Start 2, Len 3 and value 5 gives 10 + 101 + 011 = 10101011 (0xAB).
                ' The Enter-key handler labels this field as bits [5:3].
                Case Else
                    Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) = lblRegisterMap(reg(trvIndex, 4)).Text   'read buffer from screen
                    regVal = Hex2Bin(Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)))   'convert from hex to binary
                    STRING1 = regVal
                    Start = reg(trvIndex, 5)       'convert string to index
                    Len = reg(trvIndex, 6)        'length of data
                    strValue = Int2Bin(nudTreeValue.Value, Len)   'convert numeric up down to string binary
                    strNp = STRING1.Substring(0, Start)     'isolate beginning complimentary string section
                    ' Start + Len must not exceed the string length. Otherwise Substring throws,
                    ' and the catch reports Write failed before anything is written.
                    regVal = STRING1.Substring(Start + Len)   'isolate ending complimentary string section
                    regVal = strNp & strValue & regVal  'combine the three binary sections for full register
                    ' Validation uses the register name from column 3 and runs after the splice.
                    ' An invalid value therefore leaves the buffer holding the label text copied
                    ' above, and nothing is sent.
                    ValueValidation(reg(trvIndex, 3), nudTreeValue.Value)
                    If ValidValue Then
                        Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) = Bin2Hex(regVal)  'update value in hex buffer
                        If lblRegisterMap(reg(trvIndex, 4)).Text <> Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) Then lblRegisterMap(reg(trvIndex, 4)).BackColor = Color.YellowGreen
                        lblRegisterMap(reg(trvIndex, 4)).Text = Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4))  'update text value on screen
                        If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                            ' Unlike the paired cases, the read-back runs only when the write
                            ' returned 0. On failure i2cReply keeps the write's code, so the
                            ' message below reflects whichever call failed.
                            i2cReply = i2cWriteRegister(reg(trvIndex, 4))    'write to device
                            Threading.Thread.Sleep(5)
                            If i2cReply = 0 Then
                                i2cReply = I2cReadRegister(reg(trvIndex, 4))  'read from device to ensure write have been effectuated
                                Threading.Thread.Sleep(5)
                            End If
                            If lblRegisterMap(reg(trvIndex, 4)).Text <> Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4)) Then
                                lblRegisterMap(reg(trvIndex, 4)).Text = Device(SelectedDeviceIndex).Buffer(reg(trvIndex, 4))
                                lblRegisterMap(reg(trvIndex, 4)).BackColor = Color.YellowGreen
                            End If
                            ' Return codes map to messages: 0 means success, -1 points at the USB
                            ' link, and any other value points at the device supply or I2C
                            ' address.
                            If i2cReply = 0 Then
                                tssMessage.Text = "Ready"
                                tssMessage.ForeColor = Color.Black
                            ElseIf i2cReply = -1 Then
                                tssMessage.Text = "Check USB cable connections"
                                tssMessage.ForeColor = Color.Red
                            Else
                                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                                tssMessage.ForeColor = Color.Red
                            End If
                        End If
                        ' These three refreshes run after every valid general-case write, even
                        ' when no I2C transfer took place. The paired cases never reach them.
                        UpdatePhaseCount(SelectedDeviceIndex)
                        UpdateDeviceMode(SelectedDeviceIndex)
                        UpdateVRMode(SelectedDeviceIndex)
                        If reg(trvIndex, 4) = MeldaraRegisterList.Meldara.LOOPS_CONFIGURATION.Address Then  'if number of loops has changed, update the treeview for loop on/off
                            ' Values above 7 count as loop 2 on, and AddRegTreeNode runs only when
                            ' that reading disagrees with loop2On. Writing 8 while loop2On is
                            ' False rebuilds the tree, but writing 3 in that state does not.
                            If (GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOPS_CONFIGURATION) > 7 And Not loop2On) Or (GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOPS_CONFIGURATION) <= 7 And loop2On) Then AddRegTreeNode()
                        End If
                    End If

            End Select

        Catch myerror As Exception
            ' An exception stops the write where it happened. Steps already done, such as buffer
            ' and label updates or an earlier I2C write, are not undone.
            tssMessage.Text = "Write failed: " & myerror.Message
            tssMessage.ForeColor = Color.Red
        End Try
        ' This sits after the Try so the busy marker is cleared even when an exception was
        ' caught.
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Pressing Enter in the value box refreshes the bit-range, hex and decoded labels for the
    ''' current value without touching the buffer or the device. Other keys are left alone.
    ''' </summary>
    Private Sub nudTreeValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudTreeValue.KeyPress
        If e.KeyChar = ChrW(13) Then
            Dim i As Integer
            ' nudTreeValue.Value is a Decimal, and assigning it to the Integer converts it
            ' implicitly so that Hex can format it.
            i = nudTreeValue.Value
            ' The four wide fields are matched here by the lowercase register name in column 3,
            ' not by address as in the write handler.
            If reg(trvIndex, 3) = "loop_1_iscale_lsb" Then  'loop_1_iscale_lsb
                ' This shows both registers of the 13-bit field, MSB bits 4:0 followed by LSB bits
                ' 7:0, with the value padded to four hex digits. For example, 4660 shows x1234.
                lblTreeAddress.Text = "x" & Hex(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB.Address) & "[4:0] + x" & Hex(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_LSB.Address) & "[7:0]"
                lblValueHex.Text = "x" & Hex(i).PadLeft(4, "0").ToUpper
                txtRegisterDecoder.Text = "0x" & Hex(i).PadLeft(4, "0")
            ElseIf reg(trvIndex, 3) = "loop_2_iscale_lsb" Then 'loop_2_iscale_lsb
                lblTreeAddress.Text = "x" & Hex(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB.Address) & "[4:0] + x" & Hex(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_LSB.Address) & "[7:0]"
                lblValueHex.Text = "x" & Hex(i).PadLeft(4, "0").ToUpper
                txtRegisterDecoder.Text = "0x" & Hex(i).PadLeft(4, "0")
            ElseIf reg(trvIndex, 3) = "loop_1_manual_vid" Then 'loop_1_manual_vid
                ' The address reads as the whole MANUAL_VID register plus one bit of the LSB
                ' register, numbered 7 minus Offset. With Offset 0 that is bit 7.
                lblTreeAddress.Text = "x" & Hex(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID.Address) & "[7:0] + x" & Hex(MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Address) & "[" & (7 - MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB.Offset).ToString & "]"
                ' PadLeft only pads and never cuts, so a 9-bit value above 255 shows three hex
                ' digits. For example, 301 gives x12D.
                lblValueHex.Text = "x" & Hex(i).PadLeft(2, "0").ToUpper
            ElseIf reg(trvIndex, 3) = "loop_2_manual_vid" Then 'loop_2_manual_vid
                lblTreeAddress.Text = "x" & Hex(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID.Address) & "[7:0] + x" & Hex(MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Address) & "[" & (7 - MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB.Offset).ToString & "]"
                lblValueHex.Text = "x" & Hex(i).PadLeft(2, "0").ToUpper
            Else
                ' Bit numbers come from the string index: the high bit is 7 - Start and the low
                ' bit is 8 - Start - Len. So Start 2 and Len 3 give [5:3], and Start 0 with Len 8
                ' gives [7:0].
                lblTreeAddress.Text = "x" & Hex(reg(trvIndex, 4)) & " [" & (7 - reg(trvIndex, 5)).ToString & ":" & (8 - reg(trvIndex, 5) - reg(trvIndex, 6)).ToString & "]"
                lblValueHex.Text = "x" & Hex(i).PadLeft(2, "0").ToUpper
            End If
            ' The decoder box always ends up with DecodeRegisterValue's text for the device
            ' family, register name and value, replacing any hex text set above.
            txtRegisterDecoder.Text = DecodeRegisterValue(Device(SelectedDeviceIndex).Family, reg(trvIndex, 3), nudTreeValue.Value)
            ' Marking the key as handled stops the Enter keystroke from being processed further by
            ' the control.
            e.Handled = True
        End If
    End Sub

End Class
