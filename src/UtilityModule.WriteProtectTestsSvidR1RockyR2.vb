Imports System.IO

Module UtilityModule
    Public Sub Test_WriteProtect_ManhattanSVIDR1()

        ' The results file is replaced on each run, not appended to.
        Dim writer As New System.IO.StreamWriter(My.Computer.FileSystem.SpecialDirectories.Desktop & "\WRITE_PROTECT_Results.csv")
        Try
        Dim PreviousData() As Byte

        writer.WriteLine("WRITE_PROTECT_Value, CommandCode, LoopNumber, ProtectionStatus, OriginalData, WriteData, NewData, Pass/Fail")

        Dim ManhattanSVIDR1RegisterMap() As String = ManhattanSVIDR1RegisterMapUC.LoadConfigFileSVID_WriteProtectTest()
        ' Without a register map the test returns before any device write.
        If IsNothing(ManhattanSVIDR1RegisterMap) Then Return

        ' Order matters here: the WRITE_PROTECT self-write below takes the next entry in this
        ' list, and the last entry wraps to &H80.
        Dim WriteProtectValues As New List(Of Byte) From {&H80, &H40, &H20, &H0}
        For Each WriteProtectValue In WriteProtectValues

            'Loop through every command. WRITE_PROTECT is one of these registers.
            For Each cmd As GlobalVariables.stPMBusCommand In PMBusCommandList.ManhattanSVIDR1PMBusCommand
                For LoopNumber As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
                    'Generate a value to set WRITE_PROTECT reg to, we already know what to write it so just send it directly.
                    Dim SetWriteProtectBuffer(0) As Byte
                    SetWriteProtectBuffer(0) = WriteProtectValue
                    ' WRITE_PROTECT is command &H10. It is set before each command because the
                    ' previous pass cleared it.
                    pmbWrite(SelectedDeviceIndex, LoopNumber, &H10, SetWriteProtectBuffer)

                    Select Case cmd.Type
                        Case "W", "RW"
                            'READ original data before writing to the register (This will probably be factory or default values.)
                            If cmd.NumberOfBytes > 0 Then PreviousData = UsbCommandModule.pmbRead(SelectedDeviceIndex, LoopNumber, cmd.Code, cmd.NumberOfBytes)
                            'generate a value to write to the cmd reg.
                            Dim WriteBuffSent() As Byte
                            If cmd.Code <> &H10 Then
                                WriteBuffSent = PMBusDataGenerator.GenerateValidPMBusData(SelectedDeviceIndex, LoopNumber, cmd, False, "STANDARD")
                            Else
                                ' The self-write of WRITE_PROTECT must differ from the level now
                                ' set, so the readback can show whether it took. Each level picks
                                ' the next one in the list, and the last picks &H80. For example,
                                ' &H80 writes &H40, &H20 writes &H0, and &H0 writes &H80. The Else
                                ' branch sets &H80 on every non-matching pass, but a later match
                                ' with Exit For overrides it.
                                For i As Integer = 0 To WriteProtectValues.Count - 1
                                    If WriteProtectValues(i) = WriteProtectValue And i <> WriteProtectValues.Count - 1 Then
                                        WriteBuffSent = {WriteProtectValues(i + 1)}
                                        Exit For
                                    Else
                                        WriteBuffSent = {CByte(&H80)}
                                    End If
                                Next
                            End If

                            'Write the new data to the command code.
                            UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNumber, cmd.Code, WriteBuffSent)

                            'Read the register to ensure data matches what we wrote.
                            Dim WriteProtectedBuff() As Byte
                            If cmd.NumberOfBytes > 0 Then WriteProtectedBuff = UsbCommandModule.pmbRead(SelectedDeviceIndex, LoopNumber, cmd.Code, cmd.NumberOfBytes)

                            Dim OriginalCodeValueString As String = ""
                            Dim NewCodeValueString As String = ""
                            Dim WritteProtectedCodeValueString As String = ""

                            'build string from array. (WriteBuffSent>WriteProtectedBuff, PreviousData)
                            ' This string is used to print the data out to screen or files.
                            For j As Integer = 0 To cmd.NumberOfBytes - 1
                                OriginalCodeValueString = Hex(PreviousData(j)).PadLeft(2, "0") & OriginalCodeValueString
                                NewCodeValueString = Hex(WriteBuffSent(j)).PadLeft(2, "0") & NewCodeValueString
                                WritteProtectedCodeValueString = Hex(WriteProtectedBuff(j)).PadLeft(2, "0") & WritteProtectedCodeValueString
                            Next

                            ' When this level is meant to block the code, a pass means the
                            ' readback still equals the value read before the write.
                            If isWRITE_PROTECTed(WriteProtectValue, cmd.Code) Then
                                If WritteProtectedCodeValueString = OriginalCodeValueString Then
                                    writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Protected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Pass")
                                Else
                                    writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Protected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Fail")
                                End If
                            Else
                                'It is not write protected, the command was written to a reg, so make sure the new value written to the reg is correct.
                                If isPMBusSTATUS(cmd.Code) Then
                                    'If status reg, then written value will be same as original value.
                                    Select Case cmd.Code
                                        ' A status code is checked against a fixed readback, not
                                        ' the written data. For &H78 that is one byte, "41".
                                        Case &H78
                                            'cannot compare to OriginalCodeValueString to ExpectedToOriginalvalue.
                                            If WritteProtectedCodeValueString = "41" Then
                                                writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Pass")
                                            Else
                                                writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Fail")
                                            End If
                                        ' &H79 reads two bytes, so its fixed readback is "0841",
                                        ' with the low byte 41 printed last.
                                        Case &H79
                                            If WritteProtectedCodeValueString = "0841" Then
                                                writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Pass")
                                            Else
                                                writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Fail")
                                            End If
                                        ' Other status codes pass only if every byte reads zero.
                                        ' Two bytes give "0000".
                                        Case Else 'READ ONLY OPERATIONAL_MODE
                                            'cannot compare to OriginalCodeValueString to ExpectedToOriginalvalue.
                                            If WritteProtectedCodeValueString = "0".PadLeft(cmd.NumberOfBytes * 2, "0") Then
                                                writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Pass")
                                            Else
                                                writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Fail")
                                            End If
                                    End Select
                                Else
                                    If WritteProtectedCodeValueString = NewCodeValueString Then
                                        writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Pass")
                                    Else
                                        writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Fail")
                                    End If
                                End If

                                ' After an unprotected write, WRITE_PROTECT gets the level under
                                ' test back, and &HD6 gets the fixed byte &H10 rather than its
                                ' value read earlier.
                                If cmd.Code = &H10 Then
                                    'not write protected so restore the previous value before moving to the next loop.
                                    'if cmd was write_protect then set back to original setting.
                                    UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNumber, &H10, SetWriteProtectBuffer)
                                ElseIf cmd.Code = &HD6 Then
                                    UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNumber, &HD6, New Byte() {&H10})
                                End If
                            End If

                        Case "B"

                            ' Only block codes &H99, &H9A and &H9B are written. Other block
                            ' commands, and types other than W, RW and B, produce no write and no
                            ' CSV line.
                            If cmd.Code = &H99 Or cmd.Code = &H9A Or cmd.Code = &H9B Then
                                'READ original data before writing to the register (This will probably be factory or default values.)
                                Dim PreviousBufferBlock() As Byte
                                If cmd.NumberOfBytes > 0 Then PreviousBufferBlock = UsbCommandModule.pmbReadBlock(SelectedDeviceIndex, LoopNumber, cmd.Code, cmd.NumberOfBytes)

                                Dim BlockBufferSent() As Byte = PMBusDataGenerator.GenerateValidPMBusData(SelectedDeviceIndex, LoopNumber, cmd, False, "STANDARD")

                                'Write the new data to the command code.
                                UsbCommandModule.pmbWriteBlock(SelectedDeviceIndex, LoopNumber, cmd.Code, BlockBufferSent)

                                'Read the register to ensure data matches what we wrote.
                                Dim BlockBufferReceived() As Byte
                                If cmd.NumberOfBytes > 0 Then BlockBufferReceived = UsbCommandModule.pmbReadBlock(SelectedDeviceIndex, LoopNumber, cmd.Code, cmd.NumberOfBytes)

                                Dim OriginalCodeValueString As String = ""
                                Dim NewCodeValueString As String = ""
                                Dim WritteProtectedCodeValueString As String = ""

                                'build string from array. (BufferSent>BufferReceived, PreviousData)
                                ' This string is used to print the data out to screen or files.
                                For j As Integer = 0 To cmd.NumberOfBytes - 1
                                    OriginalCodeValueString = Hex(PreviousBufferBlock(j)).PadLeft(2, "0") & OriginalCodeValueString
                                    NewCodeValueString = Hex(BlockBufferSent(j)).PadLeft(2, "0") & NewCodeValueString
                                    WritteProtectedCodeValueString = Hex(BlockBufferReceived(j)).PadLeft(2, "0") & WritteProtectedCodeValueString
                                Next

                                If isWRITE_PROTECTed(WriteProtectValue, cmd.Code) Then
                                    If WritteProtectedCodeValueString = OriginalCodeValueString Then
                                        writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Protected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Pass")
                                    Else
                                        writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Protected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Fail")
                                    End If
                                Else
                                    'It is not write protected, the command was written to a reg, so make sure the new value written to the reg is correct.
                                    If WritteProtectedCodeValueString = NewCodeValueString Then
                                        writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Pass")
                                    Else
                                        writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Fail")
                                    End If
                                End If


                            End If



                        Case Else


                    End Select

                    Dim SingleByteArray(0) As Byte
                    pmbWrite(SelectedDeviceIndex, LoopNumber, &H10, SingleByteArray)
                Next

            Next


            'Load a specific register map, based on value in EEPROM
            For i As Integer = 0 To ManhattanSVIDR1RegisterMap.Length - 1
                ' Entries that are Nothing are skipped, so those buffer slots keep their current
                ' contents before the defaults are sent.
                If Not IsNothing(ManhattanSVIDR1RegisterMap(i)) Then
                    Device(SelectedDeviceIndex).Buffer(i) = ManhattanSVIDR1RegisterMap(i)
                End If
            Next
            ' Defaults are restored once per protection level, after every command and loop, so
            ' each level starts from the register map.
            i2cWriteBlockRegister(0, 256)                       'Send all the default register settings.

        Next

        ' The CSV is flushed to disk when it is closed, after all levels or on an early exit.
        Finally
        writer.Close()
        End Try

        MsgBox("Finished Testing")

    End Sub

    ''' <summary>
    ''' The open dialog is returned only after a full run. Cancel, an empty register map, or a
    ''' failed PAGE check all fall through to DoneOpeningFile and return Nothing.
    ''' </summary>
    Public Function Test_WriteProtect_RockyR2(Optional ByRef tssMessage As ToolStripStatusLabel = Nothing) As FileDialog

        ' These are the fixed readbacks expected from &H78 and &H79 when the write is not blocked.
        ' They are in the same last-byte-first form as the hex strings built below.
        Dim ExpectedToOriginalvalueExpectedToOriginal_AS1740_PreviousData_842_Code_31 As String = "41"
        Dim ExpectedToOriginal_PreviousData_842_Code_46_47 As String = "0841"

        ' StreamWriter needs the All_Tests folder to exist on the desktop, and it replaces any
        ' earlier results file.
        Dim writer As New StreamWriter(My.Computer.FileSystem.SpecialDirectories.Desktop & "\All_Tests\RockyR2_WRITE_PROTECT_Results.csv")

        writer.WriteLine("WRITE_PROTECT_Value, CommandCode, LoopNumber, ProtectionStatus, OriginalData, WriteData, NewData, Pass/Fail")


        'Open standard RockyR2 config file.
        Dim OpenFileDialog1 As New OpenFileDialog()
        With OpenFileDialog1
            .DefaultExt = "txt"
            .Filter = "3-Column Config File (*.txt)|*.txt|All Files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False        'makes it faster
        End With
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then

            ' This generator picks one of the generated values for each command, so runs can write
            ' different data.
            Dim myGen As New Random
            Dim RockyR2RegisterMap() As String = RockyR2RegisterMapUC.LoadRockyR2BRegisterMap(SelectedDeviceIndex, OpenFileDialog1)

            ' An empty register map ends the test before any device write, and the function
            ' returns Nothing.
            If RockyR2RegisterMap.Count() = 0 Then GoTo DoneOpeningFile

            Dim WriteProtectValues As New List(Of Byte)
            WriteProtectValues.Add(&H80)    'lock all but VOUT
            WriteProtectValues.Add(&H40)    'lock all but VOUT, OT, UT
            WriteProtectValues.Add(&H20)    'Lock all but VOUT, OT, UT, IOUT, IIN, temperature
            WriteProtectValues.Add(&H0)    'Enable all
            ' Here the loop is the outer index and the levels are inner, unlike the Manhattan
            ' test.
            For LoopNumber As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
                For Each WriteProtectValue In WriteProtectValues

                    '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                    '1) Choose command to test.
                    Dim CommandList() As GlobalVariables.stPMBusCommand
                    ' The command list depends only on the loop's switcher type. LDO loops use
                    ' their own list, and all other types use the switcher list.
                    If Device(SelectedDeviceIndex).LoopNumber(LoopNumber).SwitcherType = DeviceClassConstants.CONST_SWITCHERTYPE_LDO Then
                        CommandList = PMBusCommandList.RockyR2PMBusCommandLDO
                    Else
                        CommandList = PMBusCommandList.RockyR2PMBusCommandSwitcher
                    End If


                    'Loop through every command. WRITE_PROTECT is one of these registers.
                    For Each cmd As GlobalVariables.stPMBusCommand In CommandList
                        'Set WRITE_PROTECT to the value under test.
                        Dim SetWriteProtectBuffer() As Byte = {WriteProtectValue}
                        ' WRITE_PROTECT is command &H10. It is set before each command because the
                        ' previous pass cleared it.
                        UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNumber, &H10, SetWriteProtectBuffer)

                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        'Display progress.
                        If Not IsNothing(tssMessage) Then
                            ' DoEvents lets the status label repaint during the blocking run. It
                            ' also lets other UI events run between commands.
                            tssMessage.Text = "Current Test: Loop " & LoopNumber & ", Protection: 0x" & Bin2Hex(Int2Bin(SetWriteProtectBuffer(0), 8)) & ", " & Bin2Hex(Int2Bin(cmd.Code, 8)) & " - " & cmd.Command
                            Application.DoEvents()
                        End If


                        Select Case cmd.Type
                            Case "W", "RW"
                                '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                                '2) Select different operations depending on type of command.
                                'READ original data before writing to the register (This will probably be factory or default values.)
                                Dim OriginalBuffer() As Byte
                                If cmd.NumberOfBytes > 0 Then OriginalBuffer = UsbCommandModule.pmbRead(SelectedDeviceIndex, LoopNumber, cmd.Code, cmd.NumberOfBytes)

                                '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                                'Write the new data to the command code.
                                Dim WriteBuffSent(-1) As Byte
                                'select generate case, depending on register type
                                If Not (cmd.Code = &H10) And cmd.NumberOfBytes > 0 Then
                                    Dim ListOfGeneratedData As List(Of Byte()) = PMBusDataGenerator.GenerateValidPMBusData(SelectedDeviceIndex, LoopNumber, cmd, False, "STANDARD") 'generate a list of values.
                                    ' An empty generated list skips the rest of this command's
                                    ' iteration. That includes the readback, the CSV line, the
                                    ' WRITE_PROTECT reset and the PAGE check. The next command
                                    ' still sets WRITE_PROTECT first.
                                    If ListOfGeneratedData.Count = 0 Then
                                        Continue For
                                    Else
                                        ' Random.Next excludes its upper bound, so the index runs
                                        ' from 0 to Count - 1.
                                        WriteBuffSent = ListOfGeneratedData(myGen.Next(0, ListOfGeneratedData.Count)) 'randomly select one of the values from the generated list
                                    End If
                                ElseIf cmd.Code = &H10 Then
                                    'Need to enable all commands before disabling all.
                                    For i As Integer = 0 To WriteProtectValues.Count - 1
                                        ' This uses the same next-level rule as the Manhattan
                                        ' test. It depends on the order of WriteProtectValues, so
                                        ' adding or reordering levels changes which value is
                                        ' written here. With the list as built, &H40 writes &H20
                                        ' and &H0 writes &H80.
                                        If WriteProtectValues(i) = WriteProtectValue And i <> WriteProtectValues.Count - 1 Then
                                            'get i+1(unlock) value from the list
                                            WriteBuffSent = {WriteProtectValues(i + 1)}
                                            Exit For
                                        Else
                                            WriteBuffSent = {CByte(&H80)}
                                        End If
                                    Next
                                Else
                                    'command based on other type.
                                End If

                                'Write the new data to the command code.
                                UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNumber, cmd.Code, WriteBuffSent)

                                '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                                'Read the register to ensure data matches what we wrote.
                                Dim ReceivedBuffer() As Byte
                                If cmd.NumberOfBytes > 0 Then ReceivedBuffer = UsbCommandModule.pmbRead(SelectedDeviceIndex, LoopNumber, cmd.Code, cmd.NumberOfBytes)

                                Dim OriginalCodeValueString As String = ""
                                Dim NewCodeValueString As String = ""
                                Dim WritteProtectedCodeValueString As String = ""
                                'Build string from array. (WriteBuffSent>OriginalBuffer, PreviousData)
                                'This string is used to print the data out to screen or files.
                                For j As Integer = 0 To cmd.NumberOfBytes - 1
                                    OriginalCodeValueString = Hex(OriginalBuffer(j)).PadLeft(2, "0") & OriginalCodeValueString
                                    NewCodeValueString = Hex(WriteBuffSent(j)).PadLeft(2, "0") & NewCodeValueString
                                    WritteProtectedCodeValueString = Hex(ReceivedBuffer(j)).PadLeft(2, "0") & WritteProtectedCodeValueString
                                Next

                                'Save results to the file. First check to see if WRITE_PROTECT worked, if so report success or failure.
                                'If it did not work, as in it allowed the write regardless of the setting then check to see if the command was the one allowed to be written anyway
                                'If so it's a pass, but if that command was not allowed then check the value read against the current value, since it does not allow setting up a status to be written.
                                If isWRITE_PROTECTed(WriteProtectValue, cmd.Code) Then
                                    ' Protected means the register must not change. The written
                                    ' value is logged for reference only.
                                    If WritteProtectedCodeValueString = OriginalCodeValueString Then
                                        writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Protected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Pass")
                                    Else
                                        writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Protected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Fail")
                                    End If
                                Else


                                    'It is not write protected, the command was written to a reg, so make sure the new value written to the reg is correct.
                                    If isPMBusSTATUS(cmd.Code) Then
                                        'Check to see if it was an actual status reg, in which case it will be set to the original value, regardless.
                                        Select Case cmd.Code
                                            Case &H78
                                                'cannot compare to OriginalCodeValueString to ExpectedToOriginalvalue.
                                                If WritteProtectedCodeValueString = ExpectedToOriginalvalueExpectedToOriginal_AS1740_PreviousData_842_Code_31 Then
                                                    writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Pass")
                                                Else
                                                    writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Fail")
                                                End If
                                            Case &H79
                                                If WritteProtectedCodeValueString = ExpectedToOriginal_PreviousData_842_Code_46_47 Then
                                                    writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Pass")
                                                Else
                                                    writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Fail")
                                                End If
                                            ' Other status codes pass only if every byte reads
                                            ' zero. PadLeft builds two zeros per byte.
                                            Case Else 'READ ONLY OPERATIONAL_MODE
                                                'cannot compare to OriginalCodeValueString to ExpectedToOriginalvalue.
                                                If WritteProtectedCodeValueString = "0".PadLeft(cmd.NumberOfBytes * 2, "0") Then
                                                    writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Pass")
                                                Else
                                                    writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Fail")
                                                End If
                                        End Select
                                    Else
                                        If WritteProtectedCodeValueString = NewCodeValueString Then
                                            writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Pass")
                                        Else
                                            writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Fail")
                                        End If
                                    End If


                                    ' After an unprotected write, WRITE_PROTECT gets the level
                                    ' under test back, and &HD6 gets the fixed byte &H10 rather
                                    ' than its value read earlier.
                                    If cmd.Code = &H10 Then
                                        'not write protected so restore the previous value before moving to the next loop.
                                        'if cmd was write_protect then set back to original setting.
                                        UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNumber, &H10, SetWriteProtectBuffer)
                                    ElseIf cmd.Code = &HD6 Then
                                        UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNumber, &HD6, New Byte() {&H10})
                                    End If
                                End If


                            Case "B"
                                ' Only block codes &H99, &H9A and &H9B are written. Other block
                                ' commands produce no CSV line.
                                If cmd.Code = &H99 Or cmd.Code = &H9A Or cmd.Code = &H9B Then

                                    'READ original data before writing to the register (This will probably be factory or default values.)
                                    Dim PreviousBufferBlock() As Byte
                                    If cmd.NumberOfBytes > 0 Then PreviousBufferBlock = UsbCommandModule.pmbReadBlock(SelectedDeviceIndex, LoopNumber, cmd.Code, cmd.NumberOfBytes - 1)

                                    Dim BlockBufferSent(-1) As Byte
                                    Dim ListOfGeneratedData As List(Of Byte()) = PMBusDataGenerator.GenerateValidPMBusData(SelectedDeviceIndex, LoopNumber, cmd, False, "STANDARD") 'generate a list of values.
                                    BlockBufferSent = ListOfGeneratedData(myGen.Next(0, ListOfGeneratedData.Count)) 'randomly select one of the values from the generated list

                                    'Write the new data to the command code.
                                    UsbCommandModule.pmbWriteBlock(SelectedDeviceIndex, LoopNumber, cmd.Code, BlockBufferSent)

                                    'Read the register to ensure data matches what we wrote.
                                    Dim BlockBufferReceived() As Byte
                                    If cmd.NumberOfBytes > 0 Then BlockBufferReceived = UsbCommandModule.pmbReadBlock(SelectedDeviceIndex, LoopNumber, cmd.Code, cmd.NumberOfBytes)

                                    Dim OriginalCodeValueString As String = ""
                                    Dim NewCodeValueString As String = ""
                                    Dim WritteProtectedCodeValueString As String = ""

                                    'build string from array. (BufferSent>BufferReceived, PreviousData)
                                    ' This string is used to print the data out to screen or files.
                                    For j As Integer = 0 To cmd.NumberOfBytes - 2
                                        OriginalCodeValueString = Hex(PreviousBufferBlock(j)).PadLeft(2, "0") & OriginalCodeValueString
                                        NewCodeValueString = Hex(BlockBufferSent(j)).PadLeft(2, "0") & NewCodeValueString
                                        WritteProtectedCodeValueString = Hex(BlockBufferReceived(j)).PadLeft(2, "0") & WritteProtectedCodeValueString
                                    Next

                                    If isWRITE_PROTECTed(WriteProtectValue, cmd.Code) Then
                                        If WritteProtectedCodeValueString = OriginalCodeValueString Then
                                            writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Protected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Pass")
                                        Else
                                            writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Protected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Fail")
                                        End If
                                    Else
                                        'It is not write protected, the command was written to a reg, so make sure the new value written to the reg is correct.
                                        If WritteProtectedCodeValueString = NewCodeValueString Then
                                            writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Pass")
                                        Else
                                            writer.WriteLine(Hex(WriteProtectValue) & "," & Hex(cmd.Code) & "," & (LoopNumber) & ",Unprotected,0x" & OriginalCodeValueString & ",0x" & NewCodeValueString & ",0x" & WritteProtectedCodeValueString & ",Fail")
                                        End If

                                    End If

                                End If

                            Case Else


                        End Select

                        ' WRITE_PROTECT is cleared after every command. This leaves the level set
                        ' at the top of the next iteration as the only protection in force.
                        ' Command &H3 is then sent with no data bytes.
                        Dim SingleByteArray(0) As Byte
                        pmbWrite(SelectedDeviceIndex, LoopNumber, &H10, SingleByteArray)
                        pmbWrite(SelectedDeviceIndex, LoopNumber, &H3, New Byte() {})

                        'Check that the PAGE command can still be written.
                        Dim OriginalPage() As Byte = pmbRead(SelectedDeviceIndex, LoopNumber, &H0, 1)
                        Dim OriginalPageString As String = Bin2Hex(Int2Bin(OriginalPage(0), 8))
                        Dim NewPage As Integer
                        ' This picks a page that differs from the current one so the write is
                        ' visible. Page 4 wraps to 0 and any other value adds one, so 2 becomes 3
                        ' and 4 becomes 0.
                        If OriginalPage(0) = 4 Then
                            NewPage = 0
                        Else
                            NewPage = OriginalPage(0) + 1
                        End If
                        Dim NewPageString As String = Bin2Hex(Int2Bin(NewPage, 8))
                        pmbWrite(SelectedDeviceIndex, LoopNumber, &H0, New Byte() {CByte(NewPage)})
                        Dim ReadBackPage() As Byte = pmbRead(SelectedDeviceIndex, LoopNumber, &H0, 1)
                        Dim ReadBackPageString As String = Bin2Hex(Int2Bin(ReadBackPage(0), 8))
                        ' WRITE_PROTECT was just cleared, so a PAGE write that reads back
                        ' unchanged ends the whole run. The writer is closed, later loops and
                        ' levels are not tested, and the function returns Nothing.
                        If ReadBackPageString = OriginalPageString Then
                            If Not IsNothing(tssMessage) Then
                                tssMessage.Text = "Debug: Failed to write to PAGE command. Check the output log."
                            End If
                            writer.Close()
                            GoTo DoneOpeningFile
                        End If
                        ' The original page is written back, so the next command is tested on the
                        ' same page.
                        pmbWrite(SelectedDeviceIndex, LoopNumber, &H0, OriginalPage)
                    Next

                    'Load a specific register map, based on value in EEPROM
                    For i As Integer = 0 To RockyR2RegisterMap.Length - 1
                        ' Every map entry is copied into the device buffer. The defaults are then
                        ' resent per loop and level before the next level is tested.
                        Device(SelectedDeviceIndex).Buffer(i) = RockyR2RegisterMap(i)
                    Next
                    i2cWriteRockyDevice()

                Next

            Next

            ' The results file is complete only here, after every loop and level.
            writer.Close()

            Return OpenFileDialog1


        End If

DoneOpeningFile:
        writer.Close()

    End Function

End Module
