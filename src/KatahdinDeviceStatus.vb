''' <summary>
''' Shows a live status panel for the selected device and lets the user clear its sticky fault
''' codes. On load it builds ten fault indicator labels, starts a polling timer and raises the
''' shared CheckDeviceStatus counter, which form closing lowers again. Each timer tick runs
''' UpdateStatus, which colours the fault labels from the fail-code byte and a driver fault register
''' and fills a fixed-order list view with readings. CalculatePhaseCurrent splits the reported loop
''' output current across the active phases. Other code can pause and resume polling through
''' StopTimer1 and StartTimer1.
''' </summary>
Public Class KatahdinDeviceStatus

    ''' <summary>
    ''' Ten labels: indices 0 to 7 follow the loop fail-code bits and indices 8 and 9 follow the two
    ''' driver fault bits.
    ''' </summary>
    Private lblLoop1Fault(9) As Label
    Private vinPrecision As Single
    Private loop1Vout As String, loop2Vout As String, loop1Iout As String, loop2Iout As String
    Private loop1Vin As String, loop2Vin As String, loop1Iin As String, loop2Iin As String
    Private loop1Temp1 As String, loop1Temp2 As String
    Private loop1VoutExp As Single, loop2VoutExp As Single

    Private Sub StatusForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        AddFaultStatusLabel()

        Timer1.Start()

        ' Pairs with the decrement in the FormClosing handler, so the counter tracks how many of
        ' these forms are open.
        CheckDeviceStatus += 1

    End Sub

    Private Sub KatahdinDeviceStatusLeave(sender As Object, e As System.EventArgs) Handles MyBase.FormClosing

        CheckDeviceStatus -= 1

    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' The timer is stopped while UpdateStatus runs so that a slow update cannot overlap the
        ' next tick, and the next interval starts only after the update ends.
        Timer1.Stop()
        UpdateStatus()
        Timer1.Start()

    End Sub

    Public Sub StopTimer1()
        Timer1.Stop()
    End Sub

    Public Sub StartTimer1()
        Timer1.Start()
    End Sub
    Private Sub AddFaultStatusLabel()

        Dim lbl As Label

        ' Labels stack upward from index 0: label 0 sits at y = 188 and label 9 at 188 - 9*18 =
        ' 26, before Xscale and Yscale are applied.
        For i As Integer = 0 To 9
            lbl = New Label
            lbl.AutoSize = False
            lbl.BorderStyle = BorderStyle.FixedSingle
            lbl.BackColor = Color.White
            lbl.Location = New System.Drawing.Point(17 * Xscale, (188 - i * 18) * Yscale)
            lbl.Size = New System.Drawing.Size(14 * Xscale, 8 * Yscale)
            lbl.Tag = i
            lbl.Text = ""

            lblLoop1Fault(i) = lbl

            grpLoop1FailCode.Controls.Add(lbl)
        Next

    End Sub

    Private Sub UpdateStatus()

        Dim strTemp As String
        Dim lvi As ListViewItem
        Dim LoopStatus(2) As String

        strTemp = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(0).FailCode)
        ' Character 7 - i is read, so label 0 takes the last character of the string and label 7
        ' takes the first. For "00000101", labels 0 and 2 turn red.
        For i As Integer = 0 To 7
            If strTemp.Substring(7 - i, 1) = "1" Then
                lblLoop1Fault(i).BackColor = Color.Red
            Else
                lblLoop1Fault(i).BackColor = Color.White
            End If
        Next

        strTemp = Hex2Bin(Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.DRIVER_1_FAULT.Address), -1)
        ' Only characters 6 and 7 of the driver fault string are used, and they map to labels 8
        ' and 9.
        For i As Integer = 6 To 7 'driver 1 and 2
            If strTemp.Substring(i, 1) = "1" Then
                lblLoop1Fault(i + 2).BackColor = Color.Red
            Else
                lblLoop1Fault(i + 2).BackColor = Color.White
            End If
        Next

        'vcc
        lvi = lvwGeneral.Items(0)
        lvi.SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(0)(5), "0.0") & "V"
        'vin
        lvi = lvwGeneral.Items(1)
        lvi.SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(0)(0), "#0.0") & "V"
        'iin
        lvi = lvwGeneral.Items(2)
        lvi.SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(0)(1), "#0.0") & "A"
        'vout
        lvi = lvwGeneral.Items(3)
        lvi.SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(0)(2), "0.000") & "V"
        'iout
        lvi = lvwGeneral.Items(4)
        lvi.SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(0)(3), "##0.00") & " A"

        ' Rows 5 to 7 take the three per-phase strings. An empty string leaves a phase row blank
        ' when the loop has fewer phases.
        LoopStatus = CalculatePhaseCurrent()

        lvi = lvwGeneral.Items(5)
        lvi.SubItems(1).Text = LoopStatus(0)
        'phase 2 current
        lvi = lvwGeneral.Items(6)
        lvi.SubItems(1).Text = LoopStatus(1)
        'phase 3 current
        lvi = lvwGeneral.Items(7)
        lvi.SubItems(1).Text = LoopStatus(2)
        lvi = lvwGeneral.Items(8)
        lvi.SubItems(1).Text = "PS" & Device(SelectedDeviceIndex).LoopNumber(0).PowerState.ToString

        lvi = lvwGeneral.Items(9)
        If GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.VIN_DIV_MODE) = 0 Then
            'VIN_DIV_MODE = 0 1/14
            lvi.SubItems(1).Text = "1/14"
        Else
            'VIN_DIV_MODE = 1 1/22
            lvi.SubItems(1).Text = "1/22"
        End If
        'Silicon Version
        lvi = lvwGeneral.Items(10)
        lvi.SubItems(1).Text = (GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.SILICON_VER)).ToString

        'externaldie temp
        lvi = lvwGeneral.Items(11)
        lvi.SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(0)(4), "##0.00") & " °C"

    End Sub

    Private Function CalculatePhaseCurrent() As String()

        Dim PhasePerLoop() As Integer = {3, 2, 2, 1}
        Dim result(2) As String
        Dim total As Single, ratio As Single
        ' A resolution register value of 0 gives a factor of 1.0 and a value of 1 gives 0.5.
        Dim resRatio As Single = (2 - GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.CURRENT_REPORT_RES)) * 0.5
        ' The configuration value indexes PhasePerLoop, so 0 gives 3 phases, 1 and 2 give 2
        ' phases, and 3 gives 1 phase. Any other value falls outside the array. The Integer is
        ' stored as a String, which is why the Case labels are strings.
        Dim phases As String = PhasePerLoop(GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOPS_CONFIGURATION))
        Dim NumPhaseActive As Integer = GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.L1_P_ACTIVE_TARGET) + 1
        ' Assigning to Integer rounds the scaled byte. A byte of 45 with factor 0.5 gives 22.5,
        ' and this is stored as 22 by VB's round-half-to-even conversion.
        Dim Iout As Integer = GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_OUTPUT_CURRENT_BYTE1) * resRatio

        Select Case phases
            Case "1"
                result(0) = Iout.ToString & " A"
                result(1) = ""
                result(2) = ""
            Case "2"
                If NumPhaseActive = 1 Then
                    result(0) = Iout.ToString & " A"
                    result(1) = "0 A"
                    result(2) = ""
                Else
                    ' The raw phase readings are scaled so that the displayed values add up to
                    ' Iout. With readings of 4 and 6 and Iout of 30, ratio is 3, so the rows show
                    ' 12.0 A and 18.0 A. A zero total shows 0.0 A on both rows instead of dividing
                    ' by zero.
                    total = Device(SelectedDeviceIndex).PhaseCurrent(0) + Device(SelectedDeviceIndex).PhaseCurrent(1)
                    If total = 0 Then
                        ratio = 0
                    Else
                        ratio = Iout / total
                    End If
                    result(0) = Format(ratio * Device(SelectedDeviceIndex).PhaseCurrent(0), "#0.0") & " A"
                    result(1) = Format(ratio * Device(SelectedDeviceIndex).PhaseCurrent(1), "#0.0") & " A"
                    result(2) = ""
                End If
            Case "3"
                If NumPhaseActive = 1 Then
                    result(0) = Iout.ToString & " A"
                    result(1) = "0 A"
                    result(2) = "0 A"
                ElseIf NumPhaseActive = 2 Then
                    total = Device(SelectedDeviceIndex).PhaseCurrent(0) + Device(SelectedDeviceIndex).PhaseCurrent(1)
                    If total = 0 Then
                        ratio = 0
                    Else
                        ratio = Iout / total
                    End If
                    result(0) = Format(ratio * Device(SelectedDeviceIndex).PhaseCurrent(0), "#0.0") & " A"
                    result(1) = Format(ratio * Device(SelectedDeviceIndex).PhaseCurrent(1), "#0.0") & " A"
                    result(2) = "0 A"
                Else
                    total = Device(SelectedDeviceIndex).PhaseCurrent(0) + Device(SelectedDeviceIndex).PhaseCurrent(1) + Device(SelectedDeviceIndex).PhaseCurrent(2)
                    If total = 0 Then
                        ratio = 0
                    Else
                        ratio = Iout / total
                    End If
                    result(0) = Format(ratio * Device(SelectedDeviceIndex).PhaseCurrent(0), "#0.0") & " A"
                    result(1) = Format(ratio * Device(SelectedDeviceIndex).PhaseCurrent(1), "#0.0") & " A"
                    result(2) = Format(ratio * Device(SelectedDeviceIndex).PhaseCurrent(2), "#0.0") & " A"
                End If
        End Select

        Return result

    End Function
    Private Sub btnClearFaults_Click(sender As Object, e As EventArgs) Handles btnClearFaults.Click

        Dim iReturn As Integer

        ' Nothing happens unless i2cOK equals 2. The orange background marks the status strip
        ' while the write is in progress.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            tssMessage.BackColor = Color.Orange

            ' The register's stored value is set to 1 before i2cWriteRegister sends that
            ' register's address.
            UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_CLEAR_STICKY_CODES, 1)
            iReturn = i2cWriteRegister(KatahdinRegisterList.Katahdin.LOOP_1_CLEAR_STICKY_CODES.Address)
            ' A return of 0 refreshes the display at once so the cleared faults show. A return of
            ' -1 and any other return each show their own connection hint.
            If iReturn = 0 Then
                UpdateStatus()
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf iReturn = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connections"
                tssMessage.ForeColor = Color.Red
            End If
            ' The background returns to white whatever the write returned.
            tssMessage.BackColor = Color.White
        End If

    End Sub
End Class
