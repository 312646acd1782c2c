' Runs an automated per-phase current-sense calibration for one loop of an AcadieR0 device, and
' also offers a manual view with per-phase gain and offset boxes. The calibrate handler opens a
' log file and connects to the VRTT tool. It then saves the loop's OPERATION, ON_OFF_CONFIG and
' (loop 1 only) read-iout-scale values, unlocks debug access and enables phase gating. For each
' phase it first trims the current offset from averaged READ_IOUT readings, then steps the gain
' one count at a time under a 30 A VRTT load until READ_IOUT lands within 0.25 A. After the VRTT
' connection succeeds, every abort path and the normal end go through CleanupVRTT, which turns the
' load off, relocks, writes back whatever the saved fields hold and closes the log.
Imports System.Threading
Public Class AcadieR0PhaseCurrentCalibration

    ''' <summary>
    ''' Index into GlobalVariables.Device, captured once when the form loads; every register read
    ''' and write in this form uses it, so a device selected later is not picked up until the form
    ''' is loaded again.
    ''' </summary>
    Private deviceIndex As Integer
    ''' <summary>
    ''' Holds the eight gain boxes created for the manual view, in phase order; the offset boxes are
    ''' added to the form but not to this list.
    ''' </summary>
    Private lstListOfPhaseGainNuds As New List(Of NumericUpDown)
    ''' <summary>
    ''' Set once the manual controls have been built, so switching back to manual mode re-shows them
    ''' instead of adding a second set to the form.
    ''' </summary>
    Private manualControlsAlreadyLoaded As Boolean = False
    ''' <summary>
    ''' Writer for the calibration log file; it is Nothing when no run is active, in which case Log
    ''' writes only to the text box.
    ''' </summary>
    Private oWrite As System.IO.StreamWriter
    ''' <summary>
    ''' Zero-based loop under calibration and its partner loop; both loop menu handlers set them as
    ''' a pair. TargetLoopNumber also picks the PMBus page and which register tables are used.
    ''' </summary>
    Private TargetLoopNumber As Integer = 0
    Private OtherLoopNumber As Integer = 1

    ''' <summary>
    ''' Filled during each run from the selected device: the loop's PMBus address doubled (0x40
    ''' becomes 0x80) and the device's I2C address. All later PMBus calls, including those in
    ''' CleanupVRTT, use these stored values.
    ''' </summary>
    Private targetPMBusAddress As Byte
    Private targetI2CAddress As Byte

    ''' <summary>
    ''' Register values read before the run changes them, written back at the normal end and by
    ''' CleanupVRTT.
    ''' </summary>
    Private origOPERATION As Byte
    Private origON_OFF_CONFIG As Byte
    Private origRead_Iout_Scale As Byte

    ''' <summary>
    ''' Loop indices compared against TargetLoopNumber to choose loop-specific registers.
    ''' </summary>
    Private Const CONST_LOOP_NO_1 = 0
    Private Const CONST_LOOP_NO_2 = 1
    ''' <summary>
    ''' Offset limits in amps; the offset register takes quarter-amp counts, so these bounds are -32
    ''' and 31 counts, the same count range as the gain limits below.
    ''' </summary>
    Private Const MAX_PHASE_IOUT_OFFSET As Single = 7.75
    Private Const MIN_PHASE_IOUT_OFFSET As Single = -8
    ''' <summary>
    ''' Gain limits in register counts; the stepping loop refuses a new gain outside -32..31 and
    ''' caps its step count at the width of this range.
    ''' </summary>
    Private Const MAX_PHASE_IOUT_GAIN As Integer = 31
    Private Const MIN_PHASE_IOUT_GAIN As Integer = -32

    ''' <summary>
    ''' Records the selected device and starts the form in the automatic view.
    ''' </summary>
    Private Sub AcadiaPhaseCurrentCalibration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        deviceIndex = GlobalVariables.SelectedDeviceIndex
        SwitchViewAutomaticMode()

    End Sub

    Private Sub WriteButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        MsgBox(sender.tag)
    End Sub

    Private Sub ReadButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        MsgBox(sender.tag)
    End Sub

    ''' <summary>
    ''' Runs the whole calibration for TargetLoopNumber. A wrong family or a failed VRTT connection
    ''' returns before any device register is touched. After that, each failure calls CleanupVRTT
    ''' and returns at once. Phases are calibrated in order 0..LoopMaxPhase-1, so a failure on one
    ''' phase stops the run with earlier phases already written.
    ''' </summary>
    Private Sub btnCalibratePhaseCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibratePhaseCurrent.Click
        'Key variable to hold whether or not a user has canceled the calibration during setup
        Dim UserCanceled As Integer = -1

        ' Only AcadieR0 devices are handled; the check runs before any file or VRTT access.
        If GlobalVariables.Device(deviceIndex).Family <> "AcadieR0" Then
            MsgBox("This functionality is only available on AcadiE devices.")
            Return
        End If

        tssMessage.ForeColor = Color.Black
        Dim fileString As String
        ' The StreamWriter is created without append, so each run overwrites the previous log; a
        ' writer left open from an earlier run is closed first.
        fileString = System.Windows.Forms.Application.StartupPath & "\GardeTo_PhaseCurrentCalibration.log"

        If oWrite IsNot Nothing Then
            oWrite.Close()
        End If
        oWrite = New System.IO.StreamWriter(fileString)

        ClearLog()
        Log("Opening connection to VRTT Tool....")
        ' InitializeVRTT signals failure with -1; any other return value continues the run.
        UserCanceled = IntelVRTTControl.InitializeVRTT(TargetLoopNumber)

        ' On connection failure the log file is closed and the writer cleared, so later Log calls
        ' reach only the text box.
        If UserCanceled = -1 Then
            Log("Error while trying to connect to VRTT tool. Please check the log file located at """ & System.Windows.Forms.Application.StartupPath & "\GardeTo.log""")
            oWrite.Close()
            oWrite = Nothing
            Me.Cursor = Cursors.Arrow
            Return
        Else
            Log("Connection successful!")
            Log("")
            Me.Cursor = Cursors.WaitCursor
        End If

        ' Telemetry polling is stopped for the run by unchecking the menu item and clearing
        ' CheckBoardStatus; neither is set back in this method.
        If MainForm.tsmEnableTelemetryUpdate.Checked = True Then
            Log("Disabling automatic updates so they do not interfere with testing.")
            MainForm.tsmEnableTelemetryUpdate.Checked = False
            CheckBoardStatus = False
            Log("")
        Else
            Log("Automatic Updates are already off.")
            Log("")
        End If

        'Get Max Phase Number for tuning
        Dim LoopMaxPhase As Integer = 0


        Log("Finding the maximum number of phases for Loop " & TargetLoopNumber & "...")
        ' The usable phase count is the smaller of the trim limit and the user limit, each stored
        ' as count minus one. For example, a trim field of 7 and a user field of 3 give 8 and 4,
        ' so phases 0..3 are calibrated.
        If TargetLoopNumber = CONST_LOOP_NO_1 Then
            ' Largest count the field's bit width can encode, 2 raised to its length; a 3-bit
            ' field gives 8.
            Dim MaxTrueMaxNumPhasesLoop1 As Integer = CInt(2 ^ AcadieR0RegisterList.AcadieR0.LOOP_1_PHASE_ACTIVE_MAX.Length)

            ReadRegister(deviceIndex, AcadieR0RegisterList.AcadieR0.LOOP_1_PHASE_ACTIVE_MAX_TRIM)
            Dim Loop1_Trim_Max_Phases As Integer = GetWordRegisterValue(deviceIndex, AcadieR0RegisterList.AcadieR0.LOOP_1_PHASE_ACTIVE_MAX_TRIM) + 1
            Log("Trim Max: " & Loop1_Trim_Max_Phases)
            ReadRegister(deviceIndex, AcadieR0RegisterList.AcadieR0.LOOP_1_PHASE_ACTIVE_MAX)
            Dim Loop1_User_Max_Phases As Integer = GetWordRegisterValue(deviceIndex, AcadieR0RegisterList.AcadieR0.LOOP_1_PHASE_ACTIVE_MAX) + 1
            Log("User Max: " & Loop1_User_Max_Phases)

            If Loop1_User_Max_Phases < Loop1_Trim_Max_Phases Then
                LoopMaxPhase = Loop1_User_Max_Phases
            Else
                LoopMaxPhase = Loop1_Trim_Max_Phases
            End If

            Log("Phase Max: " & LoopMaxPhase)

            ' Aborts if the chosen count exceeds what the field width can represent.
            If LoopMaxPhase - 1 > MaxTrueMaxNumPhasesLoop1 Then
                CleanupVRTT("Phase Max is higher than the possible highest value for Phase_Active_Max. Aborting run.")
                Return
            End If
        Else
            ' Same selection as for loop 1, using loop 2's trim and user fields.
            Dim MaxTrueMaxNumPhasesLoop2 As Integer = CInt(2 ^ AcadieR0RegisterList.AcadieR0.LOOP_2_PHASE_ACTIVE_MAX.Length)

            ReadRegister(deviceIndex, AcadieR0RegisterList.AcadieR0.LOOP_2_PHASE_ACTIVE_MAX_TRIM)
            Dim Loop2_Trim_Max_Phases As Integer = GetWordRegisterValue(deviceIndex, AcadieR0RegisterList.AcadieR0.LOOP_2_PHASE_ACTIVE_MAX_TRIM) + 1
            Log("Trim Max: " & Loop2_Trim_Max_Phases)
            ReadRegister(deviceIndex, AcadieR0RegisterList.AcadieR0.LOOP_2_PHASE_ACTIVE_MAX)
            Dim Loop2_User_Max_Phases As Integer = GetWordRegisterValue(deviceIndex, AcadieR0RegisterList.AcadieR0.LOOP_2_PHASE_ACTIVE_MAX) + 1
            Log("User Max: " & Loop2_User_Max_Phases)

            If Loop2_User_Max_Phases < Loop2_Trim_Max_Phases Then
                LoopMaxPhase = Loop2_User_Max_Phases
            Else
                LoopMaxPhase = Loop2_Trim_Max_Phases
            End If

            Log("Phase Max: " & LoopMaxPhase)

            If LoopMaxPhase - 1 > MaxTrueMaxNumPhasesLoop2 Then
                CleanupVRTT("Phase Max is higher than the possible highest value for Phase_Active_Max. Aborting run.")
                Return
            End If
        End If
        Log("")

        Dim PMBusWriteError As Integer = 0

        'Set global variables so we don't accidentally change it
        'It also saves time of having to do two iterations of the multiplication process
        targetPMBusAddress = GlobalVariables.Device(deviceIndex).LoopNumber(TargetLoopNumber).PMBusAddress * 2
        targetI2CAddress = GlobalVariables.Device(deviceIndex).i2cAddress

        ' Command codes 1 and 2 are OPERATION and ON_OFF_CONFIG. These reads come before the
        ' writes below so the originals can be restored.
        origOPERATION = pmbReadByte(targetPMBusAddress, TargetLoopNumber, 1)
        origON_OFF_CONFIG = pmbReadByte(targetPMBusAddress, TargetLoopNumber, 2)
        If TargetLoopNumber = CONST_LOOP_NO_1 Then
            origRead_Iout_Scale = GetRegisterValue(deviceIndex, AcadieR0RegisterList.AcadieR0.LOOP_1_READ_IOUT_SCALE)
        End If
        Dim curVoutRangeIndicator As Integer = 0
        ' VOUT_MODE (command 32) carries the exponent for READ_VOUT; the last five characters of
        ' its eight-bit binary form are read as a signed value and passed to every Vout conversion
        ' in this run.
        Dim readVoutModeResponse As Byte = pmbReadByte(targetPMBusAddress, TargetLoopNumber, 32)
        Dim readVoutModeBinary As String = Int2Bin(readVoutModeResponse, 8)
        curVoutRangeIndicator = Bin2Int(readVoutModeBinary.Substring(3), True)

        Dim curVout As Single = 0.0
        ' 0x8B is READ_VOUT and 0x88 is READ_VIN; curVout is kept as the reference for the
        ' collapse check under load.
        curVout = LinearDataFormat2Vout(pmbReadWord(targetPMBusAddress, TargetLoopNumber, &H8B), curVoutRangeIndicator, False)

        Dim curVin As Single = 0

        'read vin
        curVin = LinearDataFormat2Value(pmbReadWord(targetPMBusAddress, TargetLoopNumber, &H88))

        ' The expected input current is the 30 A load scaled by Vout over Vin, plus 20 percent
        ' margin; for Vout 1.8 V and Vin 12 V that is 1.8 * 30 / 12 * 1.2 = 5.4 A. No is the
        ' default button, and it ends the run through CleanupVRTT.
        Dim userOption As MsgBoxResult = MsgBox("Test is ready to begin. Please take a moment to verify that the following information match your settings and that all equipment is properly set. " & Environment.NewLine & _
                                     "If you do not, there is a chance that you will release the magic smoke from your device, causing catastrophic failure." & Environment.NewLine & Environment.NewLine & _
                                     "•PMBus Address = 0x" & Hex(targetPMBusAddress / 2).PadLeft(2, "0") & Environment.NewLine & _
                                     "•I2C Address = 0x" & Hex(targetI2CAddress).PadLeft(2, "0") & Environment.NewLine & _
                                     "•Vout should be up and regulating. READ_VOUT = " & Format(curVout, "0.000 V") & Environment.NewLine & _
                                     "•Vin should be set to a valid value. READ_VIN = " & Format(curVin, "0.000 V") & Environment.NewLine & _
                                     "•Input power supply current limit should be set high enough to handle Vout * icc_max. Expected Current limit = " & Format(curVout * 30 / curVin * 1.2, "0.00 A") & Environment.NewLine & Environment.NewLine & _
                                     "Do these values match your settings?", MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2, "Validate Parameter")

        If userOption = MsgBoxResult.No Then
            CleanupVRTT("User cancelled tuning after initialization.")
            Return
        End If

        'Turn off channel under test
        Log("Set Targeted Loop(" & TargetLoopNumber & ") OPERATION to OFF")
        ' The loop is held off while its on/off control is moved to OPERATION, so the later writes
        ' of 0x00 and 0x80 to OPERATION switch it off and on.
        pmbWriteByte(targetPMBusAddress, TargetLoopNumber, 1, "&H00")    'Address and Page refer to the DraleTia 4.0 User's guide issued as of 3/13/2014
        Log("Set Targeted Loop(" & TargetLoopNumber & ") ON_OFF_CONFIG to use OPERATION")
        pmbWriteByte(targetPMBusAddress, TargetLoopNumber, 2, "&H1A")    'Forces turnon through bit 7 in OPERATION and forces usage of bit 7 in OPERATION. See table 43.

        ' Only loop 1 has its read-iout-scale set here; it is set to 1 for the run and restored
        ' from origRead_Iout_Scale in CleanupVRTT.
        If TargetLoopNumber = CONST_LOOP_NO_1 Then
            Log("Set Targeted Loop(" & TargetLoopNumber & ") loop_1_read_iout_scale = 1")
            WriteWordRegister(deviceIndex, AcadieR0RegisterList.AcadieR0.LOOP_1_READ_IOUT_SCALE, 1)
        End If

        'Check if other loop is on - if it is, then turn it off
        Log("Check if the other loop (Loop " & OtherLoopNumber & ") is regulating.")
        Dim tempVout As Single = 0
        ' The other loop is read through the same address with its own page, reusing the target
        ' loop's VOUT_MODE exponent. Above 0.1 V it counts as on and is switched off the same way
        ' as the target loop.
        tempVout = LinearDataFormat2Vout(pmbReadWord(targetPMBusAddress, OtherLoopNumber, &H8B), curVoutRangeIndicator, False)
        Log("Loop" & OtherLoopNumber & " Vout = " & tempVout & " V")
        If tempVout > 0.1 Then
            Log("Other Loop is on. We need to shut it off.")

            Log("Set other Loop OPERATION to OFF")
            pmbWriteByte(targetPMBusAddress, OtherLoopNumber, 1, "&H00")    'Address and Page refer to the DraleTia 4.0 User's guide issued as of 3/13/2014
            Log("Set other Loop ON_OFF_CONFIG to use OPERATION")
            pmbWriteByte(targetPMBusAddress, OtherLoopNumber, 2, "&H1A")    'Forces turnon through bit 7 in OPERATION and forces usage of bit 7 in OPERATION. See table 43.

            'Also, do not forget to disable the trim lock 
            Log("Disable Trim Lock")
            ' IR_TRIM_LOCK is cleared only on this branch, when the other loop had to be switched
            ' off.
            WriteWordRegister(deviceIndex, AcadieR0RegisterList.AcadieR0.IR_TRIM_LOCK, 0)
        End If

        'Disable IR Debug Lock
        Log("Disabling IR Debug Lock")
        ' A nonzero return from WriteWordRegister is treated as a failed write and ends the run.
        PMBusWriteError = WriteWordRegister(deviceIndex, AcadieR0RegisterList.AcadieR0.IR_DEBUG_LOCK, 0)
        If PMBusWriteError <> 0 Then
            tssMessage.Text = "Write failure when writing to ir_debug_lock. Error code: " & PMBusWriteError
            Log("Error writing to IR Debug Lock")
            Log("Error code: " & PMBusWriteError)
            tssMessage.ForeColor = Color.Red
            CleanupVRTT("Write failure when writing to ir_debug_lock. Aborting Phase Current Calibration.")
            Return
        End If

        'Enable Phase Gating
        Log("Enable Phase Gating")
        ' Phase gating stays enabled across the whole phase loop; both CleanupVRTT and the normal
        ' end clear it.
        PMBusWriteError = WriteWordRegister(deviceIndex, AcadieR0RegisterList.AcadieR0.PHASE_GATE, 1)
        If PMBusWriteError <> 0 Then
            tssMessage.Text = "Write failure when writing to phase_gate. Error code: " & PMBusWriteError
            Log("Error writing to Phase Gating")
            Log("Error code: " & PMBusWriteError)
            tssMessage.ForeColor = Color.Red
            CleanupVRTT("Write failure when writing to phase_gate. Aborting Phase Current Calibration.")
            Return
        End If

        'This is for loop cycling through all phases.
        For iPhaseNo As Integer = 0 To LoopMaxPhase - 1
            Log("")
            Log("Tuning Phase: " & iPhaseNo + 1)

            'Set Destination Loop OPERATION off
            Log("Set OPERATION = 0x00 (OFF)")
            pmbWriteByte(targetPMBusAddress, TargetLoopNumber, 1, "&H00")

            'Set Phase to test
            Dim l0_l1_Select_Phase() As stRegisterList = {AcadieR0RegisterList.AcadieR0.L0_SELECT_PHASE, AcadieR0RegisterList.AcadieR0.L1_SELECT_PHASE}
            ' The select-phase register is picked by loop index: L0 for loop 0, L1 for loop 1.
            PMBusWriteError = WriteWordRegister(deviceIndex, l0_l1_Select_Phase(TargetLoopNumber), iPhaseNo)
            If PMBusWriteError <> 0 Then
                tssMessage.Text = "Write failure when writing to l0_select_phase. Error code: " & PMBusWriteError
                Log("Error writing to L1 select_phase")
                tssMessage.ForeColor = Color.Red
                CleanupVRTT("Write failure when writing to select_phase. Aborting Phase Current Calibration.")
                Return
            End If

            ' PX_SELECT is a single register, so it is written with the same phase number
            ' whichever loop is targeted.
            PMBusWriteError = WriteWordRegister(deviceIndex, AcadieR0RegisterList.AcadieR0.PX_SELECT, iPhaseNo)
            If PMBusWriteError <> 0 Then
                Log("Error writing to L1 px_select")
                tssMessage.Text = "Write failure when writing to px_select. Error code: " & PMBusWriteError
                tssMessage.ForeColor = Color.Red
                CleanupVRTT("Write failure when writing to px_select. Aborting Phase Current Calibration.")
                Return
            End If

            Log("Set OPERATION = 0x80 (ON)")
            ' 0x80 turns the loop back on with the new phase selected; both measurement steps
            ' below run in this state.
            pmbWriteByte(targetPMBusAddress, TargetLoopNumber, 1, "&H80")

            Dim szOutput As String = ""
            Dim iErrCheck As UInt64
            Dim szCmd As String
            Dim curMeasuredIout() As Byte
            Dim iTimeout As Integer = 0
            Dim hasTimedOut As Boolean = False

            ' Any exception in the offset step, such as a phase index beyond the register table,
            ' is caught below and ends the run through CleanupVRTT.
            Try
                Dim iPhaseOffsetValue As Single = 0
                Dim iPresValue As Integer = 3
                Dim phaseIoutOffsetRegisters() As stRegisterList
                Dim iPhaseGainValue As Integer = 3
                Dim Expected_Phase_Iout_Offset_Value As Single = 0
                'Check values of phase current.
                If TargetLoopNumber = CONST_LOOP_NO_1 Then
                    ' Loop 1 phases map to PH1..PH8 in order. Loop 2 phases map backwards from
                    ' PH8, so its phase 0 is PH8 and its phase 3 is PH5. Loop 2's table has four
                    ' entries, so a fifth phase raises an index exception.
                    phaseIoutOffsetRegisters = {AcadieR0RegisterList.AcadieR0.PH1_CURRENT_OFFSET, AcadieR0RegisterList.AcadieR0.PH2_CURRENT_OFFSET, AcadieR0RegisterList.AcadieR0.PH3_CURRENT_OFFSET, AcadieR0RegisterList.AcadieR0.PH4_CURRENT_OFFSET, AcadieR0RegisterList.AcadieR0.PH5_CURRENT_OFFSET, AcadieR0RegisterList.AcadieR0.PH6_CURRENT_OFFSET, AcadieR0RegisterList.AcadieR0.PH7_CURRENT_OFFSET, AcadieR0RegisterList.AcadieR0.PH8_CURRENT_OFFSET}
                Else
                    phaseIoutOffsetRegisters = {AcadieR0RegisterList.AcadieR0.PH8_CURRENT_OFFSET, AcadieR0RegisterList.AcadieR0.PH7_CURRENT_OFFSET, AcadieR0RegisterList.AcadieR0.PH6_CURRENT_OFFSET, AcadieR0RegisterList.AcadieR0.PH5_CURRENT_OFFSET}
                End If

                ' What is the target Iout value?
                Log("=-=-=-=-=-=-=-=-=-=-=")
                Log("= Phase Iout Offset =")
                Log("=-=-=-=-=-=-=-=-=-=-=")
                ' A known preset of 3 A is written to the phase offset before measuring, and the
                ' measured average is then compared against it.
                Log("Set Phase Iout Offset Value = " & iPresValue & " A")
                Dim phaseIoutOffsetRegister As stRegisterList = phaseIoutOffsetRegisters(iPhaseNo)
                ' Amps times 4 gives quarter-amp counts, so 3 A becomes 12. Passing it through
                ' Int2Bin at the field's width and back through Bin2Int unsigned yields the raw
                ' value stored in the register.
                Dim phaseIoutOffsetValue As Integer = Bin2Int(Int2Bin(iPresValue * 4, phaseIoutOffsetRegister.Length), False)
                WriteWordRegister(deviceIndex, phaseIoutOffsetRegister, phaseIoutOffsetValue)

                'Average 10 current readings
                For Average As Integer = 0 To 9
                    Log("Read current from READ_IOUT, Run #" & Average + 1)
                    curMeasuredIout = pmbReadWord(targetPMBusAddress, &H8C)
                    iPhaseOffsetValue = LinearDataFormat2Value(curMeasuredIout) + iPhaseOffsetValue

                    If UsbError <> 0 Then
                        tssMessage.Text = "Write failure when reading from READ_IOUT. Error code: " & UsbError
                        Log("Error reading from READ_IOUT")
                        tssMessage.ForeColor = Color.Red

                        CleanupVRTT("Communication with VRTT lost. Aborting Phase Current Calibration.")
                        Return
                    End If
                    ' The two returned bytes are logged as one hex word, second byte first.
                    Dim tempReadIoutReadingHex As String = Bin2Hex(Int2Bin(curMeasuredIout(1), 8) & Int2Bin(curMeasuredIout(0), 8))

                    Log("READ_IOUT = 0x" & tempReadIoutReadingHex & " | Iout: " & LinearDataFormat2Value(tempReadIoutReadingHex) & " A")

                Next

                ' Average of the ten readings, in amps.
                iPhaseOffsetValue = iPhaseOffsetValue / 10

                Log("")
                ' The offset to program is the preset minus the measured average; a 1.5 A average
                ' gives 3 - 1.5 = 1.5 A.
                Expected_Phase_Iout_Offset_Value = iPresValue - iPhaseOffsetValue

                Log("Expected Iout Value: " & iPresValue & " A | Current Iout Value: " & iPhaseOffsetValue & " A")
                Log("Expected Offset: " & Expected_Phase_Iout_Offset_Value & " A")

                'Verify that it is within 0.5 A
                If Math.Abs(Expected_Phase_Iout_Offset_Value) < 0.5 Then 'Belive this if statement to be corrected based on scaling.
                    'Value to be disabled
                    WriteWordRegister(deviceIndex, phaseIoutOffsetRegister, 0)
                Else
                    ' Reached when the error is 0.5 A or more in magnitude; smaller errors clear
                    ' the offset to 0 above. Values outside -8..7.75 A abort the run, so 8.2 A,
                    ' for example, is rejected.
                    If Expected_Phase_Iout_Offset_Value > MAX_PHASE_IOUT_OFFSET Then
                        Dim AbortReason = "Expected Phase Iout Offset Value (" & Expected_Phase_Iout_Offset_Value & " A) is greater than the Maximum Phase Iout Offset Value (" & MAX_PHASE_IOUT_OFFSET & ")"
                        Log(AbortReason)
                        CleanupVRTT(AbortReason)
                        Return
                    ElseIf Expected_Phase_Iout_Offset_Value < MIN_PHASE_IOUT_OFFSET Then
                        Dim AbortReason = "Expected Phase Iout Offset Value (" & Expected_Phase_Iout_Offset_Value & " A) is less than the Minimum Phase Iout Offset Value (" & MIN_PHASE_IOUT_OFFSET & ")"
                        Log(AbortReason)
                        CleanupVRTT(AbortReason)
                        Return
                    End If

                    Log("Expected Phase Iout Offset Value = " & Expected_Phase_Iout_Offset_Value & " A")
                    ' Same four-counts-per-amp encoding as the preset: 1.5 A becomes 6 and -2 A
                    ' becomes -8 before conversion to the field's raw pattern.
                    phaseIoutOffsetValue = Bin2Int(Int2Bin(Expected_Phase_Iout_Offset_Value * 4, phaseIoutOffsetRegister.Length), False)
                    Log("Expected Phase Iout Offset Register Value = " & phaseIoutOffsetValue)
                    WriteWordRegister(deviceIndex, phaseIoutOffsetRegister, phaseIoutOffsetValue)
                End If
            Catch ex As Exception
                CleanupVRTT("Error while calculating phase current slope readings. Aborting Phase Current Calibration.")
                Return
            End Try

            Log("")
            Log("")
            ' Gain step: with the new offset in place, a 30 A static load is applied through VRTT
            ' and the phase gain is nudged until READ_IOUT matches it.
            Try
                Log("=-=-=-=-=-=-=-=-=-=-")
                Log("= Phase Iout Slope =")
                Log("=-=-=-=-=-=-=-=-=-=-")
                'Check values of Iout Slope - readings from VRTT
                Dim lowLoadValueVRTT As Integer = 30 'value of current to VRTT to repeatedly scope as readings from Iout registers.

                ' The load value is sent as text inside the VRTT command string; a nonzero status
                ' from GeneralAccess aborts the run.
                szCmd = "0 Write IccStatic " & lowLoadValueVRTT
                Log("Set Current to " & lowLoadValueVRTT & " A")
                iErrCheck = IntelVRTTControl.GeneralAccess(szCmd, szOutput, &H7F)

                If iErrCheck <> 0 Then
                    CleanupVRTT("Communication with VRTT lost. Aborting Phase Current Calibration.")
                    Return
                End If

                szCmd = "0 Write Load On"
                Log("Turn on load")
                iErrCheck = IntelVRTTControl.GeneralAccess(szCmd, szOutput, &H7F)

                If iErrCheck <> 0 Then
                    CleanupVRTT("Communication with VRTT lost. Aborting Phase Current Calibration.")
                    Return
                End If

                Log("Waiting for load to ramp up...")
                Thread.Sleep(1000) 'schedule a wait to allow a load to ramp up.

                Dim measuredVout As Single = LinearDataFormat2Vout(pmbReadWord(targetPMBusAddress, TargetLoopNumber, &H8B), curVoutRangeIndicator, False)

                ' If Vout under load falls below half its pre-run value, the run aborts; with 1.0
                ' V before the run, anything under 0.5 V counts as collapsed.
                If measuredVout < curVout * 0.5 Then
                    tssMessage.Text = "Vout has collapsed. Check faults and device settings to ensure there are no issues."
                    tssMessage.ForeColor = Color.Red
                    CleanupVRTT("Vout collapsed after applying " & lowLoadValueVRTT & " A to Loop" & TargetLoopNumber & ". Check Overcurrent settings and faults.")
                    Return
                End If
                ' Each pass moves gain by exactly one count and re-averages ten readings. The loop
                ' ends when the error is under 0.25 A, when the next step would leave -32..31, or
                ' after more steps than the gain range spans.
                Dim gainStepCount As Integer = 0
                Do
                    Dim tempVal As Single = 0
                    'Average 10 current readings
                    For Average As Integer = 0 To 9

                        Log("Read current from READ_IOUT, Run #" & Average + 1)
                        ' Same ten-reading average as the offset step, repeated on every pass so
                        ' each gain decision uses readings taken after the last write.
                        curMeasuredIout = pmbReadWord(targetPMBusAddress, &H8C)
                        tempVal = LinearDataFormat2Value(curMeasuredIout) + tempVal

                        If UsbError <> 0 Then
                            tssMessage.Text = "Write failure when reading from READ_IOUT. Error code: " & UsbError
                            Log("Error reading from READ_IOUT")
                            tssMessage.ForeColor = Color.Red

                            CleanupVRTT("Communication with VRTT lost. Aborting Phase Current Calibration.")
                            Return
                        End If

                        Dim tempReadIoutReadingHex As String = Bin2Hex(Int2Bin(curMeasuredIout(1), 8) & Int2Bin(curMeasuredIout(0), 8))

                        Log("READ_IOUT = 0x" & tempReadIoutReadingHex & " | Iout: " & LinearDataFormat2Value(tempReadIoutReadingHex) & " A")
                    Next

                    ' tempVal is the average compared against the 30 A load below.
                    tempVal = tempVal / 10

                    ' What is the target Iout value?
                    Dim phaseIoutRegisters() As stRegisterList

                    If TargetLoopNumber = CONST_LOOP_NO_1 Then
                        ' Gain registers follow the same loop-to-phase mapping as the offset
                        ' table: forward for loop 1, backwards from phase 8 for loop 2.
                        phaseIoutRegisters = {AcadieR0RegisterList.AcadieR0.ISNS_USER_GAIN_PHASE_1, AcadieR0RegisterList.AcadieR0.ISNS_USER_GAIN_PHASE_2, AcadieR0RegisterList.AcadieR0.ISNS_USER_GAIN_PHASE_3, AcadieR0RegisterList.AcadieR0.ISNS_USER_GAIN_PHASE_4, AcadieR0RegisterList.AcadieR0.ISNS_USER_GAIN_PHASE_5, AcadieR0RegisterList.AcadieR0.ISNS_USER_GAIN_PHASE_6, AcadieR0RegisterList.AcadieR0.ISNS_USER_GAIN_PHASE_7, AcadieR0RegisterList.AcadieR0.ISNS_USER_GAIN_PHASE_8}
                    Else
                        phaseIoutRegisters = {AcadieR0RegisterList.AcadieR0.ISNS_USER_GAIN_PHASE_8, AcadieR0RegisterList.AcadieR0.ISNS_USER_GAIN_PHASE_7, AcadieR0RegisterList.AcadieR0.ISNS_USER_GAIN_PHASE_6, AcadieR0RegisterList.AcadieR0.ISNS_USER_GAIN_PHASE_5}
                    End If
                    Dim Iout_Tolerance As Single = 0.25 'determines how close is within tuning.
                    ' A positive adjust means READ_IOUT reads low. An average of 29.6 A gives 0.4
                    ' A, outside the 0.25 A tolerance, so the gain goes up one count; 30.1 A gives
                    ' -0.1 A, and the loop exits.
                    Dim Expected_Slope_Adjust = lowLoadValueVRTT - tempVal
                    'Verify that it is within 
                    Log("Expected Iout Value: " & lowLoadValueVRTT & " A | Current Iout Value: " & tempVal & " A")
                    Log("Iout Tolerance: " & Iout_Tolerance & " A")
                    If Math.Abs(Expected_Slope_Adjust) < Iout_Tolerance Then 'Belive this if statement to be corrected based on scaling.
                        Log("We are within the expected tolerance.")

                        Exit Do
                    End If
                    gainStepCount += 1
                    ' 31 - (-32) + 1 is 64, so a 65th step aborts even if every step stayed in
                    ' range.
                    If gainStepCount > MAX_PHASE_IOUT_GAIN - MIN_PHASE_IOUT_GAIN + 1 Then
                        CleanupVRTT("Phase Iout gain did not settle within tolerance. Aborting Phase Current Calibration.")
                        Return
                    End If
                    Dim phaseIoutGainRegister As stRegisterList = phaseIoutRegisters(iPhaseNo)
                    Log("Read Isense Gain registers")
                    ' The gain is re-read from the device on every pass, so each step starts from
                    ' what the register actually holds.
                    ReadRegister(deviceIndex, phaseIoutRegisters(iPhaseNo))
                    Dim phaseIoutGainValue_Decimal_Unsigned As Integer = GetWordRegisterValue(deviceIndex, phaseIoutGainRegister)
                    ' The raw field value is reinterpreted as signed at the field's width; in a
                    ' six-bit field, 63 reads as -1.
                    Dim phaseIoutGainValue_Decimal_Signed As Integer = Bin2Int(Int2Bin(phaseIoutGainValue_Decimal_Unsigned, phaseIoutGainRegister.Length), True)
                    Log("Current Slope Register Value: " & phaseIoutGainValue_Decimal_Unsigned & " | Converted Slope Value: " & phaseIoutGainValue_Decimal_Signed)

                    ' Errors of zero or below take the decrease branch.
                    If Expected_Slope_Adjust > 0 Then
                        'Read a bit and if less then increase gain by one to try to lower delta.
                        Dim NewPhaseGainRegVal As Integer = Bin2Int(Int2Bin(phaseIoutGainValue_Decimal_Signed + 1, phaseIoutGainRegister.Length), False)
                        Dim phaseIoutGainVal As Integer = phaseIoutGainValue_Decimal_Signed + 1
                        Log("We are below the expected Iout. Increase slope gain by 1.")

                        'Verification block on the actual register value.
                        If phaseIoutGainVal > MAX_PHASE_IOUT_GAIN Then
                            CleanupVRTT("New Slope Value (" & phaseIoutGainVal & ") is greater than Maximum Gain Value (" & MAX_PHASE_IOUT_GAIN & ")")
                            Return
                        ElseIf phaseIoutGainVal < MIN_PHASE_IOUT_GAIN Then
                            CleanupVRTT("New Slope Value (" & phaseIoutGainVal & ") is less than Minimum Gain Value (" & MIN_PHASE_IOUT_GAIN & ")")
                            Return
                        End If
                        Log("New Slope Register Value: " & NewPhaseGainRegVal & " | Converted Slope Value: " & phaseIoutGainVal)
                        WriteWordRegister(deviceIndex, phaseIoutGainRegister, NewPhaseGainRegVal)
                    Else
                        ' Mirror of the increase branch, with the gain lowered by one count.
                        Dim NewPhaseGainRegVal As Integer = Bin2Int(Int2Bin(phaseIoutGainValue_Decimal_Signed - 1, phaseIoutGainRegister.Length), False)
                        Dim phaseIoutGainVal As Integer = phaseIoutGainValue_Decimal_Signed - 1
                        Log("We are above the expected Iout. Decrease slope gain by 1.")
                        'Verification block.
                        If phaseIoutGainVal > MAX_PHASE_IOUT_GAIN Then
                            CleanupVRTT("New Slope Value (" & phaseIoutGainVal & ") is greater than Maximum Gain Value (" & MAX_PHASE_IOUT_GAIN & ")")
                            Return
                        ElseIf phaseIoutGainVal < MIN_PHASE_IOUT_GAIN Then
                            CleanupVRTT("New Slope Value (" & phaseIoutGainVal & ") is less than Minimum Gain Value (" & MIN_PHASE_IOUT_GAIN & ")")
                            Return
                        End If

                        Log("New Slope Register Value: " & NewPhaseGainRegVal & " | Converted Slope Value: " & phaseIoutGainVal)
                        WriteWordRegister(deviceIndex, phaseIoutGainRegister, NewPhaseGainRegVal)

                    End If
                Loop

                'Disable Load
                Log("Disable load")

                ' The load goes off after each phase, so the next phase's offset step is measured
                ' without the VRTT load.
                szCmd = "0 Write Load Off"
                iErrCheck = IntelVRTTControl.GeneralAccess(szCmd, szOutput, &H7F)

                If iErrCheck <> 0 Then
                    CleanupVRTT("Communication with VRTT lost. Aborting Phase Current Calibration.")
                    Return
                End If

                Log("Waiting for load to ramp down...")
                Thread.Sleep(1000) 'schedule a wait to allow a load to ramp down.
                ' Logs the zero-based phase index, while the start of the pass logs it plus one.
                Log("Phase " & iPhaseNo & " tuning complete.")
                Log("")
                Log("")


            Catch ex As Exception
                CleanupVRTT("Error while calculating phase current slope readings. Aborting Phase Current Calibration.")
                Return
            End Try

        Next

        ' Normal end: output off, phase gating off, debug lock back on, and OPERATION and
        ' ON_OFF_CONFIG restored. CleanupVRTT then turns the load off, repeats these writes,
        ' restores read-iout-scale for loop 1 and logs the success message.
        Log("Disable Vout")
        pmbWriteByte(targetPMBusAddress, TargetLoopNumber, 1, "&H00")    'Address and Page refer to the DraleTia 4.0 User's guide issued as of 3/13/2014
        'Disable Phase Gating
        Log("Disable phase gating")
        WriteWordRegister(deviceIndex, AcadieR0RegisterList.AcadieR0.PHASE_GATE, 0)

        'Enable IR Debug Lock
        Log("Enabling IR Debug Lock")
        WriteWordRegister(deviceIndex, AcadieR0RegisterList.AcadieR0.IR_DEBUG_LOCK, 1)

        Log("Set OPERATION back to original value")
        pmbWriteByte(targetPMBusAddress, TargetLoopNumber, 1, origOPERATION)
        Log("Set ON_OFF_CONFIG back to original value")
        pmbWriteByte(targetPMBusAddress, TargetLoopNumber, 2, origON_OFF_CONFIG)
        CleanupVRTT("Phase Iout calibration completed successfully.")
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Function CalculateBestFitSlope(ByVal Xdata() As Integer, ByVal Ydata() As Single) As Single

        Dim numPts As Integer = Xdata.Length

        Dim sumPos_X As Integer = 0
        Dim sumPos_Y As Integer = 0

        Dim sumPos_XY As Integer = 0
        Dim sumPos_XX As Integer = 0

        Dim avg_X As Single = 0
        Dim avg_Y As Single = 0
        Dim retVal As Single = 0

        For j As Integer = 0 To numPts - 1
            sumPos_X = sumPos_X + Xdata(j)
            sumPos_Y = sumPos_Y + Ydata(j)
            sumPos_XX = sumPos_XX + Xdata(j) ^ 2
            sumPos_XY = sumPos_XY + (Xdata(j) * Ydata(j))
        Next

        avg_X = sumPos_X / numPts
        avg_Y = sumPos_Y / numPts

        retVal = (sumPos_XY - (sumPos_X * avg_Y)) / (sumPos_XX - (sumPos_X * avg_X))

        Return retVal
    End Function

    ''' <summary>
    ''' Shared abort and finish path. It sends load-off to VRTT first, then clears phase gating,
    ''' re-enables the debug lock and restores OPERATION, ON_OFF_CONFIG and, for loop 1,
    ''' read-iout-scale from the saved fields. The message is logged only if load-off succeeded;
    ''' otherwise a communication-failure line is logged in its place. The device writes run either
    ''' way, and closing the log last lets that line reach the file.
    ''' </summary>
    Public Sub CleanupVRTT(ByVal message As String)
        'Disable Load
        Dim szCmd As String = ""
        Dim szOutput As String = ""
        Dim iErrCheck As String = ""
        szCmd = "0 Write Load Off"
        iErrCheck = IntelVRTTControl.GeneralAccess(szCmd, szOutput, &H7F)
        If iErrCheck <> 0 Then
            Log("Unable to shut off load, VRTT communication failure.")
        Else
            Log(message)
        End If

        'Disable Phase Gating
        WriteWordRegister(deviceIndex, AcadieR0RegisterList.AcadieR0.PHASE_GATE, 0)
        'Enable IR Debug Lock
        WriteWordRegister(deviceIndex, AcadieR0RegisterList.AcadieR0.IR_DEBUG_LOCK, 1)

        'Restore OPERATION
        pmbWriteByte(targetPMBusAddress, TargetLoopNumber, 1, origOPERATION)    'Address and Page refer to the DraleTia 4.0 User's guide issued as of 3/13/2014
        'Restore ON_OFF_CONFIG
        pmbWriteByte(targetPMBusAddress, TargetLoopNumber, 2, origON_OFF_CONFIG)    'Address and Page refer to the DraleTia 4.0 User's guide issued as of 3/13/2014

        If TargetLoopNumber = CONST_LOOP_NO_1 Then
            WriteWordRegister(deviceIndex, AcadieR0RegisterList.AcadieR0.LOOP_1_READ_IOUT_SCALE, origRead_Iout_Scale)
        End If

        Me.Cursor = Cursors.Arrow
        If oWrite IsNot Nothing Then
            oWrite.Close()
            oWrite = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Appends every line to the on-screen output, and to the log file only while a run holds the
    ''' writer open.
    ''' </summary>
    Private Sub Log(ByVal TextToLog As String)
        txtCalibratePhaseCurrentsOutput.AppendText(TextToLog & Environment.NewLine)
        If oWrite IsNot Nothing Then
            oWrite.WriteLine(TextToLog & Environment.NewLine)
        End If

    End Sub

    ''' <summary>
    ''' Clears only the text box; the file is emptied by being recreated at the start of each run.
    ''' </summary>
    Private Sub ClearLog()
        txtCalibratePhaseCurrentsOutput.Text = ""
    End Sub

    ''' <summary>
    ''' Acts only when manual mode is not already checked, so repeated clicks leave the view as it
    ''' is.
    ''' </summary>
    Private Sub mnuManualCalibrationMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuManualCalibrationMode.Click
        If mnuManualCalibrationMode.Checked = False Then
            mnuManualCalibrationMode.Checked = True
            mnuAutomaticCalibrationMode.Checked = False
            SwitchViewManualMode()
        End If
    End Sub

    ''' <summary>
    ''' On first use, builds eight phase rows: phases 0..3 in a left column and 4..7 in a column 200
    ''' px to the right. Each row holds a gain box, an offset box one control height lower, labels
    ''' 50 px to their left, and W and R buttons beside the gain box. Later calls only re-show
    ''' controls and hide the automatic-mode output.
    ''' </summary>
    Private Sub SwitchViewManualMode()
        Dim STARTING_LOC_X As Integer = 61
        Dim STARTING_LOC_Y As Integer = 85
        Dim PHASE_VERTICAL_GAP As Integer = 35
        Dim GAIN_OFFSET_HORIZONTAL_GAP As Integer = 50
        Dim NUM_PHASES_PER_LOOP As Integer = 3
        If manualControlsAlreadyLoaded = False Then
            For phaseIndex As Integer = 0 To 7
                'Gain
                Dim nudPhaseGain As New NumericUpDown
                nudPhaseGain.Size = New Size(57, 20)
                nudPhaseGain.RightToLeft = Windows.Forms.RightToLeft.Yes
                nudPhaseGain.TextAlign = HorizontalAlignment.Right
                ' The row pitch is twice the control height plus 35. Phase 5 lands in column 5 \ 4
                ' = 1 and row 5 Mod 4 = 1, at x = 61 + 200 = 261.
                nudPhaseGain.Location = New Point(STARTING_LOC_X + (phaseIndex \ 4 * 200), STARTING_LOC_Y + (((nudPhaseGain.Height * 2) + PHASE_VERTICAL_GAP) * (phaseIndex Mod 4)))
                nudPhaseGain.Name = "nudPhaseGain" & phaseIndex
                nudPhaseGain.Visible = True
                lstListOfPhaseGainNuds.Add(nudPhaseGain)
                Me.Controls.Add(nudPhaseGain)

                Dim lblPhaseGain As New Label
                lblPhaseGain.AutoSize = True
                lblPhaseGain.Text = "Ø" & phaseIndex + 1 & " Gain"
                lblPhaseGain.Location = New Point(nudPhaseGain.Location.X - GAIN_OFFSET_HORIZONTAL_GAP, nudPhaseGain.Location.Y)
                Me.Controls.Add(lblPhaseGain)

                'Offset
                Dim nudPhaseOffset As New NumericUpDown
                nudPhaseOffset.Size = New Size(57, 20)
                nudPhaseOffset.RightToLeft = Windows.Forms.RightToLeft.Yes
                nudPhaseOffset.TextAlign = HorizontalAlignment.Right
                nudPhaseOffset.Location = New Point(STARTING_LOC_X + (phaseIndex \ 4 * 200), STARTING_LOC_Y + (nudPhaseGain.Height + (((nudPhaseOffset.Height * 2) + PHASE_VERTICAL_GAP) * (phaseIndex Mod 4))))
                nudPhaseOffset.Name = "nudPhaseGain" & phaseIndex
                nudPhaseOffset.Visible = True
                Me.Controls.Add(nudPhaseOffset)

                Dim lblPhaseOffset As New Label
                lblPhaseOffset.AutoSize = True
                lblPhaseOffset.Text = "Ø" & phaseIndex + 1 & " Offset"
                lblPhaseOffset.Location = New Point(nudPhaseGain.Location.X - GAIN_OFFSET_HORIZONTAL_GAP, nudPhaseOffset.Location.Y)
                Me.Controls.Add(lblPhaseOffset)

                'Horizontal and vertical gap between read/write button set to main window
                Dim btnWriteReadGapHorizontal As Integer = 10
                Dim btnWriteReadGapVertical As Integer = 10
                Dim btnWrite As New Button()
                btnWrite.Text = "W"
                btnWrite.Location = New Point(nudPhaseGain.Location.X + nudPhaseGain.Size.Width + btnWriteReadGapHorizontal, nudPhaseGain.Location.Y + btnWriteReadGapVertical)
                btnWrite.Size = New Point(25, 25)
                ' The phase index stored in Tag is what the button handlers read through sender.
                btnWrite.Tag = phaseIndex
                Me.Controls.Add(btnWrite)
                AddHandler btnWrite.Click, AddressOf WriteButton_Click


                'Gap between write button and read button
                Dim btnReadGap As Integer = 7

                Dim btnRead As New Button()
                btnRead.Text = "R"
                btnRead.Location = New Point(btnWrite.Location.X + btnWrite.Width + btnReadGap, nudPhaseGain.Location.Y + btnWriteReadGapVertical)
                btnRead.Size = New Point(25, 25)
                btnRead.Tag = phaseIndex
                Me.Controls.Add(btnRead)
                AddHandler btnRead.Click, AddressOf ReadButton_Click

            Next
            manualControlsAlreadyLoaded = True
            btnCalibratePhaseCurrent.Visible = False
            txtCalibratePhaseCurrentsOutput.Visible = False
        Else
            ' Re-showing every control also brings back the automatic-mode ones, and the two
            ' output controls are hidden again just after.
            For Each ctrl As Control In Me.Controls
                ctrl.Visible = True
            Next

            btnCalibratePhaseCurrent.Visible = False
            txtCalibratePhaseCurrentsOutput.Visible = False
        End If
    End Sub

    Private Sub mnuAutomaticCalibrationMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAutomaticCalibrationMode.Click
        If mnuAutomaticCalibrationMode.Checked = False Then
            mnuAutomaticCalibrationMode.Checked = True
            mnuManualCalibrationMode.Checked = False
            SwitchViewAutomaticMode()

        End If
    End Sub

    ''' <summary>
    ''' Hides every control, including any manual rows, then shows only the automatic-mode controls;
    ''' the hidden manual controls stay on the form for reuse.
    ''' </summary>
    Private Sub SwitchViewAutomaticMode()
        For Each ctrl As Control In Me.Controls
            ctrl.Visible = False
        Next

        btnCalibratePhaseCurrent.Visible = True
        mnuAcadiaPhaseCurrentCalibration.Visible = True
        tssAcadiaPhaseCurrentCalibration.Visible = True
        tssMessage.Visible = True
        txtCalibratePhaseCurrentsOutput.Visible = True
        btnOpenLogFile.Visible = True
        btnOpenVTTFile.Visible = True
        btnDisableOutputCurrent.Visible = True
    End Sub


    ''' <summary>
    ''' Opens the calibration log with its associated program, provided a run has created it.
    ''' </summary>
    Private Sub btnOpenLogFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenLogFile.Click
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\GardeTo_PhaseCurrentCalibration.log") Then
            System.Diagnostics.Process.Start(System.Windows.Forms.Application.StartupPath & "\GardeTo_PhaseCurrentCalibration.log")
        Else
            MsgBox("This file does not exist. Please run Auto Tune first.")
        End If
    End Sub

    ''' <summary>
    ''' Opens the general log that the VRTT connection error message points to.
    ''' </summary>
    Private Sub btnOpenVTTFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenVTTFile.Click
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\GardeTo.log") Then
            System.Diagnostics.Process.Start(System.Windows.Forms.Application.StartupPath & "\GardeTo.log")
        Else
            MsgBox("This file does not exist. Please run Auto Tune first.")
        End If
    End Sub

    ''' <summary>
    ''' Sets the loop pair unconditionally; only the check marks depend on the current menu state.
    ''' </summary>
    Private Sub mnuTuneTargetLoop1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTuneTargetLoop1.Click
        TargetLoopNumber = 0
        OtherLoopNumber = 1
        If mnuTuneTargetLoop1.Checked = False Then
            mnuTuneTargetLoop1.Checked = True
            mnuTuneTargetLoop2.Checked = False
        End If
    End Sub

    Private Sub mnuTuneTargetLoop2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTuneTargetLoop2.Click
        TargetLoopNumber = 1
        OtherLoopNumber = 0
        If mnuTuneTargetLoop2.Checked = False Then
            mnuTuneTargetLoop1.Checked = False
            mnuTuneTargetLoop2.Checked = True

        End If
    End Sub

    ''' <summary>
    ''' Sends the load-off command to VRTT on demand, independent of any run; on success it logs the
    ''' status returned by GeneralAccess.
    ''' </summary>
    Private Sub btnDisableOutputCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisableOutputCurrent.Click
        Dim szCmd As String = ""
        Dim szOutput As String = ""
        Dim iErrCheck As String = ""
        Log("Disable load")
        szCmd = "0 Write Load Off"
        iErrCheck = IntelVRTTControl.GeneralAccess(szCmd, szOutput, &H7F)
        If iErrCheck <> 0 Then
            Log("Unable to shut off load, VRTT communication failure.")
            tssMessage.Text = "Unable to shut off load, VRTT communication failure."
            tssMessage.ForeColor = Color.Red
        Else
            Log(iErrCheck)
        End If
    End Sub
End Class
