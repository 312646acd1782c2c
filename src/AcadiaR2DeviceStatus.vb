' Builds three status tables in code and refreshes them on a timer from the device entry at
' GlobalVariables.SelectedDeviceIndex. The tables show per-phase current for two loops, voltages
' and temperatures, and fault flags. Load creates the tables before enabling the timer, because
' every tick writes into them by fixed row and column positions. Each tick refreshes only when
' both loops report PMBusOK = 2; otherwise the tables keep their last values. Load increments the
' shared CheckDeviceStatus counter and FormClosing decrements it, so the two always come in pairs.
Imports System.Drawing.Text
Imports System.Drawing.Text.FontCollection

#Region "Imports"
Imports System.IO.BinaryReader
Imports System.Drawing.Drawing2D
#End Region

Public Class AcadiaR2DeviceStatus
    ''' <summary>
    ''' Filled by the Add methods at load and then used by the Update methods. Rows and subitems are
    ''' addressed by index, so the row order built in each Add method must match the indexes used in
    ''' the matching Update method.
    ''' </summary>
    Dim lvwCurrent, lvwVoltage, lvwFault As FlickerFreeListView

    ''' <summary>
    ''' The tables must exist before the timer is enabled; otherwise the first tick would index into
    ''' fields that are still Nothing.
    ''' </summary>
    Private Sub AcadiaR2DeviceStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddlvwCurrent()
        AddlvwVoltage() ' base voltage
        AddlvwFault()

        ' Balanced by the decrement in the FormClosing handler below.
        CheckDeviceStatus = CheckDeviceStatus + 1
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Despite its name, this runs on FormClosing. It stops the timer so no tick touches the tables
    ''' after the form begins closing.
    ''' </summary>
    Private Sub AcadiaDeviceStatusLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing
        CheckDeviceStatus = CheckDeviceStatus - 1
        Timer1.Stop()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopping here and restarting at the end means the interval is measured from the end of
        ' one refresh, so refreshes cannot overlap.
        Timer1.Stop()

        ' Both loops must report PMBusOK = 2. If either does not, all three tables keep what they
        ' last showed.
        If GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusOK = 2 And GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).PMBusOK = 2 Then

            UpdateCurrent()
            UpdateVoltage()
            UpdateFault()

        End If

        Timer1.Start()

    End Sub

    ''' <summary>
    ''' Lets other code pause refreshing, for example while it uses the device, and resume it with
    ''' StartTimer1.
    ''' </summary>
    Public Sub StopTimer1()
        Timer1.Stop()
    End Sub

    Public Sub StartTimer1()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Builds nine rows: row 0 is Iout and rows 1 to 8 are phases. Column 1 is loop 1 and column 2
    ''' is loop 2. UpdateCurrent relies on these nine rows when it blanks rows 0 to 8.
    ''' </summary>
    Private Sub AddlvwCurrent()
        Dim i As Integer = 0
        Dim lvi As ListViewItem
        Dim targetListView As New FlickerFreeListView

        ' Add coulmns
        targetListView.Columns.Add("Register", 55, HorizontalAlignment.Center)
        targetListView.Columns.Add("Loop1", 50, HorizontalAlignment.Center)
        targetListView.Columns.Add("Loop2", 50, HorizontalAlignment.Center)

        targetListView.Location = New System.Drawing.Point(2, 3)
        targetListView.Name = "lvwCurrent"
        targetListView.Size = New System.Drawing.Size(160, 185)
        targetListView.View = System.Windows.Forms.View.Details
        targetListView.FullRowSelect = False
        targetListView.GridLines = True
        targetListView.HeaderStyle = ColumnHeaderStyle.Nonclickable

        ' Add subitems (as columns)
        lvi = targetListView.Items.Add("Iout")
        lvi.SubItems.Add("")
        lvi.SubItems.Add("")

        ' iphase (backcolor = red if iphase fault = 1)
        For i = 0 To 7
            ' Labels run from Ø1 to Ø8, so phase index j appears in row j + 1.
            lvi = targetListView.Items.Add("Ø" & (i + 1).ToString)
            lvi.SubItems.Add("")
            lvi.SubItems.Add("")

        Next

        lvwCurrent = targetListView

        ' Attach to the form
        Me.Controls.Add(targetListView)
    End Sub
    ''' <summary>
    ''' Row order is Vout Loop 1, Vout Loop 2, Vin, Vcc, Vaux, Temp 1, Temp 2, OffsetAddr, Chip
    ''' Enable 1, Chip Enable 2. UpdateVoltage writes rows 0 to 9 by exactly these positions.
    ''' </summary>
    Private Sub AddlvwVoltage()

        Dim lvi As ListViewItem

        ' Create new listview
        Dim targetListView As New FlickerFreeListView
        targetListView.Columns.Add("Register", 80, HorizontalAlignment.Center)
        targetListView.Columns.Add("Value", 80, HorizontalAlignment.Center)
        targetListView.Location = New System.Drawing.Point(166, 3)
        targetListView.Name = "lvwVoltage"
        targetListView.Size = New System.Drawing.Size(168, 200)
        targetListView.View = System.Windows.Forms.View.Details
        targetListView.FullRowSelect = False
        targetListView.GridLines = True
        targetListView.HeaderStyle = ColumnHeaderStyle.Nonclickable

        lvi = targetListView.Items.Add("Vout Loop 1")
        lvi.SubItems.Add("0 V")
        lvi = targetListView.Items.Add("Vout Loop 2")
        lvi.SubItems.Add("0 V")
        lvi = targetListView.Items.Add("Vin")
        lvi.SubItems.Add("0 V")
        lvi = targetListView.Items.Add("Vcc")
        lvi.SubItems.Add("0 V")
        lvi = targetListView.Items.Add("Vaux")
        lvi.SubItems.Add("0 V")
        lvi = targetListView.Items.Add("Temp 1")
        lvi.SubItems.Add("25° C")
        lvi = targetListView.Items.Add("Temp 2")
        lvi.SubItems.Add("25° C")
        lvi = targetListView.Items.Add("OffsetAddr")
        lvi.SubItems.Add("0")
        lvi = targetListView.Items.Add("Chip Enable 1")
        lvi.SubItems.Add("Disable")
        lvi = targetListView.Items.Add("Chip Enable 2")
        lvi.SubItems.Add("Disable")

        lvwVoltage = targetListView

        ' Attach to the form
        Me.Controls.Add(targetListView)


    End Sub
    ''' <summary>
    ''' Builds seven rows: OTP, OCP, OVP, UVP, Vin, Vcc and SAlert, each with one cell per loop.
    ''' UpdateFault colours these cells by row index.
    ''' </summary>
    Private Sub AddlvwFault()

        Dim i As Integer
        Dim lvi As ListViewItem

        ' Create new listview
        Dim targetListView As New FlickerFreeListView

        ' Add coulmns
        targetListView.Columns.Add("Fault", 50, HorizontalAlignment.Center)
        targetListView.Columns.Add("Loop 1", 45, HorizontalAlignment.Center)
        targetListView.Columns.Add("Loop 2", 45, HorizontalAlignment.Center)

        targetListView.Location = New System.Drawing.Point(340, 3)
        targetListView.Name = "lvwFault"
        targetListView.Size = New System.Drawing.Size(150, 152)
        targetListView.View = System.Windows.Forms.View.Details
        targetListView.FullRowSelect = False
        targetListView.GridLines = True
        targetListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
        ' Add subitems (as columns)
        lvi = targetListView.Items.Add("OTP")
        ' With this set to False, each subitem keeps its own BackColor; otherwise the item's style
        ' would override the per-loop colours.
        lvi.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvi.SubItems.Add("")
            ' Uses index i + 1 because subitem 0 is the row label itself.
            lvi.SubItems(i + 1).BackColor = Color.White
        Next i
        lvi = targetListView.Items.Add("OCP")
        lvi.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvi.SubItems.Add("")
            lvi.SubItems(i + 1).BackColor = Color.White
        Next i
        lvi = targetListView.Items.Add("OVP")
        lvi.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvi.SubItems.Add("")
            lvi.SubItems(i + 1).BackColor = Color.White

        Next i
        lvi = targetListView.Items.Add("UVP")
        lvi.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvi.SubItems.Add("")
            lvi.SubItems(i + 1).BackColor = Color.White
        Next i
        lvi = targetListView.Items.Add("Vin")
        lvi.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvi.SubItems.Add("")
            lvi.SubItems(i + 1).BackColor = Color.White
        Next i
        lvi = targetListView.Items.Add("Vcc")
        lvi.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvi.SubItems.Add("")
            lvi.SubItems(i + 1).BackColor = Color.White
        Next i
        lvi = targetListView.Items.Add("SAlert")
        lvi.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvi.SubItems.Add("")
            lvi.SubItems(i + 1).BackColor = Color.White
        Next i


        lvwFault = targetListView
        ' Attach to the form
        Me.Controls.Add(targetListView)
    End Sub

    ''' <summary>
    ''' Fills the Iout row and the phase rows for each loop. A loop's column is filled only when its
    ''' phase count is nonzero; otherwise the whole column, Iout included, is blanked.
    ''' </summary>
    Private Sub UpdateCurrent()
        Dim bin As String
        ' The fault mask becomes an 8-character string. Loop 1 phase j reads character 7 - j, and
        ' loop 2 phase j reads character j, so the two loops read from opposite ends. For phase 0,
        ' loop 1 uses the last character and loop 2 uses the first.
        bin = Int2Bin(GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).phaseFault, 8)

        ' Runs before NumberOfPhases is read for either loop below.
        UpdatePhaseCount(GlobalVariables.SelectedDeviceIndex)
        Dim loop1PhaseCount, loop2PhaseCount As Integer
        loop1PhaseCount = GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        loop2PhaseCount = GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
        Dim txIout1, txIout2 As Single
        Dim i, j As Integer
        txIout1 = 0
        txIout2 = 0

        For i = 0 To 7
            ' This changes the shared device data, not just the display. A stored 255 becomes 0
            ' for every later reader.
            If GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).PhaseCurrent(i) > 254 Then
                GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).PhaseCurrent(i) = 0
            End If
        Next i

        txIout1 = GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).Iout
        txIout2 = GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).Iout

        If loop1PhaseCount <> 0 Then
            lvwCurrent.Items(0).SubItems(1).Text = Format(txIout1, "##0.0") & " A" 'IOUT LOOP 1
            ' The phase count must be at most 8. A larger count would index past row 8 and give a
            ' negative Substring start.
            For j = 0 To (loop1PhaseCount - 1)
                ' When the loop's Iout is exactly 0, every active phase row shows 0.0 A whatever
                ' PhaseCurrent holds.
                If txIout1 = 0 Then
                    lvwCurrent.Items(1 + j).SubItems(1).Text = "0.0 A"
                Else
                    lvwCurrent.Items(1 + j).SubItems(1).Text = Format(GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).PhaseCurrent(j), "##0.0") & " A"
                End If

                ' The character is compared numerically with 1. Only a set bit turns the cell red,
                ' and the item style is switched off at that point so the colour shows.
                If bin.Substring(7 - j, 1) = 1 Then
                    lvwCurrent.Items(j + 1).UseItemStyleForSubItems = False
                    lvwCurrent.Items(1 + j).SubItems(1).BackColor = Color.Red
                Else
                    lvwCurrent.Items(1 + j).SubItems(1).BackColor = Color.White
                End If

            Next
            ' Blanks the rows past the active phases. With 8 phases the range 8 To 7 is empty and
            ' nothing is cleared.
            For j = loop1PhaseCount To 7
                lvwCurrent.Items(1 + j).SubItems(1).Text = ""
                lvwCurrent.Items(1 + j).SubItems(1).BackColor = Color.White
            Next
        Else
            For i = 0 To 8
                lvwCurrent.Items(i).SubItems(1).Text = ""
                lvwCurrent.Items(i).SubItems(1).BackColor = Color.White
            Next
        End If

        If loop2PhaseCount <> 0 Then
            lvwCurrent.Items(0).SubItems(2).Text = Format(txIout2, "##0.0") & " A" 'IOUT LOOP 2

            For j = 0 To (loop2PhaseCount - 1)
                If txIout2 = 0 Then
                    lvwCurrent.Items(1 + j).SubItems(2).Text = "0.0 A"
                Else
                    ' Loop 2 takes currents from the top of the array downward. With 3 phases,
                    ' rows Ø1, Ø2 and Ø3 show PhaseCurrent(7), (6) and (5).
                    lvwCurrent.Items(j + 1).SubItems(2).Text = Format(GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).PhaseCurrent(7 - j), "##0.0") & " A"
                End If

                If bin.Substring(j, 1) = 1 Then
                    lvwCurrent.Items(1 + j).UseItemStyleForSubItems = False
                    lvwCurrent.Items(1 + j).SubItems(2).BackColor = Color.Red
                Else
                    lvwCurrent.Items(1 + j).SubItems(2).BackColor = Color.White
                End If
            Next
            For j = loop2PhaseCount To 7
                lvwCurrent.Items(1 + j).SubItems(2).Text = ""
                lvwCurrent.Items(1 + j).SubItems(2).BackColor = Color.White
            Next
        Else
            For i = 0 To 8
                lvwCurrent.Items(i).SubItems(2).Text = ""
                lvwCurrent.Items(i).SubItems(2).BackColor = Color.White
            Next
        End If

    End Sub
    Private Sub UpdateVoltage()

        Dim i As Integer

        For i = 0 To 1
            ' Vout is shown with three decimals, for example 1.2 becomes "1.200 V".
            lvwVoltage.Items(i).SubItems(1).Text = Format(GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(i).Vout, "0.000") & " V"
        Next

        ' Vin is read from loop 0 only, since the table has a single Vin row.
        lvwVoltage.Items(2).SubItems(1).Text = Format(GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).Vin, "#0.00") & " V"
        lvwVoltage.Items(3).SubItems(1).Text = Format(GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).i2cVcc, "0.00") & " V"
        lvwVoltage.Items(4).SubItems(1).Text = Format(GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).Vaux, "0.00") & " V"
        ' The "##0" format rounds to whole degrees, for example 45.6 shows as "46° C".
        lvwVoltage.Items(5).SubItems(1).Text = Format(GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).i2cTemp1, "##0") & "° C"
        lvwVoltage.Items(6).SubItems(1).Text = Format(GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).i2cTemp2, "##0") & "° C"
        lvwVoltage.Items(7).SubItems(1).Text = GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).i2cSaddr.ToString

        ' Only rows 8 and 9 exist for chip enable, so NumberOfLoops must not exceed 2. With one
        ' loop, row 9 keeps its previous text, which is "Disable" at first.
        For i = 0 To (GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).NumberOfLoops - 1)
            If GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(i).ChipEnable = True Then
                lvwVoltage.Items(8 + i).SubItems(1).Text = "Enable"
            Else : lvwVoltage.Items(8 + i).SubItems(1).Text = "Disable"
            End If
        Next

    End Sub
    ''' <summary>
    ''' Rows 0 to 5 each test one FailCode bit, from &amp;H80 down to &amp;H4 in the order OTP, OCP,
    ''' OVP, UVP, Vin, Vcc. A set bit colours that loop's cell Coral, and a clear bit colours it
    ''' White. For example, FailCode &amp;H50 marks OCP and UVP.
    ''' </summary>
    Private Sub UpdateFault()
        lvwFault.Items(0).UseItemStyleForSubItems = False
        For i = 0 To 1
            If (GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(i).FailCode And &H80) > 0 Then
                lvwFault.Items(0).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(0).SubItems(1 + i).BackColor = Color.White
            End If
        Next
        lvwFault.Items(1).UseItemStyleForSubItems = False
        For i = 0 To 1
            If (GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(i).FailCode And &H40) > 0 Then
                lvwFault.Items(1).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(1).SubItems(1 + i).BackColor = Color.White
            End If
        Next
        lvwFault.Items(2).UseItemStyleForSubItems = False
        For i = 0 To 1
            If (GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(i).FailCode And &H20) > 0 Then
                lvwFault.Items(2).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(2).SubItems(1 + i).BackColor = Color.White
            End If
        Next
        lvwFault.Items(3).UseItemStyleForSubItems = False
        For i = 0 To 1
            If (GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(i).FailCode And &H10) > 0 Then
                lvwFault.Items(3).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(3).SubItems(1 + i).BackColor = Color.White
            End If
        Next
        lvwFault.Items(4).UseItemStyleForSubItems = False
        For i = 0 To 1
            If (GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(i).FailCode And &H8) > 0 Then
                lvwFault.Items(4).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(4).SubItems(1 + i).BackColor = Color.White
            End If
        Next
        lvwFault.Items(5).UseItemStyleForSubItems = False
        For i = 0 To 1
            If (GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(i).FailCode And &H4) > 0 Then
                lvwFault.Items(5).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(5).SubItems(1 + i).BackColor = Color.White
            End If
        Next

        ' The SAlert row comes from the smbAlert flag rather than from a FailCode bit.
        lvwFault.Items(6).UseItemStyleForSubItems = False
        For i = 0 To 1
            If GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(i).smbAlert = True Then
                lvwFault.Items(6).SubItems(1 + i).BackColor = Color.Coral
            Else
                lvwFault.Items(6).SubItems(1 + i).BackColor = Color.White
            End If
        Next

    End Sub

End Class
