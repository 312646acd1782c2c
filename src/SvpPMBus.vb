' Runs PMBus command tests against the selected device and writes the outcome of each step to a
' results text box. On load, the command box is filled from the command list of the selected
' device's family. The run buttons ask PMBusDataGenerator for valid test data for each loop, then
' hand the command and data to the family's test routine. That routine writes to the device, reads
' back or measures, checks the alert register and the reported fault strings, and logs each
' result. All routines share GlobalVariables' selected device and loop indices. The box position
' must match the command list position, and the voltage helpers read the output exponent from the
' device on every call.
Imports ElviNex.UsbCommandModule
Imports System.Threading.Thread
Imports System
Imports Ivi.Visa.Interop

''' <summary>
''' Form whose handlers and helpers all act on
''' GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex). Test output goes only to
''' txtTestResults, through Log.
''' </summary>
Public Class SvpPMBus
    Private Const CONST_VOUT_MODE_TEST As Byte = &H14          'V_exponent = -12
    ''' <summary>
    ''' Compared with the command's Type field in the valid-data test. "R" takes the read-only
    ''' branch, "W" takes the write-only branch, and any other value, an empty one included, takes
    ''' the write-read-verify loop.
    ''' </summary>
    Private Const READ_ONLY As String = "R"
    Private Const WRITE_ONLY As String = "W"

    ''' <summary>
    ''' Each item is added in the order of the family's command list, so item N of the box is
    ''' element N of that list. The run handlers depend on this, because they index the list with
    ''' SelectedIndex. Families with no case here leave the box empty.
    ''' </summary>
    Private Sub SvpPMBus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loop over the commands of the device family
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Acadia"
                ' Both of the first two family names fill the box from the same switcher list, and
                ' both run handlers index that same list, so the two families show identical
                ' commands.
                For Each cmd As GlobalVariables.stPMBusCommand In PMBusCommandList.AcadiaPMBusCommandSwitcher
                    ' Text is the hex code padded to two digits, then the name. Code 1 shows as
                    ' "01 - ...", and code &H9A shows as "9A - ...". Hex never gives more than two
                    ' digits for a byte-sized code, so the padding only affects codes below &H10.
                    cboPMBusCommands.Items.Add(Hex(cmd.Code).PadLeft(2, "0"c) & " - " & cmd.Command)
                Next cmd
            Case "AcadiaR1"
                For Each cmd As GlobalVariables.stPMBusCommand In PMBusCommandList.AcadiaPMBusCommandSwitcher
                    cboPMBusCommands.Items.Add(Hex(cmd.Code).PadLeft(2, "0"c) & " - " & cmd.Command)
                Next cmd
            Case "RockyR2"
                ' The list is chosen from the type of the currently selected loop, not from every
                ' loop. btnRunPMBusTest_Click repeats the same test when picking the command, so
                ' the box and the list it indexes stay paired only while the selected loop does
                ' not change between load and run.
                If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).SwitcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER Then
                    For Each cmd As GlobalVariables.stPMBusCommand In PMBusCommandList.RockyR2PMBusCommandSwitcher
                        cboPMBusCommands.Items.Add(Hex(cmd.Code).PadLeft(2, "0"c) & " - " & cmd.Command)
                    Next cmd
                Else
                    For Each cmd As GlobalVariables.stPMBusCommand In PMBusCommandList.RockyR2PMBusCommandLDO
                        cboPMBusCommands.Items.Add(Hex(cmd.Code).PadLeft(2, "0"c) & " - " & cmd.Command)
                    Next cmd
                End If
        End Select

        ' Index 0 is set only when the family added at least one command, because setting index 0
        ' on an empty box raises ArgumentOutOfRangeException.
        If cboPMBusCommands.Items.Count > 0 Then cboPMBusCommands.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Clears earlier output, then runs the one command chosen in the box against every loop of the
    ''' selected device. The family's Select Case decides which command list is indexed and which
    ''' test routine runs. Families whose case is empty produce no output.
    ''' </summary>
    Private Sub btnRunPMBusTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunPMBusTest.Click
        txtTestResults.Clear()
        ' Determine which test to run for all loops of the selected command (for selected device)
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Acadia"
                ' Loops run from 0 to NumberOfLoops - 1. With zero loops the body never executes
                ' and the results box stays empty.
                For loops As Integer = 0 To GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops - 1
                    If chkValidData.Checked Then
                        ' Valid data is generated separately for each loop index, because the
                        ' values may depend on that loop's settings. The same list element is
                        ' passed to both the generator and the test so that the data matches the
                        ' command.
                        Dim GoodData = PMBusDataGenerator.GenerateValidPMBusData(GlobalVariables.SelectedDeviceIndex, _
                                                                                 loops, _
                                                                                 PMBusCommandList.AcadiaPMBusCommandSwitcher(cboPMBusCommands.SelectedIndex), _
                                                                                 False, _
                                                                                 "STANDARD")
                        ' This family reuses the same test routine and the same command list as
                        ' the next case. Only the valid-data box triggers a run.
                        AcadiaR1ValidDataTest(loops, _
                                              PMBusCommandList.AcadiaPMBusCommandSwitcher(cboPMBusCommands.SelectedIndex), _
                                              GoodData)
                    End If
                    If chkInvalidData.Checked Then
                    End If
                Next loops
            Case "AcadiaR1"
                ' Identical to the previous case, loop for loop, with the same list, the same
                ' generator arguments and the same test routine.
                For loops As Integer = 0 To GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops - 1
                    If chkValidData.Checked Then
                        Dim GoodData = PMBusDataGenerator.GenerateValidPMBusData(GlobalVariables.SelectedDeviceIndex, _
                                                                                 loops, _
                                                                                 PMBusCommandList.AcadiaPMBusCommandSwitcher(cboPMBusCommands.SelectedIndex), _
                                                                                 False, _
                                                                                 "STANDARD")
                        AcadiaR1ValidDataTest(loops, _
                                              PMBusCommandList.AcadiaPMBusCommandSwitcher(cboPMBusCommands.SelectedIndex), _
                                              GoodData)
                    End If
                    If chkInvalidData.Checked Then
                    End If
                Next loops
            ' Selecting any of these families makes the button do nothing, because Select Case
            ' stops at the first matching label and these labels have no statements.
            Case "Baxter"
            Case "Comanche"
            Case "Katahdin"
            Case "Meldara"
            Case "MeldaraB"
            Case "Manhattan"
            Case "ManhattanSVID"
            Case "Rocky"
                For loops As Integer = 0 To GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops - 1
                    ' No checkbox is consulted here. Every loop whose SwitcherType equals the
                    ' switcher constant is tested, and loops of any other type fall into the empty
                    ' Else and are skipped.
                    If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(loops).SwitcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER Then
                        Dim GoodData As New List(Of Byte())
                        GoodData = PMBusDataGenerator.GenerateValidPMBusData(GlobalVariables.SelectedDeviceIndex, _
                                                                             loops, _
                                                                             PMBusCommandList.RockyPMBusCommandSwitcher(cboPMBusCommands.SelectedIndex), _
                                                                             False, _
                                                                             "STANDARD")
                        RockyR2SwitcherValidDataTest(loops, _
                                                     PMBusCommandList.RockyPMBusCommandSwitcher(cboPMBusCommands.SelectedIndex), _
                                                     GoodData)
                    Else    ' LDO
                    End If

                Next loops
            Case "RockyR2"
                ' The command is resolved once, before the loop, from the selected loop's type.
                ' That type also decided which list filled the box. Every switcher loop then
                ' receives that same command structure.
                Dim selectedCommand As GlobalVariables.stPMBusCommand = If(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).SwitcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER, PMBusCommandList.RockyR2PMBusCommandSwitcher(cboPMBusCommands.SelectedIndex), PMBusCommandList.RockyR2PMBusCommandLDO(cboPMBusCommands.SelectedIndex))
                For loops As Integer = 0 To GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops - 1
                    ' Only loops of switcher type are tested. If selectedCommand came from the LDO
                    ' list, it is still passed to the switcher test routine for those loops.
                    If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(loops).SwitcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER Then
                        Dim GoodData As New List(Of Byte())
                        GoodData = PMBusDataGenerator.GenerateValidPMBusData(GlobalVariables.SelectedDeviceIndex, _
                                                                             loops, _
                                                                             selectedCommand, _
                                                                             False, _
                                                                             "STANDARD")
                        RockyR2SwitcherValidDataTest(loops, _
                                                     selectedCommand, _
                                                     GoodData)
                    Else    ' LDO
                    End If

                Next loops
            Case "Salem"
        End Select
    End Sub

    ''' <summary>
    ''' Runs every command in the box against every loop, without consulting either checkbox. Output
    ''' accumulates across all commands after one initial clear.
    ''' </summary>
    Private Sub btnTestAllTests_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestAllTests.Click
        txtTestResults.Clear()
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Acadia", "AcadiaR1"
                For loops As Integer = 0 To GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops - 1
                    ' Iterates box positions and uses each one as an index into the command list.
                    ' This relies on Load having filled the box from that same list, so that
                    ' Items.Count equals the list length.
                    For command As Integer = 0 To cboPMBusCommands.Items.Count - 1
                        Dim GoodData = PMBusDataGenerator.GenerateValidPMBusData(GlobalVariables.SelectedDeviceIndex, _
                                                                                 loops, _
                                                                                 PMBusCommandList.AcadiaPMBusCommandSwitcher(command), _
                                                                                 False, _
                                                                                 "STANDARD")
                        AcadiaR1ValidDataTest(loops, _
                                              PMBusCommandList.AcadiaPMBusCommandSwitcher(command), _
                                              GoodData)
                    Next command
                Next loops
            Case "Baxter"
            Case "Comanche"
            Case "Manhattan", "ManhattanSVID"
            Case "Rocky"
            Case "RockyR2"
            Case "Salem"
        End Select
    End Sub

    ''' <summary>
    ''' Runs one command on one loop. The page code &amp;H0 has its own branch. Every other code is
    ''' dispatched on command.Type. After every write or read, the alert register and the fault
    ''' strings are logged and the faults are cleared, so each data entry is judged on its own.
    ''' </summary>
    Private Sub AcadiaR1ValidDataTest(ByVal loopindex As Integer, ByVal command As GlobalVariables.stPMBusCommand, ByVal lstArrayByte As List(Of Byte()))
        ' ''                                        ____________________________
        ' ''                                        |   Valid Data Test Script |
        ' ''                                        ____________________________
        ' ''
        ' ''  This Validates the command on a write-read-verify screen.  This  is usually in the form of writing/reading values from
        ' ''  min to max in that order.
        Dim returnValue As Integer = 0
        ' Multiplies the loop's PMBusAddress by two, which shifts it left one bit, for example
        ' &H40 becomes &H80. Only the write-only branch uses this value. The other branches pass
        ' the loop index instead.
        Dim loop_Address As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(loopindex).PMBusAddress * 2

        Dim readValueArray() As Byte
        ' One-element buffer, reused for the single byte written to &H20 after an &HFF page entry.
        Dim writeValueArray(0) As Byte

        ' Replaced by each readDeviceFaults result, so it always holds only the faults reported
        ' for the latest step.
        Dim Faults As New List(Of String)

        Select Case command.Code
            Case &H0
                ' ''                                        ____________________________
                ' ''                                        |   Page Address Test      |
                ' ''                                        ____________________________
                '
                Dim arrValue As Byte = &HFF
                ' Each entry is handled fully (write, verify or follow-up write, alert check,
                ' fault read, clear) before the next entry starts.
                For Each data_Array_byte As Byte() In lstArrayByte
                    ' The first byte of each entry is the page value written, &HFF (all pages)
                    ' included; the write goes to the PMBus address of the loop under test.
                    returnValue = pmbWriteFast(GlobalVariables.SelectedDeviceIndex, loopindex, command.Code, data_Array_byte)
                    If returnValue <> 0 Then
                        Log("write failed : write data " & BitConverter.ToString(data_Array_byte) & " status = " & returnValue.ToString)
                    Else
                        Log("write successful : write data" & BitConverter.ToString(data_Array_byte) & " status = " & returnValue.ToString)
                    End If

                    ' An &HFF entry is not read back as a page. Instead, &H14 is written to
                    ' command &H20 with 0 as the loop argument. &H14 is the byte
                    ' determineVoutExponent maps to an exponent of -12.
                    If data_Array_byte(0) = arrValue Then
                        writeValueArray(0) = &H14
                        returnValue = pmbWriteFast(GlobalVariables.SelectedDeviceIndex, &H0, &H20, writeValueArray)
                    Else
                        ' Here the page value itself, not loopindex, is the loop argument of the
                        ' read. An entry of 1 therefore reads back through loop 1. Only one byte
                        ' is read, so an entry longer than one byte never compares equal.
                        readValueArray = pmbReadFast(GlobalVariables.SelectedDeviceIndex, data_Array_byte(0), command.Code, 1)
                        If Not readValueArray.SequenceEqual(data_Array_byte) Then
                            Log("read failed : read " & BitConverter.ToString(readValueArray) & " <> write " & BitConverter.ToString(data_Array_byte))
                        Else
                            Log("read successful : read " & BitConverter.ToString(readValueArray) & "= write" & BitConverter.ToString(data_Array_byte))
                        End If
                        ' Reads one byte of the command that Command2Code resolves for "VOUT_MODE"
                        ' on the loop named by the page value. Anything other than &H14 is logged
                        ' as a failure for that loop.
                        readValueArray = pmbReadFast(GlobalVariables.SelectedDeviceIndex, data_Array_byte(0), Command2Code(GlobalVariables.SelectedDeviceIndex, data_Array_byte(0), "VOUT_MODE"), 1)
                        If readValueArray(0) <> &H14 Then
                            Log("All call Address &HFF writing failed for loop " & CInt(data_Array_byte(0)) & ".")
                        End If

                    End If

                    ' Values 1, 2 and 3 of RO_SALERT mean loop 1, loop 2 or both asserted. Any
                    ' other value, including 0, counts as correct. The register is read again for
                    ' each comparison, so a value that changes between reads can reach a later
                    ' branch or the Else.
                    If GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.RO_SALERT) = 1 Then
                        Log("Alert state incorrect : Alert asserted for Loop 1.")
                    ElseIf GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.RO_SALERT) = 2 Then
                        Log("Alert state incorrect : Alert asserted for Loop 2.")
                    ElseIf GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.RO_SALERT) = 3 Then
                        Log("Alert state incorrect : Alert asserted for both loops.")
                    Else
                        Log("Alert state correct : Alert stays disasserted.")
                    End If

                    ' Faults are read and logged before clearFaults runs. Reversing that order
                    ' would log the state after clearing instead of the faults this step caused.
                    Faults = PMBusDataGenerator.readDeviceFaults(GlobalVariables.SelectedDeviceIndex, loopindex)
                    Log("Read Status Faults:" & vbCrLf)
                    For loops As Integer = 0 To Faults.Count - 1
                        Log(Faults(loops) & vbCrLf)
                    Next
                    MainForm.clearFaults()

                Next
            Case Else
                ' For codes other than &H0, the command's Type string selects read-only,
                ' write-only, or write-then-verify handling.
                Dim tempSwitch As String = command.Type
                Select Case tempSwitch
                    Case READ_ONLY
                        ' ''                                        ____________________________
                        ' ''                                        |   READ_ONLY Command     |
                        ' ''                                        ____________________________
                        '
                        ' Read values
                        readValueArray = pmbReadFast(GlobalVariables.SelectedDeviceIndex, loopindex, command.Code, command.NumberOfBytes)

                        ' In the read-only branch, the value read just before this line, of
                        ' NumberOfBytes bytes, is not compared or logged. Only the alert state and
                        ' the faults it leaves are checked.
                        If GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.RO_SALERT) = 1 Then
                            Log("Alert state incorrect : Alert asserted for Loop 1.")
                        ElseIf GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.RO_SALERT) = 2 Then
                            Log("Alert state incorrect : Alert asserted for Loop 2.")
                        ElseIf GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.RO_SALERT) = 3 Then
                            Log("Alert state incorrect : Alert asserted for both loops.")
                        Else
                            Log("Alert state correct : Alert stays disasserted.")
                        End If

                        Faults = PMBusDataGenerator.readDeviceFaults(GlobalVariables.SelectedDeviceIndex, loopindex)
                        Log("Read Status Faults:" & vbCrLf)
                        For loops As Integer = 0 To Faults.Count - 1
                            Log(Faults(loops) & vbCrLf)
                        Next
                        MainForm.clearFaults()
                    ' In the write-only branch, the command is sent with pmbWriteCommand using the
                    ' shifted address and the loop index, with no data bytes. Its status is
                    ' logged, followed by the same alert and fault checks.
                    Case WRITE_ONLY
                        ' ''                                        ____________________________
                        ' ''                                        |   WRITE_ONLY Command   |
                        ' ''                                        ____________________________
                        '
                        returnValue = pmbWriteCommand(loop_Address, loopindex, command.Code)
                        If returnValue <> 0 Then
                            Log("write failed : write command " & command.Command & " status = " & returnValue.ToString)
                        Else
                            Log("write successful : write commmand" & command.Command & " status = " & returnValue.ToString)
                        End If

                        If GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.RO_SALERT) = 1 Then
                            Log("Alert state incorrect : Alert asserted for Loop 1.")
                        ElseIf GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.RO_SALERT) = 2 Then
                            Log("Alert state incorrect : Alert asserted for Loop 2.")
                        ElseIf GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.RO_SALERT) = 3 Then
                            Log("Alert state incorrect : Alert asserted for both loops.")
                        Else
                            Log("Alert state correct : Alert stays disasserted.")
                        End If

                        Faults = PMBusDataGenerator.readDeviceFaults(GlobalVariables.SelectedDeviceIndex, loopindex)
                        Log("Read Status Faults:" & vbCrLf)
                        For loops As Integer = 0 To Faults.Count - 1
                            Log(Faults(loops) & vbCrLf)
                        Next
                        MainForm.clearFaults()
                    Case Else
                        ' ''                                        ____________________________
                        ' ''                                        |   ELSE ie:READ/WRITE     |
                        ' ''                                        ____________________________
                        '

                        ' for each value in the list of data, write the data then read it back
                        For Each data_Array_byte As Byte() In lstArrayByte
                            ' Each generated entry is written as is, then read back with the
                            ' command's NumberOfBytes. The two arrays must match in length and in
                            ' every byte for the step to pass.
                            returnValue = pmbWriteFast(GlobalVariables.SelectedDeviceIndex, loopindex, command.Code, data_Array_byte)
                            If returnValue <> 0 Then
                                Log("write failed : write data " & BitConverter.ToString(data_Array_byte) & " status = " & returnValue.ToString)
                            Else
                                Log("write successful : write data" & BitConverter.ToString(data_Array_byte) & " status = " & returnValue.ToString)
                            End If

                            readValueArray = pmbReadFast(GlobalVariables.SelectedDeviceIndex, loopindex, command.Code, command.NumberOfBytes)
                            ' SequenceEqual compares length first. With NumberOfBytes of 2 and a
                            ' one-byte entry, for example, the check fails even if the first byte
                            ' matches.
                            If readValueArray.SequenceEqual(data_Array_byte) = False Then
                                Log("read failed : read " & BitConverter.ToString(readValueArray) & " <> write " & BitConverter.ToString(data_Array_byte))
                            Else
                                Log("read successful : read data" & BitConverter.ToString(data_Array_byte) & " status = " & returnValue.ToString)
                            End If

                            If GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.RO_SALERT) = 1 Then
                                Log("Alert state incorrect : Alert asserted for Loop 1.")
                            ElseIf GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.RO_SALERT) = 2 Then
                                Log("Alert state incorrect : Alert asserted for Loop 2.")
                            ElseIf GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.RO_SALERT) = 3 Then
                                Log("Alert state incorrect : Alert asserted for both loops.")
                            Else
                                Log("Alert state correct : Alert stays disasserted.")
                            End If

                            Faults = PMBusDataGenerator.readDeviceFaults(GlobalVariables.SelectedDeviceIndex, loopindex)
                            Log("Read Status Faults:" & vbCrLf)
                            For loops As Integer = 0 To Faults.Count - 1
                                Log(Faults(loops) & vbCrLf)
                            Next
                            ' Faults are cleared after every entry, so one entry's faults do not
                            ' carry into the next entry's report.
                            MainForm.clearFaults()
                        Next
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Runs one command on one switcher loop. Most codes use only the first data entry. Codes that
    ''' set a limit drive the output or ask the operator to move the input across that limit, then
    ''' compare the device's fault strings with an expected list, and readings are checked against
    ''' fixed tolerances.
    ''' </summary>
    Private Sub RockyR2SwitcherValidDataTest(ByVal loopIndex As Integer, ByVal command As GlobalVariables.stPMBusCommand, ByVal lstArrayByte As List(Of Byte()))
        ' ''                                        ____________________________
        ' ''                                        |   Valid Data Test Script |
        ' ''                                        ____________________________
        ' ''
        ' ''  This Validates the command on a write-read-verify screen.  This  is usually in the form of writing/reading values from
        ' ''  min to max in that order.

        '____________________________INITILIZE VAIRALBES_______________________________
        Dim returnValue As Integer = 0

        ' Starts true and is cleared by the first expected fault string that the device does not
        ' report in a check.
        Dim TestPass As Boolean = True

        Dim readValue() As Byte
        Dim writeValue(0) As Byte
        ' Holds the first entry of the list, or Nothing if the list is empty. Every case that
        ' indexes testData therefore needs at least one entry. The block cases also need two bytes
        ' in it.
        Dim testData() As Byte = lstArrayByte.FirstOrDefault()
        Dim arrValue As Byte = &HFF

        ' Band in volts. A reading passes when it lies strictly within ±0.05 V of its target, and
        ' the trim check uses twice this value.
        Dim tolerance As Double = 0.05

        ''---expected faults and faults reported by the device---
        Dim Faults As New List(Of String)
        Dim IntialFaults As New List(Of String)
        Dim deviceFaults As List(Of String)

        ''---Structs that will almost always be needed in this form---
        Dim FTReadCmndFormat As GlobalVariables.stPMBusCommand = UtilityModule.CommandCode2Structure(GlobalVariables.SelectedDeviceIndex, 0, &H8B, "STANDARD")
        ' These structures are resolved for loop 0 with the "STANDARD" set, and only their Code
        ' fields are used. They serve as the output setpoint, the operation command and the
        ' two-byte read-back (FTReadCmndFormat) for every loop.
        Dim VOUT_COMMAND As GlobalVariables.stPMBusCommand = UtilityModule.CommandCode2Structure(GlobalVariables.SelectedDeviceIndex, 0, &H21, "STANDARD")
        Dim OPERATION As GlobalVariables.stPMBusCommand = UtilityModule.CommandCode2Structure(GlobalVariables.SelectedDeviceIndex, 0, &H1, "STANDARD")

        '____________________________RUNNING THE TEST________________________________________________________
        Log(vbCrLf + "==== " + command.Command.ToString + " Loop " + (loopIndex + 1).ToString() + " ==== ")
        ' The header shows a one-based loop number, so loopIndex 0 is logged as "Loop 1". Codes
        ' listed with no statements produce only this header.
        Select Case command.Code
            ' Same page procedure as in the valid-data test above: write each entry, then either
            ' write &H14 to &H20 for &HFF or read back the page and check the mode byte. No alert
            ' or fault check follows it here.
            Case &H0
                For Each data_Array_byte As Byte() In lstArrayByte
                    returnValue = pmbWriteFast(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, data_Array_byte)

                    If returnValue <> 0 Then
                        Log("write failed : write data " & BitConverter.ToString(data_Array_byte) & " status = " & returnValue.ToString)
                    Else
                        Log("write successful : write data" & BitConverter.ToString(data_Array_byte) & " status = " & returnValue.ToString)
                    End If

                    If data_Array_byte(0) = arrValue Then
                        writeValue(0) = &H14
                        returnValue = pmbWriteFast(GlobalVariables.SelectedDeviceIndex, &H0, &H20, writeValue)
                    Else
                        readValue = pmbReadFast(GlobalVariables.SelectedDeviceIndex, data_Array_byte(0), command.Code, 1)
                        If Not readValue.SequenceEqual(data_Array_byte) Then
                            Log("read failed : read " & BitConverter.ToString(readValue) & " <> write " & BitConverter.ToString(data_Array_byte))
                        Else
                            Log("read successful : read " & BitConverter.ToString(readValue) & "= write" & BitConverter.ToString(data_Array_byte))
                        End If
                        readValue = pmbReadFast(GlobalVariables.SelectedDeviceIndex, data_Array_byte(0), Command2Code(GlobalVariables.SelectedDeviceIndex, data_Array_byte(0), "VOUT_MODE"), 1)
                        If readValue(0) <> &H14 Then
                            Log("     All call Address &HFF writing failed for loop " & CInt(data_Array_byte(0)) & ".")
                        End If


                    End If
                Next

            ' Write-then-read-back over every entry. One byte is read, so only one-byte entries
            ' can pass the comparison.
            Case &H1
                For Each data_Array_byte As Byte() In lstArrayByte
                    returnValue = pmbWriteFast(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, data_Array_byte)
                    If returnValue <> 0 Then
                        Log("write failed : write data " & BitConverter.ToString(data_Array_byte) & " status = " & returnValue.ToString)
                    Else
                        Log("write successful : write data" & BitConverter.ToString(data_Array_byte) & " status = " & returnValue.ToString)
                    End If

                    readValue = pmbReadFast(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, 1)
                    If readValue.SequenceEqual(data_Array_byte) = False Then
                        Log("read failed : read " & BitConverter.ToString(readValue) & " <> write " & BitConverter.ToString(data_Array_byte))
                    Else
                        Log("read successful : read data" & BitConverter.ToString(data_Array_byte) & " status = " & returnValue.ToString)
                    End If
                Next

            ' Same write-then-read-back pattern as the previous case, with one-byte reads.
            Case &H2
                For Each data_Array_byte As Byte() In lstArrayByte
                    returnValue = pmbWriteFast(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, data_Array_byte)
                    If returnValue <> 0 Then
                        Log("write failed : write data " & BitConverter.ToString(data_Array_byte) & " status = " & returnValue.ToString)
                    Else
                        Log("write successful : write data " & BitConverter.ToString(data_Array_byte) & " status = " & returnValue.ToString)
                    End If

                    readValue = pmbReadFast(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, 1)
                    If readValue.SequenceEqual(data_Array_byte) = False Then
                        Log("read failed : read " & BitConverter.ToString(readValue) & " <> write " & BitConverter.ToString(data_Array_byte))
                    Else
                        Log("read successful : read data " & BitConverter.ToString(data_Array_byte) & " status = " & returnValue.ToString)
                    End If
                Next

            ' These codes, like the other labels with no statements below, match and do nothing,
            ' so only the header is logged for them.
            Case &H10
            Case &H1B

            ' testData(0) is treated as an output mode byte. The matching exponent and a setpoint
            ' are chosen, the setpoint is written, and the output is read back and scaled.
            Case &H20
                Dim vOutExponent As Integer
                Dim voutCommandData() As Byte = New Byte() {}
                ' Only &H14, &H17 and &H18 are recognised. Any other first byte leaves the
                ' exponent at 0 and the setpoint array empty.
                If testData(0) = &H14 Then
                    vOutExponent = -12
                    ' Each pair holds 2 raised to minus the exponent, high byte first: 4096 =
                    ' &H1000 for -12, 512 = &H0200 for -9 and 256 = &H0100 for -8.
                    voutCommandData = New Byte() {&H10, &H0}
                ElseIf testData(0) = &H17 Then
                    vOutExponent = -9
                    voutCommandData = New Byte() {&H2, &H0}
                ElseIf testData(0) = &H18 Then
                    vOutExponent = -8
                    voutCommandData = New Byte() {&H1, &H0}
                End If
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, VOUT_COMMAND.Code, voutCommandData)
                ' Reads two bytes of the command at &H8B, with the loop given as loopIndex.
                Dim readVoutData() As Byte = pmbRead(GlobalVariables.SelectedDeviceIndex, loopIndex, FTReadCmndFormat.Code, 2)
                ' readVoutData(0) supplies the high eight bits here, opposite to the helper
                ' functions. Raw &H10,&H00 at -12 gives 4096 × 2^-12 = 1.0, and CInt then rounds
                ' it to a whole number.
                Dim readVout As Integer = CInt(Bin2Int(Int2Bin(readVoutData(0), 8) & Int2Bin(readVoutData(1), 8), False) * (2 ^ vOutExponent))
                ' readVout is an Integer, so only the value 1 falls strictly between 0.95 and
                ' 1.05.
                If (readVout > 1 - tolerance) And (readVout < 1 + tolerance) Then
                Else
                End If

            Case &H21
                ' The target voltage comes from testData decoded with the current exponent. For
                ' example, &H00,&H10 at -12 gives 4096 × 2^-12 = 1.0 V.
                Dim voutval As Double = getUnsignedValueAccordingToVOUT_MODE(testData)
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, testData)
                readValue = pmbRead(GlobalVariables.SelectedDeviceIndex, loopIndex, FTReadCmndFormat.Code, 2)
                Dim decData As Single = getUnsignedValueAccordingToVOUT_MODE(readValue)

                ' The read-back lies within tolerance when it falls strictly between voutval -
                ' 0.05 and voutval + 0.05, for example between 0.95 and 1.05 for a 1.0 V target.
                If (decData > (voutval) - tolerance) And (decData < (voutval) + tolerance) Then
                Else
                End If

                '_____________________VOUT_TRIM________________

                ' '' If you have a trim value that is positive, the difference between the VOUT
                ' '' read before and after the trim should be positive

            Case &H22
                ' Reads the output before the trim is written, so the change the trim makes can be
                ' measured.
                readValue = pmbRead(GlobalVariables.SelectedDeviceIndex, loopIndex, FTReadCmndFormat.Code, 2)
                Dim voutBefore As Single = getUnsignedValueAccordingToVOUT_MODE(readValue)
                ' The trim is decoded as a signed value, so a negative trim gives a negative
                ' expected change.
                Dim trimValue As Single = getSignedValueAccordingToVOUT_MODE(testData)
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, testData)
                readValue = pmbRead(GlobalVariables.SelectedDeviceIndex, loopIndex, FTReadCmndFormat.Code, 2)
                Dim voutAfter As Single = getUnsignedValueAccordingToVOUT_MODE(readValue)

                ' Passes when the measured change lies within ±0.1 of the trim. For example,
                ' before 1.00, trim 0.05 and after 1.05 gives a change of 0.05, which lies between
                ' -0.05 and 0.15.
                If (voutAfter - voutBefore - tolerance * 2 < trimValue) And (voutAfter - voutBefore + tolerance * 2 > trimValue) Then
                Else
                End If

            Case &H24
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, testData)
                Dim tempValVoutMax As Single = getUnsignedValueAccordingToVOUT_MODE(testData)
                ' The output is placed 0.1 V on each side of the written limit. A 1.2 V limit
                ' gives 1.1 V, then 1.3 V.
                Dim belowMax As Single = tempValVoutMax - 0.1
                Dim aboveMax As Double = tempValVoutMax + 0.1
                ' The output goes below the limit first and then above it, so VOUT_MAX Warning is
                ' expected only in the second report.
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, VOUT_COMMAND.Code, voltage2DataByte(belowMax))
                ' Faults is still empty at this point, so this first comparison never clears
                ' TestPass, whatever the device reports.
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                ' Each expected string must equal a reported string exactly. The first missing one
                ' clears TestPass and stops the outer loop.
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next
                ' The output is raised above the limit before the three expected strings are
                ' added. They are then all required in the next fault report.
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, VOUT_COMMAND.Code, voltage2DataByte(aboveMax))
                Faults.Add("None of the Above")
                Faults.Add("VOUT Fault or Warning")
                Faults.Add("VOUT_MAX Warning")
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next

            ' The margin value is decoded from testData, the margin command is written, the fault
            ' report is compared with the still-empty expected list, and then the operation byte
            ' &HA8 is written before the output is read back.
            Case &H25
                Dim marginValue As Single = getUnsignedValueAccordingToVOUT_MODE(testData)
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, testData)
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next
                Dim tempValByte() As Byte = {&HA8}
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, OPERATION.Code, tempValByte)
                readValue = pmbRead(GlobalVariables.SelectedDeviceIndex, loopIndex, FTReadCmndFormat.Code, 2)
                Dim decData As Single = getUnsignedValueAccordingToVOUT_MODE(readValue)

                ' True when the reading lies more than 0.05 V from the margin value, for example
                ' below 1.15 or above 1.25 for a 1.2 V margin.
                If (decData < (marginValue) - tolerance) Or (decData > (marginValue) + tolerance) Then
                End If

            ' Same sequence as the previous case, but the operation byte written is &H98.
            Case &H26
                Dim marginValue As Single = getUnsignedValueAccordingToVOUT_MODE(testData)
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, testData)
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next
                Dim tempValByte() As Byte = {&H98}
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, OPERATION.Code, tempValByte)
                readValue = pmbRead(GlobalVariables.SelectedDeviceIndex, loopIndex, FTReadCmndFormat.Code, 2)
                Dim decData As Single = getUnsignedValueAccordingToVOUT_MODE(readValue)

                If (decData < (marginValue) - tolerance) Or (decData > (marginValue) + tolerance) Then
                End If

            Case &H27
            Case &H28
            Case &H33
            Case &H35
            Case &H36
            Case &H38
            Case &H39
            Case &H40
            Case &H41

            ' The output is set 0.1 V below the limit before the limit is written, so the first
            ' report is taken with the output under the limit. The output is then raised 0.1 V
            ' above it.
            Case &H42
                Dim limitValue As Single = getUnsignedValueAccordingToVOUT_MODE(testData)
                Dim belowLimit As Single = limitValue - 0.1
                Dim aboveLimit As Single = limitValue + 0.1
                Dim belowData() As Byte = voltage2DataByte(belowLimit)
                Dim aboveData() As Byte = voltage2DataByte(aboveLimit)
                ' voltage2DataByte builds the bytes from the exponent read at this moment. A mode
                ' change before this call alters the value written.
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, VOUT_COMMAND.Code, belowData)
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, testData)
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next
                ' The three expected strings are added only for the report taken above the limit.
                ' Every one of them must be present.
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, VOUT_COMMAND.Code, aboveData)
                Faults.Add("None of the Above")
                Faults.Add("VOUT Fault or Warning")
                Faults.Add("VOUT_OV_WARNING")
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next

            ' Mirror of the previous case: the output starts 0.1 V above the limit and then drops
            ' 0.1 V below it, and the expected undervoltage strings are required only in the
            ' second report.
            Case &H43
                Dim limitValue As Single = getUnsignedValueAccordingToVOUT_MODE(testData)
                Dim belowLimit As Single = limitValue - 0.1
                Dim aboveLimit As Single = limitValue + 0.1
                Dim belowData() As Byte = voltage2DataByte(belowLimit)
                Dim aboveData() As Byte = voltage2DataByte(aboveLimit)
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, VOUT_COMMAND.Code, aboveData)
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, testData)
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, VOUT_COMMAND.Code, belowData)
                Faults.Add("None of the Above")
                Faults.Add("VOUT Fault or Warning")
                Faults.Add("VOUT_UV_WARNING")
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next

            Case &H44
            Case &H45
            Case &H46
            Case &H47

            ' Writes the limit, then takes two fault reports back to back. Only the second report
            ' must contain the three current strings. The ±0.5 bounds computed here are not
            ' written to the device.
            Case &H4A
                Dim limitValue As Single = getUnsignedValueAccordingToVOUT_MODE(testData)
                Dim belowLimit As Single = limitValue - 0.5
                Dim aboveLimit As Single = limitValue + 0.5
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, testData)
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next
                Faults.Add("None of the Above")
                Faults.Add("IOUT/POUT Fault or Warning")
                Faults.Add("IOUT_OC_WARNING")
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next

            Case &H4F
            Case &H50
            Case &H51
            Case &H55
            Case &H56

            ' Here the operator, not the code, moves the input. Each MsgBox blocks until OK is
            ' pressed, so the report that follows reflects the voltage the operator set.
            Case &H58
                Dim limitValue As Single = getUnsignedValueAccordingToVOUT_MODE(testData)
                Dim belowLimit As Single = limitValue - 0.1
                Dim aboveLimit As Single = limitValue + 0.1
                ' For a 4.5 V limit, the first prompt asks for about 4.6 V and the second for
                ' about 4.4 V.
                MsgBox("Please adjust the input voltage to, or slightly above, " & aboveLimit & "V", MsgBoxStyle.OkOnly)
                pmbWrite(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, testData)
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next
                ' The expected strings are added after the operator lowers the input, so they are
                ' required only in the report taken below the limit.
                MsgBox("Please adjust the input voltage to, or slightly below, " & belowLimit & "V", MsgBoxStyle.OkOnly)
                Faults.Add("None of the Above")
                Faults.Add("Input Fault or Warning")
                Faults.Add("VIN_UV_WARNING")
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next

            Case &H5D
            Case &H5E
            Case &H5F
            Case &H60
            Case &H61
            Case &H62
            Case &H63
            Case &H64
            Case &H65
            Case &H78
            Case &H79
            Case &H7A
            Case &H7B
            Case &H7C
            Case &H7D
            Case &H7E
            Case &H80
            Case &H99

            ' Writes testData as a block, checks faults against the still-empty list, then
            ' compares the first two data bytes with two device registers.
            Case &H9A
                Dim blockMatch As Boolean = True
                pmbWriteBlock(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, testData)
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next
                Dim registerLo As Byte = pmbReadRegister(54)
                Dim registerHi As Byte = pmbReadRegister(55)
                ' testData(0) is checked against the higher-numbered register and testData(1)
                ' against the lower one. The Else If means the second byte is compared only when
                ' the first byte matched.
                If testData(0) <> registerHi Then
                    blockMatch = False
                ElseIf testData(1) <> registerLo Then
                    blockMatch = False
                End If

            ' Same block write and register check as the previous case, against registers 56 and
            ' 57.
            Case &H9B
                Dim blockMatch As Boolean = True
                pmbWriteBlock(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, testData)
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next
                Dim registerLo As Byte = pmbReadRegister(56)
                Dim registerHi As Byte = pmbReadRegister(57)
                If testData(0) <> registerHi Then
                    blockMatch = False
                ElseIf testData(1) <> registerLo Then
                    blockMatch = False
                End If

            ' Same block write and register check, against registers 52 and 53.
            Case &H9D
                Dim blockMatch As Boolean = True
                pmbWriteBlock(GlobalVariables.SelectedDeviceIndex, loopIndex, command.Code, testData)
                deviceFaults = PMBusDataGenerator.readDeviceFaults()
                For Each expectedFault As String In Faults
                    Dim found As Boolean = False
                    For Each deviceFault As String In deviceFaults
                        If expectedFault = deviceFault Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        TestPass = False
                        Exit For
                    End If
                Next
                Dim registerLo As Byte = pmbReadRegister(52)
                Dim registerHi As Byte = pmbReadRegister(53)
                If testData(0) <> registerHi Then
                    blockMatch = False
                ElseIf testData(1) <> registerLo Then
                    blockMatch = False
                End If

            Case &HB0
            Case &HB1
            Case &HD1
            Case &HD2
            Case &HD5
            Case &HD6
            Case &HD8
            Case &HE1
            Case &HE2
            Case &HE3
            Case &HE5
            Case &HE6
            Case &HF0
            Case &HF3
            Case &HF6
            Case &HF7
            Case &HF8
            Case &HF9
            Case &HFA
            Case &HFB
            Case &HFC
        End Select

    End Sub

    ''' <summary>
    ''' Appends a line to the test results
    ''' </summary>
    ''' <param name="TextToLog">Text to append</param>
    Private Sub Log(ByVal TextToLog As String)

        ' AppendText adds the line at the end of the existing text, so output accumulates until a
        ' handler clears the box.
        txtTestResults.AppendText(TextToLog & Environment.NewLine)
    End Sub


    ''' <summary>
    ''' Clears the test results
    ''' </summary>
    Private Sub ClearLog()
        ' Setting Text to an empty string leaves the box empty, just as the Clear calls in the run
        ' handlers do.
        txtTestResults.Text = ""
    End Sub

    ''' <summary>
    ''' Opens a VISA session to the instrument at GPIB0::4 and attaches it to a formatted I/O
    ''' object. Both objects are local and go out of scope when the handler ends.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim myManHandle As Ivi.Visa.Interop.ResourceManager = New Ivi.Visa.Interop.ResourceManager
            Dim myFormatIOManHandle As FormattedIO488 = New Ivi.Visa.Interop.FormattedIO488
            ' NO_LOCK requests no exclusive lock, and 2000 is the open timeout in milliseconds
            ' passed to ResourceManager.Open.
            myFormatIOManHandle.IO = myManHandle.Open("GPIB0::4", AccessMode.NO_LOCK, 2000, "")

        Catch excpt As DataException
            ' DataException is caught before the general Exception, but both handlers show the
            ' same caption line followed by the exception's message.
            MessageBox.Show("XantrexInit()" & vbCrLf & excpt.Message)
        Catch ex As Exception
            MessageBox.Show("XantrexInit()" & vbCrLf & ex.Message)

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Converts a voltage in volts, fractions included, to data bytes, low byte first, using the
    ''' exponent from the device's current VOUT_MODE.
    ''' </summary>
    Private Function voltage2DataByte(ByVal voltage As Double) As Byte()
        ''---Get the vout exponent---
        Dim vOutExponent As Integer = determineVoutExponent()                       ' Exponent

        ''---Get a integer representation of the voltage with the correct exponent---
        Dim intVoltage As String = Int2Bin(CInt(voltage / (2 ^ vOutExponent)), 16)

        ' NOTE THAT THIS IS IN LO-HI ORDER
        Dim byteV(1) As Byte
        ' The 16-bit string is split into low and high bytes. For 1.05 V at -12, 1.05 × 4096 =
        ' 4300.8, which CInt rounds to 4301 = &H10CD, giving {&HCD, &H10}. With an exponent of 0
        ' the voltage is simply rounded to a whole number.
        byteV(0) = Bin2Int(intVoltage.Substring(8, 8), False)                         ' Low order byte
        byteV(1) = Bin2Int(intVoltage.Substring(0, 8), False)                         ' High order byte

        Return byteV

    End Function
    ''' <summary>
    ''' Reads one byte of command &amp;H20 from GlobalVariables.SelectedLoopIndex, not from the loop
    ''' under test, and maps it to an exponent. Every voltage helper calls this, so each conversion
    ''' costs a device read and follows that loop's current mode.
    ''' </summary>
    Private Function determineVoutExponent() As Integer

        Dim function_struct As GlobalVariables.stPMBusCommand = UtilityModule.CommandCode2Structure(GlobalVariables.SelectedDeviceIndex, 0, &H20, "STANDARD")
        Dim returnValue As Integer = 0
        Dim readValue() As Byte = pmbRead(GlobalVariables.SelectedDeviceIndex, GlobalVariables.SelectedLoopIndex, function_struct.Code, 1)
        Dim retVal As Integer = CInt(readValue(0))
        ' Only three mode bytes are recognised: &H14 gives -12, &H17 gives -9 and &H18 gives -8.
        If retVal = &H14 Then
            returnValue = -12

        ElseIf retVal = &H17 Then
            returnValue = -9

        ElseIf retVal = &H18 Then
            returnValue = -8

        End If


        ' Any other byte leaves 0. Callers then scale by 2^0 = 1, so raw counts are treated as
        ' whole volts.
        Return returnValue
    End Function
    ''' <summary>
    ''' Decodes two bytes, low byte first, as an unsigned count scaled by 2^exponent. For example,
    ''' {&amp;H00, &amp;H10} at -12 gives 4096 × 2^-12 = 1.0.
    ''' </summary>
    Private Function getUnsignedValueAccordingToVOUT_MODE(ByVal data() As Byte) As Double

        Dim vOutExponent As Integer = determineVoutExponent()

        ' data(1) supplies the leading bits and data(0) the trailing ones.
        Dim myIntVoltage As String = Int2Bin(data(1), 8) & Int2Bin(data(0), 8)
        ' The result is stored in a Single before it is returned as Double. Single holds integers
        ' up to 2^24 exactly, and every 16-bit count is below that, so the count keeps every
        ' digit.
        Dim rtnVal As Single = Bin2Int(myIntVoltage, False) * (2 ^ vOutExponent)

        Return rtnVal
    End Function

    ''' <summary>
    ''' Same byte order and scaling as the unsigned version, but the top bit of data(1) is read as
    ''' the sign of a two's-complement count.
    ''' </summary>
    Private Function getSignedValueAccordingToVOUT_MODE(ByVal data() As Byte) As Double

        Dim vOutExponent As Integer = determineVoutExponent()

        Dim myIntVoltage As String = Int2Bin(data(1), 8) & Int2Bin(data(0), 8)
        Dim rtnVal As Single
        ' The first character of the 16-bit string is the top bit of data(1). For example, data(1)
        ' = &HF0 gives a leading 1, so the value is taken as negative.
        Dim sign As Integer = CInt(myIntVoltage.Substring(0, 1))
        If sign = 1 Then
            ' For a negative value, the magnitude comes from TwosComplement applied to the bit
            ' string and is then negated before scaling.
            rtnVal = -Bin2Int(TwosComplement(myIntVoltage), False) * (2 ^ vOutExponent)
        Else
            rtnVal = Bin2Int(myIntVoltage, False) * (2 ^ vOutExponent)
        End If

        Return rtnVal
    End Function

    ''' <summary>
    ''' Assigning to the function name sets its return value, so this always returns False and reads
    ''' nothing from the device.
    ''' </summary>
    Public Function GetSMBAlertState() As Boolean
        GetSMBAlertState = False
    End Function

End Class
