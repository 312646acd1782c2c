''' <summary>
''' Displays a periodically refreshed status panel for the selected device, using three list views
''' that are built in code at load: per-loop and per-phase currents, voltages with temperatures and
''' chip enables, and fault flags. Loading the form increments the shared counter
''' UsbCommandModule.CheckDeviceStatus and closing it decrements it, so the count tracks open status
''' forms. Each timer tick stops the timer, refreshes all three views only when both loops report
''' PMBusOK equal to 2, and then restarts the timer. StopTimer1 and StartTimer1 let other code pause
''' and resume polling. The Update methods write into rows by fixed index, so row order in the Add
''' methods must stay matched to them.
''' </summary>
Public Class AcadiaR1DeviceStatus

    ''' <summary>
    ''' Holds the run-time created current view, which has nine rows: row 0 is the loop total and
    ''' rows 1 to 8 are the phases.
    ''' </summary>
    Dim lvwCurrent As FlickerFreeListView
    Dim lvwVoltage As FlickerFreeListView
    Dim lvwFault As FlickerFreeListView

    Private Sub AcadiaR1DeviceStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call AddlvwCurrent()
        Call AddlvwVoltage()
        Call AddlvwFault()
        ' Paired with the decrement in the FormClosing handler; these two must stay balanced or
        ' the shared counter drifts.
        UsbCommandModule.CheckDeviceStatus = UsbCommandModule.CheckDeviceStatus + 1
        Timer1.Enabled = True

    End Sub

    Private Sub AcadiaDeviceStatusLeave(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        UsbCommandModule.CheckDeviceStatus = UsbCommandModule.CheckDeviceStatus - 1

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer stops before refreshing so a slow refresh cannot start a second, overlapping
        ' tick; the restart at the end resumes polling.
        Timer1.Stop()
        ' Refreshes only when both loops have PMBusOK equal to 2; otherwise every view keeps its
        ' last values. Plain And evaluates both sides.
        If (Device(SelectedDeviceIndex).LoopNumber(0).PMBusOK = 2) And (Device(SelectedDeviceIndex).LoopNumber(1).PMBusOK = 2) Then
            Call UpdateCurrent()
            Call UpdateVoltage()
            Call UpdateFault()
        End If
        Timer1.Start()
    End Sub

    Public Sub StopTimer1()
        Timer1.Stop()
    End Sub
    Public Sub StartTimer1()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Row 0 is "Iout" and rows 1 to 8 are phases Ø1 to Ø8. Each row gets two empty subitems for
    ''' the Loop1 and Loop2 columns, and UpdateCurrent addresses them as Items(0) to Items(8).
    ''' </summary>
    Private Sub AddlvwCurrent()
        Dim newlvwCurrent As New FlickerFreeListView
        Dim x As Integer
        With newlvwCurrent
            .Columns.Add("Register", 55, HorizontalAlignment.Center)
            .Columns.Add("Loop1", 50, HorizontalAlignment.Center)
            .Columns.Add("Loop2", 50, HorizontalAlignment.Center)
            .Location = New System.Drawing.Point(2, 3)
            .Name = "lvwCurrent"
            .Size = New System.Drawing.Size(160, 185)
            .View = View.Details
            .FullRowSelect = False
            .GridLines = True
            .HeaderStyle = ColumnHeaderStyle.Nonclickable
        End With
        Dim newList As ListViewItem = newlvwCurrent.Items.Add("Iout")
        newList.SubItems.Add("")
        newList.SubItems.Add("")
        For x = 0 To 7
            newList = newlvwCurrent.Items.Add("Ø" & (x + 1).ToString)
            newList.SubItems.Add("")
            newList.SubItems.Add("")
        Next
        lvwCurrent = newlvwCurrent
        Me.Controls.Add(newlvwCurrent)
    End Sub

    ''' <summary>
    ''' The ten rows are created in the exact order that UpdateVoltage writes them, indices 0 to 9.
    ''' Rows 8 and 9 are the chip enables for loops 0 and 1.
    ''' </summary>
    Private Sub AddlvwVoltage()
        Dim newlvwVoltage As New FlickerFreeListView
        With newlvwVoltage
            .Columns.Add("Register", 80, HorizontalAlignment.Center)
            .Columns.Add("Value", 80, HorizontalAlignment.Center)
            .Location = New System.Drawing.Point(166, 3)
            .Name = "lvwVoltage"
            .Size = New System.Drawing.Size(168, 200)
            .View = View.Details
            .FullRowSelect = False
            .GridLines = True
            .HeaderStyle = ColumnHeaderStyle.Nonclickable
        End With
        Dim newList As ListViewItem = newlvwVoltage.Items.Add("Vout Loop 1")
        newList.SubItems.Add("0 V")
        newList = newlvwVoltage.Items.Add("Vout Loop 2")
        newList.SubItems.Add("0 V")
        newList = newlvwVoltage.Items.Add("Vin")
        newList.SubItems.Add("0 V")
        newList = newlvwVoltage.Items.Add("Vcc")
        newList.SubItems.Add("0 V")
        newList = newlvwVoltage.Items.Add("Vaux")
        newList.SubItems.Add("0 V")
        newList = newlvwVoltage.Items.Add("Temp 1")
        newList.SubItems.Add("25° C")
        newList = newlvwVoltage.Items.Add("Temp 2")
        newList.SubItems.Add("25° C")
        newList = newlvwVoltage.Items.Add("OffsetAddr")
        newList.SubItems.Add("0")
        newList = newlvwVoltage.Items.Add("Chip Enable 1")
        newList.SubItems.Add("Disable")
        newList = newlvwVoltage.Items.Add("Chip Enable 2")
        newList.SubItems.Add("Disable")
        lvwVoltage = newlvwVoltage
        Me.Controls.Add(newlvwVoltage)
    End Sub

    ''' <summary>
    ''' Seven fault rows, each with two white subitems for the loops. Rows 0 to 5 match the FailCode
    ''' masks &amp;H80 down to &amp;H4 in UpdateFault, and row 6 matches smbAlert.
    ''' </summary>
    Private Sub AddlvwFault()
        Dim newlvwFault As New FlickerFreeListView
        Dim x As Integer
        With newlvwFault
            .Columns.Add("Fault", 50, HorizontalAlignment.Center)
            .Columns.Add("Loop 1", 45, HorizontalAlignment.Center)
            .Columns.Add("Loop 2", 45, HorizontalAlignment.Center)
            .Location = New System.Drawing.Point(340, 3)
            .Name = "lvwFault"
            .Size = New System.Drawing.Size(150, 152)
            .View = View.Details
            .FullRowSelect = False
            .GridLines = True
            .HeaderStyle = ColumnHeaderStyle.Nonclickable
        End With
        Dim newList As ListViewItem = newlvwFault.Items.Add("OTP")
        For x = 0 To 1
            newList.SubItems.Add("")
            newList.SubItems(x + 1).BackColor = Color.White
        Next
        newList = newlvwFault.Items.Add("OCP")
        For x = 0 To 1
            newList.SubItems.Add("")
            newList.SubItems(x + 1).BackColor = Color.White
        Next
        newList = newlvwFault.Items.Add("OVP")
        For x = 0 To 1
            newList.SubItems.Add("")
            newList.SubItems(x + 1).BackColor = Color.White
        Next
        newList = newlvwFault.Items.Add("UVP")
        For x = 0 To 1
            newList.SubItems.Add("")
            newList.SubItems(x + 1).BackColor = Color.White
        Next
        newList = newlvwFault.Items.Add("Vin")
        For x = 0 To 1
            newList.SubItems.Add("")
            newList.SubItems(x + 1).BackColor = Color.White
        Next
        newList = newlvwFault.Items.Add("Vcc")
        For x = 0 To 1
            newList.SubItems.Add("")
            newList.SubItems(x + 1).BackColor = Color.White
        Next
        newList = newlvwFault.Items.Add("SAlert")
        For x = 0 To 1
            newList.SubItems.Add("")
            newList.SubItems(x + 1).BackColor = Color.White
        Next
        ' Without turning off UseItemStyleForSubItems, the row style would override the
        ' per-subitem BackColor and no fault colour would show.
        For Each faultRow As ListViewItem In newlvwFault.Items
            faultRow.UseItemStyleForSubItems = False
        Next
        lvwFault = newlvwFault
        Me.Controls.Add(newlvwFault)
    End Sub

    Private Sub UpdateCurrent()

        ' Phase fault bits are taken as an 8-character string. Loop 1 phase j reads character 7 -
        ' j, while loop 2 phase j reads character j, so the two loops consume the string from
        ' opposite ends.
        Dim iphasefaultbin As String = UtilityModule.Int2Bin(Device(SelectedDeviceIndex).phaseFault, 8)

        Dim loop1PH As Integer
        Dim loop2PH As Integer

        ' Recomputes the phase counts before NumberOfPhases is read, so the rows shown follow the
        ' current configuration.
        Call UtilityModule.UpdatePhaseCount(SelectedDeviceIndex)

        loop1PH = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        loop2PH = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases

        Dim i, j As Integer
        Dim Loop1Current, Loop2Current As Single
        Loop1Current = 0
        Loop2Current = 0
        ' Phase currents above 254 are overwritten with 0 in the shared Device data itself, not
        ' just in the display, so the reset persists.
        For i = 0 To 7
            If Device(SelectedDeviceIndex).PhaseCurrent(i) > 254 Then
                Device(SelectedDeviceIndex).PhaseCurrent(i) = 0
            End If
        Next

        Loop1Current = Device(SelectedDeviceIndex).LoopNumber(0).outputCurrent
        Loop2Current = Device(SelectedDeviceIndex).LoopNumber(1).outputCurrent


        ' For the Loop1 column: row 0 shows the total, rows 1 to loop1PH show the phases, and the
        ' remaining rows are blanked. For example, loop1PH = 3 fills rows 1 to 3 from
        ' PhaseCurrent(0) to PhaseCurrent(2) and clears rows 4 to 8. A zero phase count clears all
        ' nine rows.
        If loop1PH <> 0 Then

            lvwCurrent.Items(0).SubItems(1).Text = Format(Loop1Current, "##0.0") & " A"

            For j = 0 To loop1PH - 1

                ' When the loop total is zero, each active phase shows "0.0 A" regardless of its
                ' stored phase current.
                If Loop1Current = 0 Then
                    lvwCurrent.Items(j + 1).SubItems(1).Text = "0.0 A"
                Else
                    lvwCurrent.Items(j + 1).SubItems(1).Text = Format(Device(SelectedDeviceIndex).PhaseCurrent(j), "##0.0") & " A"
                End If
                ' VB converts the one-character string for comparison with 1. A set bit paints the
                ' phase cell red, and a clear bit restores white.
                If iphasefaultbin.Substring(7 - j, 1) = 1 Then
                    lvwCurrent.Items(j + 1).UseItemStyleForSubItems = False
                    lvwCurrent.Items(j + 1).SubItems(1).BackColor = Color.Red
                Else
                    lvwCurrent.Items(j + 1).SubItems(1).BackColor = Color.White
                End If
            Next
            ' When loop1PH is 8, this runs from 8 to 7, which is zero passes, so no rows are
            ' blanked.
            For j = loop1PH To 7
                lvwCurrent.Items(j + 1).SubItems(1).Text = ""
                lvwCurrent.Items(j + 1).SubItems(1).BackColor = Color.White
            Next
        Else
            For i = 0 To 8
                lvwCurrent.Items(i).SubItems(1).Text = ""
                lvwCurrent.Items(i).SubItems(1).BackColor = Color.White
            Next
        End If


        ' Loop 2 reads phase currents from the top of the array: phase j shows PhaseCurrent(7 -
        ' j). For example, loop2PH = 2 fills rows 1 and 2 from PhaseCurrent(7) and
        ' PhaseCurrent(6).
        If (loop2PH <> 0) Then

            lvwCurrent.Items(0).SubItems(2).Text = Format(Loop2Current, "##0.0") & " A"

            For j = 0 To loop2PH - 1

                If (Loop2Current = 0) Then
                    lvwCurrent.Items(j + 1).SubItems(2).Text = "0.0 A"
                Else
                    lvwCurrent.Items(j + 1).SubItems(2).Text = Format(Device(SelectedDeviceIndex).PhaseCurrent(7 - j), "##0.0") & " A"
                End If
                If iphasefaultbin.Substring(j, 1) = 1 Then
                    lvwCurrent.Items(j + 1).UseItemStyleForSubItems = False
                    lvwCurrent.Items(j + 1).SubItems(2).BackColor = Color.Red
                Else
                    lvwCurrent.Items(j + 1).SubItems(2).BackColor = Color.White
                End If
            Next
            For j = loop2PH To 7
                lvwCurrent.Items(j + 1).SubItems(2).Text = ""
                lvwCurrent.Items(j + 1).SubItems(2).BackColor = Color.White
            Next

        Else

            For i = 0 To 8
                lvwCurrent.Items(i).SubItems(2).Text = ""
                lvwCurrent.Items(i).SubItems(2).BackColor = Color.White
            Next

        End If

    End Sub

    ''' <summary>
    ''' Formats each reading into the fixed rows built by AddlvwVoltage. Vin is taken from loop 0
    ''' only.
    ''' </summary>
    Private Sub UpdateVoltage()
        Dim i As Integer
        For i = 0 To 1
            lvwVoltage.Items(i).SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(i).Vout, "0.000") & " V"
        Next
        lvwVoltage.Items(2).SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(0).Vin, "#0.00") & " V"
        lvwVoltage.Items(3).SubItems(1).Text = Format(Device(SelectedDeviceIndex).i2cVcc, "0.00") & " V"
        lvwVoltage.Items(4).SubItems(1).Text = Format(Device(SelectedDeviceIndex).Vaux, "0.00") & " V"
        lvwVoltage.Items(5).SubItems(1).Text = Format(Device(SelectedDeviceIndex).i2cTemp1, "##0") & "° C"
        lvwVoltage.Items(6).SubItems(1).Text = Format(Device(SelectedDeviceIndex).i2cTemp2, "##0") & "° C"
        lvwVoltage.Items(7).SubItems(1).Text = Device(SelectedDeviceIndex).i2cSaddr.ToString
        ' Only NumberOfLoops chip-enable rows are refreshed. With one loop, row 9 keeps whatever
        ' text it last had, which is initially "Disable".
        Dim TotalLoops As Integer = Device(SelectedDeviceIndex).NumberOfLoops - 1
        Dim ChipEnLoop As Integer
        For ChipEnLoop = 0 To TotalLoops
            If Device(SelectedDeviceIndex).LoopNumber(ChipEnLoop).ChipEnable = True Then
                lvwVoltage.Items(8 + ChipEnLoop).SubItems(1).Text = "Enable"
            Else
                lvwVoltage.Items(8 + ChipEnLoop).SubItems(1).Text = "Disable"
            End If
        Next

    End Sub

    ''' <summary>
    ''' Each row tests one FailCode bit per loop, painting the cell Coral when the bit is set and
    ''' White when it is clear. For example, FailCode = &amp;H48 colours the OCP row (&amp;H40) and
    ''' the Vin row (&amp;H8). Row 6 follows the smbAlert flag instead of a bit.
    ''' </summary>
    Private Sub UpdateFault()
        Dim i As Integer
        For i = 0 To 1
            If (Device(SelectedDeviceIndex).LoopNumber(i).FailCode And &H80) <> 0 Then
                lvwFault.Items(0).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(0).SubItems(1 + i).BackColor = Color.White
            End If

        Next
        For i = 0 To 1
            If (Device(SelectedDeviceIndex).LoopNumber(i).FailCode And &H40) <> 0 Then
                lvwFault.Items(1).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(1).SubItems(1 + i).BackColor = Color.White
            End If

        Next
        For i = 0 To 1
            If (Device(SelectedDeviceIndex).LoopNumber(i).FailCode And &H20) <> 0 Then
                lvwFault.Items(2).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(2).SubItems(1 + i).BackColor = Color.White
            End If

        Next
        For i = 0 To 1
            If (Device(SelectedDeviceIndex).LoopNumber(i).FailCode And &H10) <> 0 Then
                lvwFault.Items(3).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(3).SubItems(1 + i).BackColor = Color.White
            End If
            ' Update forces the list view to repaint immediately instead of waiting for the next
            ' paint message.
            lvwFault.Update()

        Next
        For i = 0 To 1
            If (Device(SelectedDeviceIndex).LoopNumber(i).FailCode And &H8) <> 0 Then
                lvwFault.Items(4).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(4).SubItems(1 + i).BackColor = Color.White
            End If
            lvwFault.Update()
        Next
        For i = 0 To 1
            If (Device(SelectedDeviceIndex).LoopNumber(i).FailCode And &H4) <> 0 Then
                lvwFault.Items(5).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(5).SubItems(1 + i).BackColor = Color.White
            End If

        Next
        For i = 0 To 1
            'see if i2c:alert is active Acadia R1
            If Device(SelectedDeviceIndex).LoopNumber(i).smbAlert = True Then
                lvwFault.Items(6).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(6).SubItems(1 + i).BackColor = Color.White
            End If
            lvwFault.Update()

        Next

    End Sub

End Class
