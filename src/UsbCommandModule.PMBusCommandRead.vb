' Reads the current PMBus values for one loop of one device over USB. It sends a 7-byte request,
' waits, and reads back a fixed-length reply whose size depends on the device family (and, for the
' Rocky families, on the loop number). It then slices that reply into the per-command rows of the
' loop's PMBusReadBuffer, walking the family's command table in order. If the loop is not
' PMBus-ready or the program is offline, it hands the work to UpdatePMBusBuffer and sends nothing.
' It works on shared module state (Device, hUSBDevice, OnlineMode, DelayFactor) and reports its
' outcome only through the shared UsbError value.
Imports System.Threading

Partial Module UsbCommandModule

    ''' <summary>
    ''' The result is left in Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer and in UsbError;
    ''' there is no return value. UsbError ends as 0 only when the read returned exactly the
    ''' expected number of bytes with status 0, and as -1 after a short or failed read or any caught
    ''' exception.
    ''' </summary>
    Public Sub ReadPMBusCommand(ByVal deviceNo As Integer, ByVal loopNo As Integer)
        Dim UsbStatus As Integer
        Dim BytesRequested As Integer
        Dim BytesTransfered As Integer
        Dim RXBuffLen As Integer
        Dim WaitTime As Integer
        ' WriteCmd first holds the 7-byte request and is then reused as the receive buffer. Bounds
        ' 0 to 300 give 301 bytes, which covers the largest reply length set below (288). Parsing
        ' reads from index 1 upward.
        Dim WriteCmd(300) As Byte
        Dim i As Integer
        Dim index As Integer
        Dim PMBusCommandIndex As Integer

        ' When PMBusOK is anything but 2, or OnlineMode is False, no USB traffic happens and
        ' UpdatePMBusBuffer fills the buffer instead. Because Or does not short-circuit, both
        ' conditions are always evaluated, so Device(deviceNo).LoopNumber(loopNo) must exist even
        ' when offline.
        If Device(deviceNo).LoopNumber(loopNo).PMBusOK <> 2 Or OnlineMode = False Then
            UpdatePMBusBuffer(deviceNo, loopNo)
            Return
        End If

        ' WriteCmd(6) is the last byte of the request. It stays 0 except for ManhattanSVIDR1,
        ' which sets 1, and RockyR2, which sets 2, so it must be reset here before the family
        ' switch.
        WriteCmd(6) = 0
        ' Select case with the command info
        Select Case Device(deviceNo).Family

            ' Each family fixes the exact reply length the read must return. The check at the read
            ' compares against this value, so a wrong length turns every poll into UsbError -1.
            ' WaitTime is 44 in every listed case.
            Case "Acadia", "AcadiaR1", "AcadiaR2"
                RXBuffLen = 280
                WaitTime = 44
            Case "Evsanor"
                RXBuffLen = 288
                WaitTime = 44
            Case "AcadieR0"
                RXBuffLen = 284
                WaitTime = 44
            Case "Baxter"
                RXBuffLen = 271
                WaitTime = 44
            Case "Comanche"
                RXBuffLen = 98
                WaitTime = 44
            Case "M2"
                RXBuffLen = 97
                WaitTime = 44
            Case "Manhattan"
                RXBuffLen = 242
                WaitTime = 44
            Case "ManhattanSVID"
                RXBuffLen = 247
                WaitTime = 44
            Case "ManhattanSVIDR1"
                WriteCmd(6) = 1
                RXBuffLen = 250
                WaitTime = 44
            Case "Rocky"
                ' Loops 0 to 3 expect a 261-byte reply and are parsed with the Switcher table;
                ' loop 4 and above expect 211 bytes and use the LDO table. The same loopNo < 4
                ' split in the parse section must stay in step with this one.
                If loopNo < 4 Then
                    RXBuffLen = 261
                    WaitTime = 44
                Else
                    RXBuffLen = 211
                    WaitTime = 44
                End If
            Case "RockyR2"
                WriteCmd(6) = 2
                ' This is the same loop split as Rocky, with reply lengths of 271 and 220 bytes
                ' and the RockyR2 tables used below.
                If loopNo < 4 Then
                    RXBuffLen = 271
                    WaitTime = 44
                Else
                    RXBuffLen = 220
                    WaitTime = 44
                End If
            Case "Salem"
                RXBuffLen = 267
                WaitTime = 44
            ' For an unlisted family, RXBuffLen and WaitTime keep their default of 0 and
            ' WriteCmd(6) stays 0. No branch of the parse Select matches such a family, so no
            ' buffer row is updated.
            Case Else

        End Select

        ' Request layout: bytes 0 to 2 are the fixed values 5, 0, 8, byte 3 is the family code,
        ' byte 4 is the address, byte 5 is the loop, and byte 6 is the family-specific value.
        ' BytesRequested of 7 covers exactly bytes 0 to 6.
        WriteCmd(0) = 5
        WriteCmd(1) = 0
        WriteCmd(2) = 8
        WriteCmd(3) = Device(deviceNo).FamilyCode
        ' The PMBus address is doubled, which shifts it left one bit; for example, 64 becomes 128.
        ' This line sits outside the Try, so an address above 127 makes CByte throw
        ' OverflowException straight to the caller.
        WriteCmd(4) = CByte(Device(deviceNo).LoopNumber(loopNo).PMBusAddress * 2)
        ' loopNo is sent as one byte, so CByte throws OverflowException here, outside the Try,
        ' when loopNo is outside 0 to 255.
        WriteCmd(5) = CByte(loopNo)
        BytesRequested = 7

        Try

            ' The device buffers are flushed before every request. The returned status is
            ' overwritten by the write at once and never checked.
            UsbStatus = SI_FlushBuffers(hUSBDevice, 64, 64)

            BytesTransfered = 0
            UsbStatus = SI_Write(hUSBDevice, WriteCmd(0), BytesRequested, BytesTransfered, 0)

            ' This UsbError value is only provisional. It is overwritten after the read, so a
            ' failed write does not skip the wait or the read.
            If BytesTransfered <> BytesRequested Or UsbStatus <> 0 Then
                UsbError = -1
            Else
                UsbError = 0
            End If

            ' The wait is 5 ms plus WaitTime scaled by DelayFactor. With WaitTime 44 and
            ' DelayFactor 1.5 it is 5 + 66 = 71 ms; with DelayFactor 0 it is 5 ms. CInt rounds to
            ' the nearest whole number, and a half goes to the even one.
            Thread.Sleep(CInt(5.0F + CSng(WaitTime) * DelayFactor))
            BytesTransfered = 0
            ' The reply is read into the same WriteCmd array, overwriting the request bytes.
            ' RXBuffLen must never exceed the array's 301 bytes.
            UsbStatus = SI_Read(hUSBDevice, WriteCmd(0), RXBuffLen, BytesTransfered, 0)

            ' On a short or failed read, nothing is parsed, so every buffer row keeps whatever it
            ' held before this call.
            If BytesTransfered <> RXBuffLen Or UsbStatus <> 0 Then
                UsbError = -1
            Else
                UsbError = 0
                ' We are good ...
                index = 0

                ' Each family's command table must list commands in the same order and with the
                ' same byte counts as the reply, or every later row shifts. PMBusCommandIndex is
                ' both the table position and the row number in PMBusReadBuffer.
                Select Case Device(deviceNo).Family
                    Case "Manhattan"
                        For PMBusCommandIndex = 0 To NoManhattanPMBusCommand - 1
                            ' A "W" row copies nothing from the reply. i is 0, so index advances
                            ' by exactly one byte. The zero is written to slot 0 of the row for
                            ' loop 0, whatever loopNo is.
                            If ManhattanPMBusCommand(PMBusCommandIndex).Type = "W" Then
                                i = 0
                                Device(deviceNo).LoopNumber(0).PMBusReadBuffer(PMBusCommandIndex, 0) = 0

                            ElseIf ManhattanPMBusCommand(PMBusCommandIndex).Command = "SMBALERT_MASK" Then
                                i = 0
                                Do While i <= 14
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    i = i + 1
                                Loop
                            ElseIf ManhattanPMBusCommand(PMBusCommandIndex).Type = "B" Then
                                ' A "B" row copies NumberOfBytes + 2 bytes. For example,
                                ' NumberOfBytes 4 copies 6 bytes, i ends at 6, and index advances
                                ' by 7.
                                For i = 0 To ManhattanPMBusCommand(PMBusCommandIndex).NumberOfBytes + 1
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            Else
                                ' Any other type copies NumberOfBytes + 1 bytes. For example,
                                ' NumberOfBytes 2 copies 3 bytes, i ends at 3, and index advances
                                ' by 4.
                                For i = 0 To ManhattanPMBusCommand(PMBusCommandIndex).NumberOfBytes
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            End If
                            ' i here is whatever the chosen branch left behind: 0 for "W", or one
                            ' past the last slot copied otherwise.
                            index = index + i + 1
                        Next

                    ' ManhattanSVID is parsed with the same table and count as Manhattan, even
                    ' though its expected reply is 247 bytes instead of 242. Any bytes past the
                    ' last table row are read but not copied.
                    Case "ManhattanSVID"
                        For PMBusCommandIndex = 0 To NoManhattanPMBusCommand - 1
                            If ManhattanPMBusCommand(PMBusCommandIndex).Type = "W" Then
                                i = 0
                                Device(deviceNo).LoopNumber(0).PMBusReadBuffer(PMBusCommandIndex, 0) = 0

                            ElseIf ManhattanPMBusCommand(PMBusCommandIndex).Command = "SMBALERT_MASK" Then
                                i = 0
                                Do While i <= 14
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    i = i + 1
                                Loop
                            ElseIf ManhattanPMBusCommand(PMBusCommandIndex).Type = "B" Then
                                For i = 0 To ManhattanPMBusCommand(PMBusCommandIndex).NumberOfBytes + 1
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            Else
                                For i = 0 To ManhattanPMBusCommand(PMBusCommandIndex).NumberOfBytes
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            End If
                            index = index + i + 1

                        Next
                    ' ManhattanSVIDR1 has its own table and count, and keeps the 15-byte
                    ' SMBALERT_MASK rule used for Manhattan.
                    Case "ManhattanSVIDR1"
                        For PMBusCommandIndex = 0 To NoManhattanSVIDR1PMBusCommand - 1
                            If ManhattanSVIDR1PMBusCommand(PMBusCommandIndex).Type = "W" Then
                                i = 0
                                Device(deviceNo).LoopNumber(0).PMBusReadBuffer(PMBusCommandIndex, 0) = 0

                            ElseIf ManhattanSVIDR1PMBusCommand(PMBusCommandIndex).Command = "SMBALERT_MASK" Then
                                i = 0
                                Do While i <= 14
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    i = i + 1
                                Loop
                            ElseIf ManhattanSVIDR1PMBusCommand(PMBusCommandIndex).Type = "B" Then
                                For i = 0 To ManhattanSVIDR1PMBusCommand(PMBusCommandIndex).NumberOfBytes + 1
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            Else
                                For i = 0 To ManhattanSVIDR1PMBusCommand(PMBusCommandIndex).NumberOfBytes
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            End If

                            index = index + i + 1

                        Next
                    ' Comanche has no SMBALERT_MASK special case, so such a command here follows
                    ' its Type like any other row.
                    Case "Comanche"
                        For PMBusCommandIndex = 0 To NoComanchePMBusCommand - 1
                            If ComanchePMBusCommand(PMBusCommandIndex).Type = "W" Then
                                i = 0
                                Device(deviceNo).LoopNumber(0).PMBusReadBuffer(PMBusCommandIndex, 0) = 0

                            ElseIf ComanchePMBusCommand(PMBusCommandIndex).Type = "B" Then
                                For i = 0 To ComanchePMBusCommand(PMBusCommandIndex).NumberOfBytes + 1
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            Else
                                For i = 0 To ComanchePMBusCommand(PMBusCommandIndex).NumberOfBytes
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            End If
                            index = index + i + 1
                        Next
                    ' For Baxter, SMBALERT_MASK takes 18 bytes (slots 0 to 17) and advances index
                    ' by 19, three more than the Manhattan families.
                    Case "Baxter"
                        For PMBusCommandIndex = 0 To NoBaxterPMBusCommand - 1
                            If BaxterPMBusCommand(PMBusCommandIndex).Type = "W" Then
                                i = 0
                                Device(deviceNo).LoopNumber(0).PMBusReadBuffer(PMBusCommandIndex, 0) = 0

                            ElseIf BaxterPMBusCommand(PMBusCommandIndex).Command = "SMBALERT_MASK" Then
                                i = 0
                                Do While i <= 17
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    i = i + 1
                                Loop
                            ElseIf BaxterPMBusCommand(PMBusCommandIndex).Type = "B" Then
                                For i = 0 To BaxterPMBusCommand(PMBusCommandIndex).NumberOfBytes + 1
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            Else
                                For i = 0 To BaxterPMBusCommand(PMBusCommandIndex).NumberOfBytes
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            End If

                            index = index + i + 1
                        Next
                    ' M2, like Comanche, has no SMBALERT_MASK special case.
                    Case "M2"
                        For PMBusCommandIndex = 0 To NoM2PMBusCommand - 1
                            If M2PMBusCommand(PMBusCommandIndex).Type = "W" Then
                                i = 0
                                Device(deviceNo).LoopNumber(0).PMBusReadBuffer(PMBusCommandIndex, 0) = 0

                            ElseIf M2PMBusCommand(PMBusCommandIndex).Type = "B" Then
                                For i = 0 To M2PMBusCommand(PMBusCommandIndex).NumberOfBytes + 1
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            Else
                                For i = 0 To M2PMBusCommand(PMBusCommandIndex).NumberOfBytes
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            End If
                            index = index + i + 1
                        Next

                    ' Salem uses the 18-byte SMBALERT_MASK rule, the same as Baxter.
                    Case "Salem"
                        For PMBusCommandIndex = 0 To NoSalemPMBusCommand - 1
                            If SalemPMBusCommand(PMBusCommandIndex).Type = "W" Then
                                i = 0
                                Device(deviceNo).LoopNumber(0).PMBusReadBuffer(PMBusCommandIndex, 0) = 0

                            ElseIf SalemPMBusCommand(PMBusCommandIndex).Command = "SMBALERT_MASK" Then
                                i = 0
                                Do While i <= 17
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    i = i + 1
                                Loop
                            ElseIf SalemPMBusCommand(PMBusCommandIndex).Type = "B" Then
                                For i = 0 To SalemPMBusCommand(PMBusCommandIndex).NumberOfBytes + 1
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            Else
                                For i = 0 To SalemPMBusCommand(PMBusCommandIndex).NumberOfBytes
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            End If
                            index = index + i + 1
                        Next

                    ' This split must match the one that chose RXBuffLen. Loops 0 to 3 walk the
                    ' Switcher table against the 261-byte reply, and higher loops walk the LDO
                    ' table against the 211-byte reply.
                    Case "Rocky"
                        If loopNo < 4 Then
                            For PMBusCommandIndex = 0 To NoRockyPMBusCommandSwitcher - 1
                                If RockyPMBusCommandSwitcher(PMBusCommandIndex).Type = "W" Then
                                    i = 0
                                    Device(deviceNo).LoopNumber(0).PMBusReadBuffer(PMBusCommandIndex, 0) = 0

                                ElseIf RockyPMBusCommandSwitcher(PMBusCommandIndex).Command = "SMBALERT_MASK" Then
                                    i = 0
                                    Do While i <= 14 'WRT: the SMB ALERT shows 15 valid bytes here, only 13 are suppose to be there!
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                        i = i + 1
                                    Loop
                                ElseIf RockyPMBusCommandSwitcher(PMBusCommandIndex).Type = "B" Then
                                    For i = 0 To RockyPMBusCommandSwitcher(PMBusCommandIndex).NumberOfBytes + 1
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    Next
                                Else
                                    For i = 0 To RockyPMBusCommandSwitcher(PMBusCommandIndex).NumberOfBytes
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    Next
                                End If
                                index = index + i + 1
                            Next

                        Else
                            ' Loops 4 and above use the LDO table. The row numbers in
                            ' PMBusReadBuffer therefore follow that table's order, not the
                            ' Switcher table's order.
                            For PMBusCommandIndex = 0 To NoRockyPMBusCommandLDO - 1
                                If RockyPMBusCommandLDO(PMBusCommandIndex).Type = "W" Then
                                    i = 0
                                    Device(deviceNo).LoopNumber(0).PMBusReadBuffer(PMBusCommandIndex, 0) = 0

                                ElseIf RockyPMBusCommandLDO(PMBusCommandIndex).Command = "SMBALERT_MASK" Then
                                    i = 0
                                    Do While i <= 14 'WRT: the SMB ALERT shows 15 valid bytes here, only 13 are suppose to be there!
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                        i = i + 1
                                    Loop
                                ElseIf RockyPMBusCommandLDO(PMBusCommandIndex).Type = "B" Then
                                    For i = 0 To RockyPMBusCommandLDO(PMBusCommandIndex).NumberOfBytes + 1
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    Next
                                Else
                                    For i = 0 To RockyPMBusCommandLDO(PMBusCommandIndex).NumberOfBytes
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    Next
                                End If
                                index = index + i + 1
                            Next
                        End If

                    ' RockyR2 repeats the Rocky loop split with its own Switcher and LDO tables,
                    ' keeping the 15-byte SMBALERT_MASK rule.
                    Case "RockyR2"
                        If loopNo < 4 Then
                            For PMBusCommandIndex = 0 To NoRockyR2PMBusCommandSwitcher - 1
                                If RockyR2PMBusCommandSwitcher(PMBusCommandIndex).Type = "W" Then
                                    i = 0
                                    Device(deviceNo).LoopNumber(0).PMBusReadBuffer(PMBusCommandIndex, 0) = 0

                                ElseIf RockyR2PMBusCommandSwitcher(PMBusCommandIndex).Command = "SMBALERT_MASK" Then
                                    i = 0
                                    Do While i <= 14
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                        i = i + 1
                                    Loop
                                ElseIf RockyR2PMBusCommandSwitcher(PMBusCommandIndex).Type = "B" Then
                                    For i = 0 To RockyR2PMBusCommandSwitcher(PMBusCommandIndex).NumberOfBytes + 1
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    Next
                                Else
                                    For i = 0 To RockyR2PMBusCommandSwitcher(PMBusCommandIndex).NumberOfBytes
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    Next
                                End If
                                index = index + i + 1
                            Next
                        Else
                            For PMBusCommandIndex = 0 To NoRockyR2PMBusCommandLDO - 1
                                If RockyR2PMBusCommandLDO(PMBusCommandIndex).Type = "W" Then
                                    i = 0
                                    Device(deviceNo).LoopNumber(0).PMBusReadBuffer(PMBusCommandIndex, 0) = 0

                                ElseIf RockyR2PMBusCommandLDO(PMBusCommandIndex).Command = "SMBALERT_MASK" Then
                                    i = 0
                                    Do While i <= 14
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                        i = i + 1
                                    Loop
                                ElseIf RockyR2PMBusCommandLDO(PMBusCommandIndex).Type = "B" Then
                                    For i = 0 To RockyR2PMBusCommandLDO(PMBusCommandIndex).NumberOfBytes + 1
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    Next
                                Else
                                    For i = 0 To RockyR2PMBusCommandLDO(PMBusCommandIndex).NumberOfBytes
                                        Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    Next
                                End If
                                index = index + i + 1
                            Next
                        End If
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "Evsanor"
                        ' Evsanor gets its own table, while Acadia, AcadiaR1 and AcadiaR2 share
                        ' one table despite having a different reply length from Evsanor. The loop
                        ' bound is commands.Length, so every element of the array is parsed as a
                        ' row, with no separate count.
                        Dim commands As GlobalVariables.stPMBusCommand() = If(Device(deviceNo).Family = "Evsanor", EvsanorPMBusCommandSwitcher, AcadiaPMBusCommandSwitcher)
                        For PMBusCommandIndex = 0 To commands.Length - 1
                            If commands(PMBusCommandIndex).Type = "W" Then
                                i = 0
                                Device(deviceNo).LoopNumber(0).PMBusReadBuffer(PMBusCommandIndex, 0) = 0

                            ElseIf commands(PMBusCommandIndex).Command = "SMBALERT_MASK" Then
                                i = 0
                                ' For these families, SMBALERT_MASK takes 18 bytes (slots 0 to
                                ' 17), and index advances by 19.
                                Do While i <= 17
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    i = i + 1
                                Loop
                            ElseIf commands(PMBusCommandIndex).Type = "B" Then
                                For i = 0 To commands(PMBusCommandIndex).NumberOfBytes + 1
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            Else
                                For i = 0 To commands(PMBusCommandIndex).NumberOfBytes
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            End If
                            index = index + i + 1
                        Next

                    ' AcadieR0 is a separate family from the Acadia variants. It has its own
                    ' 284-byte reply, its own table, and the 18-byte SMBALERT_MASK rule.
                    Case "AcadieR0"
                        For PMBusCommandIndex = 0 To NoAcadieR0PMBusCommandSwitcher - 1
                            If AcadieR0PMBusCommandSwitcher(PMBusCommandIndex).Type = "W" Then
                                i = 0
                                Device(deviceNo).LoopNumber(0).PMBusReadBuffer(PMBusCommandIndex, 0) = 0

                            ElseIf AcadieR0PMBusCommandSwitcher(PMBusCommandIndex).Command = "SMBALERT_MASK" Then
                                i = 0
                                Do While i <= 17
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                    i = i + 1
                                Loop
                            ElseIf AcadieR0PMBusCommandSwitcher(PMBusCommandIndex).Type = "B" Then
                                For i = 0 To AcadieR0PMBusCommandSwitcher(PMBusCommandIndex).NumberOfBytes + 1
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            Else
                                For i = 0 To AcadieR0PMBusCommandSwitcher(PMBusCommandIndex).NumberOfBytes
                                    Device(deviceNo).LoopNumber(loopNo).PMBusReadBuffer(PMBusCommandIndex, i) = WriteCmd(index + i + 1)
                                Next
                            End If
                            index = index + i + 1
                        Next
                End Select
            End If

        Catch ex As Exception
            ' Any exception raised inside the Try is shown in a message box and UsbError is set to
            ' -1. This includes IndexOutOfRangeException when the table byte counts run past
            ' WriteCmd or a buffer row. Rows already copied before the exception keep their new
            ' values.
            MsgBox(ex)
            UsbError = -1
        End Try

    End Sub

End Module
