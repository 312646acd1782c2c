' Shows a live status panel for the currently selected device: one list of measured readings and
' one grid of fault indicators, both built in code when the form loads. A timer then polls the
' device entry at Device(SelectedDeviceIndex) on each tick. When that device's link flag is 2, it
' copies the first loop's readings into the value column and repaints each fault cell from bits of
' FailCode. A shared counter, CheckDeviceStatus, goes up while the form is open and back down when
' it closes.
Option Explicit On
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Public Class ManhattanSVIDR1DeviceStatus
    ''' <summary>
    ''' Each list is created and placed on the form at load time, not by the designer, so these stay
    ''' Nothing until the Add routines run.
    ''' </summary>
    Dim lvwPhaseFault As FlickerFreeListView
    Dim lvwVoltage As FlickerFreeListView
    Dim lvwFault As FlickerFreeListView

    Private Sub ManhattanSVIDR1DeviceStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both lists must exist before the timer is enabled, because every tick writes into fixed
        ' rows of each list.
        AddlvwVoltage()
        AddlvwFault()

        CheckDeviceStatus += 1
        Timer1.Enabled = True

    End Sub
    ''' <summary>
    ''' Runs on FormClosing and undoes the increment made in Load, so the counter stays balanced for
    ''' each open form.
    ''' </summary>
    Private Sub AcadiaDeviceStatusLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing
        CheckDeviceStatus -= 1
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer is stopped while the update runs and restarted after it, so a slow refresh
        ' cannot overlap the next tick.
        Timer1.Stop()

        ' Product IDs 100, 102 and 104 are gated on the i2cOK flag, and all others on PMBusOK of
        ' loop 0; in either case the display is refreshed only when the flag equals 2, and
        ' otherwise the last values stay on screen.
        Select Case Device(SelectedDeviceIndex).ProductID

            Case 100, 102, 104
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    UpdateVoltage()
                    UpdateFault()
                End If
            Case Else
                If Device(SelectedDeviceIndex).LoopNumber(0).PMBusOK = 2 Then
                    UpdateVoltage()
                    UpdateFault()
                End If
        End Select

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
    Private Sub AddlvwVoltage()
        lvwVoltage = New FlickerFreeListView

        lvwVoltage.Columns.Add("Register", 80, HorizontalAlignment.Center)
        lvwVoltage.Columns.Add("Value", 80, HorizontalAlignment.Center)
        lvwVoltage.Location = New System.Drawing.Point(10, 6)
        lvwVoltage.Name = "lvwVoltage"
        lvwVoltage.Size = New System.Drawing.Size(168, 120)
        lvwVoltage.View = View.Details
        lvwVoltage.FullRowSelect = False
        lvwVoltage.GridLines = True
        lvwVoltage.HeaderStyle = ColumnHeaderStyle.Nonclickable

        ' Row order here fixes the row indexes that UpdateVoltage writes to, so rows must not be
        ' reordered or inserted without matching changes there.
        With lvwVoltage.Items.Add("Vin")
            .SubItems.Add("0 V")
        End With

        With lvwVoltage.Items.Add("Iin")
            .SubItems.Add("0 A")
        End With

        With lvwVoltage.Items.Add("Vout")
            .SubItems.Add("0 V")
        End With

        With lvwVoltage.Items.Add("Iout")
            .SubItems.Add("0 A")
        End With

        With lvwVoltage.Items.Add("Temp 1")
            .SubItems.Add("25" & ChrW(176) & " C")
        End With

        Me.Controls.Add(lvwVoltage)
    End Sub
    Private Sub AddlvwFault()
        Dim i As Integer
        Dim itm As ListViewItem

        lvwFault = New FlickerFreeListView

        lvwFault.Columns.Add("Fault", 50, HorizontalAlignment.Center)
        lvwFault.Columns.Add("Status", 45, HorizontalAlignment.Center)

        lvwFault.Location = New System.Drawing.Point(190, 6)
        lvwFault.Name = "lvwFault"
        lvwFault.Size = New System.Drawing.Size(100, 115)
        lvwFault.View = View.Details
        lvwFault.FullRowSelect = False
        lvwFault.GridLines = True
        lvwFault.HeaderStyle = ColumnHeaderStyle.Nonclickable

        itm = lvwFault.Items.Add("OTP")
        ' Turning off item styling lets each cell keep its own BackColor, which UpdateFault relies
        ' on to colour the status cell.
        itm.UseItemStyleForSubItems = False
        ' Each row gets two empty subitems, and the loop paints the first two cells white.
        For i = 0 To 1
            itm.SubItems.Add("")
            itm.SubItems(i).BackColor = Color.White
        Next

        itm = lvwFault.Items.Add("OCP")
        itm.UseItemStyleForSubItems = False
        For i = 0 To 1
            itm.SubItems.Add("")
            itm.SubItems(i).BackColor = Color.White
        Next

        itm = lvwFault.Items.Add("OVP")
        itm.UseItemStyleForSubItems = False
        For i = 0 To 1
            itm.SubItems.Add("")
            itm.SubItems(i).BackColor = Color.White
        Next

        itm = lvwFault.Items.Add("UVP")
        itm.UseItemStyleForSubItems = False
        For i = 0 To 1
            itm.SubItems.Add("")
            itm.SubItems(i).BackColor = Color.White
        Next

        itm = lvwFault.Items.Add("Vin")
        itm.UseItemStyleForSubItems = False
        For i = 0 To 1
            itm.SubItems.Add("")
            itm.SubItems(i).BackColor = Color.White
        Next

        Me.Controls.Add(lvwFault)
    End Sub
    Private Sub UpdateVoltage()
        'Output current = bit 8-15 * 4 A /256
        'Output voltage = bit 0-7 * 0.025
        'Remote output voltage = bit 0-7 * 0.025()

        Dim i As Integer = 0

        ' Measured Output Voltage
        lvwVoltage.Items(i).SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(0)(0), "#0.00") & " V"
        ' Readings are taken from LoopNumber(0) indexes 0 to 4 and written to rows 0 to 4 in the
        ' same order.
        i = i + 1

        ' Output Current 
        lvwVoltage.Items(1).SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(0)(1), "#0.00") & " A"
        i = i + 1

        ' Input Voltage 
        lvwVoltage.Items(i).SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(0)(2), "0.000") & " V"
        i = i + 1

        ' Input Current 
        lvwVoltage.Items(i).SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(0)(3), "0.000") & " A"
        i = i + 1

        ' Temperature 
        lvwVoltage.Items(i).SubItems(1).Text = Format(Device(SelectedDeviceIndex).LoopNumber(0)(4), "0") & ChrW(176) & " C"
        i = i + 1
    End Sub
    ''' <summary>
    ''' FailCode bits &amp;H80, &amp;H40, &amp;H20, &amp;H10 and &amp;H8 map to fault rows 0 to 4; a
    ''' set bit paints the Status cell coral, and a clear bit paints it white. For example, FailCode
    ''' &amp;HA0 lights OTP and OVP only.
    ''' </summary>
    Private Sub UpdateFault()
        ' Display black if no fault

        ' Handle STATUS_WORD here
        ' Only low byte of the STATUS_WORD is device dependent
        ' refer to fail bit definition in DeviceStatus.xml
        If Device(SelectedDeviceIndex).LoopNumber(0).FailCode And &H80 Then
            ' OT fault
            lvwFault.Items(0).SubItems(1).BackColor = Color.Coral
        Else

            lvwFault.Items(0).SubItems(1).BackColor = Color.White
        End If

        If Device(SelectedDeviceIndex).LoopNumber(0).FailCode And &H40 Then
            ' Iout_OC fault
            lvwFault.Items(1).SubItems(1).BackColor = Color.Coral
        Else

            lvwFault.Items(1).SubItems(1).BackColor = Color.White
        End If

        If Device(SelectedDeviceIndex).LoopNumber(0).FailCode And &H20 Then
            ' Vout_max overvoltage fault
            lvwFault.Items(2).SubItems(1).BackColor = Color.Coral
        Else

            lvwFault.Items(2).SubItems(1).BackColor = Color.White
        End If


        If Device(SelectedDeviceIndex).LoopNumber(0).FailCode And &H10 Then
            ' Vout undervoltage fault
            lvwFault.Items(3).SubItems(1).BackColor = Color.Coral
        Else

            lvwFault.Items(3).SubItems(1).BackColor = Color.White
        End If


        If Device(SelectedDeviceIndex).LoopNumber(0).FailCode And &H8 Then
            ' Vin_OV fault
            lvwFault.Items(4).SubItems(1).BackColor = Color.Coral
        Else

            lvwFault.Items(4).SubItems(1).BackColor = Color.White
        End If

        ' Forces the list to repaint at once, so the new cell colours show without waiting for the
        ' next paint cycle.
        lvwFault.Update()
    End Sub

End Class
