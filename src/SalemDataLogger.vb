' Logs a device's loop readings to a CSV file on a timer while a countdown runs. The start/stop
' button asks for a file, writes a header row sized by each loop's phase count, and starts
' TimerLogger. Each tick decrements the hour/minute/second spinners and, every nudLogInterval
' ticks, reads all registers and appends one row. The button handler and the tick share oLogger
' and DataLoggingGo. The file closes on Stop or when the countdown reaches zero. Row columns
' follow the same order as the header: loop 1 phases, then a loop 2 block only when loop 2 has
' phases, then temperature.
Imports System.IO
Public Class SalemDataLogger

    ''' <summary>
    ''' Gates whether ticks write rows, and is set True only after the file is open and the header
    ''' is written.
    ''' </summary>
    Dim DataLoggingGo As Boolean = False
    Dim oLogger As StreamWriter
    ''' <summary>
    ''' Counts ticks since the last row, and is reset to 0 at start and after each written row.
    ''' </summary>
    Dim LogCounter As Integer

    Private Sub btnDataLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataLog.Click

        Dim LoopNum As String
        Dim PhaseNum As String

        Dim DirNum As Integer
        Dim i As Integer
        Dim oSaveFileDialog As New System.Windows.Forms.SaveFileDialog
        ' These phase counts size the header's Iph columns, and WriteDataLogger reads the same
        ' counts so rows line up with the headings.
        LoopNum = CStr(Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases)
        PhaseNum = CStr(Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases)

        ' The button colour holds the state: YellowGreen means idle, so the click starts logging,
        ' and any other colour means running, so the click stops it.
        If btnDataLog.BackColor = Color.YellowGreen Then
            With oSaveFileDialog
                .DefaultExt = "csv"
                .Filter = "csv files (*.csv)|*.csv|All files (*.*)|*.*"
                .FilterIndex = 1
                .OverwritePrompt = True
                .Title = "Save File"
            End With

            If oSaveFileDialog.ShowDialog() = DialogResult.OK Then

                LogCounter = 0
                oLogger = New StreamWriter(oSaveFileDialog.FileName)

                Dim Headings As String
                Headings = "L1 Fail Code,L2 Fail Code,L1 Vout (V),L1 Iout (A),"
                For i = 1 To LoopNum
                    Headings = Headings & "L1 Iph(" & i.ToString & "),"
                Next
                If PhaseNum > 0 Then
                    Headings = Headings & "L2 Vout (V),L2 Iout (A),"
                    For i = 1 To PhaseNum
                        Headings = Headings & "L2 Iph(" & i.ToString & "),"
                    Next
                End If
                Headings = Headings & "Temp1 (C)"
                oLogger.WriteLine(Headings)

                ' Finds the position of the last backslash, e.g. "C:\logs\a.csv" gives DirNum 8,
                ' so InitialDirectory becomes "C:\logs".
                DirNum = 1

                For i = 1 To oSaveFileDialog.FileName.Length
                    If Mid(oSaveFileDialog.FileName, i, 1) = "\" Then
                        DirNum = i
                    End If
                Next

                oSaveFileDialog.InitialDirectory = Mid(oSaveFileDialog.FileName, 1, DirNum - 1)

                oSaveFileDialog.Dispose()
                oSaveFileDialog = Nothing

                btnDataLog.BackColor = Color.DarkOrange
                btnDataLog.Text = "Stop"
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

    Private Sub TimerLogger_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerLogger.Tick
        ' The timer is stopped on entry and restarted only in the branches that continue the
        ' countdown, so at zero it stays stopped.
        TimerLogger.Stop()

        If DataLoggingGo Then
            LogCounter = LogCounter + 1
            ' With an interval of N, a row is written on every Nth tick, e.g. N = 5 writes on
            ' ticks 5, 10 and 15.
            If LogCounter >= Convert.ToInt32(nudLogInterval.Value) Then
                LogCounter = 0

                UpdateDataLogger()
            End If
        End If

        ' Decrements like a clock: for example 1:00:00 becomes 0:59:59, and when all three
        ' spinners are zero, logging ends and the file is closed.
        If nudDataLogS.Value = 0 Then
            If nudDataLogM.Value = 0 Then
                If nudDataLogH.Value = 0 Then
                    btnDataLog.BackColor = Color.YellowGreen
                    btnDataLog.Text = "Start"
                    DataLoggingGo = False
                    oLogger.Close()
                Else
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
            SetValue(nudDataLogS, nudDataLogS.Value - 1)
            TimerLogger.Start()
        End If

    End Sub

    Private Sub UpdateDataLogger()

        ' Reads only when i2cOK is 2; otherwise the tick writes no row and leaves the status text
        ' unchanged.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            ' A result of 0 writes a row from the fresh values, while -1 or any other code only
            ' sets the status message, so that tick has no row.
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

    Private Sub WriteDataLogger()

        Dim RailCurrent(1, 7) As String
        Dim L1FailCode As String
        Dim L2FailCode As String
        Dim T1 As String
        Dim L1Vout As String
        Dim L1Iout As String
        Dim L2Vout As String
        Dim L2Iout As String
        Dim OutputString As String
        Dim LoopNum As String
        Dim PhaseNum As String
        Dim i As Integer

        LoopNum = CStr(Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases)
        PhaseNum = CStr(Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases)

        ' Fail codes are written as hex padded to two digits, e.g. 5 becomes "0x05".
        L1FailCode = "0x" & Hex(Device(SelectedDeviceIndex).MuxedReadOnly(MuxedRO.LOOP_1_FAIL_CODE_STICKY.Address)).PadLeft(2, "0"c)
        T1 = Device(SelectedDeviceIndex).MuxedReadOnly(MuxedRO.TEMP1.Address).ToString
        ' Voltage is the Hex2Int value divided by 64, e.g. 200 gives 3.125.
        L1Vout = Format(Hex2Int(Device(SelectedDeviceIndex).MuxedReadOnly(MuxedRO.LOOP_1_VCPU.Address)) / 64, "0.000")
        L1Iout = Hex2Int(Device(SelectedDeviceIndex).MuxedReadOnly(MuxedRO.LOOP_1_OUTPUT_CURRENT.Address)).ToString
        L2FailCode = "0x" & Hex(Device(SelectedDeviceIndex).MuxedReadOnly(MuxedRO.LOOP_2_FAIL_CODE_STICKY.Address)).PadLeft(2, "0"c)
        L2Vout = Format(Hex2Int(Device(SelectedDeviceIndex).MuxedReadOnly(MuxedRO.LOOP_2_VCPU.Address)) / 64, "0.000")
        ' Only loop 2 current is scaled by 0.5, and CalculatePhaseCurrent applies the same
        ' scaling, so the phase shares add up to the logged loop total.
        L2Iout = (Hex2Int(Device(SelectedDeviceIndex).MuxedReadOnly(MuxedRO.LOOP_2_OUTPUT_CURRENT.Address)) * 0.5).ToString
        RailCurrent = CalculatePhaseCurrent()

        OutputString = L1FailCode & "," & L2FailCode & "," & L1Vout & "," & L1Iout & ","
        ' Loop 1 phases are read from index 0 upward and loop 2 phases from index 7 downward,
        ' matching the layout CalculatePhaseCurrent fills.
        For i = 0 To LoopNum - 1
            OutputString = OutputString & RailCurrent(0, i) & ","
        Next
        If PhaseNum > 0 Then
            OutputString = OutputString & L2Vout & "," & L2Iout & ","
            For i = 0 To PhaseNum - 1
                OutputString = OutputString & RailCurrent(1, 7 - i) & ","
            Next
        End If
        OutputString = OutputString & T1

        oLogger.WriteLine(OutputString)

    End Sub

    ''' <summary>
    ''' Splits each loop's total current among its active phases in proportion to each phase's
    ''' PhaseCurrent reading. It returns a 2x8 array: row 0 holds loop 1 from index 0 up, row 1
    ''' holds loop 2 from index 7 down, and each entry is formatted "#0.00 A".
    ''' </summary>
    Private Function CalculatePhaseCurrent() As String(,)
        Dim TotalPhaseCurrent(7) As Single
        Dim TotalCurrent As Single = 0
        Dim PhaseCurrent(1, 7) As String
        Dim LoopNumber1 As Single = 0
        Dim LoopNumber2 As Single = 0
        Dim LoopNum1 As String
        Dim LoopNum2 As String

        LoopNum1 = CStr(Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases)
        LoopNum2 = CStr(Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases)

        Dim TotalLoop1Current As Single = Hex2Int(Device(SelectedDeviceIndex).MuxedReadOnly(MuxedRO.LOOP_1_OUTPUT_CURRENT.Address))
        Dim TotalLoop2Current As Single = Hex2Int(Device(SelectedDeviceIndex).MuxedReadOnly(MuxedRO.LOOP_2_OUTPUT_CURRENT.Address)) * 0.5

        ' The active phase count is the register value plus 1, e.g. 3 gives four phases: indices 0
        ' to 3 for loop 1, or 7 down to 4 for loop 2.
        Dim LoopNumber1s As Integer = GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.L1_P_ACTIVE_TARGET) + 1
        Dim LoopNumber2s As Integer = GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.L2_P_ACTIVE_TARGET) + 1

        Dim i As Integer
        For i = 0 To LoopNumber1s - 1
            LoopNumber1 = LoopNumber1 + Device(SelectedDeviceIndex).PhaseCurrent(i)
        Next

        ' A zero sum is replaced by 1 so the share calculation below does not divide by zero.
        If LoopNumber1 = 0 Then
            LoopNumber1 = 1
        End If

        For i = 0 To LoopNumber1s - 1
            ' Example: a total of 30 with readings 10 and 20 gives a sum of 30, so the phases get
            ' 10.00 A and 20.00 A.
            PhaseCurrent(0, i) = Format((TotalLoop1Current * Device(SelectedDeviceIndex).PhaseCurrent(i) / LoopNumber1), "#0.00") & " A"
        Next

        ' Slots between the active count and NumberOfPhases get empty text, so those cells are
        ' blank while the column count still matches the header.
        For i = LoopNumber1s To LoopNum1 - 1
            PhaseCurrent(0, i) = ""
        Next

        For i = 0 To LoopNumber2s - 1
            LoopNumber2 = LoopNumber2 + Device(SelectedDeviceIndex).PhaseCurrent(7 - i)
        Next

        If LoopNumber2 = 0 Then
            LoopNumber2 = 1
        End If

        For i = 0 To LoopNumber2s - 1
            PhaseCurrent(1, 7 - i) = Format((TotalLoop2Current * Device(SelectedDeviceIndex).PhaseCurrent(7 - i) / LoopNumber2), "#0.00") & " A"
        Next

        For i = LoopNumber2s To LoopNum2 - 1
            PhaseCurrent(1, 7 - i) = ""
        Next

        Return PhaseCurrent
    End Function

End Class
