Imports System.IO
''' <summary>
''' A countdown logger form. Each one-second tick decrements the H:M:S duration and writes a CSV row
''' every nudLogInterval ticks.
''' </summary>
Public Class MeldaraDataLogger
    Dim DataLoggingGo As Boolean = False   'logging enabled
    Dim oLogger As StreamWriter            'file for logging data
    Dim LogCounter As Integer              'counter to keep track of when to write data into log file
    ''' <summary>
    ''' Set True when the selected device reports two loops. It adds the L2 columns to both the
    ''' header and the rows.
    ''' </summary>
    Dim loop2On As Boolean = False
    Dim LastLogDirectory As String = ""    'folder of the last log file

    Private Sub btnDataLog_Click(sender As Object, e As EventArgs) Handles btnDataLog.Click
        Dim oDlgLog As New SaveFileDialog      'dialog to ask user what file to write data to
        Dim FilenameIndex As Integer
        Dim phaseNumberL1 As Integer  'total number of phases
        Dim phaseNumberL2 As Integer  'total number of phases
        Dim index As Integer

        phaseNumberL1 = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        phaseNumberL2 = 0
        loop2On = False
        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
            loop2On = True
            phaseNumberL2 = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
        End If
        ' The button's back color is the start/stop state. YellowGreen means idle, so changing
        ' that color anywhere changes which branch runs.
        If btnDataLog.BackColor = Color.YellowGreen Then
            With oDlgLog
                .DefaultExt = "csv"
                .Filter = "csv files (*.csv)|*.csv|All files (*.*)|*.*"
                .FilterIndex = 1
                .OverwritePrompt = True
                .Title = "Save File"
                .InitialDirectory = LastLogDirectory
            End With

            If oDlgLog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The first row is written nudLogInterval ticks after Start. With an interval of
                ' 5, rows are written on ticks 5, 10, 15 and so on.
                LogCounter = 0     'use it to make sure data is log every logInterval
                oLogger = New StreamWriter(oDlgLog.FileName)


                ''''create the first line with the parameters name
                Dim firstLine As String
                ' The header column order must match the datapoint order in WriteDataLogger: fail
                ' codes, L1 Vout/Iout, L1 phases, then L2 Vout/Iout/phases only when L2 has
                ' phases, and Temp1 last.
                If loop2On = True Then
                    firstLine = "L1 Fail Code,L2 Fail Code,L1 Vout (V),L1 Iout (A),"
                Else
                    firstLine = "L1 Fail Code,L1 Vout (V),L1 Iout (A),"
                End If

                ' Header labels are 1-based. WriteDataLogger writes the same count using 0-based
                ' indexes 0 to phaseNumberL1 - 1.
                For index = 1 To phaseNumberL1
                    firstLine = firstLine + "L1 Iph(" & index.ToString & "),"
                Next
                If loop2On = True Then
                    If phaseNumberL2 > 0 Then
                        firstLine = firstLine + "L2 Vout (V),L2 Iout (A),"
                        For index = 1 To phaseNumberL2
                            firstLine = firstLine + "L2 Iph(" & index.ToString & "),"
                        Next
                    End If
                End If

                firstLine = firstLine + "Temp1 (C)"
                oLogger.WriteLine(firstLine)
                'try to set the default data file path to the same as the last log file path --> to help to keep all log files closed
                FilenameIndex = 1
                For index = 1 To oDlgLog.FileName.Length
                    If Mid(oDlgLog.FileName, index, 1) = "\" Then FilenameIndex = index
                Next
                LastLogDirectory = Mid(oDlgLog.FileName, 1, FilenameIndex - 1)

                oDlgLog.Dispose()
                oDlgLog = Nothing

                btnDataLog.BackColor = Color.DarkOrange
                btnDataLog.Text = "Stop"
                ' TimerLogger ticks every 1000 ms, so one tick is one second of countdown and one
                ' step of LogCounter.
                TimerLogger.Start()
                DataLoggingGo = True
            End If
        Else
            btnDataLog.BackColor = Color.YellowGreen
            btnDataLog.Text = "Start"
            TimerLogger.Stop()
            DataLoggingGo = False
            oLogger.Close()
        End If
    End Sub

    Private Sub TimerLogger_Tick(sender As Object, e As EventArgs) Handles TimerLogger.Tick
        ' The timer is stopped at the start of every tick and restarted only on the branches where
        ' time remains. On the time-up branch it stays stopped, so logging ends there.
        TimerLogger.Stop()
        If DataLoggingGo = True Then
            LogCounter += 1

            ' nudLogInterval is limited to 3 to 999 in the designer, so rows are written every 3
            ' to 999 seconds.
            If LogCounter >= CInt(nudLogInterval.Value) Then
                LogCounter = 0
                UpdateDataLogger()
            End If
        End If
        ' Counts down through the H:M:S controls, borrowing like a clock: 1:00:00 becomes 0:59:59
        ' on the next tick. The rows are written before the decrement. A duration of 0:00:10 takes
        ' ten decrement ticks plus one more tick at 0:00:00 that closes the file.
        If nudDataLogS.Value = 0 Then
            If nudDataLogM.Value = 0 Then
                If nudDataLogH.Value = 0 Then
                    'time up
                    btnDataLog.BackColor = Color.YellowGreen
                    btnDataLog.Text = "Start"
                    DataLoggingGo = False
                    oLogger.Close()
                Else
                    'count down the H
                    SetValue(nudDataLogH, nudDataLogH.Value - 1)
                    SetValue(nudDataLogM, 59)
                    SetValue(nudDataLogS, 59)
                    TimerLogger.Start()
                End If
            Else
                SetValue(nudDataLogM, nudDataLogM.Value - 1)
                SetValue(nudDataLogS, 59)
                TimerLogger.Start()
            End If
        Else
            'continually count
            SetValue(nudDataLogS, nudDataLogS.Value - 1)
            TimerLogger.Start()
        End If
    End Sub

    Private Sub UpdateDataLogger()

        ' A read is made only when i2cOK equals 2. Otherwise the tick writes no row and leaves the
        ' status text unchanged.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            ' A row is written only when the read returns 0. The file has no timestamp column, so
            ' a failed read simply leaves a missing interval.
            Select Case i2cReadAllRegister()
                Case 0
                    WriteDataLogger()
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                Case -1
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Case Else
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
            End Select
            tssMessage.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Builds one CSV row in the same column order as the header written in btnDataLog_Click. The
    ''' Vout/Iout values come from Device, so they reflect the last i2cReadAllRegister call.
    ''' </summary>
    Private Sub WriteDataLogger()
        Dim sFailCodeLoop1 As String 'Fail code number
        Dim sFailCodeLoop2 As String 'Fail code number
        Dim sVoutLoop1 As String 'Voltage out V
        Dim sVoutLoop2 As String 'Voltage out V
        Dim sIoutLoop1 As String 'Current out A
        Dim sIoutLoop2 As String 'Current out A
        Dim sTempLoop1 As String 'controller temperature
        Dim datapoint As String
        Dim phaseCurrent(1, 7) As String  'for phase current
        Dim phaseNumberL1 As Integer  'total number of phases
        Dim phaseNumberL2 As Integer  'total number of phases
        Dim index As Integer

        phaseNumberL1 = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        phaseNumberL2 = 0
        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
            loop2On = True
            phaseNumberL2 = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
        End If
        Select Case Device(SelectedDeviceIndex).Family
            Case "Meldara"
                ' The fail code is written as "0x" plus unpadded uppercase hex. For example, 26
                ' becomes "0x1A".
                sFailCodeLoop1 = "0x" & Hex(GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_CLEAR_STICKY_CODES))
                ' Cells carry unit suffixes, so the values are text in the CSV. For example, 45.6
                ' becomes "46C", a Vout of 1.2 becomes "1.200V", and an Iout of 12.345 becomes
                ' "12.35A" (rounded, or "12.34A" if the Single is just under).
                sTempLoop1 = Format(Device(SelectedDeviceIndex).LoopNumber(0).Temperature(4), "##0") & "C"
                sVoutLoop1 = Format(Device(SelectedDeviceIndex).LoopNumber(0).Vout, "0.000") & "V" 'Output voltage corrected with Vref
                sIoutLoop1 = Format(Device(SelectedDeviceIndex).LoopNumber(0).Iout, "##0.00") & "A" 'Output DC current A
                If loop2On Then
                    'L2 values
                    sFailCodeLoop2 = "0x" & Hex(GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_CLEAR_STICKY_CODES))
                    sVoutLoop2 = Format(Device(SelectedDeviceIndex).LoopNumber(1).Vout, "0.000") & "V" 'Output voltage corrected with Vref
                    sIoutLoop2 = Format(Device(SelectedDeviceIndex).LoopNumber(1).Iout, "##0.00") & "A" 'Output DC current A
                End If
                ' Row 0 holds the L1 phase cells and row 1 the L2 phase cells, with up to eight
                ' phases each.
                phaseCurrent = CalculateMeldaraPhaseCurrent()

            Case "MeldaraB"
                sFailCodeLoop1 = "0x" & Hex(GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_CLEAR_STICKY_CODES))
                sTempLoop1 = Format(Device(SelectedDeviceIndex).LoopNumber(0).Temperature(4), "##0") & "C"
                sVoutLoop1 = Format(Device(SelectedDeviceIndex).LoopNumber(0).Vout, "0.000") & "V" 'Output voltage corrected with Vref
                sIoutLoop1 = Format(Device(SelectedDeviceIndex).LoopNumber(0).Iout, "##0.00") & "A" 'Output DC current A
                If loop2On Then
                    'L2 values
                    sFailCodeLoop2 = "0x" & Hex(GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_CLEAR_STICKY_CODES))
                    sVoutLoop2 = Format(Device(SelectedDeviceIndex).LoopNumber(1).Vout, "0.000") & "V" 'Output voltage corrected with Vref
                    sIoutLoop2 = Format(Device(SelectedDeviceIndex).LoopNumber(1).Iout, "##0.00") & "A" 'Output DC current A
                End If
                phaseCurrent = CalculateMeldaraBPhaseCurrent()

        End Select

        If loop2On Then
            datapoint = sFailCodeLoop1 + "," + sFailCodeLoop2 + "," + sVoutLoop1 + "," + sIoutLoop1 + ","
        Else
            datapoint = sFailCodeLoop1 + "," + sVoutLoop1 + "," + sIoutLoop1 + ","
        End If
        For index = 0 To phaseNumberL1 - 1
            datapoint = datapoint + phaseCurrent(0, index) + ","
        Next
        If loop2On = True Then
            If phaseNumberL2 > 0 Then
                datapoint = datapoint + sVoutLoop2 + "," + sIoutLoop2 + ","
                For index = 0 To phaseNumberL2 - 1
                    datapoint = datapoint + phaseCurrent(1, index) + ","
                Next
            End If
        End If

        datapoint = datapoint + sTempLoop1
        oLogger.WriteLine(datapoint)
    End Sub
    ''' <summary>
    ''' Splits the loop's DC Iout across the active phases in proportion to each phase reading. For
    ''' example, Iout 30 A with readings 2, 1, 1 gives a sum of 4, so the cells are 15.00 A, 7.50 A
    ''' and 7.50 A.
    ''' </summary>
    Private Function CalculateMeldaraPhaseCurrent() As String(,)
        'Purpose:   To calculate phase currents for each phase
        Dim index As Integer
        Dim deltaTier As Single
        Dim iphase(7) As Single
        Dim PhaseActiveL1 As Single 'number of phases active in L1
        Dim PhaseActiveL2 As Single 'number of phases active in L2
        Dim phaseNumberL1 As Integer  'total number of phases
        Dim phaseNumberL2 As Integer  'total number of phases
        Dim phaseCurrentsL1 As Single 'for total phase current
        Dim phaseCurrentsL2 As Single 'for total phase current
        Dim numberOfActivePhasesL1 As Integer 'number of phases active in L1
        Dim numberOfActivePhasesL2 As Integer 'number of phases active in L2
        Dim DCCurrentL1 As Single
        Dim DCCurrentL2 As Single
        Dim phaseCurrent(1, 7) As String  'for phase current

        phaseCurrentsL1 = 0
        phaseCurrentsL2 = 0
        phaseNumberL1 = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        phaseNumberL2 = 0
        DCCurrentL1 = Device(SelectedDeviceIndex).LoopNumber(0).Iout
        DCCurrentL2 = 0
        ' The register holds the active phase count minus one, so 0 means one active phase.
        numberOfActivePhasesL1 = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.L1_P_ACTIVE_TARGET) + 1   'active phase + 1 = number of phase
        ' The L2 register is read for every device, but its value is used only when loop2On is
        ' True.
        numberOfActivePhasesL2 = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.L2_P_ACTIVE_TARGET) + 1   'active phase + 1 = number of phase
        If loop2On = True Then
            phaseNumberL2 = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
            DCCurrentL2 = Device(SelectedDeviceIndex).LoopNumber(1).Iout
        End If

        'Calculate the current balance
        For index = 0 To numberOfActivePhasesL1 - 1
            phaseCurrentsL1 = phaseCurrentsL1 + Device(SelectedDeviceIndex).PhaseCurrent(index)
        Next index
        ' When every active reading is 0, the divisor becomes 1, so each phase shows "0.00 A"
        ' instead of a division by zero.
        If phaseCurrentsL1 = 0 Then phaseCurrentsL1 = 1  'to make sure it is not dividing by zero
        'Calculate current per phase
        For index = 0 To numberOfActivePhasesL1 - 1
            phaseCurrent(0, index) = Format(DCCurrentL1 * Device(SelectedDeviceIndex).PhaseCurrent(index) / phaseCurrentsL1, "#0.00") & " A"
        Next index
        ' Configured phases beyond the active count get empty cells, so the row still has one
        ' column per header column. The loop runs zero times when all phases are active.
        For index = numberOfActivePhasesL1 To phaseNumberL1 - 1
            phaseCurrent(0, index) = ""
        Next

        'calculate L2 iphase
        If loop2On = True Then
            'Calculate the current balance
            For index = 0 To numberOfActivePhasesL2 - 1
                ' Loop 2 reads PhaseCurrent from the top down, so L2 phase 1 is slot 7, phase 2 is
                ' slot 6, and so on. The two loops share the 8-slot array from opposite ends.
                phaseCurrentsL2 = phaseCurrentsL2 + Device(SelectedDeviceIndex).PhaseCurrent(7 - index)
            Next index
            If phaseCurrentsL2 = 0 Then phaseCurrentsL2 = 1  'to make sure it is not dividing by zero
            'Calculate current per phase
            For index = 0 To numberOfActivePhasesL2 - 1
                phaseCurrent(1, index) = Format(DCCurrentL2 * Device(SelectedDeviceIndex).PhaseCurrent(7 - index) / phaseCurrentsL2, "#0.00") & " A"
            Next index
            For index = numberOfActivePhasesL2 To phaseNumberL2 - 1
                phaseCurrent(1, index) = ""
            Next
        End If

        Return phaseCurrent
    End Function

    ''' <summary>
    ''' This is the same calculation as CalculateMeldaraPhaseCurrent, but with the MeldaraB register
    ''' list. The two must be kept in step.
    ''' </summary>
    Private Function CalculateMeldaraBPhaseCurrent() As String(,)
        'Purpose:   To calculate phase currents for each phase
        Dim index As Integer
        Dim deltaTier As Single
        Dim iphase(7) As Single
        Dim PhaseActiveL1 As Single 'number of phases active in L1
        Dim PhaseActiveL2 As Single 'number of phases active in L2
        Dim phaseNumberL1 As Integer  'total number of phases
        Dim phaseNumberL2 As Integer  'total number of phases
        Dim phaseCurrentsL1 As Single 'for total phase current
        Dim phaseCurrentsL2 As Single 'for total phase current
        Dim numberOfActivePhasesL1 As Integer 'number of phases active in L1
        Dim numberOfActivePhasesL2 As Integer 'number of phases active in L2
        Dim DCCurrentL1 As Single
        Dim DCCurrentL2 As Single
        Dim phaseCurrent(1, 7) As String  'for phase current

        phaseCurrentsL1 = 0
        phaseCurrentsL2 = 0
        phaseNumberL1 = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        phaseNumberL2 = 0
        DCCurrentL1 = Device(SelectedDeviceIndex).LoopNumber(0).Iout
        DCCurrentL2 = 0
        numberOfActivePhasesL1 = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.L1_P_ACTIVE_TARGET) + 1   'active phase + 1 = number of phase
        numberOfActivePhasesL2 = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.L2_P_ACTIVE_TARGET) + 1   'active phase + 1 = number of phase
        If loop2On = True Then
            phaseNumberL2 = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
            DCCurrentL2 = Device(SelectedDeviceIndex).LoopNumber(1).Iout
        End If

        'Calculate the current balance
        For index = 0 To numberOfActivePhasesL1 - 1
            phaseCurrentsL1 = phaseCurrentsL1 + Device(SelectedDeviceIndex).PhaseCurrent(index)
        Next index
        If phaseCurrentsL1 = 0 Then phaseCurrentsL1 = 1  'to make sure it is not dividing by zero
        'Calculate current per phase
        For index = 0 To numberOfActivePhasesL1 - 1
            phaseCurrent(0, index) = Format(DCCurrentL1 * Device(SelectedDeviceIndex).PhaseCurrent(index) / phaseCurrentsL1, "#0.00") & " A"
        Next index
        For index = numberOfActivePhasesL1 To phaseNumberL1 - 1
            phaseCurrent(0, index) = ""
        Next

        'calculate L2 iphase
        If loop2On = True Then
            'Calculate the current balance
            For index = 0 To numberOfActivePhasesL2 - 1
                phaseCurrentsL2 = phaseCurrentsL2 + Device(SelectedDeviceIndex).PhaseCurrent(7 - index)
            Next index
            If phaseCurrentsL2 = 0 Then phaseCurrentsL2 = 1  'to make sure it is not dividing by zero
            'Calculate current per phase
            For index = 0 To numberOfActivePhasesL2 - 1
                phaseCurrent(1, index) = Format(DCCurrentL2 * Device(SelectedDeviceIndex).PhaseCurrent(7 - index) / phaseCurrentsL2, "#0.00") & " A"
            Next index
            For index = numberOfActivePhasesL2 To phaseNumberL2 - 1
                phaseCurrent(1, index) = ""
            Next
        End If

        Return phaseCurrent
    End Function
End Class
