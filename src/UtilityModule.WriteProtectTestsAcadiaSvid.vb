' Holds small PMBus helpers (a hex-digit check, a status-command check, and scaling between raw
' register values and real values) plus two WRITE_PROTECT test sweeps that drive the selected
' device over USB. Each sweep writes a WRITE_PROTECT value to command 0x10, then works through
' every listed command on every loop. For each one it reads the current data, writes new data,
' reads it back, and logs Pass or Fail to a CSV on the desktop, depending on whether
' isWRITE_PROTECTed says the command should be locked. Both sweeps share the device through
' SelectedDeviceIndex and Device. After each WRITE_PROTECT value they write a saved configuration
' back to the device, so the next value starts from the same state.
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Path
Imports System.Math
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Linq
Partial Module UtilityModule

    ''' <summary>
    ''' Returns True only if every character is 0-9, a-f or A-F. An empty string has no character to
    ''' fail, so it returns True. The loop does not exit at the first bad character; the result is
    ''' the AND over all of them. Example: "1aF" gives True and "1g" gives False.
    ''' </summary>
    Public Function isHex(ByVal input As String) As Boolean
        Dim result As Boolean = True
        For Each character As String In input
            If Not ((character >= "0" And character <= "9") Or (character >= "a" And character <= "f") Or (character >= "A" And character <= "F")) Then result = False
        Next
        isHex = result
    End Function

    ''' <summary>
    ''' True for command codes 0x78 through 0x7E and for 0x80. The write-protect sweeps check these
    ''' codes against fixed readback values instead of against the data they wrote.
    ''' </summary>
    Public Function isPMBusSTATUS(ByVal commandCode As Byte) As Boolean
        Select Case commandCode
            Case &H78 To &H7E, &H80
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Reads the raw register for the selected device and multiplies it by Resolution. When Signed
    ''' is set, a raw value below 2^(Length-1) has its top bit clear and is scaled as is. A value at
    ''' or above that goes through Int2Bin and Bin2Int with Signed before scaling. Example: Length
    ''' 8, Resolution 0.5, raw 100 gives 50; raw 200 is at least 128, so it takes the Bin2Int path.
    ''' </summary>
    Public Function RegisterValueToActualValue(ByVal Register As stRegisterList, ByVal Resolution As Single, Optional ByVal Signed As Boolean = True) As Single
        Dim RegisterValue As Integer
        ' Family is matched against these exact strings as written. Any family string not in this
        ' list falls through to GetRegisterValue instead of the word read.
        If Device(SelectedDeviceIndex).Family = "Acadia" Or Device(SelectedDeviceIndex).Family = "AcadiaR1" Or Device(SelectedDeviceIndex).Family = "AcadiaR2" Or Device(SelectedDeviceIndex).Family = "AcadieR0" Or Device(SelectedDeviceIndex).Family = "Rocky" Or Device(SelectedDeviceIndex).Family = "RockyR2" Then
            RegisterValue = UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, Register)
        Else
            RegisterValue = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, Register)
        End If

        If Signed Then
            If RegisterValue < Pow(2, Register.Length - 1) Then
                Return RegisterValue * Resolution
            Else
                Return Bin2Int(Int2Bin(RegisterValue, Register.Length), Signed) * Resolution
            End If
        Else
            Return RegisterValue * Resolution
        End If
    End Function

    ''' <summary>
    ''' Converts the other way: divides by Resolution and rounds with CInt, which rounds halves to
    ''' even (0.25 / 0.5 = 0.5 becomes 0, and 0.75 / 0.5 = 1.5 becomes 2). When Signed is set, a
    ''' negative result is turned into a Register.Length-bit pattern by Int2Bin and read back with
    ''' Bin2Int with Signed False. Positive or unsigned input is only scaled and rounded, with no
    ''' check against Register.Length.
    ''' </summary>
    Public Function ActualValueToRegisterValue(ByVal ActualValue As Single, ByVal Register As stRegisterList, ByVal Resolution As Single, Optional ByVal Signed As Boolean = True) As Integer
        If Signed Then
            If ActualValue < 0 Then
                Return Bin2Int(Int2Bin(CInt(ActualValue / Resolution), Register.Length), False)
            Else
                Return CInt(ActualValue / Resolution)
            End If
        Else
            Return CInt(ActualValue / Resolution)
        End If
    End Function

