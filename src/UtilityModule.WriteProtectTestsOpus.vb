' Runs a write-protect test against one PMBus device and logs each result to a CSV file. For each
' protection value in {128, 64, 32, 0}, Test_WriteProtect_OpusB31 writes that value to command 16
' and walks the OpusB31Command table. For each command it saves the current contents, writes a
' candidate value from GenerateValidPMBusDataOpus, reads back and compares, and then restores the
' saved data. isWRITE_PROTECTed decides whether the write should have been refused, and that
' decides which comparison counts as a pass. After every command, command 16 is cleared to 0 and
' command 3 is sent with no data, so each command starts from the same device state.
Partial Module UtilityModule
    ''' <summary>
    ''' Command table the test iterates. Each entry's Code, Type, NumberOfBytes and Command decide
    ''' what is written, how many bytes are read, and which path is used. It must be filled before
    ''' the test runs, because For Each over an unassigned array throws.
    ''' </summary>
    Private OpusB31Command() As GlobalVariables.stPMBusCommand

    ''' <summary>
    ''' Returns a list of byte arrays that are candidate write values for the command; the caller
    ''' picks one at random. Codes with no Case here return an empty list, which the W/RW path
    ''' treats as "skip this command".
    ''' </summary>
    Private Function GenerateValidPMBusDataOpus(ByVal Command As GlobalVariables.stPMBusCommand)
        Dim arrList As New List(Of Byte())
        ' Visual Basic Case blocks do not fall through, so the bodiless Cases 3, 21, 22 and 25 add
        ' nothing and also return an empty list.
        Select Case Command.Code
            Case 0
                arrList.Add(New Byte() {0})
            Case 1
                arrList.Add(New Byte() {0})
            Case 2
                arrList.Add(New Byte() {24})
            Case 3
            Case 16
                ' These are the same four values as the test's protection list, so any of them is
                ' a valid value for command 16.
                arrList.Add(New Byte() {128})
                arrList.Add(New Byte() {64})
                arrList.Add(New Byte() {32})
                arrList.Add(New Byte() {0})
            Case 21
            Case 22
            Case 25
            Case 32 ' 0x20
                arrList.Add(New Byte() {33})
            Case 33 ' 0x21
                arrList.Add(New Byte() {40, 0})
            Case 36 ' 0x24
                arrList.Add(New Byte() {247, 0})
            Case 37 ' 0x25
                arrList.Add(New Byte() {41, 0})
            Case 38 ' 0x26
                arrList.Add(New Byte() {39, 0})
            Case 39 ' 0x27
                arrList.Add(New Byte() {40, 0})
            Case 50 ' 0x32
                arrList.Add(New Byte() {97, 232})
            Case 53 ' 0x35
                arrList.Add(New Byte() {71, 232})
            Case 54 ' 0x36
                arrList.Add(New Byte() {53, 232})
            Case 57 ' 0x39
                arrList.Add(New Byte() {3, 240})
            Case 64 '0x40
                arrList.Add(New Byte() {64, 194})
            Case 65 '0x41
                arrList.Add(New Byte() {0})
            Case 68
                arrList.Add(New Byte() {128, 192})
            Case 69 '0x45
                arrList.Add(New Byte() {0})
            Case 70 '0x46
                arrList.Add(New Byte() {218, 0})
            Case 71 '0x47
                arrList.Add(New Byte() {0})
            Case 79 '0x4F
                arrList.Add(New Byte() {35, 0})
            Case 80 '0x50
                arrList.Add(New Byte() {0})
            Case 81 '0x51
                arrList.Add(New Byte() {34, 0})
            Case 85 '0x55
                arrList.Add(New Byte() {117, 232})
            Case 86 '0x56
                arrList.Add(New Byte() {0})
            Case 89 '0x59
                arrList.Add(New Byte() {53, 232})
            Case 90 '0x5A
                arrList.Add(New Byte() {0})
            Case 96 '0x60
                arrList.Add(New Byte() {22, 224})
            Case 120 '0x78
                ' This is a sweep of the first byte over 0 to 255, with the remaining
                ' NumberOfBytes - 1 bytes left at zero, giving 256 candidates. NumberOfBytes must
                ' be at least 1 or temp(0) is out of range.
                For i = 0 To 255
                    Dim temp(Command.NumberOfBytes - 1) As Byte
                    temp(0) = i
                    arrList.Add(temp)
                Next
            Case 121 '0x79
                For page = 0 To 255
                    ' The nested sweep gives 65,536 candidates, with byte 0 from the inner counter
                    ' and byte 1 from the outer one, so NumberOfBytes must be at least 2. For
                    ' example, the entry at index 300 is {44, 1}.
                    For i = 0 To 255
                        Dim temp(Command.NumberOfBytes - 1) As Byte
                        temp(0) = i
                        temp(1) = page
                        arrList.Add(temp)
                    Next
                Next
            Case 122 '0x7A
                For i = 0 To 255
                    Dim temp(Command.NumberOfBytes - 1) As Byte
                    temp(0) = i
                    arrList.Add(temp)
                Next
            Case 123 '0x7B
                For i = 0 To 255
                    Dim temp(Command.NumberOfBytes - 1) As Byte
                    temp(0) = i
                    arrList.Add(temp)
                Next
            Case 124 '0x7C
                For i = 0 To 255
                    Dim temp(Command.NumberOfBytes - 1) As Byte
                    temp(0) = i
                    arrList.Add(temp)
                Next
            Case 125 '0x7D
                For i = 0 To 255
                    Dim temp(Command.NumberOfBytes - 1) As Byte
                    temp(0) = i
                    arrList.Add(temp)
                Next
            Case 126 '0x7E
                For i = 0 To 255
                    Dim temp(Command.NumberOfBytes - 1) As Byte
                    temp(0) = i
                    arrList.Add(temp)
                Next
            Case 128 '0x80
                For i = 0 To 255
                    Dim temp(Command.NumberOfBytes - 1) As Byte
                    temp(0) = i
                    arrList.Add(temp)
                Next
            Case 153 ' 0x99
                For block = 0 To 255
                    For i = 0 To 255
                        Dim temp(Command.NumberOfBytes - 1) As Byte
                        temp(0) = i
                        temp(1) = block
                        arrList.Add(temp)
                    Next
                Next
            Case 154 'MailBox Password 0x9A
                arrList.Add(New Byte() {239, 190, 85, 173, 222})
            Case 155 'Mailbox code update 0x9B
                For i = 0 To 255
                    Dim temp(Command.NumberOfBytes - 1) As Byte
                    temp(0) = i
                    arrList.Add(temp)
                Next
            Case 156 'Vdrop pattern 0x9C
                For i = 0 To 255
                    Dim temp(Command.NumberOfBytes - 1) As Byte
                    temp(0) = i
                    arrList.Add(temp)
                Next
            Case 157 'VdropPW 0x9D
                arrList.Add(New Byte() {239, 190, 173, 222})
            Case 176 ' 0xB0
                For block = 0 To 255
                    For i = 0 To 255
                        Dim temp(Command.NumberOfBytes - 1) As Byte
                        temp(0) = i
                        temp(1) = block
                        arrList.Add(temp)
                    Next
                Next
            Case 177 ' 0xB1
                For block = 0 To 255
                    For i = 0 To 255
                        Dim temp(Command.NumberOfBytes - 1) As Byte
                        temp(0) = i
                        temp(1) = block
                        arrList.Add(temp)
                    Next
                Next
            Case 208 ' 0xD0
                For block = 0 To 255
                    For i = 0 To 255
                        Dim temp(Command.NumberOfBytes - 1) As Byte
                        temp(0) = i
                        temp(1) = block
                        arrList.Add(temp)
                    Next
                Next
            Case 209 ' 0xD1
                For block = 0 To 255
                    For i = 0 To 255
                        Dim temp(Command.NumberOfBytes - 1) As Byte
                        temp(0) = i
                        temp(1) = block
                        arrList.Add(temp)
                    Next
                Next
            Case 210 '0xD2
                arrList.Add(New Byte() {2})
            Case 213 '0xD5
                arrList.Add(New Byte() {254})
            Case 216 '0xD8
                arrList.Add(New Byte() {3})
            Case 218 '0xDA
                arrList.Add(New Byte() {3})
            Case 219 '0xDB
                arrList.Add(New Byte() {5, 0})
            Case 220 '0xDC
                arrList.Add(New Byte() {85})
            Case 221 '0xDD
                arrList.Add(New Byte() {5, 0})
            Case 222 '0xDE
                arrList.Add(New Byte() {85})
            Case 223 '0xDF
                arrList.Add(New Byte() {5, 0})
            Case 224 '0xE0
                arrList.Add(New Byte() {85})
            Case 243 '0xF3
                arrList.Add(New Byte() {51})
            Case 249 '0xF9
                arrList.Add(New Byte() {254})
            Case 250 '0xFA
                arrList.Add(New Byte() {254})
        End Select

        ' Every array in the list is new, so the caller may send one without affecting the others.
        Return arrList
    End Function
    
    ''' <summary>
    ''' Runs the whole write-protect matrix and updates the optional status label as it goes. The
    ''' function result is never assigned.
    ''' </summary>
    Function Test_WriteProtect_OpusB31(Optional ByRef tssMessage As System.Windows.Forms.ToolStripStatusLabel = Nothing) As FileDialog
        Dim STATUS_BYTE_BATTERY_VREF_DISABLE = "00"
        Dim STATUS_BYTE_AUX_VREF_DISABLE = "0000"
        Dim deviceID = "68"
        ' The output file is opened before the Try block. A failure to create it therefore throws
        ' before any device traffic, and the Finally is not entered.
        Dim writer As New IO.StreamWriter(My.Computer.FileSystem.SpecialDirectories.Desktop + "\All_Tests\OpusB31_WRITE_PROTECT_Results.csv")
        Try
        writer.WriteLine("WRITE_PROTECT_Value, CommandCode, LoopNumber, ProtectionStatus, OriginalData, WriteData, NewData, Pass/Fail")
        Dim rnd As New Random()
        Dim alTestData As New List(Of Byte)
        ' Order matters because the command-16 case writes the next value in this list, wrapping
        ' from the last entry back to 128.
        alTestData.Add(128)
        alTestData.Add(64)
        alTestData.Add(32)
        alTestData.Add(0)
        ' The outer counter runs once with i = 0. It is written to the LoopNumber column and
        ' passed as the second argument to the block read and write calls.
        For i As Integer = 0 To 0
            For Each protectionStatusValue As Byte In alTestData
                For Each poc As GlobalVariables.stPMBusCommand In OpusB31Command
                    ' Commands 17, 18, 21 and 22 are skipped before protection is even set.
                    Select Case poc.Code
                        Case 17, 18, 21, 22
                            Continue For
                    End Select

                    Dim WriteProtectData(0) As Byte
                    WriteProtectData = {protectionStatusValue}
                    ' Protection is re-applied for every command, because the reset at the bottom
                    ' of the loop clears it to 0 after each one.
                    pmbWrite(deviceID, 16, WriteProtectData)
                    If Not tssMessage Is Nothing Then
                        ' Application.DoEvents lets the label repaint during this long, blocking
                        ' loop.
                        tssMessage.Text = "Current Test: Loop " & i & ", Protection: 0x" & Bin2Hex(Int2Bin(WriteProtectData(0), 8)) & ", " & Bin2Hex(Int2Bin(poc.Code, 8)) & " - " & poc.Command
                        Application.DoEvents()
                    End If

                    Select Case poc.Type
                        Case "W", "RW"
                            Dim arPreOriginalData() As Byte
                            ' The pre-write contents are kept both to judge protected writes and
                            ' to restore the register afterwards. Commands with zero bytes are
                            ' never read.
                            If poc.NumberOfBytes > 0 Then arPreOriginalData = pmbRead(deviceID, poc.Code, poc.NumberOfBytes)
                            Dim ArData(-1) As Byte
                            If poc.Code <> 16 And poc.NumberOfBytes > 0 Then
                                Dim arList As List(Of Byte()) = GenerateValidPMBusDataOpus(poc)
                                ' When the generator has nothing for this code, Continue For moves
                                ' straight to the next command, so the reset steps at the bottom
                                ' of the loop are not reached for it.
                                If arList.Count = 0 Then Continue For
                                ArData = arList(rnd.Next(0, arList.Count))
                            ElseIf poc.Code = 16 Then
                                ' This picks the protection value after the current one. For 64,
                                ' index 0 sets 128 through the Else, then index 1 matches and sets
                                ' 32. For 0, no earlier index matches and the last index is
                                ' excluded, so the result stays 128.
                                For arSearchIndex = 0 To (alTestData.Count - 1)
                                    If alTestData(arSearchIndex) = protectionStatusValue And Not arSearchIndex = (alTestData.Count - 1) Then
                                        ArData = New Byte() {alTestData((arSearchIndex + 1))}
                                        Exit For
                                    Else
                                        ArData = New Byte() {128}
                                    End If
                                Next
                            Else
                                'No data is sent for commands with 0 bytes
                            End If
                            ' A zero-byte command is still written, using the empty ArData, so
                            ' that it is sent with no payload.
                            pmbWrite(deviceID, poc.Code, ArData)
                            Dim arNewDataRead() As Byte
                            If poc.NumberOfBytes > 0 Then arNewDataRead = pmbRead(deviceID, poc.Code, poc.NumberOfBytes)

                            Dim strOriginalData As String = ""
                            Dim strWriteData As String = ""
                            Dim strNewData As String = ""
                            ' Each byte is prepended, so the strings show the last byte first. For
                            ' example, {41, 0} becomes "0029". The loop indexes all three arrays
                            ' up to NumberOfBytes - 1.
                            For iByte = 0 To (poc.NumberOfBytes - 1)
                                strOriginalData = Hex(arPreOriginalData(iByte)).PadLeft(2, "0") & strOriginalData
                                strWriteData = Hex(ArData(iByte)).PadLeft(2, "0") & strWriteData
                                strNewData = Hex(arNewDataRead(iByte)).PadLeft(2, "0") & strNewData
                            Next

                            ' When the command is protected at this level, a pass means the
                            ' read-back still equals the original, whatever was written.
                            If isWRITE_PROTECTed(protectionStatusValue, poc.Code) Then
                                If strNewData = strOriginalData Then
                                    writer.WriteLine(Hex(protectionStatusValue) & "," & Hex(poc.Code) & "," & i & ",Protected,0x" & strOriginalData & ",0x" & strWriteData & ",0x" & strNewData & ",Pass")
                                Else
                                    writer.WriteLine(Hex(protectionStatusValue) & "," & Hex(poc.Code) & "," & i & ",Protected,0x" & strOriginalData & ",0x" & strWriteData & ",0x" & strNewData & ",Fail")
                                End If
                            Else
                                ' For unprotected status commands, the expected read-back is a
                                ' fixed value rather than the written data. Code 120 expects "00",
                                ' code 121 expects "0000", and others expect zeros two characters
                                ' per byte.
                                If isPMBusSTATUS(poc.Code) Then
                                    Select Case poc.Code
                                        Case 120
                                            If strNewData = STATUS_BYTE_BATTERY_VREF_DISABLE Then
                                                writer.WriteLine(Hex(protectionStatusValue) & "," & Hex(poc.Code) & "," & i & ",Unprotected,0x" & strOriginalData & ",0x" & strWriteData & ",0x" & strNewData & ",Pass")
                                            Else
                                                writer.WriteLine(Hex(protectionStatusValue) & "," & Hex(poc.Code) & "," & i & ",Unprotected,0x" & strOriginalData & ",0x" & strWriteData & ",0x" & strNewData & ",Fail")
                                            End If
                                        Case 121
                                            If strNewData = STATUS_BYTE_AUX_VREF_DISABLE Then
                                                writer.WriteLine(Hex(protectionStatusValue) & "," & Hex(poc.Code) & "," & i & ",Unprotected,0x" & strOriginalData & ",0x" & strWriteData & ",0x" & strNewData & ",Pass")
                                            Else
                                                writer.WriteLine(Hex(protectionStatusValue) & "," & Hex(poc.Code) & "," & i & ",Unprotected,0x" & strOriginalData & ",0x" & strWriteData & ",0x" & strNewData & ",Fail")
                                            End If
                                        Case Else
                                            ' This pads "0" to twice the byte count. For example,
                                            ' 2 bytes gives "0000", which matches the zero-padded
                                            ' hex built above.
                                            Dim strDefaultVal As String = "0".PadLeft(poc.NumberOfBytes * 2, "0")
                                            If strNewData = strDefaultVal Then
                                                writer.WriteLine(Hex(protectionStatusValue) & "," & Hex(poc.Code) & "," & i & ",Unprotected,0x" & strOriginalData & ",0x" & strWriteData & ",0x" & strNewData & ",Pass")
                                            Else
                                                writer.WriteLine(Hex(protectionStatusValue) & "," & Hex(poc.Code) & "," & i & ",Unprotected,0x" & strOriginalData & ",0x" & strWriteData & ",0x" & strNewData & ",Fail")
                                            End If
                                    End Select
                                Else
                                    ' For other unprotected commands, a pass means the device
                                    ' returns exactly what was written.
                                    If strNewData = strWriteData Then
                                        writer.WriteLine(Hex(protectionStatusValue) & "," & Hex(poc.Code) & "," & i & ",Unprotected,0x" & strOriginalData & ",0x" & strWriteData & ",0x" & strNewData & ",Pass")
                                    Else
                                        writer.WriteLine(Hex(protectionStatusValue) & "," & Hex(poc.Code) & "," & i & ",Unprotected,0x" & strOriginalData & ",0x" & strWriteData & ",0x" & strNewData & ",Fail")
                                    End If
                                End If
                                ' Restoring happens only on the unprotected path, since a
                                ' protected write should have left the data unchanged. For command
                                ' 16, the current protection value is written back instead of the
                                ' read-back value.
                                If poc.Code = 16 Then
                                    pmbWrite(deviceID, 16, WriteProtectData)
                                Else
                                    pmbWrite(deviceID, poc.Code, arPreOriginalData)
                                End If
                            End If

                        Case "B"
                            ' Block commands are exercised only for these seven codes. Other "B"
                            ' entries write nothing but still get the reset below.
                            If poc.Code = 153 Or poc.Code = 154 Or poc.Code = 155 Or poc.Code = 156 Or poc.Code = 157 Or poc.Code = 208 Or poc.Code = 209 Then
                                Dim arReadBlockPreData() As Byte
                                ' Block reads and writes take the loop counter i as an extra
                                ' argument, alongside the code and byte count.
                                If poc.NumberOfBytes > 0 Then arReadBlockPreData = pmbReadBlock(deviceID, i, poc.Code, poc.NumberOfBytes)
                                Dim ArData(-1) As Byte
                                Dim arList As List(Of Byte()) = GenerateValidPMBusDataOpus(poc)
                                ' Unlike the W/RW path, there is no empty-list check here. Each
                                ' code in the list above has a Case in the generator, so the list
                                ' is not empty for these codes.
                                ArData = arList(rnd.Next(0, arList.Count))
                                pmbWriteBlock(deviceID, i, poc.Code, ArData)
                                Dim arNewDataRead() As Byte
                                If poc.NumberOfBytes > 0 Then arNewDataRead = pmbReadBlock(deviceID, i, poc.Code, poc.NumberOfBytes)

                                Dim strOriginalData As String = ""
                                Dim strWriteData As String = ""
                                Dim strNewData As String = ""
                                For iByte = 0 To (poc.NumberOfBytes - 1)
                                    strOriginalData = Hex(arReadBlockPreData(iByte)).PadLeft(2, "0") & strOriginalData
                                    strWriteData = Hex(ArData(iByte)).PadLeft(2, "0") & strWriteData
                                    strNewData = Hex(arNewDataRead(iByte)).PadLeft(2, "0") & strNewData
                                Next
                                ' The pass rules are the same as the W/RW path, except that no
                                ' status-register special case applies here.
                                If isWRITE_PROTECTed(protectionStatusValue, poc.Code) Then
                                    If strNewData = strOriginalData Then
                                        writer.WriteLine(Hex(protectionStatusValue) & "," & Hex(poc.Code) & "," & i & ",Protected,0x" & strOriginalData & ",0x" & strWriteData & ",0x" & strNewData & ",Pass")
                                    Else
                                        writer.WriteLine(Hex(protectionStatusValue) & "," & Hex(poc.Code) & "," & i & ",Protected,0x" & strOriginalData & ",0x" & strWriteData & ",0x" & strNewData & ",Fail")
                                    End If
                                Else
                                    If strNewData = strWriteData Then
                                        writer.WriteLine(Hex(protectionStatusValue) & "," & Hex(poc.Code) & "," & i & ",Unprotected,0x" & strOriginalData & ",0x" & strWriteData & ",0x" & strNewData & ",Pass")
                                    Else
                                        writer.WriteLine(Hex(protectionStatusValue) & "," & Hex(poc.Code) & "," & i & ",Unprotected,0x" & strOriginalData & ",0x" & strWriteData & ",0x" & strNewData & ",Fail")
                                    End If
                                End If
                                ' The original block data is written back whether or not the
                                ' command was protected.
                                pmbWriteBlock(deviceID, i, poc.Code, arReadBlockPreData)
                            End If
                        Case Else

                    End Select

                    ' RESET Write protect
                    Dim dataByte(0) As Byte
                    ' The new Byte array of length one is zero-filled, so this writes 0 to command
                    ' 16. That brings the next command's protection value in from a known starting
                    ' state.
                    pmbWrite(deviceID, 16, dataByte)
                    pmbWrite(deviceID, 3, New Byte() {})
                Next
            Next
        Next

        Finally
            ' Closing in Finally flushes the rows already written, even if a device call throws
            ' partway through.
            writer.Close()
        End Try
        If Not tssMessage Is Nothing Then
            tssMessage.Text = "Finished Testing"
        End If
    End Function

    ''' <summary>
    ''' Returns False when the command is in the list for this protection level, and True otherwise.
    ''' In effect the list holds the commands that stay writable. For example, value 64 with code
    ''' 0x01 returns False, and with code 0x20 returns True.
    ''' </summary>
    Function isWRITE_PROTECTed(writeProtectValue As Byte, commandCode As Byte) As Boolean
        Dim alWriteProtectedCommands As New List(Of Byte)
        ' Each lower value leaves more codes writable. 128 allows only 0x10; 64 adds 0x01 and
        ' 0x00; 32 also adds 0x02 and 0x21.
        Select Case writeProtectValue
            Case 128
                alWriteProtectedCommands.Add(&H10)
            Case 64
                alWriteProtectedCommands.AddRange(New Byte() {&H10, &H1, &H0})
            Case 32
                alWriteProtectedCommands.AddRange(New Byte() {&H10, &H1, &H0, &H2, &H21})
            Case 0
                Return False
            ' Any other value leaves the list empty, so every command is reported as protected.
            Case Else
                ' should never get here
        End Select

        ' Value 0 never reaches this line, because it has already returned False for every
        ' command.
        If alWriteProtectedCommands.Contains(commandCode) Then
            Return False
        Else
            Return True
        End If
    End Function
End Module
