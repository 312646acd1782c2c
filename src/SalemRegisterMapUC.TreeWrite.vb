' Writes the bit field chosen in the register tree to the selected device. It splices the number
' from nudTreeValue into the register's current hex text, taken from lblRegisterMap, then stores
' the result in the device's Buffer and in the label, and writes and reads it back over I2C
' through UsbCommandModule. Six registers whose value spans two registers get their own branches,
' which split the number between the selected register and a partner register. Every other
' register goes through a generic offset-and-length splice that runs only if ValueValidation
' accepts the value. The status strip's orange back colour marks a write in progress, and labels
' whose text changes are highlighted yellow-green.
Partial Public Class SalemRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Handles the tree write button. In every branch the lblRegisterMap label text is copied into
    ''' Device(SelectedDeviceIndex).Buffer before any bits change, so edits build on the value the
    ''' map shows. Hardware transfers happen only when the device's i2cOK equals 2 or
    ''' ForceI2cPMBusOk is set. Without them, the buffers and labels are still updated.
    ''' </summary>
    Private Sub btnTreeWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeWrite.Click

        ' Cleared at the start of each click so that a value left from an earlier write cannot
        ' trigger the extra PHASE_7_GM_TRIM write in the generic branch. That branch reads the
        ' flag only after ValueValidation has run.
        SalemPH7PH8Update = False

        ' The orange back colour doubles as a busy flag: a click that arrives while a write is
        ' still marked in progress does nothing.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Try
                ' Column 4 of the reg row for the selected tree node holds the register address.
                ' That address selects one of the six split-value branches below or the generic
                ' splice. Columns 5 and 6, the field offset and length, are read only in the
                ' generic branch.
                Dim RegisterAddress As Integer = reg(trvIndex, 4)
                If RegisterAddress = SalemRegisterList.Salem.LOOP_1_ISCALE_LSB.Address Then 'value straddles two registers
                    'write msb first
                    Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address) = lblRegisterMap(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address).Text

                    ' The MSB register's buffer entry has just been reloaded from its label, so
                    ' the bits kept outside the value field are the ones the map currently shows.
                    Dim reg_str As String
                    reg_str = Hex2Bin(Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address), -1)

                    ' The first three characters of the MSB register string are kept, and the
                    ' characters after them are replaced by the high part of the value.
                    Dim value_off As Integer = 3
                    Dim value_len As Integer = 5

                    Dim value_str As String
                    ' The value is formatted as 13 binary characters. The first five go to the MSB
                    ' register and the remaining eight go to the LSB register. If Int2Bin puts the
                    ' most significant bit first, 4097 becomes 1000000000001, giving 10000 here
                    ' and 00000001 for the LSB register.
                    value_str = Int2Bin(Convert.ToInt32(nudTreeValue.Value), 13).Substring(0, 5)

                    Dim left_str As String
                    left_str = reg_str.Substring(0, value_off)
                    Dim right_str As String
                    ' The result is the three kept characters followed by the five value
                    ' characters. For example, a current string of 11000000 and a high part of
                    ' 10000 give 11010000.
                    reg_str = String.Concat(left_str, value_str)

                    ' Bin2Hex turns the spliced string back into the hex text kept in the buffer
                    ' and the labels, so the label comparison below is a plain string inequality.
                    Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address) = Bin2Hex(reg_str)

                    ' The highlight is decided before the label is overwritten, because afterwards
                    ' the two strings would always match.
                    If lblRegisterMap(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address) Then
                        lblRegisterMap(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address).BackColor = Color.YellowGreen
                    End If

                    lblRegisterMap(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address).Text = Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address)

                    'write lsb
                    reg_str = Int2Bin(Convert.ToInt32(nudTreeValue.Value), 13).Substring(5, 8)
                    ' The LSB register receives the last eight of the 13 value characters, which
                    ' replace its whole contents. No bits of its old value are kept.
                    Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Bin2Hex(reg_str)

                    If lblRegisterMap(RegisterAddress).Text <> Device(SelectedDeviceIndex).Buffer(RegisterAddress) Then
                        lblRegisterMap(RegisterAddress).BackColor = Color.YellowGreen
                    End If

                    lblRegisterMap(RegisterAddress).Text = Device(SelectedDeviceIndex).Buffer(RegisterAddress)

                    ' Here the return codes of all four transfers are added together, and every
                    ' transfer runs even if an earlier one returned a non-zero code. A non-zero
                    ' sum selects the connection warning.
                    Dim err As Integer
                    ' VB's Or evaluates both operands. ForceI2cPMBusOk lets the transfers run even
                    ' when i2cOK is not 2.
                    If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                        ' The LSB register is written before the MSB register, even though the
                        ' buffers were prepared MSB first. Each transfer is followed by a 5 ms
                        ' pause before the next one starts.
                        err = UsbCommandModule.i2cWriteRegister(RegisterAddress)
                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address)

                        Threading.Thread.Sleep(5)
                        ' Both registers are read back after the writes, so the comparisons below
                        ' see the buffer contents as they stand after all four transfers.
                        err += UsbCommandModule.I2cReadRegister(RegisterAddress)

                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.I2cReadRegister(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address)

                        Threading.Thread.Sleep(5)

                        ' After the read-backs, any register whose buffer entry no longer matches
                        ' its label is redisplayed and highlighted, so the label follows the
                        ' buffer.
                        If lblRegisterMap(RegisterAddress).Text <> Device(SelectedDeviceIndex).Buffer(RegisterAddress) Then
                            lblRegisterMap(RegisterAddress).Text = Device(SelectedDeviceIndex).Buffer(RegisterAddress)
                            lblRegisterMap(RegisterAddress).BackColor = Color.YellowGreen
                        End If

                        If lblRegisterMap(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address) Then
                            lblRegisterMap(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address).Text = Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address)
                            lblRegisterMap(SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address).BackColor = Color.YellowGreen
                        End If

                        ' One message covers all four transfers, so it does not say which one
                        ' failed.
                        If err = 0 Then
                            tssMessage.Text = "Ready"
                            tssMessage.ForeColor = Color.Black
                        Else
                            tssMessage.Text = "Check USB and i2c connection/address"
                            tssMessage.ForeColor = Color.Red
                        End If
                    End If
                ElseIf RegisterAddress = SalemRegisterList.Salem.LOOP_2_ISCALE_LSB.Address Then 'value straddles two registers

                    'write msb first
                    Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address) = lblRegisterMap(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address).Text

                    ' Same split as the LOOP_1 ISCALE branch, applied to the LOOP_2 ISCALE pair.
                    ' Three kept MSB characters are followed by the top five of 13 value
                    ' characters, and the last eight value characters replace the LSB register.
                    Dim reg_str As String
                    reg_str = Hex2Bin(Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address), -1)

                    Dim value_off As Integer = 3
                    Dim value_len As Integer = 5

                    Dim value_str As String
                    ' Five characters from position 0 of the 13-character string, the same slice
                    ' as in the LOOP_1 ISCALE branch.
                    value_str = Int2Bin(Convert.ToInt32(nudTreeValue.Value), 13).Substring(0, 5)

                    Dim left_str As String
                    left_str = reg_str.Substring(0, value_off)
                    Dim right_str As String
                    reg_str = String.Concat(left_str, value_str)

                    Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address) = Bin2Hex(reg_str)

                    If lblRegisterMap(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address) Then
                        lblRegisterMap(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address).BackColor = Color.YellowGreen
                    End If

                    lblRegisterMap(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address).Text = Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address)

                    'write lsb
                    reg_str = Int2Bin(Convert.ToInt32(nudTreeValue.Value), 13).Substring(5, 8)
                    Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Bin2Hex(reg_str)

                    If lblRegisterMap(RegisterAddress).Text <> Device(SelectedDeviceIndex).Buffer(RegisterAddress) Then
                        lblRegisterMap(RegisterAddress).BackColor = Color.YellowGreen
                    End If

                    lblRegisterMap(RegisterAddress).Text = Device(SelectedDeviceIndex).Buffer(RegisterAddress)

                    Dim err As Integer
                    ' The transfer order (selected register, then MSB, then both read back) and
                    ' the error summing match the LOOP_1 ISCALE branch.
                    If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                        err = UsbCommandModule.i2cWriteRegister(RegisterAddress)
                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address)

                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.I2cReadRegister(RegisterAddress)

                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.I2cReadRegister(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address)

                        Threading.Thread.Sleep(5)

                        If lblRegisterMap(RegisterAddress).Text <> Device(SelectedDeviceIndex).Buffer(RegisterAddress) Then
                            lblRegisterMap(RegisterAddress).Text = Device(SelectedDeviceIndex).Buffer(RegisterAddress)
                            lblRegisterMap(RegisterAddress).BackColor = Color.YellowGreen
                        End If

                        If lblRegisterMap(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address) Then
                            lblRegisterMap(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address).Text = Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address)
                            lblRegisterMap(SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address).BackColor = Color.YellowGreen
                        End If

                        If err = 0 Then
                            tssMessage.Text = "Ready"
                            tssMessage.ForeColor = Color.Black
                        Else
                            tssMessage.Text = "Check USB and i2c connection/address"
                            tssMessage.ForeColor = Color.Red
                        End If
                    End If
                ElseIf RegisterAddress = SalemRegisterList.Salem.LOOP_1_MANUAL_VID.Address Then 'value straddles two registers

                    'write msb first
                    Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address) = lblRegisterMap(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address).Text

                    ' In this pair the selected register is the main one and the _LSB register is
                    ' the partner. The value is formatted as nine binary characters: the first
                    ' eight fill the selected register and only the ninth goes into the partner
                    ' register.
                    Dim reg_str As String
                    reg_str = Hex2Bin(Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address), -1)

                    ' The single value bit lands at the partner register's Offset, so only the
                    ' character at that index is replaced and all the others are kept.
                    Dim value_off As Integer = SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Offset
                    Dim value_len As Integer = 1

                    Dim value_str As String
                    ' Character 8 of the nine-character string is the value's last bit. If Int2Bin
                    ' puts the most significant bit first, 257 (100000001) sends 1 here and
                    ' 10000000 to the selected register.
                    value_str = Int2Bin(Convert.ToInt32(nudTreeValue.Value), 9).Substring(8, 1)

                    Dim left_str As String
                    left_str = reg_str.Substring(0, value_off)
                    Dim right_str As String
                    right_str = reg_str.Substring(value_off + 1)
                    ' If Offset were 7 and the current string 10110010, left would be 1011001 and
                    ' right empty, and a value bit of 1 would give 10110011.
                    reg_str = String.Concat(left_str, value_str, right_str)

                    Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address) = Bin2Hex(reg_str)

                    If lblRegisterMap(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address) Then
                        lblRegisterMap(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address).BackColor = Color.YellowGreen
                    End If

                    lblRegisterMap(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address).Text = Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address)

                    'write lsb
                    reg_str = Int2Bin(Convert.ToInt32(nudTreeValue.Value), 9).Substring(0, 8)
                    ' The first eight of the nine value characters replace the selected register
                    ' entirely.
                    Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Bin2Hex(reg_str)

                    If lblRegisterMap(RegisterAddress).Text <> Device(SelectedDeviceIndex).Buffer(RegisterAddress) Then
                        lblRegisterMap(RegisterAddress).BackColor = Color.YellowGreen
                    End If

                    lblRegisterMap(RegisterAddress).Text = Device(SelectedDeviceIndex).Buffer(RegisterAddress)

                    Dim err As Integer
                    If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                        ' The selected register is written first, then the partner, then both are
                        ' read back, with return codes summed as in the ISCALE branches.
                        err = UsbCommandModule.i2cWriteRegister(RegisterAddress)
                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address)

                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.I2cReadRegister(RegisterAddress)

                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.I2cReadRegister(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address)

                        Threading.Thread.Sleep(5)

                        If lblRegisterMap(RegisterAddress).Text <> Device(SelectedDeviceIndex).Buffer(RegisterAddress) Then
                            lblRegisterMap(RegisterAddress).Text = Device(SelectedDeviceIndex).Buffer(RegisterAddress)
                            lblRegisterMap(RegisterAddress).BackColor = Color.YellowGreen
                        End If

                        If lblRegisterMap(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address) Then
                            lblRegisterMap(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address).Text = Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address)
                            lblRegisterMap(SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB.Address).BackColor = Color.YellowGreen
                        End If

                        If err = 0 Then
                            tssMessage.Text = "Ready"
                            tssMessage.ForeColor = Color.Black
                        Else
                            tssMessage.Text = "Check USB and i2c connection/address"
                            tssMessage.ForeColor = Color.Red
                        End If
                    End If
                ElseIf RegisterAddress = SalemRegisterList.Salem.LOOP_2_MANUAL_VID.Address Then 'value straddles two registers

                    'write msb first
                    Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address) = lblRegisterMap(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address).Text

                    ' Same as the LOOP_1 manual VID branch, using the LOOP_2 registers and the
                    ' LOOP_2 partner's Offset for the one-bit splice.
                    Dim reg_str As String
                    reg_str = Hex2Bin(Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address), -1)

                    Dim value_off As Integer = SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Offset
                    Dim value_len As Integer = 1

                    Dim value_str As String
                    ' As before, only the ninth character of the nine-character value goes into
                    ' the partner register.
                    value_str = Int2Bin(Convert.ToInt32(nudTreeValue.Value), 9).Substring(8, 1)

                    Dim left_str As String
                    left_str = reg_str.Substring(0, value_off)
                    Dim right_str As String
                    right_str = reg_str.Substring(value_off + 1)
                    reg_str = String.Concat(left_str, value_str, right_str)

                    Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address) = Bin2Hex(reg_str)

                    If lblRegisterMap(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address) Then
                        lblRegisterMap(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address).BackColor = Color.YellowGreen
                    End If

                    lblRegisterMap(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address).Text = Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address)

                    'write lsb
                    reg_str = Int2Bin(Convert.ToInt32(nudTreeValue.Value), 9).Substring(0, 8)
                    Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Bin2Hex(reg_str)

                    If lblRegisterMap(RegisterAddress).Text <> Device(SelectedDeviceIndex).Buffer(RegisterAddress) Then
                        lblRegisterMap(RegisterAddress).BackColor = Color.YellowGreen
                    End If

                    lblRegisterMap(RegisterAddress).Text = Device(SelectedDeviceIndex).Buffer(RegisterAddress)

                    Dim err As Integer
                    If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                        err = UsbCommandModule.i2cWriteRegister(RegisterAddress)
                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address)

                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.I2cReadRegister(RegisterAddress)

                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.I2cReadRegister(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address)

                        Threading.Thread.Sleep(5)

                        If lblRegisterMap(RegisterAddress).Text <> Device(SelectedDeviceIndex).Buffer(RegisterAddress) Then
                            lblRegisterMap(RegisterAddress).Text = Device(SelectedDeviceIndex).Buffer(RegisterAddress)
                            lblRegisterMap(RegisterAddress).BackColor = Color.YellowGreen
                        End If

                        If lblRegisterMap(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address) Then
                            lblRegisterMap(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address).Text = Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address)
                            lblRegisterMap(SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB.Address).BackColor = Color.YellowGreen
                        End If

                        If err = 0 Then
                            tssMessage.Text = "Ready"
                            tssMessage.ForeColor = Color.Black
                        Else
                            tssMessage.Text = "Check USB and i2c connection/address"
                            tssMessage.ForeColor = Color.Red
                        End If
                    End If
                ElseIf RegisterAddress = SalemRegisterList.Salem.LOOP_1_GAMER_VID.Address Then 'value straddles two registers

                    'write msb first
                    Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address) = lblRegisterMap(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address).Text

                    ' Same nine-character split as the manual VID branches, applied to the LOOP_1
                    ' gamer VID register and its _LSB partner.
                    Dim reg_str As String
                    reg_str = Hex2Bin(Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address), -1)

                    Dim value_off As Integer = SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Offset
                    Dim value_len As Integer = 1

                    Dim value_str As String
                    value_str = Int2Bin(Convert.ToInt32(nudTreeValue.Value), 9).Substring(8, 1)

                    Dim left_str As String
                    ' The value bit replaces character 0 of the partner string and characters 1
                    ' onward are kept. For example, a current string of 01101100 with a value bit
                    ' of 1 gives 11101100.
                    left_str = value_str
                    Dim right_str As String
                    right_str = reg_str.Substring(1)
                    reg_str = String.Concat(left_str, right_str)

                    Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address) = Bin2Hex(reg_str)

                    If lblRegisterMap(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address) Then
                        lblRegisterMap(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address).BackColor = Color.YellowGreen
                    End If

                    lblRegisterMap(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address).Text = Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address)

                    'write lsb
                    reg_str = Int2Bin(Convert.ToInt32(nudTreeValue.Value), 9).Substring(0, 8)
                    ' The first eight value characters replace the whole selected register, as in
                    ' the manual VID branches.
                    Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Bin2Hex(reg_str)

                    If lblRegisterMap(RegisterAddress).Text <> Device(SelectedDeviceIndex).Buffer(RegisterAddress) Then
                        lblRegisterMap(RegisterAddress).BackColor = Color.YellowGreen
                    End If

                    lblRegisterMap(RegisterAddress).Text = Device(SelectedDeviceIndex).Buffer(RegisterAddress)

                    Dim err As Integer
                    If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                        err = UsbCommandModule.i2cWriteRegister(RegisterAddress)
                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address)

                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.I2cReadRegister(RegisterAddress)

                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.I2cReadRegister(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address)

                        Threading.Thread.Sleep(5)

                        If lblRegisterMap(RegisterAddress).Text <> Device(SelectedDeviceIndex).Buffer(RegisterAddress) Then
                            lblRegisterMap(RegisterAddress).Text = Device(SelectedDeviceIndex).Buffer(RegisterAddress)
                            lblRegisterMap(RegisterAddress).BackColor = Color.YellowGreen
                        End If

                        If lblRegisterMap(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address) Then
                            lblRegisterMap(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address).Text = Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address)
                            lblRegisterMap(SalemRegisterList.Salem.LOOP_1_GAMER_VID_LSB.Address).BackColor = Color.YellowGreen
                        End If

                        If err = 0 Then
                            tssMessage.Text = "Ready"
                            tssMessage.ForeColor = Color.Black
                        Else
                            tssMessage.Text = "Check USB and i2c connection/address"
                            tssMessage.ForeColor = Color.Red
                        End If
                    End If
                ElseIf RegisterAddress = SalemRegisterList.Salem.LOOP_2_GAMER_VID.Address Then 'value straddles two registers

                    'write msb first
                    Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address) = lblRegisterMap(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address).Text

                    ' Same nine-character split as the LOOP_1 gamer VID branch, applied to the
                    ' LOOP_2 registers.
                    Dim reg_str As String
                    reg_str = Hex2Bin(Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address), -1)

                    Dim value_off As Integer = SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Offset
                    Dim value_len As Integer = 1

                    Dim value_str As String
                    value_str = Int2Bin(Convert.ToInt32(nudTreeValue.Value), 9).Substring(8, 1)

                    Dim left_str As String
                    ' Character 1 is replaced, and character 0 and characters 2 onward are kept.
                    ' For example, a current string of 00001111 with a value bit of 1 gives
                    ' 01001111.
                    left_str = reg_str.Substring(0, 1)
                    Dim right_str As String
                    right_str = reg_str.Substring(2)
                    reg_str = String.Concat(left_str, value_str, right_str)

                    Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address) = Bin2Hex(reg_str)

                    If lblRegisterMap(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address) Then
                        lblRegisterMap(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address).BackColor = Color.YellowGreen
                    End If

                    lblRegisterMap(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address).Text = Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address)

                    'write lsb
                    reg_str = Int2Bin(Convert.ToInt32(nudTreeValue.Value), 9).Substring(0, 8)
                    Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Bin2Hex(reg_str)

                    If lblRegisterMap(RegisterAddress).Text <> Device(SelectedDeviceIndex).Buffer(RegisterAddress) Then
                        lblRegisterMap(RegisterAddress).BackColor = Color.YellowGreen
                    End If

                    lblRegisterMap(RegisterAddress).Text = Device(SelectedDeviceIndex).Buffer(RegisterAddress)

                    Dim err As Integer
                    If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                        err = UsbCommandModule.i2cWriteRegister(RegisterAddress)
                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address)

                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.I2cReadRegister(RegisterAddress)

                        Threading.Thread.Sleep(5)
                        err += UsbCommandModule.I2cReadRegister(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address)

                        Threading.Thread.Sleep(5)

                        If lblRegisterMap(RegisterAddress).Text <> Device(SelectedDeviceIndex).Buffer(RegisterAddress) Then
                            lblRegisterMap(RegisterAddress).Text = Device(SelectedDeviceIndex).Buffer(RegisterAddress)
                            lblRegisterMap(RegisterAddress).BackColor = Color.YellowGreen
                        End If

                        If lblRegisterMap(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address).Text <> Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address) Then
                            lblRegisterMap(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address).Text = Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address)
                            lblRegisterMap(SalemRegisterList.Salem.LOOP_2_GAMER_VID_LSB.Address).BackColor = Color.YellowGreen
                        End If

                        If err = 0 Then
                            tssMessage.Text = "Ready"
                            tssMessage.ForeColor = Color.Black
                        Else
                            tssMessage.Text = "Check USB and i2c connection/address"
                            tssMessage.ForeColor = Color.Red
                        End If
                    End If
                Else
                    ' Generic path for any other register. The field position and width come from
                    ' the reg row, the value is spliced into the current register string, and
                    ' nothing is stored unless ValueValidation accepts the number.
                    Dim value_off As Integer
                    Dim value_len As Integer

                    'get current (current or last i2c write/read) value of this register 
                    Device(SelectedDeviceIndex).Buffer(RegisterAddress) = lblRegisterMap(RegisterAddress).Text
                    ' The label text was just copied into the buffer, so the splice starts from
                    ' the displayed value. hold_str is the working copy that receives the new
                    ' bits.
                    Dim reg_str As String = Hex2Bin(Device(SelectedDeviceIndex).Buffer(RegisterAddress), -1)
                    Dim hold_str As String = reg_str

                    ' value_off + value_len must not exceed the length of reg_str, or Substring
                    ' throws. The exception is caught, its message is shown in the status text
                    ' and nothing is written.
                    value_off = reg(trvIndex, 5)
                    ' value_len is also the width passed to Int2Bin, so the inserted string
                    ' exactly fills the gap cut between left_str and right_str and the register
                    ' string keeps its length.
                    value_len = reg(trvIndex, 6)

                    Dim value_str As String
                    value_str = Int2Bin(Convert.ToInt32(nudTreeValue.Value), value_len)

                    'insert selected bits, keep others as is
                    Dim left_str As String
                    Dim right_str As String
                    ' With value_off 2, value_len 3, a current string of 10110011 and a value of 5
                    ' (101), left is 10, right is 011 and the result is 10101011.
                    left_str = hold_str.Substring(0, value_off)
                    right_str = hold_str.Substring(value_off + value_len)
                    hold_str = String.Concat(left_str, value_str, right_str)

                    ' Column 3 of the row identifies the field and is the same value compared with
                    ' loops_configuration below. The outcome is read from ValidValue. When
                    ' ValidValue is false, the buffer keeps the label's value and neither label
                    ' nor device changes.
                    ValueValidation(reg(trvIndex, 3), Convert.ToInt32(nudTreeValue.Value))

                    If ValidValue Then

                        ' Only here, after validation, does the spliced string reach the buffer.
                        Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Bin2Hex(hold_str)
                        If lblRegisterMap(RegisterAddress).Text <> Device(SelectedDeviceIndex).Buffer(RegisterAddress) Then
                            lblRegisterMap(RegisterAddress).BackColor = Color.YellowGreen
                        End If

                        lblRegisterMap(RegisterAddress).Text = Device(SelectedDeviceIndex).Buffer(RegisterAddress)

                        ' When the flag was raised during this click, the PHASE_7_GM_TRIM label is
                        ' refreshed from its buffer entry and always highlighted, because this
                        ' method does not set that entry itself.
                        If SalemPH7PH8Update Then
                            lblRegisterMap(SalemRegisterList.Salem.PHASE_7_GM_TRIM.Address).BackColor = Color.YellowGreen
                            lblRegisterMap(SalemRegisterList.Salem.PHASE_7_GM_TRIM.Address).Text = Device(SelectedDeviceIndex).Buffer(SalemRegisterList.Salem.PHASE_7_GM_TRIM.Address)

                        End If

                        'Write device command
                        Dim err As Integer
                        ' At this point the buffer and label already hold the new value, whether
                        ' or not the hardware path runs.
                        If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                            ' err starts at zero from its declaration, so when the trim register
                            ' is not written, the += below holds just the target register's code.
                            ' When the trim register is written, it goes out before the target
                            ' register.
                            If SalemPH7PH8Update Then
                                err = UsbCommandModule.i2cWriteRegister(SalemRegisterList.Salem.PHASE_7_GM_TRIM.Address)
                            End If
                            err += UsbCommandModule.i2cWriteRegister(RegisterAddress)
                            Threading.Thread.Sleep(5)
                            ' The read-back runs only if the writes returned zero, and its return
                            ' code replaces err, so the status then reflects the read.
                            If err = 0 Then
                                err = UsbCommandModule.I2cReadRegister(RegisterAddress)
                                Threading.Thread.Sleep(5)
                            End If

                            If lblRegisterMap(RegisterAddress).Text <> Device(SelectedDeviceIndex).Buffer(RegisterAddress) Then
                                lblRegisterMap(RegisterAddress).Text = Device(SelectedDeviceIndex).Buffer(RegisterAddress)
                                lblRegisterMap(RegisterAddress).BackColor = Color.YellowGreen
                            End If

                            ' A code of -1 is reported as a USB cabling problem, and any other
                            ' non-zero code as a device supply or I2C problem.
                            If err = 0 Then
                                tssMessage.Text = "Ready"
                                tssMessage.ForeColor = Color.Black
                            ElseIf err = -1 Then
                                tssMessage.Text = "Check USB cable connections"
                                tssMessage.ForeColor = Color.Red
                            Else
                                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                                tssMessage.ForeColor = Color.Red
                            End If
                        End If

                        ' Runs after every validated write, including when the hardware path was
                        ' skipped, so it sees the new buffer contents either way.
                        UpdateDeviceProperties(SelectedDeviceIndex)

                        If reg(trvIndex, 3) = "loops_configuration" Then
                            ' AddRegTreeNode is called when the new value and loop2On disagree: a
                            ' value above 7 while loop2On is False, or 7 or less while it is True.
                            ' For example, writing 8 while loop2On is False calls it, but writing
                            ' 3 in that state does not.
                            If (nudTreeValue.Value > 7 And loop2On = False) Or (nudTreeValue.Value <= 7 And loop2On = True) Then
                                AddRegTreeNode()
                            End If
                        End If

                    End If
                End If
            Catch ex As Exception
                ' Any exception, such as a Substring range error, ends the click with its message
                ' shown in red. Buffer and label changes made before the exception are not undone.
                tssMessage.Text = ex.Message
                tssMessage.ForeColor = Color.Red
            End Try
            ' This line is outside the Try block, so the busy colour is cleared even after a
            ' caught exception.
            tssMessage.BackColor = Color.White
        End If

    End Sub

End Class