#Region "Test Functions"

    ''' <summary>
    ''' Runs the write-protect sweep over AcadiaPMBusCommandSwitcher. For each WRITE_PROTECT value
    ''' in the list below, each command and each loop, it sets WRITE_PROTECT, reads the command,
    ''' writes new data, reads it back and logs one CSV row. The configuration picked in the file
    ''' dialog is loaded first and written back to the device after each WRITE_PROTECT value.
    ''' Cancelling the dialog or loading nothing leaves only the header row in the CSV.
    ''' </summary>
    Public Sub Test_WriteProtect_Acadia()
        ' StreamWriter with a path creates or overwrites the file, so each run replaces the
        ' previous results file on the desktop.
        Using WriteProtectResultsWriter As New StreamWriter(My.Computer.FileSystem.SpecialDirectories.Desktop & "\Acadia_WRITE_PROTECT_Results.csv")
        WriteProtectResultsWriter.WriteLine("WRITE_PROTECT_Value, CommandCode, LoopNumber, ProtectionStatus, OriginalData, WriteData, NewData, Pass/Fail")

        Dim openFileDialog1 As New OpenFileDialog()

        With openFileDialog1
            .DefaultExt = "txt"
            .Filter = "3-Column Config File (*.txt)|*.txt|All Files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            ' The dialog can return a name that does not exist on disk; what happens then depends
            ' on the loader it is passed to.
            .CheckFileExists = False
        End With


        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim RandomNumberGenerator As New Random()

            ' The loader gets the dialog itself and returns the configuration entries it read. The
            ' shown code never changes this array, and it is copied back into Device.Buffer after
            ' each WRITE_PROTECT pass.
            Dim ConfigFileList() As String = AcadiaR1RegisterMapUC.LoadAcadiaR1BRegisterMap(SelectedDeviceIndex, openFileDialog1)
            ' An empty result stops the test before anything is written to the device.
            If ConfigFileList.Count = 0 Then
                WriteProtectResultsWriter.Close()
                Exit Sub
            End If


            ' The order of this list matters. When command 0x10 itself is under test, the value
            ' written is the entry after WP, and the last entry (0x00) wraps to 0x80. Example:
            ' with WP = 0x40 the test writes 0x20 to 0x10.
            Dim TestWriteProtectValue As New List(Of Byte) From {&H80, &H40, &H20, &H0}
            For Each WP As Byte In TestWriteProtectValue
                For Each cmdCode As stPMBusCommand In PMBusCommandList.AcadiaPMBusCommandSwitcher
                    For LoopNum As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
                        'Enable Write Protect
                        Dim STANDARD As Byte() = {WP}
                        ' Each command/loop step starts by writing WP to 0x10 on this loop,
                        ' because the previous step ended by writing 0x00 there.
                        UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNum, &H10, STANDARD)

                        'Read Device
                        Select Case cmdCode.Type
                            Case "W", "RW"
                                Dim CommandCodeDefaultValueBytes() As Byte
                                ' When NumberOfBytes is 0 the read arrays stay unassigned. The
                                ' compare loop below then runs from 0 to -1, so it never indexes
                                ' them, and all three hex strings stay empty.
                                If cmdCode.NumberOfBytes > 0 Then
                                    CommandCodeDefaultValueBytes = UsbCommandModule.pmbRead(SelectedDeviceIndex, LoopNum, cmdCode.Code, cmdCode.NumberOfBytes)
                                End If

                                'Generate New Data For Loop
                                '-Ignore Write Protect Register
                                Dim NewData() As Byte = New Byte() {}
                                ' For a command other than 0x10 that has data, one candidate is
                                ' picked at random from GenerateValidPMBusData. Random.Next
                                ' excludes its upper bound, so any index from 0 to Count-1 can
                                ' come out. NewData stays empty when there is nothing to write.
                                If cmdCode.Code <> &H10 And cmdCode.NumberOfBytes > 0 Then
                                    Dim ValidPMBusData As List(Of Byte()) = PMBusDataGenerator.GenerateValidPMBusData(SelectedDeviceIndex, LoopNum, cmdCode, False, "STANDARD")
                                    NewData = ValidPMBusData(RandomNumberGenerator.Next(0, ValidPMBusData.Count))
                                ElseIf cmdCode.Code = &H10 Then
                                    ' Finds WP's position in the list and takes the following
                                    ' entry. For the last entry (0x00), every pass takes the else
                                    ' branch and leaves 0x80. For earlier entries, positions
                                    ' before the match may also set 0x80, but the match overwrites
                                    ' it and exits the loop.
                                    For i = 0 To TestWriteProtectValue.Count - 1
                                        If TestWriteProtectValue(i) = WP And Not i = TestWriteProtectValue.Count - 1 Then
                                            NewData = {TestWriteProtectValue(i + 1)}
                                            Exit For
                                        Else
                                            NewData = {&H80}
                                        End If
                                    Next
                                Else
                                    'Do nothing
                                End If

                                'Write New Data
                                UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNum, cmdCode.Code, NewData)

                                'Read New Data
                                Dim CmdCodeValueBytes() As Byte
                                If cmdCode.NumberOfBytes > 0 Then
                                    CmdCodeValueBytes = UsbCommandModule.pmbRead(SelectedDeviceIndex, LoopNum, cmdCode.Code, cmdCode.NumberOfBytes)
                                End If

                                'Compare Values
                                Dim DeviceDefaultHexValue As String = ""
                                Dim WriteDataHexValue As String = ""
                                Dim DeviceNewHexValue As String = ""
                                ' Bytes are prepended, so byte 0 ends up rightmost and the string
                                ' reads as the little-endian value with the most significant byte
                                ' first. Example: bytes {0x41, 0x08} give "0841". Hex(5) is padded
                                ' to "05", so every byte takes two characters.
                                For i = 0 To cmdCode.NumberOfBytes - 1
                                    DeviceDefaultHexValue = Hex(CommandCodeDefaultValueBytes(i)).PadLeft(2, "0") & DeviceDefaultHexValue
                                    WriteDataHexValue = Hex(NewData(i)).PadLeft(2, "0") & WriteDataHexValue
                                    DeviceNewHexValue = Hex(CmdCodeValueBytes(i)).PadLeft(2, "0") & DeviceNewHexValue
                                Next

                                ' isWRITE_PROTECTed decides from WP and the code whether the write
                                ' should have been blocked. A protected command passes only when
                                ' the readback still equals the value read before the write.
                                If isWRITE_PROTECTed(WP, cmdCode.Code) Then
                                    If DeviceNewHexValue = DeviceDefaultHexValue Then
                                        WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Protected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Pass")
                                    Else
                                        WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Protected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Fail")
                                    End If
                                Else
                                    ' Status commands are not compared with the written data.
                                    ' After the write, 0x78 must read "41" and 0x79 must read
                                    ' "0841". Every other status code must read all zeros, two
                                    ' characters per byte; for a 2-byte command that is "0000".
                                    If isPMBusSTATUS(cmdCode.Code) Then
                                        Select Case cmdCode.Code
                                            Case &H78
                                                If DeviceNewHexValue = "41" Then
                                                    WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Pass")
                                                Else
                                                    WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Fail")
                                                End If
                                            Case &H79
                                                If DeviceNewHexValue = "0841" Then
                                                    WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Pass")
                                                Else
                                                    WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Fail")
                                                End If
                                            Case Else
                                                If DeviceNewHexValue = "0".PadLeft(cmdCode.NumberOfBytes * 2, "0") Then
                                                    WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Pass")
                                                Else
                                                    WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Fail")
                                                End If
                                        End Select
                                    Else
                                        ' Any other unprotected command passes only if the
                                        ' readback matches what was written, compared in the same
                                        ' hex-string form.
                                        If DeviceNewHexValue = WriteDataHexValue Then
                                            WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Pass")
                                        Else
                                            WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Fail")
                                        End If
                                    End If

                                    'Disable Write Protect
                                    If cmdCode.Code = &H10 Then
                                        ' Only on the unprotected path: after a write to 0x10, the
                                        ' pass's WP value is written back, and after a write to
                                        ' 0xD6, that command is set to 16. The step still ends by
                                        ' writing 0x00 to 0x10 below.
                                        UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNum, &H10, STANDARD)
                                    ElseIf cmdCode.Code = &HD6 Then
                                        UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNum, &HD6, New Byte() {16})
                                    End If
                                End If

                            Case "B"
                                ' Block commands are tested only for codes 0x99, 0x9A and 0x9B.
                                ' Other block commands get only the WRITE_PROTECT set and clear
                                ' around this Select.
                                If cmdCode.Code = &H99 Or cmdCode.Code = &H9A Or cmdCode.Code = &H9B Then
                                    'Read Default Data For Comparison
                                    Dim CommandCodeDefaultValueBytes() As Byte
                                    If cmdCode.NumberOfBytes > 0 Then
                                        ' The first read asks for NumberOfBytes - 1 and the
                                        ' readback below asks for NumberOfBytes. The comparison
                                        ' uses only the first NumberOfBytes - 1 bytes of each.
                                        CommandCodeDefaultValueBytes = UsbCommandModule.pmbReadBlock(SelectedDeviceIndex, LoopNum, cmdCode.Code, cmdCode.NumberOfBytes - 1)
                                    End If

                                    'Generate New Data For Loop
                                    Dim NewData() As Byte = New Byte() {}
                                    ' There is no NumberOfBytes check on this path: a random
                                    ' candidate is always generated and block-written.
                                    Dim ValidPMBusData As List(Of Byte()) = PMBusDataGenerator.GenerateValidPMBusData(SelectedDeviceIndex, LoopNum, cmdCode, False, "STANDARD")
                                    NewData = ValidPMBusData(RandomNumberGenerator.Next(0, ValidPMBusData.Count))

                                    'Write New Data
                                    UsbCommandModule.pmbWriteBlock(SelectedDeviceIndex, LoopNum, cmdCode.Code, NewData)

                                    'Read New Data
                                    Dim CmdCodeValueBytes() As Byte
                                    If cmdCode.NumberOfBytes > 0 Then
                                        CmdCodeValueBytes = UsbCommandModule.pmbReadBlock(SelectedDeviceIndex, LoopNum, cmdCode.Code, cmdCode.NumberOfBytes)
                                    End If

                                    'Compare Values
                                    Dim DeviceDefaultHexValue As String = ""
                                    Dim WriteDataHexValue As String = ""
                                    Dim DeviceNewHexValue As String = ""
                                    ' Each string gets NumberOfBytes - 1 bytes, in the same
                                    ' reversed order as the word compare. Example: NumberOfBytes 4
                                    ' covers indexes 0 to 2, which gives six hex characters.
                                    For i = 0 To cmdCode.NumberOfBytes - 2
                                        DeviceDefaultHexValue = Hex(CommandCodeDefaultValueBytes(i)).PadLeft(2, "0") & DeviceDefaultHexValue
                                        WriteDataHexValue = Hex(NewData(i)).PadLeft(2, "0") & WriteDataHexValue
                                        DeviceNewHexValue = Hex(CmdCodeValueBytes(i)).PadLeft(2, "0") & DeviceNewHexValue
                                    Next

                                    ' Block commands have no status special case. Protected ones
                                    ' must keep their old value, and unprotected ones must read
                                    ' back what was written.
                                    If isWRITE_PROTECTed(WP, cmdCode.Code) Then
                                        If DeviceNewHexValue = DeviceDefaultHexValue Then
                                            WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Protected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Pass")
                                        Else
                                            WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Protected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Fail")
                                        End If
                                    Else
                                        If DeviceNewHexValue = WriteDataHexValue Then
                                            WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Pass")
                                        Else
                                            WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Fail")
                                        End If
                                    End If
                                End If
                            ' Any other command type gets no read or write here, only the
                            ' WRITE_PROTECT set before this Select and the clear after it.
                            Case Else
                                'Do nothing
                        End Select
                        'Disable Write Protect
                        Dim NoWriteProtect As Byte() = {0}
                        ' Every step ends with 0x00 in 0x10, whichever branch ran. No protection
                        ' setting carries into the next command or loop except the one the next
                        ' step writes itself.
                        UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNum, &H10, NoWriteProtect)
                    Next
                Next

                ' After every command has been tried under this WP value, the saved configuration
                ' is copied back into the device buffer and written to the device, before the next
                ' WRITE_PROTECT value runs. The buffer is indexed by list position from 0, so it
                ' must hold at least as many entries as the list.
                For i = 0 To ConfigFileList.Length - 1
                    Device(SelectedDeviceIndex).Buffer(i) = ConfigFileList(i)
                Next
                UsbCommandModule.i2cWriteAcadiaDevice()
            Next
            WriteProtectResultsWriter.Close()
            ' Shown only after all four WRITE_PROTECT passes have finished.
            MsgBox("Finished Testing")
        Else
            WriteProtectResultsWriter.Close()
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Runs the same sweep over ManhattanPMBusCommand, with these differences. The configuration
    ''' comes from LoadConfigFileSVID_WriteProtectTest, with no dialog here. Generated data is
    ''' written as returned, not picked at random. Both block reads ask for NumberOfBytes - 1. The
    ''' restore step skips Nothing entries and writes back through i2cWriteBlockRegister.
    ''' </summary>
    Public Sub Test_WriteProtect_ManhattanSVID()
        Using WriteProtectResultsWriter As New StreamWriter(My.Computer.FileSystem.SpecialDirectories.Desktop & "\WRITE_PROTECT_Results.csv")
        WriteProtectResultsWriter.WriteLine("WRITE_PROTECT_Value, CommandCode, LoopNumber, ProtectionStatus, OriginalData, WriteData, NewData, Pass/Fail")

        Dim ConfigFileList() As String = ManhattanSVIDRegisterMapUC.LoadConfigFileSVID_WriteProtectTest()
        ' This loader reports failure with Nothing rather than an empty array; the CSV is left
        ' with only its header row.
        If IsNothing(ConfigFileList) Then
            WriteProtectResultsWriter.Close()
            Exit Sub
        End If

        Dim TestWriteProtectValue As New List(Of Byte) From {&H80, &H40, &H20, &H0}
        For Each WP As Byte In TestWriteProtectValue
            For Each cmdCode As stPMBusCommand In PMBusCommandList.ManhattanPMBusCommand
                For LoopNum As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
                    'Enable Write Protect
                    Dim STANDARD As Byte() = {WP}
                    UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNum, &H10, STANDARD)

                    'Read Device
                    Select Case cmdCode.Type
                        Case "W", "RW"
                            Dim CommandCodeDefaultValueBytes() As Byte
                            If cmdCode.NumberOfBytes > 0 Then
                                CommandCodeDefaultValueBytes = UsbCommandModule.pmbRead(SelectedDeviceIndex, LoopNum, cmdCode.Code, cmdCode.NumberOfBytes)
                            End If

                            'Generate New Data For Loop
                            Dim NewData() As Byte
                            ' Unlike the Acadia sweep, there is no NumberOfBytes check here, so a
                            ' command with no data still gets generated data written to it.
                            If cmdCode.Code <> &H10 Then
                                Dim ValidPMBusData As Byte() = PMBusDataGenerator.GenerateValidPMBusData(SelectedDeviceIndex, LoopNum, cmdCode, False, "STANDARD")
                                NewData = ValidPMBusData
                            Else
                                ' Same next-value rule as the Acadia sweep: 0x80 becomes 0x40,
                                ' 0x40 becomes 0x20, 0x20 becomes 0x00, and 0x00 wraps to 0x80.
                                For i = 0 To TestWriteProtectValue.Count - 1
                                    If TestWriteProtectValue(i) = WP And Not i = TestWriteProtectValue.Count - 1 Then
                                        NewData = {TestWriteProtectValue(i + 1)}
                                        Exit For
                                    Else
                                        NewData = {&H80}
                                    End If
                                Next
                            End If

                            'Write New Data
                            UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNum, cmdCode.Code, NewData)

                            'Read New Data
                            Dim CmdCodeValueBytes() As Byte
                            If cmdCode.NumberOfBytes > 0 Then
                                CmdCodeValueBytes = UsbCommandModule.pmbRead(SelectedDeviceIndex, LoopNum, cmdCode.Code, cmdCode.NumberOfBytes)
                            End If

                            'Compare Values
                            Dim DeviceDefaultHexValue As String = ""
                            Dim WriteDataHexValue As String = ""
                            Dim DeviceNewHexValue As String = ""
                            ' Same reversed hex form as the Acadia compare, with byte 0 as the
                            ' rightmost pair.
                            For i = 0 To cmdCode.NumberOfBytes - 1
                                DeviceDefaultHexValue = Hex(CommandCodeDefaultValueBytes(i)).PadLeft(2, "0") & DeviceDefaultHexValue
                                WriteDataHexValue = Hex(NewData(i)).PadLeft(2, "0") & WriteDataHexValue
                                DeviceNewHexValue = Hex(CmdCodeValueBytes(i)).PadLeft(2, "0") & DeviceNewHexValue
                            Next

                            ' A protected command passes only if its readback is unchanged from
                            ' the value read before the write.
                            If isWRITE_PROTECTed(WP, cmdCode.Code) Then
                                If DeviceNewHexValue = DeviceDefaultHexValue Then
                                    WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Protected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Pass")
                                Else
                                    WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Protected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Fail")
                                End If
                            Else
                                ' Status expectations match the Acadia sweep: "41" for 0x78,
                                ' "0841" for 0x79, and all zeros for the other status codes.
                                If isPMBusSTATUS(cmdCode.Code) Then
                                    Select Case cmdCode.Code
                                        Case &H78
                                            If DeviceNewHexValue = "41" Then
                                                WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Pass")
                                            Else
                                                WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Fail")
                                            End If
                                        Case &H79
                                            If DeviceNewHexValue = "0841" Then
                                                WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Pass")
                                            Else
                                                WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Fail")
                                            End If
                                        Case Else
                                            If DeviceNewHexValue = "0".PadLeft(cmdCode.NumberOfBytes * 2, "0") Then
                                                WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Pass")
                                            Else
                                                WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Fail")
                                            End If
                                    End Select
                                Else
                                    If DeviceNewHexValue = WriteDataHexValue Then
                                        WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Pass")
                                    Else
                                        WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Fail")
                                    End If
                                End If

                                'Disable Write Protect
                                If cmdCode.Code = &H10 Then
                                    ' Writes WP back after 0x10 was written with the next test
                                    ' value, and 16 back into 0xD6, before the clear at the end of
                                    ' the step.
                                    UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNum, &H10, STANDARD)
                                ElseIf cmdCode.Code = &HD6 Then
                                    UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNum, &HD6, New Byte() {16})
                                End If
                            End If

                        Case "B"
                            If cmdCode.Code = &H99 Or cmdCode.Code = &H9A Or cmdCode.Code = &H9B Then
                                'Read Default Data For Comparison
                                Dim CommandCodeDefaultValueBytes() As Byte
                                If cmdCode.NumberOfBytes > 0 Then
                                    ' Here the first read and the readback below both use
                                    ' NumberOfBytes - 1, which matches the compare range.
                                    CommandCodeDefaultValueBytes = UsbCommandModule.pmbReadBlock(SelectedDeviceIndex, LoopNum, cmdCode.Code, cmdCode.NumberOfBytes - 1)
                                End If

                                'Generate New Data For Loop
                                Dim NewData() As Byte
                                Dim ValidPMBusData As Byte() = PMBusDataGenerator.GenerateValidPMBusData(SelectedDeviceIndex, LoopNum, cmdCode, False, "STANDARD")
                                NewData = ValidPMBusData

                                'Write New Data
                                UsbCommandModule.pmbWriteBlock(SelectedDeviceIndex, LoopNum, cmdCode.Code, NewData)

                                'Read New Data
                                Dim CmdCodeValueBytes() As Byte
                                If cmdCode.NumberOfBytes > 0 Then
                                    CmdCodeValueBytes = UsbCommandModule.pmbReadBlock(SelectedDeviceIndex, LoopNum, cmdCode.Code, cmdCode.NumberOfBytes - 1)
                                End If

                                'Compare Values
                                Dim DeviceDefaultHexValue As String = ""
                                Dim WriteDataHexValue As String = ""
                                Dim DeviceNewHexValue As String = ""
                                ' NumberOfBytes - 1 bytes per string; for NumberOfBytes 3 that is
                                ' indexes 0 and 1, four hex characters.
                                For i = 0 To cmdCode.NumberOfBytes - 2
                                    DeviceDefaultHexValue = Hex(CommandCodeDefaultValueBytes(i)).PadLeft(2, "0") & DeviceDefaultHexValue
                                    WriteDataHexValue = Hex(NewData(i)).PadLeft(2, "0") & WriteDataHexValue
                                    DeviceNewHexValue = Hex(CmdCodeValueBytes(i)).PadLeft(2, "0") & DeviceNewHexValue
                                Next

                                If isWRITE_PROTECTed(WP, cmdCode.Code) Then
                                    If DeviceNewHexValue = DeviceDefaultHexValue Then
                                        WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Protected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Pass")
                                    Else
                                        WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Protected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Fail")
                                    End If
                                Else
                                    If DeviceNewHexValue = WriteDataHexValue Then
                                        WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Pass")
                                    Else
                                        WriteProtectResultsWriter.WriteLine(Hex(WP) & "," & Hex(cmdCode.Code) & "," & LoopNum & ",Unprotected" & ",0x" & DeviceDefaultHexValue & ",0x" & WriteDataHexValue & ",0x" & DeviceNewHexValue & ",Fail")
                                    End If
                                End If
                            End If
                        Case Else
                            'Do nothing
                    End Select
                    'Disable Write Protect
                    Dim NoWriteProtect As Byte() = {0}
                    ' Clears WRITE_PROTECT at the end of every step, as in the Acadia sweep.
                    UsbCommandModule.pmbWrite(SelectedDeviceIndex, LoopNum, &H10, NoWriteProtect)
                Next
            Next

            For i = 0 To ConfigFileList.Length - 1
                ' A Nothing entry leaves the existing buffer entry in place, so only positions the
                ' configuration supplied are restored.
                If Not IsNothing(ConfigFileList(i)) Then
                    Device(SelectedDeviceIndex).Buffer(i) = ConfigFileList(i)
                End If
            Next
            ' Writes the refreshed buffer to the device once per WRITE_PROTECT value, before the
            ' next value's pass starts.
            UsbCommandModule.i2cWriteBlockRegister(0, 256)
        Next
        WriteProtectResultsWriter.Close()
        ' Shown only after all four WRITE_PROTECT passes have finished.
        MsgBox("Finished Testing")
        End Using
    End Sub

#End Region

End Module
