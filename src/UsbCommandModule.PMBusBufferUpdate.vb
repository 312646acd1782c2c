' Unpacks a device's register image, held as hex strings in Device(deviceNo).Buffer, into the
' per-loop PMBusReadBuffer table, which has one row of byte slots per PMBus command.
' UpdatePMBusBuffer picks a command table from Device(deviceNo).Family and walks it in order, so
' row i of PMBusReadBuffer belongs to entry i of that table. The Acadia, AcadieR0 and Rocky
' families find each command's bytes by arithmetic on the loop number and command code. The three
' Manhattan families look addresses up in dictionaries and always fill loop 0. Buffer must already
' hold the device's data before the call, because nothing here reads the device, and a family not
' listed leaves every buffer untouched.
Imports System.Runtime.Serialization.Formatters.Binary

Partial Module UsbCommandModule
    ''' <summary>
    ''' Fills Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer in place and returns nothing. Slot
    ''' 0 of a row is set to 0 for write-only and block commands, and data bytes start at slot 1.
    ''' Block rows instead put the byte count in slot 1 and their data from slot 2. Both indexes
    ''' must be in range for Device and LoopNumber, or the array access throws.
    ''' </summary>
    Private Sub UpdatePMBusBuffer(deviceNo As Integer, loopNo As Integer)
        Dim i As Integer
        Dim Dm0 As Integer
        ' Status register codes whose mask bytes make up SMBALERT_MASK. Each code's byte lands
        ' three slots after the previous one, at slots 2, 5, 8, 11, 14 and 17. The Rocky branches
        ' use only the first five, so &H80 is read only for Acadia, AcadiaR1, AcadiaR2, Evsanor
        ' and AcadieR0.
        Dim StatusMaskAddress() As Byte = {&H7A, &H7B, &H7C, &H7D, &H7E, &H80}
        ' Family is matched against these exact strings, and a family that matches no Case leaves
        ' every buffer unchanged.
        Select Case Device(deviceNo).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "Evsanor"
                ' Evsanor shares this branch but has its own command table. The loop bound comes
                ' from the chosen array's Length, so it can't run past the table.
                Dim commands As GlobalVariables.stPMBusCommand() = If(Device(deviceNo).Family = "Evsanor", EvsanorPMBusCommandSwitcher, AcadiaPMBusCommandSwitcher)
                ' i is both the table index and the PMBusReadBuffer row, so PMBusReadBuffer needs
                ' at least as many rows as the table has entries.
                For i = 0 To commands.Length - 1
                    ' Each loop owns a &H400-entry block starting at (loopNo + 1) * &H400, with
                    ' command data from offset &H200 and two entries per code. For loopNo = 0 and
                    ' Code = &H21 the result is &H400 + &H200 + &H42 = &H642.
                    Dim k As Integer = (loopNo + 1) * &H400 + &H200 + commands(i).Code * 2
                    ' Write-only commands are tested first, so they never reach the PAGE or
                    ' SMBALERT_MASK checks, and only their slot 0 is cleared.
                    If commands(i).Type = "W" Then
                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 0) = 0
                    ElseIf commands(i).Command = "PAGE" Then
                        ' PAGE is not read from the buffer; its value is the loop number itself.
                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 1) = loopNo
                    ElseIf commands(i).Command = "SMBALERT_MASK" Then
                        For Dm0 = 0 To 5
                            ' k is recomputed from each status code rather than from the command's
                            ' own code, so the SMBALERT_MASK code plays no part in where its bytes
                            ' come from.
                            k = (loopNo + 1) * &H400 + &H200 + StatusMaskAddress(Dm0) * 2
                            ' Only the second entry of each pair, k + 1, is used, giving one mask
                            ' byte per status register. Each entry is a hex string parsed with
                            ' CByte, and text that isn't hex, or a value above &HFF, makes the
                            ' conversion throw.
                            Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 * 3 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + 1))
                        Next
                    Else
                        ' Types other than RW, R and B fall through with the row left as it was.
                        Select Case commands(i).Type
                            Case "RW", "R"
                                For Dm0 = 0 To commands(i).NumberOfBytes - 1
                                    ' Bytes are copied in buffer order into slots 1 to
                                    ' NumberOfBytes. With NumberOfBytes = 2 and k = &H642, slot 1
                                    ' gets entry &H642 and slot 2 gets entry &H643.
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 + 1) = CByte("&H" & Device(deviceNo).Buffer(k + Dm0))
                                Next
                            Case "B"
                                Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 0) = 0
                                ' Block rows carry their length in slot 1, taken from the table
                                ' rather than from the device data, and the data starts at slot 2.
                                Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 1) = commands(i).NumberOfBytes
                                For Dm0 = 0 To commands(i).NumberOfBytes - 1
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + Dm0))
                                Next
                        End Select
                    End If
                Next
            ' AcadieR0 applies the same slot layout and type rules as the Acadia branch, but with
            ' its own command table.
            Case "AcadieR0"
                ' The bound here is the separate count NoAcadieR0PMBusCommandSwitcher, not the
                ' array length, so that count must not exceed the table's size.
                For i = 0 To NoAcadieR0PMBusCommandSwitcher - 1
                    Dim k As Integer = (loopNo + 1) * &H400 + &H200 + AcadieR0PMBusCommandSwitcher(i).Code * 2
                    If AcadieR0PMBusCommandSwitcher(i).Type = "W" Then
                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 0) = 0
                    ElseIf AcadieR0PMBusCommandSwitcher(i).Command = "PAGE" Then
                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 1) = loopNo
                    ElseIf AcadieR0PMBusCommandSwitcher(i).Command = "SMBALERT_MASK" Then
                        For Dm0 = 0 To 5
                            k = (loopNo + 1) * &H400 + &H200 + StatusMaskAddress(Dm0) * 2
                            Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 * 3 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + 1))
                        Next
                    Else
                        Select Case AcadieR0PMBusCommandSwitcher(i).Type
                            Case "RW", "R"
                                For Dm0 = 0 To AcadieR0PMBusCommandSwitcher(i).NumberOfBytes - 1
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 + 1) = CByte("&H" & Device(deviceNo).Buffer(k + Dm0))
                                Next
                            Case "B"
                                Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 0) = 0
                                Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 1) = AcadieR0PMBusCommandSwitcher(i).NumberOfBytes
                                For Dm0 = 0 To AcadieR0PMBusCommandSwitcher(i).NumberOfBytes - 1
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + Dm0))
                                Next
                        End Select
                    End If
                Next
            ' Rocky uses the same address arithmetic and slot layout as the Acadia branch.
            Case "Rocky"
                ' Loops 0 to 3 read the switcher table and any higher loop number reads the LDO
                ' table, so row i means a different command depending on the loop.
                If loopNo < 4 Then
                    For i = 0 To NoRockyPMBusCommandSwitcher - 1
                        Dim k As Integer = (loopNo + 1) * &H400 + &H200 + RockyPMBusCommandSwitcher(i).Code * 2
                        If RockyPMBusCommandSwitcher(i).Type = "W" Then
                            Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 0) = 0
                        ElseIf RockyPMBusCommandSwitcher(i).Command = "PAGE" Then
                            Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 1) = loopNo
                        ElseIf RockyPMBusCommandSwitcher(i).Command = "SMBALERT_MASK" Then
                            ' Only five status masks are filled here, at slots 2 to 14, and the
                            ' slot for &H80 is left as it was.
                            For Dm0 = 0 To 4
                                k = (loopNo + 1) * &H400 + &H200 + StatusMaskAddress(Dm0) * 2
                                Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 * 3 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + 1))
                            Next
                        Else
                            Select Case RockyPMBusCommandSwitcher(i).Type
                                Case "RW", "R"
                                    For Dm0 = 0 To RockyPMBusCommandSwitcher(i).NumberOfBytes - 1
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 + 1) = CByte("&H" & Device(deviceNo).Buffer(k + Dm0))
                                    Next
                                Case "B"
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 0) = 0
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 1) = RockyPMBusCommandSwitcher(i).NumberOfBytes
                                    For Dm0 = 0 To RockyPMBusCommandSwitcher(i).NumberOfBytes - 1
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + Dm0))
                                    Next
                            End Select
                        End If
                    Next
                Else ' LDO loop
                    ' LDO loops still use loopNo in the address, so loop 4 reads from the block at
                    ' 5 * &H400 = &H1400, plus &H200 for command data.
                    For i = 0 To NoRockyPMBusCommandLDO - 1
                        Dim k As Integer = (loopNo + 1) * &H400 + &H200 + RockyPMBusCommandLDO(i).Code * 2
                        If RockyPMBusCommandLDO(i).Type = "W" Then
                            Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 0) = 0
                        ElseIf RockyPMBusCommandLDO(i).Command = "PAGE" Then
                            Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 1) = loopNo
                        ElseIf RockyPMBusCommandLDO(i).Command = "SMBALERT_MASK" Then
                            For Dm0 = 0 To 4
                                k = (loopNo + 1) * &H400 + &H200 + StatusMaskAddress(Dm0) * 2
                                Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 * 3 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + 1))
                            Next
                        Else
                            Select Case RockyPMBusCommandLDO(i).Type
                                Case "RW", "R"
                                    For Dm0 = 0 To RockyPMBusCommandLDO(i).NumberOfBytes - 1
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 + 1) = CByte("&H" & Device(deviceNo).Buffer(k + Dm0))
                                    Next
                                Case "B"
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 0) = 0
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 1) = RockyPMBusCommandLDO(i).NumberOfBytes
                                    For Dm0 = 0 To RockyPMBusCommandLDO(i).NumberOfBytes - 1
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + Dm0))
                                    Next
                            End Select
                        End If
                    Next
                End If
            ' RockyR2 mirrors the Rocky branch, with its own switcher and LDO tables and the same
            ' split at loop 4.
            Case "RockyR2"
                If loopNo < 4 Then
                    For i = 0 To NoRockyR2PMBusCommandSwitcher - 1
                        Dim k As Integer = (loopNo + 1) * &H400 + &H200 + RockyR2PMBusCommandSwitcher(i).Code * 2
                        If RockyR2PMBusCommandSwitcher(i).Type = "W" Then
                            Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 0) = 0
                        ElseIf RockyR2PMBusCommandSwitcher(i).Command = "PAGE" Then
                            Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 1) = loopNo
                        ElseIf RockyR2PMBusCommandSwitcher(i).Command = "SMBALERT_MASK" Then
                            ' As for Rocky, five masks are copied and &H80 is skipped.
                            For Dm0 = 0 To 4
                                k = (loopNo + 1) * &H400 + &H200 + StatusMaskAddress(Dm0) * 2
                                Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 * 3 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + 1))
                            Next
                        Else
                            Select Case RockyR2PMBusCommandSwitcher(i).Type
                                Case "RW", "R"
                                    For Dm0 = 0 To RockyR2PMBusCommandSwitcher(i).NumberOfBytes - 1
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 + 1) = CByte("&H" & Device(deviceNo).Buffer(k + Dm0))
                                    Next
                                Case "B"
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 0) = 0
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 1) = RockyR2PMBusCommandSwitcher(i).NumberOfBytes
                                    For Dm0 = 0 To RockyR2PMBusCommandSwitcher(i).NumberOfBytes - 1
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + Dm0))
                                    Next
                            End Select
                        End If
                    Next
                Else ' LDO loop
                    ' The bound is the count NoRockyR2PMBusCommandLDO, which must not exceed the
                    ' size of the LDO table.
                    For i = 0 To NoRockyR2PMBusCommandLDO - 1
                        Dim k As Integer = (loopNo + 1) * &H400 + &H200 + RockyR2PMBusCommandLDO(i).Code * 2
                        If RockyR2PMBusCommandLDO(i).Type = "W" Then
                            Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 0) = 0
                        ElseIf RockyR2PMBusCommandLDO(i).Command = "PAGE" Then
                            Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 1) = loopNo
                        ElseIf RockyR2PMBusCommandLDO(i).Command = "SMBALERT_MASK" Then
                            For Dm0 = 0 To 4
                                k = (loopNo + 1) * &H400 + &H200 + StatusMaskAddress(Dm0) * 2
                                Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 * 3 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + 1))
                            Next
                        Else
                            Select Case RockyR2PMBusCommandLDO(i).Type
                                Case "RW", "R"
                                    For Dm0 = 0 To RockyR2PMBusCommandLDO(i).NumberOfBytes - 1
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 + 1) = CByte("&H" & Device(deviceNo).Buffer(k + Dm0))
                                    Next
                                Case "B"
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 0) = 0
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, 1) = RockyR2PMBusCommandLDO(i).NumberOfBytes
                                    For Dm0 = 0 To RockyR2PMBusCommandLDO(i).NumberOfBytes - 1
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(i, Dm0 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + Dm0))
                                    Next
                            End Select
                        End If
                    Next
                End If
            ' Manhattan ignores loopNo and always writes LoopNumber(0). Addresses come from
            ' ManhattanAddressDict by command code rather than from arithmetic. PAGE gets no
            ' special case here, so it is handled as an ordinary read if its code is in the
            ' dictionary.
            Case "Manhattan"
                For i = 0 To NoManhattanPMBusCommand - 1
                    If ManhattanPMBusCommand(i).Type = "W" Then
                        Dm0 = 0
                        Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 0) = 0
                    Else
                        If ManhattanPMBusCommand(i).Command = "SMBALERT_MASK" Then
                            ' Each status mask is fetched by a dictionary lookup keyed by its
                            ' status code, and the five masks land at slots 2, 5, 8, 11 and 14.
                            ' The indexer throws if a key is missing; other commands are instead
                            ' protected by a ContainsKey check.
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 2) = CByte("&H" & Device(deviceNo).Buffer(ManhattanStatusMaskAddressDict(&H7A)))
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 5) = CByte("&H" & Device(deviceNo).Buffer(ManhattanStatusMaskAddressDict(&H7B)))
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 8) = CByte("&H" & Device(deviceNo).Buffer(ManhattanStatusMaskAddressDict(&H7C)))
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 11) = CByte("&H" & Device(deviceNo).Buffer(ManhattanStatusMaskAddressDict(&H7D)))
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 14) = CByte("&H" & Device(deviceNo).Buffer(ManhattanStatusMaskAddressDict(&H7E)))
                        Else
                            ' Commands whose code has no address entry are skipped, and their rows
                            ' keep whatever they held.
                            If ManhattanAddressDict.ContainsKey(ManhattanPMBusCommand(i).Code) Then
                                Dim k As Integer = ManhattanAddressDict(ManhattanPMBusCommand(i).Code)
                                Select Case ManhattanPMBusCommand(i).Type
                                    Case "RW", "R"
                                        ' Any NumberOfBytes other than 1 is treated as two bytes.
                                        If ManhattanPMBusCommand(i).NumberOfBytes = 1 Then
                                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 1) = CByte("&H" & Device(deviceNo).Buffer(k))
                                        Else
                                            ' The pair is swapped: slot 1 takes entry k + 1 and
                                            ' slot 2 takes entry k, the reverse of the Acadia
                                            ' order.
                                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 1) = CByte("&H" & Device(deviceNo).Buffer(k + 1))
                                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 2) = CByte("&H" & Device(deviceNo).Buffer(k))
                                        End If
                                    Case "B"
                                        Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 0) = 0
                                        Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 1) = ManhattanPMBusCommand(i).NumberOfBytes
                                        For Dm0 = 0 To ManhattanPMBusCommand(i).NumberOfBytes - 1
                                            ' Block data is read backwards from the end of its
                                            ' run. For NumberOfBytes = 3, slot 2 gets k + 2, slot
                                            ' 3 gets k + 1 and slot 4 gets k.
                                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, Dm0 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + ManhattanPMBusCommand(i).NumberOfBytes - 1 - Dm0))
                                        Next
                                End Select
                            End If
                        End If
                    End If
                Next
            ' ManhattanSVID reads the same Manhattan command table and dictionaries, so a change
            ' to those affects both families.
            Case "ManhattanSVID"
                For i = 0 To NoManhattanPMBusCommand - 1
                    If ManhattanPMBusCommand(i).Type = "W" Then
                        Dm0 = 0
                        Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 0) = 0
                    Else
                        If ManhattanPMBusCommand(i).Command = "SMBALERT_MASK" Then
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 2) = CByte("&H" & Device(deviceNo).Buffer(ManhattanStatusMaskAddressDict(&H7A)))
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 5) = CByte("&H" & Device(deviceNo).Buffer(ManhattanStatusMaskAddressDict(&H7B)))
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 8) = CByte("&H" & Device(deviceNo).Buffer(ManhattanStatusMaskAddressDict(&H7C)))
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 11) = CByte("&H" & Device(deviceNo).Buffer(ManhattanStatusMaskAddressDict(&H7D)))
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 14) = CByte("&H" & Device(deviceNo).Buffer(ManhattanStatusMaskAddressDict(&H7E)))
                        Else
                            If ManhattanAddressDict.ContainsKey(ManhattanPMBusCommand(i).Code) Then
                                Dim k As Integer = ManhattanAddressDict(ManhattanPMBusCommand(i).Code)
                                Select Case ManhattanPMBusCommand(i).Type
                                    Case "RW", "R"
                                        If ManhattanPMBusCommand(i).NumberOfBytes = 1 Then
                                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 1) = CByte("&H" & Device(deviceNo).Buffer(k))
                                        Else
                                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 1) = CByte("&H" & Device(deviceNo).Buffer(k + 1))
                                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 2) = CByte("&H" & Device(deviceNo).Buffer(k))
                                        End If
                                    Case "B"
                                        Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 0) = 0
                                        Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 1) = ManhattanPMBusCommand(i).NumberOfBytes
                                        For Dm0 = 0 To ManhattanPMBusCommand(i).NumberOfBytes - 1
                                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, Dm0 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + ManhattanPMBusCommand(i).NumberOfBytes - 1 - Dm0))
                                        Next
                                End Select
                            End If
                        End If
                    End If
                Next
            ' ManhattanSVIDR1 has its own command table and address dictionaries but follows the
            ' Manhattan layout, except for block reads.
            Case "ManhattanSVIDR1"
                For i = 0 To NoManhattanSVIDR1PMBusCommand - 1
                    If ManhattanSVIDR1PMBusCommand(i).Type = "W" Then
                        Dm0 = 0
                        Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 0) = 0
                    Else
                        If ManhattanSVIDR1PMBusCommand(i).Command = "SMBALERT_MASK" Then
                            ' Masks come from the SVIDR1 status dictionary, and a missing key
                            ' throws just as in the Manhattan branches.
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 2) = CByte("&H" & Device(deviceNo).Buffer(ManhattanSVIDR1StatusMaskAddressDict(&H7A)))
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 5) = CByte("&H" & Device(deviceNo).Buffer(ManhattanSVIDR1StatusMaskAddressDict(&H7B)))
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 8) = CByte("&H" & Device(deviceNo).Buffer(ManhattanSVIDR1StatusMaskAddressDict(&H7C)))
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 11) = CByte("&H" & Device(deviceNo).Buffer(ManhattanSVIDR1StatusMaskAddressDict(&H7D)))
                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 14) = CByte("&H" & Device(deviceNo).Buffer(ManhattanSVIDR1StatusMaskAddressDict(&H7E)))
                        Else
                            ' The same ContainsKey check as in Manhattan applies, against the
                            ' SVIDR1 address dictionary.
                            If ManhattanSVIDR1AddressDict.ContainsKey(ManhattanSVIDR1PMBusCommand(i).Code) Then
                                Dim k As Integer = ManhattanSVIDR1AddressDict(ManhattanSVIDR1PMBusCommand(i).Code)
                                Select Case ManhattanSVIDR1PMBusCommand(i).Type
                                    Case "RW", "R"
                                        ' Single-byte and two-byte reads follow the Manhattan
                                        ' rule, with two-byte values swapped into slots 1 and 2.
                                        If ManhattanSVIDR1PMBusCommand(i).NumberOfBytes = 1 Then
                                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 1) = CByte("&H" & Device(deviceNo).Buffer(k))
                                        Else
                                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 1) = CByte("&H" & Device(deviceNo).Buffer(k + 1))
                                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 2) = CByte("&H" & Device(deviceNo).Buffer(k))
                                        End If

                                    Case "B"
                                        Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 0) = 0
                                        Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 1) = ManhattanSVIDR1PMBusCommand(i).NumberOfBytes
                                        ' Code &H99 is a special case: exactly two bytes are
                                        ' copied swapped, slot 2 from k + 1 and slot 3 from k,
                                        ' while slot 1 still reports NumberOfBytes from the table.
                                        If ManhattanSVIDR1PMBusCommand(i).Code = &H99 Then
                                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 2) = CByte("&H" & Device(deviceNo).Buffer(k + 1))
                                            Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, 3) = CByte("&H" & Device(deviceNo).Buffer(k))
                                        Else
                                            ' Other blocks here are copied forward, with slot 2
                                            ' from k, unlike the reversed copy in the Manhattan
                                            ' branches.
                                            For Dm0 = 0 To ManhattanSVIDR1PMBusCommand(i).NumberOfBytes - 1
                                                Device(deviceNo).LoopNumber(0).PMBusReadBuffer(i, Dm0 + 2) = CByte("&H" & Device(deviceNo).Buffer(k + Dm0))
                                            Next
                                        End If
                                End Select
                            End If
                        End If
                    End If
                Next
        End Select
    End Sub
End Module
