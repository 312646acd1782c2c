''' <summary>
''' Shows a live status panel for the device at SelectedDeviceIndex in the shared Device array. It
''' uses three list views built in code on load: output current per loop and phase, a table of
''' voltages, temperatures, address and chip-enable state, and a grid of fault flags. Timer1 drives
''' polling, and each tick refreshes all three lists only while both loops report PMBusOK equal to
''' 2; otherwise the last values stay on screen. Each update method writes rows by fixed position,
''' so the row order set up in the matching Add method must stay in step with it.
''' </summary>
Public Class AcadiaDeviceStatus
    Private lvwCurrent As FlickerFreeListView
    Private lvwPhaseFault As FlickerFreeListView
    Private lvwVoltage As FlickerFreeListView
    Private lvwFault As FlickerFreeListView

    ''' <summary>
    ''' The lists are built before Timer1 is enabled because every tick writes into them by row
    ''' index.
    ''' </summary>
    Private Sub AcadiaDeviceStatus_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        AddlvwCurrent()
        AddlvwVoltage()
        AddlvwFault()
        ' Raised here and lowered in the FormClosing handler, so each form that loads and closes
        ' leaves the counter balanced.
        CheckDeviceStatus += 1
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Runs on FormClosing despite its name and undoes the Load handler's increment.
    ''' </summary>
    Private Sub AcadiaDeviceStatusLeave(sender As Object, e As System.EventArgs) Handles Me.FormClosing
        CheckDeviceStatus -= 1
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        ' The timer is stopped for the whole refresh and restarted after it, so the next interval
        ' counts from the end of the update.
        Timer1.Stop()

        ' VB's And evaluates both sides; the lists change only when both loops report PMBusOK
        ' equal to 2.
        If (Device(SelectedDeviceIndex).LoopNumber(0).PMBusOK = 2 And
            Device(SelectedDeviceIndex).LoopNumber(1).PMBusOK = 2) Then
            UpdateCurrent()
            UpdateVoltage()
            UpdateFault()
        End If

        Timer1.Start()
    End Sub
    ''' <summary>
    ''' Lets other code pause and resume polling without closing the form.
    ''' </summary>
    Public Sub StopTimer1()
        Timer1.Stop()
    End Sub
    Public Sub StartTimer1()
        Timer1.Start()
    End Sub
    ''' <summary>
    ''' Builds a label column and one column per loop, with row 0 for the loop total Iout and rows 1
    ''' to 8 for phases Ø1 to Ø8; UpdateCurrent addresses rows 0 to MAX_NUMBEROFPHASES, so that
    ''' constant must not exceed 8 with this layout.
    ''' </summary>
    Private Sub AddlvwCurrent()
        ' This sub adds the listview elements
        Dim index As Integer
        Dim item As ListViewItem
        Dim objNewListView As FlickerFreeListView = New FlickerFreeListView

        With objNewListView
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

        item = objNewListView.Items.Add("Iout")
        ' Both cells are created here because UpdateCurrent only sets SubItems(1) and SubItems(2)
        ' and never adds them.
        item.SubItems.Add("")
        item.SubItems.Add("")

        For index = 0 To 7
            item = objNewListView.Items.Add("Ø" & (index + 1).ToString)
            item.SubItems.Add("")
            item.SubItems.Add("")
        Next

        lvwCurrent = objNewListView
        Me.Controls.Add(objNewListView)
    End Sub
    ''' <summary>
    ''' UpdateVoltage relies on these ten row positions: 0 and 1 loop output voltages, 2 Vin, 3 Vcc,
    ''' 4 Vaux, 5 and 6 temperatures, 7 OffsetAddr, 8 and 9 chip enable; the texts here are
    ''' placeholders until the first refresh.
    ''' </summary>
    Private Sub AddlvwVoltage()
        ' This sub adds the listview elements
        Dim item As ListViewItem
        Dim objNewListView As FlickerFreeListView = New FlickerFreeListView

        With objNewListView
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

        item = objNewListView.Items.Add("Vout Loop 1")
        item.SubItems.Add("0 V")
        item = objNewListView.Items.Add("Vout Loop 2")
        item.SubItems.Add("0 V")
        item = objNewListView.Items.Add("Vin")
        item.SubItems.Add("0 V")
        item = objNewListView.Items.Add("Vcc")
        item.SubItems.Add("0 V")
        item = objNewListView.Items.Add("Vaux")
        item.SubItems.Add("0 V")
        item = objNewListView.Items.Add("Temp 1")
        item.SubItems.Add("25° C")
        item = objNewListView.Items.Add("Temp 2")
        item.SubItems.Add("25° C")
        item = objNewListView.Items.Add("OffsetAddr")
        item.SubItems.Add("0")
        item = objNewListView.Items.Add("Chip Enable 1")
        item.SubItems.Add("Disable")
        item = objNewListView.Items.Add("Chip Enable 2")
        item.SubItems.Add("Disable")

        lvwVoltage = objNewListView
        Me.Controls.Add(objNewListView)
    End Sub
    ''' <summary>
    ''' The seven rows map in order to FailCode bits &amp;H80, &amp;H40, &amp;H20, &amp;H10, &amp;H8
    ''' and &amp;H4 for OTP through Vcc, and to smbAlert for SAlert, as tested in UpdateFault.
    ''' </summary>
    Private Sub AddlvwFault()
        ' This sub adds the listview elements
        Dim index As Integer
        Dim item As ListViewItem
        Dim objNewListView As FlickerFreeListView = New FlickerFreeListView

        With objNewListView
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
        item = objNewListView.Items.Add("OTP")
        For index = 0 To 1
            item.SubItems.Add("")
            item.SubItems(index + 1).BackColor = Color.White
        Next

        item = objNewListView.Items.Add("OCP")
        For index = 0 To 1
            item.SubItems.Add("")
            item.SubItems(index + 1).BackColor = Color.White
        Next

        item = objNewListView.Items.Add("OVP")
        For index = 0 To 1
            item.SubItems.Add("")
            item.SubItems(index + 1).BackColor = Color.White
        Next

        item = objNewListView.Items.Add("UVP")
        For index = 0 To 1
            item.SubItems.Add("")
            item.SubItems(index + 1).BackColor = Color.White
        Next

        item = objNewListView.Items.Add("Vin")
        For index = 0 To 1
            item.SubItems.Add("")
            item.SubItems(index + 1).BackColor = Color.White
        Next

        item = objNewListView.Items.Add("Vcc")
        For index = 0 To 1
            item.SubItems.Add("")
            item.SubItems(index + 1).BackColor = Color.White
        Next

        item = objNewListView.Items.Add("SAlert")
        For index = 0 To 1
            item.SubItems.Add("")
            item.SubItems(index + 1).BackColor = Color.White
        Next

        ' Without this, each row's own style overrides the per-cell BackColor and the coral fault
        ' colors would not be drawn.
        For Each item In objNewListView.Items
            item.UseItemStyleForSubItems = False
        Next

        lvwFault = objNewListView
        Me.Controls.Add(objNewListView)
    End Sub

    Private Sub UpdateCurrent()
        ' This Sub updates the listview status
        Dim phasefaultstring As String
        Dim loop1Phases As Integer
        Dim loop2Phases As Integer
        Dim phaseIndex As Integer
        Dim loop1IoutValue As Single
        Dim loop2IoutValue As Single
        Dim itemcnt As Integer
        Dim indexCount As Integer

        ' Loop 1 reads this binary string from position 7 downward and loop 2 from position 0
        ' upward, so the two loops use opposite ends of it.
        phasefaultstring = Int2Bin(Device(SelectedDeviceIndex).phaseFault, MAX_NUMBEROFPHASES)

        UpdatePhaseCount(SelectedDeviceIndex)
        loop1Phases = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        loop2Phases = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
        loop1IoutValue = 0.0
        loop2IoutValue = 0.0

        ' Values above 254 are zeroed in the device record itself, not just on screen, so a
        ' reading of 255 shows as "0.0 A" and stays 0 for other readers of PhaseCurrent.
        For phaseIndex = 0 To (MAX_NUMBEROFPHASES - 1)
            If (Device(SelectedDeviceIndex).PhaseCurrent(phaseIndex) > 254) Then
                Device(SelectedDeviceIndex).PhaseCurrent(phaseIndex) = 0
            End If
        Next

        loop1IoutValue = Device(SelectedDeviceIndex).LoopNumber(0).Read(LOOP_UOUT_REGADDR)
        loop2IoutValue = Device(SelectedDeviceIndex).LoopNumber(1).Read(LOOP_UOUT_REGADDR)

        ' With loop1Phases = 3, row 0 shows the total, rows 1 to 3 the phases, and rows 4 to
        ' MAX_NUMBEROFPHASES are blanked; with 0 phases every row in column 1, Iout included, is
        ' blanked.
        If (loop1Phases <> 0) Then
            ' "##0.0" keeps one decimal, so 12.345 becomes "12.3 A" and 0.04 becomes "0.0 A".
            lvwCurrent.Items(0).SubItems(1).Text = Format(loop1IoutValue, "##0.0") & " A"
            For indexCount = 0 To (loop1Phases - 1)
                ' When the loop total is exactly 0.0, every phase row shows "0.0 A" whatever
                ' PhaseCurrent holds.
                If (loop1IoutValue = 0.0) Then
                    lvwCurrent.Items(indexCount + 1).SubItems(1).Text = "0.0 A"
                Else
                    lvwCurrent.Items(indexCount + 1).SubItems(1).Text = Format(Device(SelectedDeviceIndex).PhaseCurrent(indexCount), "##0.0") & " A"
                End If
                ' The one-character string is converted to a number for the comparison with 1;
                ' phase k reads character 7 - k, so phase 0 uses the last character of an
                ' eight-character string.
                If (phasefaultstring.Substring(7 - indexCount, 1) = 1) Then
                    ' Clearing the row style lets the red cell appear; the flag is never set back,
                    ' so later white resets on this row also show.
                    lvwCurrent.Items(indexCount + 1).UseItemStyleForSubItems = False
                    lvwCurrent.Items(indexCount + 1).SubItems(1).BackColor = Color.Red
                Else
                    lvwCurrent.Items(indexCount + 1).SubItems(1).BackColor = Color.White
                End If
            Next
            For itemcnt = (loop1Phases + 1) To MAX_NUMBEROFPHASES
                lvwCurrent.Items(itemcnt).SubItems(1).Text = ""
                lvwCurrent.Items(itemcnt).SubItems(1).BackColor = Color.White
            Next
        Else
            For itemcnt = 0 To (MAX_NUMBEROFPHASES)
                lvwCurrent.Items(itemcnt).SubItems(1).Text = ""
                lvwCurrent.Items(itemcnt).SubItems(1).BackColor = Color.White
            Next
        End If
        If (loop2Phases <> 0) Then
            lvwCurrent.Items(0).SubItems(2).Text = Format(loop2IoutValue, "##0.0") & " A"
            For indexCount = 0 To (loop2Phases - 1)
                If (loop2IoutValue = 0.0) Then
                    lvwCurrent.Items(indexCount + 1).SubItems(2).Text = "0.0 A"
                Else
                    ' Loop 2 reads PhaseCurrent from the top of the array down: with two phases,
                    ' rows 1 and 2 show PhaseCurrent(7) and PhaseCurrent(6).
                    lvwCurrent.Items(indexCount + 1).SubItems(2).Text = Format(Device(SelectedDeviceIndex).PhaseCurrent(7 - indexCount), "##0.0") & " A"
                End If
                ' Phase k of loop 2 uses character k, mirroring loop 1's 7 - k.
                If (phasefaultstring.Substring(indexCount, 1) = 1) Then
                    lvwCurrent.Items(indexCount + 1).UseItemStyleForSubItems = False
                    lvwCurrent.Items(indexCount + 1).SubItems(2).BackColor = Color.Red
                Else
                    lvwCurrent.Items(indexCount + 1).SubItems(2).BackColor = Color.White
                End If
            Next
            For itemcnt = (loop2Phases + 1) To MAX_NUMBEROFPHASES
                lvwCurrent.Items(itemcnt).SubItems(2).Text = ""
                lvwCurrent.Items(itemcnt).SubItems(2).BackColor = Color.White
            Next
        Else
            For itemcnt = 0 To (MAX_NUMBEROFPHASES)
                lvwCurrent.Items(itemcnt).SubItems(2).Text = ""
                lvwCurrent.Items(itemcnt).SubItems(2).BackColor = Color.White
            Next
        End If

    End Sub
    Private Sub UpdateVoltage()
        ' This Sub updates the listview status
        Dim index As Integer
        Dim indexCount As Integer

        ' Rows 0 and 1 get each loop's output voltage with three decimals, e.g. 1.2 becomes "1.200
        ' V".
        For index = 0 To (MAX_NUMBEROFLOOPS - 1)
            lvwVoltage.Items(index).SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(index).Read(LOOP_VOSNS_CMPST_REGADDR), "0.000") & " V"
        Next
        ' Vin is read through loop 0 only and shown with two decimals, e.g. 12.5 becomes "12.50
        ' V".
        lvwVoltage.Items(2).SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(0).Read(LOOP_VIN_REGADDR), "#0.00") & " V"
        lvwVoltage.Items(3).SubItems(1).Text = Format(Device(SelectedDeviceIndex).i2cVcc, "0.00") & " V"
        lvwVoltage.Items(4).SubItems(1).Text = Format(Device(SelectedDeviceIndex).Vaux, "0.00") & " V"
        ' "##0" rounds to whole degrees, so 25.6 shows as "26° C".
        lvwVoltage.Items(5).SubItems(1).Text = Format(Device(SelectedDeviceIndex).i2cTemp1, "##0") & "° C"
        lvwVoltage.Items(6).SubItems(1).Text = Format(Device(SelectedDeviceIndex).i2cTemp2, "##0") & "° C"
        lvwVoltage.Items(7).SubItems(1).Text = Device(SelectedDeviceIndex).i2cSaddr.ToString()
        ' Chip-enable rows start at 8; with one loop only row 8 is refreshed and row 9 keeps its
        ' last text, and with no row past 9, NumberOfLoops must not exceed 2.
        For indexCount = 0 To (Device(SelectedDeviceIndex).NumberOfLoops - 1)
            If (Device(SelectedDeviceIndex).LoopNumber(indexCount).ChipEnable = True) Then
                lvwVoltage.Items(8 + indexCount).SubItems(1).Text = "Enable"
            Else
                lvwVoltage.Items(8 + indexCount).SubItems(1).Text = "Disable"
            End If
        Next
    End Sub
    ''' <summary>
    ''' Only cell colors change here: coral when a flag is present, white otherwise, one column per
    ''' loop. A FailCode of &amp;HA0 sets bits &amp;H80 and &amp;H20, so that loop's OTP and OVP
    ''' cells turn coral and the rest white.
    ''' </summary>
    Private Sub UpdateFault()
        ' This Sub updates the listview status
        Dim sindex As Integer

        For sindex = 0 To 1
            If (((Device(SelectedDeviceIndex).LoopNumber(sindex).FailCode) And &H80) <> 0) Then
                lvwFault.Items(0).SubItems(1 + sindex).BackColor = Color.Coral
            Else
                lvwFault.Items(0).SubItems(1 + sindex).BackColor = Color.White
            End If
        Next

        For sindex = 0 To 1
            If (((Device(SelectedDeviceIndex).LoopNumber(sindex).FailCode) And &H40) <> 0) Then
                lvwFault.Items(1).SubItems(1 + sindex).BackColor = Color.Coral
            Else
                lvwFault.Items(1).SubItems(1 + sindex).BackColor = Color.White
            End If
        Next

        For sindex = 0 To 1
            If (((Device(SelectedDeviceIndex).LoopNumber(sindex).FailCode) And &H20) <> 0) Then
                lvwFault.Items(2).SubItems(1 + sindex).BackColor = Color.Coral
            Else
                lvwFault.Items(2).SubItems(1 + sindex).BackColor = Color.White
            End If
        Next

        For sindex = 0 To 1
            If (((Device(SelectedDeviceIndex).LoopNumber(sindex).FailCode) And &H10) <> 0) Then
                lvwFault.Items(3).SubItems(1 + sindex).BackColor = Color.Coral
            Else
                lvwFault.Items(3).SubItems(1 + sindex).BackColor = Color.White
            End If
            ' Update repaints the list's invalidated area at once instead of waiting for the next
            ' paint message.
            lvwFault.Update()
        Next
        For sindex = 0 To 1
            If (((Device(SelectedDeviceIndex).LoopNumber(sindex).FailCode) And &H8) <> 0) Then
                lvwFault.Items(4).SubItems(1 + sindex).BackColor = Color.Coral
            Else
                lvwFault.Items(4).SubItems(1 + sindex).BackColor = Color.White
            End If
            lvwFault.Update()
        Next

        For sindex = 0 To 1
            If (((Device(SelectedDeviceIndex).LoopNumber(sindex).FailCode) And &H4) <> 0) Then
                lvwFault.Items(5).SubItems(1 + sindex).BackColor = Color.Coral
            Else
                lvwFault.Items(5).SubItems(1 + sindex).BackColor = Color.White
            End If
        Next
        For sindex = 0 To 1
            ' SAlert follows the loop's smbAlert flag rather than a FailCode bit.
            If (Device(SelectedDeviceIndex).LoopNumber(sindex).smbAlert) Then
                lvwFault.Items(6).SubItems(1 + sindex).BackColor = Color.Coral
            Else
                lvwFault.Items(6).SubItems(1 + sindex).BackColor = Color.White
            End If
            lvwFault.Update()
        Next
    End Sub
End Class
