' Shows a live status panel for the currently selected device, built from three list views that
' are created in code on load and then refreshed by a timer. Each tick reads fields of
' Device(SelectedDeviceIndex) and rewrites cell text and colours. Current, voltage and fault data
' go into fixed row positions, so the Add routines and the Update routines must agree on row
' order. The update routines index into the list views, so they only work once the Add routines
' have run. Opening the form raises the shared CheckDeviceStatus counter by one and closing lowers
' it by one.
Imports System.Threading
Partial Public Class AcadieR0DeviceStatus

    Private lvwVoltage As FlickerFreeListView
    Private lvwCurrent As FlickerFreeListView
    Private lvwFault As FlickerFreeListView
    Private Sub AcadieR0DeviceStatus_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The list views are built before the timer is enabled, because the tick handler indexes
        ' into their rows and would find no rows otherwise.
        AddlvwCurrent()
        AddlvwVoltage()
        AddlvwFault()
        ' The counter is raised here and lowered in the FormClosing handler, so each open instance
        ' of this form adds exactly one to it.
        CheckDeviceStatus = CheckDeviceStatus + 1
        Timer1.Enabled = True

    End Sub
    Private Sub AcadiaDeviceStatusLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.FormClosing
        CheckDeviceStatus = CheckDeviceStatus - 1
    End Sub

    'Timer refreshes the screen every 500mS 
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' The timer is stopped while the refresh runs and restarted afterwards, so a slow update
        ' cannot let ticks pile up on each other.
        Timer1.Stop()
        ' The display is refreshed only when both loops report PMBusOK equal to 2; otherwise every
        ' cell keeps its last shown value.
        If Device(SelectedDeviceIndex).LoopNumber(0).PMBusOK = 2 And Device(SelectedDeviceIndex).LoopNumber(1).PMBusOK = 2 Then
            Call UpdateCurrent() 'Show Phase Current and Fault
            Call UpdateVoltage() 'Show Vout, Vin, Vcc, ON/OFF 
            Call UpdateFault()   'Show Status of OTP,OCP,OVP,UVP,Vin UV
        End If
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Lets other code pause the periodic refresh and resume it later without closing the form.
    ''' </summary>
    Public Sub StopTimer1()
        Timer1.Stop()
    End Sub
    Public Sub StartTimer1()
        Timer1.Start()
    End Sub

    '******* $Phase Current $*******
    Private Sub AddlvwCurrent()

        Dim SubItem As ListViewItem
        Dim i As Integer
        Dim lvw As New FlickerFreeListView
        lvw.Columns.Add("Register", 55, HorizontalAlignment.Center)
        lvw.Columns.Add("Loop1", 50, HorizontalAlignment.Center)
        lvw.Columns.Add("Loop2", 50, HorizontalAlignment.Center)
        lvw.Location = New Point(2, 3)
        lvw.Name = "lvwCurrent"
        lvw.Size = New Size(160, 185)
        lvw.View = View.Details
        lvw.FullRowSelect = False
        lvw.GridLines = True
        lvw.HeaderStyle = ColumnHeaderStyle.Nonclickable
        ' Row 0 holds each loop's total current, and rows 1 to 8 hold phases Ø1 to Ø8.
        ' UpdateCurrent addresses rows 0 to 8 by index, with column 1 for loop 1 and column 2 for
        ' loop 2.
        SubItem = lvw.Items.Add("Iout")
        SubItem.SubItems.Add("")
        SubItem.SubItems.Add("")
        For i = 0 To 7
            SubItem = lvw.Items.Add("Ø" & (i + 1).ToString)
            SubItem.SubItems.Add("")
            SubItem.SubItems.Add("")
        Next
        lvwCurrent = lvw
        Me.Controls.Add(lvw)

    End Sub

    Private Sub AddlvwVoltage()

        Dim SubItem As ListViewItem
        Dim lvw As New FlickerFreeListView

        lvw.Columns.Add("Register", 80, HorizontalAlignment.Center)
        lvw.Columns.Add("Value", 80, HorizontalAlignment.Center)
        lvw.Location = New Point(166, 3)
        lvw.Name = "lvwVoltage"
        lvw.Size = New Size(168, 200)
        lvw.View = View.Details
        lvw.FullRowSelect = False
        lvw.GridLines = True
        lvw.HeaderStyle = ColumnHeaderStyle.Nonclickable

        ' UpdateVoltage writes these rows by position: 0 and 1 are the loop outputs, 2 to 4 are
        ' supplies, 5 and 6 are temperatures, 7 is the address, and 8 and 9 are the per-loop chip
        ' enables. Inserting a row here shifts every later value.
        SubItem = lvw.Items.Add("Vout Loop 1")
        SubItem.SubItems.Add("0 V")
        SubItem = lvw.Items.Add("Vout Loop 2")
        SubItem.SubItems.Add("0 V")
        SubItem = lvw.Items.Add("Vin")
        SubItem.SubItems.Add("0 V")
        SubItem = lvw.Items.Add("Vcc")
        SubItem.SubItems.Add("0 V")
        SubItem = lvw.Items.Add("Vaux")
        SubItem.SubItems.Add("0 V")
        SubItem = lvw.Items.Add("Temp 1")
        SubItem.SubItems.Add("25° C")
        SubItem = lvw.Items.Add("Temp 2")
        SubItem.SubItems.Add("25° C")
        SubItem = lvw.Items.Add("OffsetAddr")
        SubItem.SubItems.Add("0")
        SubItem = lvw.Items.Add("Chip Enable 1")
        SubItem.SubItems.Add("Disable")
        SubItem = lvw.Items.Add("Chip Enable 2")
        SubItem.SubItems.Add("Disable")
        lvwVoltage = lvw
        Me.Controls.Add(lvw)
    End Sub

    Private Sub AddlvwFault()

        Dim SubItem As ListViewItem
        Dim i As Integer
        Dim lvw As New FlickerFreeListView
        lvw.Columns.Add("Fault", 50, HorizontalAlignment.Center)
        lvw.Columns.Add("Loop 1", 45, HorizontalAlignment.Center)
        lvw.Columns.Add("Loop 2", 45, HorizontalAlignment.Center)
        lvw.Location = New Point(340, 3)
        lvw.Name = "lvwFault"
        lvw.Size = New Size(150, 152)
        lvw.View = View.Details
        lvw.FullRowSelect = False
        lvw.GridLines = True
        lvw.HeaderStyle = ColumnHeaderStyle.Nonclickable

        ' Rows follow the bit order tested in UpdateFault: OTP &H80, OCP &H40, OVP &H20, UVP &H10,
        ' Vin &H8, Vcc &H4, then SAlert from smbAlert. Each row gets two white cells, one per
        ' loop.
        SubItem = lvw.Items.Add("OTP")
        For i = 0 To 1
            SubItem.SubItems.Add("")
            SubItem.SubItems(i + 1).BackColor = Color.White
        Next

        SubItem = lvw.Items.Add("OCP")
        For i = 0 To 1
            SubItem.SubItems.Add("")
            SubItem.SubItems(i + 1).BackColor = Color.White
        Next

        SubItem = lvw.Items.Add("OVP")
        For i = 0 To 1
            SubItem.SubItems.Add("")
            SubItem.SubItems(i + 1).BackColor = Color.White
        Next

        SubItem = lvw.Items.Add("UVP")
        For i = 0 To 1
            SubItem.SubItems.Add("")
            SubItem.SubItems(i + 1).BackColor = Color.White
        Next

        SubItem = lvw.Items.Add("Vin")
        For i = 0 To 1
            SubItem.SubItems.Add("")
            SubItem.SubItems(i + 1).BackColor = Color.White
        Next

        SubItem = lvw.Items.Add("Vcc")
        For i = 0 To 1
            SubItem.SubItems.Add("")
            SubItem.SubItems(i + 1).BackColor = Color.White
        Next

        SubItem = lvw.Items.Add("SAlert")
        For i = 0 To 1
            SubItem.SubItems.Add("")
            SubItem.SubItems(i + 1).BackColor = Color.White
        Next

        lvwFault = lvw
        Me.Controls.Add(lvw)

    End Sub

    Private Sub UpdateCurrent()

        Dim ActualString As String
        Dim ActualBinary As String

        'phaseFault 1 = Phase is faulted and 0 = Phase is not faulted
        'Rail display Zero if Total Current = 0; The lowest values we can display is 0.5A 

        UpdatePhaseCount(SelectedDeviceIndex) 'function enumerates the number of active phases and assigns to LoopNumber(0).NumberOfPhases and LoopNumber(1).NumberOfPhases
        ActualString = Int2Bin(Device(SelectedDeviceIndex).phaseFault, 8)
        ActualBinary = IIf(Device(SelectedDeviceIndex).MosfetType = "N Channel Mosfet", "13", "26") 'the binary number for PMOS is 11010, the number here is its decimal equal

        Dim rail1PhaseNum As Integer = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        Dim rail2PhaseNum As Integer = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
        Dim Rail1TotalCurrent As Single = 0
        Dim Rail2TotalCurrent As Single = 0

        ' Phase readings above 254 are overwritten with 0 in the shared device data itself, not
        ' just in the display.
        For i = 0 To 7
            If Device(SelectedDeviceIndex).PhaseCurrent(i) > 254 Then Device(SelectedDeviceIndex).PhaseCurrent(i) = 0
        Next
        
        ' The totals shown come from each loop's IoutLSB field, not from adding up the phase
        ' readings.
        Rail1TotalCurrent = Device(SelectedDeviceIndex).LoopNumber(0).IoutLSB
        Rail2TotalCurrent = Device(SelectedDeviceIndex).LoopNumber(1).IoutLSB

        If rail1PhaseNum <> 0 Then
            ' "##0.0" keeps one decimal and at least one integer digit, so 12.345 is shown as
            ' "12.3 A" and 0.04 as "0.0 A".
            lvwCurrent.Items(0).SubItems(1).Text = Format(Rail1TotalCurrent, "##0.0") & " A"
            For i = 0 To rail1PhaseNum - 1
                ' When the loop total is zero, every active phase is shown as "0.0 A", whatever
                ' its own reading is.
                If Rail1TotalCurrent = 0 Then
                    lvwCurrent.Items(1 + i).SubItems(1).Text = "0.0 A"
                Else
                    lvwCurrent.Items(1 + i).SubItems(1).Text = Format(Device(SelectedDeviceIndex).PhaseCurrent(i), "##0.0") & " A"
                End If

                ' Loop 1 phase i reads its fault flag from character 7-i of the eight-character
                ' string, counting from the right. Loop 2 below reads character i, counting from
                ' the left.
                If ActualString.Substring(7 - i, 1) = 1 Then
                    ' Sub-item colours are only drawn when UseItemStyleForSubItems is False, so it
                    ' must be cleared before the red background can show.
                    lvwCurrent.Items(i + 1).UseItemStyleForSubItems = False
                    lvwCurrent.Items(i + 1).SubItems(1).BackColor = Color.Red
                Else
                    lvwCurrent.Items(i + 1).SubItems(1).BackColor = Color.White
                End If
            Next
            ' Rows past this loop's phase count are blanked, so a drop in phase count leaves no
            ' stale values or red cells behind.
            For i = rail1PhaseNum To 7
                lvwCurrent.Items(i + 1).SubItems(1).Text = ""
                lvwCurrent.Items(i + 1).SubItems(1).BackColor = Color.White
            Next
        Else
            ' With no phases, all nine rows of this column are blanked, total included.
            For j = 0 To 8
                lvwCurrent.Items(j).SubItems(1).Text = ""
                lvwCurrent.Items(j).SubItems(1).BackColor = Color.White
            Next
        End If

        If rail2PhaseNum <> 0 Then
            lvwCurrent.Items(0).SubItems(2).Text = Format(Rail2TotalCurrent, "##0.0") & " A"
            For i = 0 To rail2PhaseNum - 1
                If Rail2TotalCurrent = 0 Then
                    lvwCurrent.Items(i + 1).SubItems(2).Text = "0.0 A"
                Else
                    ' Loop 2 takes its phases from the other end of the same eight-entry array.
                    ' With three loop-1 phases and two loop-2 phases, loop 1 uses PhaseCurrent(0)
                    ' to (2) and loop 2 uses PhaseCurrent(7) and (6).
                    lvwCurrent.Items(i + 1).SubItems(2).Text = Format(Device(SelectedDeviceIndex).PhaseCurrent(7 - i), "##0.0") & " A"
                End If

                If ActualString.Substring(i, 1) = 1 Then
                    lvwCurrent.Items(i + 1).UseItemStyleForSubItems = False
                    lvwCurrent.Items(i + 1).SubItems(2).BackColor = Color.Red
                Else
                    lvwCurrent.Items(i + 1).SubItems(2).BackColor = Color.White
                End If
            Next
            For i = rail2PhaseNum To 7
                lvwCurrent.Items(i + 1).SubItems(2).Text = ""
                lvwCurrent.Items(i + 1).SubItems(2).BackColor = Color.White
            Next
        Else
            ' Same full blanking as for loop 1, applied to column 2.
            For j = 0 To 8
                lvwCurrent.Items(j).SubItems(2).Text = ""
                lvwCurrent.Items(j).SubItems(2).BackColor = Color.White
            Next
        End If
    End Sub

    Private Sub UpdateVoltage()
        Dim tempC As Integer
        Dim tempF As Integer
        'Vout, Vcc, Vin update every loop
        For i = 0 To 1
            ' Output voltages use three fixed decimals, so 1.2 is shown as "1.200 V".
            lvwVoltage.Items(i).SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(i).Vout, "0.000") & " V"
        Next
        ' Only loop 0's Vin is shown, in the single Vin row.
        lvwVoltage.Items(2).SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(0).Vin, "#0.00") & " V"
        lvwVoltage.Items(3).SubItems(1).Text = Format(Device(SelectedDeviceIndex).i2cVcc, "0.00") & " V"
        lvwVoltage.Items(4).SubItems(1).Text = Format(Device(SelectedDeviceIndex).Vaux, "0.00") & " V"

        ' Temperatures are formatted with no decimals, so 47.6 is shown as "48° C".
        lvwVoltage.Items(5).SubItems(1).Text = Format(Device(SelectedDeviceIndex).i2cTemp1, "##0") & "° C"
        lvwVoltage.Items(6).SubItems(1).Text = Format(Device(SelectedDeviceIndex).i2cTemp2, "##0") & "° C"

        lvwVoltage.Items(7).SubItems(1).Text = Device(SelectedDeviceIndex).i2cSaddr.ToString

        ' Chip-enable rows start at index 8, so loop i writes to row 8+i.
        For i = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
            If Device(SelectedDeviceIndex).LoopNumber(i).ChipEnable Then
                lvwVoltage.Items(8 + i).SubItems(1).Text = "Enable"
            Else
                lvwVoltage.Items(8 + i).SubItems(1).Text = "Disable"
            End If
        Next

    End Sub

    Private Sub UpdateFault()
        'Show and refresh OTP of both loop
        lvwFault.Items(0).UseItemStyleForSubItems = False
        For i = 0 To 1
            ' A loop's cell turns coral when its FailCode bit is set. For example, FailCode &H50
            ' marks OCP (&H40) and UVP (&H10) and leaves the other bit rows white.
            If (Device(SelectedDeviceIndex).LoopNumber(i).FailCode And &H80) Then
                lvwFault.Items(0).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(0).SubItems(1 + i).BackColor = Color.White
            End If
        Next

        'Show and refresh OCP of both loop
        lvwFault.Items(1).UseItemStyleForSubItems = False
        For i = 0 To 1
            If (Device(SelectedDeviceIndex).LoopNumber(i).FailCode And &H40) Then
                lvwFault.Items(1).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(1).SubItems(1 + i).BackColor = Color.White
            End If
        Next

        'Show and refresh OVP of both loop
        lvwFault.Items(2).UseItemStyleForSubItems = False
        For i = 0 To 1
            If (Device(SelectedDeviceIndex).LoopNumber(i).FailCode And &H20) Then
                lvwFault.Items(2).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(2).SubItems(1 + i).BackColor = Color.White
            End If
        Next

        'Show and refresh UVP of both loop
        lvwFault.Items(3).UseItemStyleForSubItems = False
        For i = 0 To 1
            If (Device(SelectedDeviceIndex).LoopNumber(i).FailCode And &H10) Then
                lvwFault.Items(3).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(3).SubItems(1 + i).BackColor = Color.White
            End If
            ' Update forces the list view to repaint right away instead of waiting for the next
            ' paint cycle.
            lvwFault.Update()
        Next

        'Show and refresh Vin Status of both loop
        lvwFault.Items(4).UseItemStyleForSubItems = False
        For i = 0 To 1
            If (Device(SelectedDeviceIndex).LoopNumber(i).FailCode And &H8) Then
                lvwFault.Items(4).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(4).SubItems(1 + i).BackColor = Color.White
            End If
            lvwFault.Update()
        Next

        'Show and refresh Vcc Status of both loop
        lvwFault.Items(5).UseItemStyleForSubItems = False
        For i = 0 To 1
            If (Device(SelectedDeviceIndex).LoopNumber(i).FailCode And &H4) Then
                lvwFault.Items(5).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(5).SubItems(1 + i).BackColor = Color.White
            End If
        Next

        'Show and refresh PMBus Status of both loop
        lvwFault.Items(6).UseItemStyleForSubItems = False
        For i = 0 To 1
            ' This row is driven by the smbAlert flag rather than a FailCode bit.
            If (Device(SelectedDeviceIndex).LoopNumber(i).smbAlert) Then
                lvwFault.Items(6).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(6).SubItems(1 + i).BackColor = Color.White
            End If
            lvwFault.Update()
        Next

    End Sub


End Class
