''' <summary>
''' Logs one loop's fail code, voltage, output current, per-phase current and temperature to a CSV
''' file on a timer. Logging runs until the user presses Stop or the hours/minutes/seconds countdown
''' reaches zero.
''' </summary>
Public Class KatahdinDataLogger
    ''' <summary>
    ''' Set only after the file is open, and cleared on Stop or when the countdown ends. Ticks count
    ''' toward a row only while it is True.
    ''' </summary>
    Dim DataLoggingGo As Boolean = False
    ''' <summary>
    ''' Opened by the Start click, and closed by the Stop click or by the tick that finds the
    ''' countdown at zero.
    ''' </summary>
    Dim oLogger As System.IO.StreamWriter
    ''' <summary>
    ''' Ticks since the last row was written. It is reset when a file is opened and after each
    ''' write.
    ''' </summary>
    Dim LogCounter As Integer

    Private Sub btnDataLog_Click(sender As Object, e As EventArgs) Handles btnDataLog.Click
        Dim x, y As Integer
        Dim saveDialog As New SaveFileDialog

        ' The button's colour doubles as the state flag: YellowGreen means idle, so a click starts
        ' logging; any other colour means running, so a click stops it.
        If btnDataLog.BackColor = Color.YellowGreen Then
            With saveDialog
                .DefaultExt = "csv"
                .Filter = "csv files (*.csv)|*.csv|All files (*.*)|*.*"
                .FilterIndex = 1
                .OverwritePrompt = True
                .Title = "Save File"
            End With

            ' If the dialog is cancelled, nothing changes and the button stays in its Start state.
            If saveDialog.ShowDialog() = DialogResult.OK Then
                LogCounter = 0
                oLogger = New System.IO.StreamWriter(saveDialog.FileName)
                ' The header lists seven columns in the same order that WriteDataLogger joins its
                ' values.
                oLogger.WriteLine("Loop1 Fail Code,L1 Vcpu (V),L1 Iout (A),i1 (A),i2 (A),i3 (A),Temp1 (C)")

                ' Finds the last backslash in the chosen path. For "C:\logs\a.csv" the last one is
                ' at 8, so InitialDirectory becomes "C:\logs". With no backslash, y stays 1 and
                ' Mid gives an empty string.
                y = 1
                For x = 1 To saveDialog.FileName.Length
                    If Mid(saveDialog.FileName, x, 1) = "\" Then
                        y = x
                    End If
                Next

                saveDialog.InitialDirectory = Mid(saveDialog.FileName, 1, y - 1)
                saveDialog.Dispose()
                saveDialog = Nothing

                btnDataLog.BackColor = Color.DarkOrange
                btnDataLog.Text = "Stop"
                ' The timer is started before DataLoggingGo is set, which is safe because ticks
                ' are raised on the UI thread after this handler returns.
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
        ' The timer is stopped on entry and restarted only at the end. A slow register read
        ' therefore cannot overlap the next tick, and the final countdown tick leaves it stopped.
        TimerLogger.Stop()

        If DataLoggingGo = True Then
            LogCounter += 1

            ' A row is written once every nudLogInterval ticks. With an interval of 5, ticks 1–4
            ' only count and tick 5 writes; an interval of 0 or 1 writes on every tick.
            If LogCounter >= CInt(nudLogInterval.Value) Then
                LogCounter = 0
                UpdateDataLogger()
            End If
        End If

        ' The H:M:S controls count down one second per tick. At 0:0:0 logging ends without
        ' restarting the timer. Otherwise the lowest nonzero field is decremented and the lower
        ' fields are refilled with 59, so 1:0:0 becomes 0:59:59.
        If nudDataLogS.Value = 0 Then       '=== do not call timer if sampling duration is 0 ===
            If nudDataLogM.Value = 0 Then
                If nudDataLogH.Value = 0 Then
                    btnDataLog.BackColor = Color.YellowGreen
                    btnDataLog.Text = "Start"
                    DataLoggingGo = False
                    oLogger.Close()
                Else
                    SetValue(nudDataLogH, nudDataLogH.Value - 1)       '=== Subtract hour by 1
                    SetValue(nudDataLogM, 59)       '=== count down M, when M reach 0, reset at 59
                    SetValue(nudDataLogS, 59)       '=== count down S, when S reach 0, reset at 59
                    TimerLogger.Start()
                End If
            Else
                SetValue(nudDataLogM, nudDataLogM.Value - 1)       '=== Subtract minute by 1
                SetValue(nudDataLogS, 59)       '=== count down S, when S reach 0, reset at 59
                TimerLogger.Start()
            End If
        Else
            SetValue(nudDataLogS, nudDataLogS.Value - 1)       '=== Start at 59 and begin counting down
            TimerLogger.Start()
        End If

    End Sub

    Private Sub UpdateDataLogger()
        Dim x As Integer
        ' Registers are read only when i2cOK is 2. Otherwise the tick passes silently with no row
        ' and no status change.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            x = i2cReadAllRegister()

            ' A row is written only after a read that returns 0. A failed read skips that sample
            ' and shows a red hint, where -1 points to USB and any other value points to power or
            ' i2c.
            If x = 0 Then
                WriteDataLogger()
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf x = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connections"
                tssMessage.ForeColor = Color.Red
            End If
            tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub WriteDataLogger()
        Dim Loop1_PhaseCurrentBuf(2) As String
        Dim Fail As String
        Dim Temp As String
        Dim Vcpu As String
        Dim Iout As String
        Dim CurrentADCRes As Single

        ' The resolution register maps to amps per count: 0 gives 1.0, 1 gives 0.5, 2 gives 0.
        CurrentADCRes = (2 - GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.CURRENT_REPORT_RES)) * 0.5

        ' Buffer entries are hex text. The fail code is kept as hex with an "x" prefix, while the
        ' other fields are parsed with "&H".
        Fail = "x" & Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.LOOP_1_FAIL_CODE_STICKY.Address)
        Temp = CInt("&H" & Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.TEMP_BYTE.Address)).ToString
        ' A raw value of hex 80 (128) gives 128 / 64 = "2.000".
        Vcpu = Format(CSng("&H" & Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.LOOP_1_VCPU.Address)) / 64, "0.000")
        Iout = Format(CSng("&H" & Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.LOOP_1_OUTPUT_CURRENT_BYTE1.Address)) * CurrentADCRes, "##0.0")

        Loop1_PhaseCurrentBuf = CalculatePhaseCurrent()

        oLogger.WriteLine(Fail & "," & Vcpu & "," & Iout & "," & Loop1_PhaseCurrentBuf(0) & "," & Loop1_PhaseCurrentBuf(1) & "," & Loop1_PhaseCurrentBuf(2) & "," & Temp)
    End Sub

    ''' <summary>
    ''' Splits the measured output current across up to three phases in proportion to the device's
    ''' stored PhaseCurrent values. Unused slots are "0".
    ''' </summary>
    Private Function CalculatePhaseCurrent() As String()
        Dim PhaseSetting() As Integer = {3, 2, 2, 1}
        Dim tmpString(2) As String
        Dim numberOfPhases As Integer
        Dim activePhases As Integer
        Dim TotalPhaseCurrent As Integer
        Dim CurrentADC As Integer
        Dim HistoricalPhaseCurrentPercent As Single
        Dim CurrentADCRes As Single

        numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        activePhases = GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.L1_P_ACTIVE_TARGET) + 1
        CurrentADC = GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_OUTPUT_CURRENT_BYTE1)
        CurrentADCRes = (2 - GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.CURRENT_REPORT_RES)) * 0.5

        Select Case numberOfPhases
            Case 1
                ' With one phase, all current goes to the first column, unrounded.
                tmpString(0) = (CurrentADC * CurrentADCRes).ToString
                tmpString(1) = "0"
                tmpString(2) = "0"

            Case 2
                If activePhases = 1 Then
                    tmpString(0) = (CurrentADC * CurrentADCRes).ToString
                    tmpString(1) = "0"
                    tmpString(2) = "0"
                Else
                    TotalPhaseCurrent = Device(SelectedDeviceIndex).PhaseCurrent(0) + Device(SelectedDeviceIndex).PhaseCurrent(1)
                    If TotalPhaseCurrent = 0 Then
                        HistoricalPhaseCurrentPercent = 0
                    Else
                        ' With two phases, a total of 20 A and stored values 3 and 1 give a scale
                        ' of 20/4 = 5, so the columns are 15.0 and 5.0. A zero total makes every
                        ' share 0.0.
                        HistoricalPhaseCurrentPercent = CurrentADC * CurrentADCRes / TotalPhaseCurrent
                    End If
                    tmpString(0) = Format(HistoricalPhaseCurrentPercent * Device(SelectedDeviceIndex).PhaseCurrent(0), "#0.0")
                    tmpString(1) = Format(HistoricalPhaseCurrentPercent * Device(SelectedDeviceIndex).PhaseCurrent(1), "#0.0")
                    tmpString(2) = "0"
                End If

            Case 3
                If activePhases = 1 Then
                    tmpString(0) = (CurrentADC * CurrentADCRes).ToString
                    tmpString(1) = "0"
                    tmpString(2) = "0"
                ElseIf activePhases = 2 Then
                    TotalPhaseCurrent = Device(SelectedDeviceIndex).PhaseCurrent(0) + Device(SelectedDeviceIndex).PhaseCurrent(1)
                    If TotalPhaseCurrent = 0 Then
                        HistoricalPhaseCurrentPercent = 0
                    Else
                        HistoricalPhaseCurrentPercent = CurrentADC * CurrentADCRes / TotalPhaseCurrent
                    End If
                    tmpString(0) = Format(HistoricalPhaseCurrentPercent * Device(SelectedDeviceIndex).PhaseCurrent(0), "#0.0")
                    tmpString(1) = Format(HistoricalPhaseCurrentPercent * Device(SelectedDeviceIndex).PhaseCurrent(1), "#0.0")
                    tmpString(2) = "0"
                Else
                    ' With three active phases, the second stored value is counted twice and
                    ' copied into the third column. For example, 20 A with values 2 and 1 gives
                    ' 20/4 = 5, so the columns are 10.0, 5.0 and 5.0.
                    TotalPhaseCurrent = Device(SelectedDeviceIndex).PhaseCurrent(0) + (Device(SelectedDeviceIndex).PhaseCurrent(1) * 2)
                    If TotalPhaseCurrent = 0 Then
                        HistoricalPhaseCurrentPercent = 0
                    Else
                        HistoricalPhaseCurrentPercent = CurrentADC * CurrentADCRes / TotalPhaseCurrent
                    End If

                    tmpString(0) = Format(HistoricalPhaseCurrentPercent * Device(SelectedDeviceIndex).PhaseCurrent(0), "#0.0")
                    tmpString(1) = Format(HistoricalPhaseCurrentPercent * Device(SelectedDeviceIndex).PhaseCurrent(1), "#0.0")
                    tmpString(2) = tmpString(1)
                End If
        End Select

        Return tmpString
    End Function

End Class
