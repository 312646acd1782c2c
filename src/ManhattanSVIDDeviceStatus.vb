''' <summary>
''' Shows live readings and fault flags for the currently selected device in two list views that are
''' built in code when the form loads. On load the voltage and fault tables are created and added to
''' the form. Then a shared CheckDeviceStatus counter is raised and Timer1 is enabled. On each tick
''' the timer checks that communication with the device is OK, then copies the device's loop 0
''' measurements and FailCode bits into the tables. The counter is lowered again when the form
''' closes. Other code can pause and resume refreshing through StopTimer1 and StartTimer1.
''' </summary>
Public Class ManhattanSVIDDeviceStatus
    ''' <summary>
    ''' These are assigned only by AddlvwVoltage and AddlvwFault, so both must run before the first
    ''' tick calls UpdateVoltage or UpdateFault.
    ''' </summary>
    Dim lvwPhaseFault As FlickerFreeListView
    Dim lvwVoltage As FlickerFreeListView
    Dim lvwFault As FlickerFreeListView

    Private Sub ManhattanSVIDDeviceStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddlvwVoltage()

        AddlvwFault()

        ' This is paired with the decrement in the FormClosing handler, so each open instance of
        ' this form adds exactly one to the shared count.
        CheckDeviceStatus += 1
        Timer1.Enabled = True
    End Sub

    Private Sub AcadiaDeviceStatusLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosing
        CheckDeviceStatus -= 1
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopping first keeps a new tick from firing while this update is still running. Start at
        ' the end re-arms the timer.
        Timer1.Stop()

        ' IRDC100/102/104 are judged by their I2C status, and every other product by loop 0's
        ' PMBus status. If communication is not OK, the tables keep their last values.
        Select Case Device(SelectedDeviceIndex).ProductID
            Case [PRODUCT_ID].IRDC100, [PRODUCT_ID].IRDC102, [PRODUCT_ID].IRDC104
                If Device(SelectedDeviceIndex).i2cOK = I2C_COMM_STATUS_ENUM.COMM_OK Then
                    UpdateVoltage()
                    UpdateFault()
                End If
            Case Else
                If Device(SelectedDeviceIndex).LoopNumber(0).PMBusOK = PMBUS_COMM_STATUS_ENUM.COMM_OK Then
                    UpdateVoltage()
                    UpdateFault()
                End If
        End Select


        Timer1.Start()
    End Sub

    Public Sub StopTimer1()
        Timer1.Stop()
    End Sub

    Public Sub StartTimer1()
        Timer1.Start()
    End Sub

#Region "Update item Value"
    Private Sub AddlvwVoltage()
        Dim itm As ListViewItem

        Dim lvw As New FlickerFreeListView
        lvw.Columns.Add("Register", 80, HorizontalAlignment.Center)
        lvw.Columns.Add("Value", 80, HorizontalAlignment.Center)
        lvw.Location = New Point(10, 6)
        lvw.Name = "lvwVoltage"
        lvw.Size = New System.Drawing.Size(168, 120)
        lvw.View = View.Details
        lvw.FullRowSelect = False
        lvw.GridLines = True
        lvw.HeaderStyle = ColumnHeaderStyle.Nonclickable

        ' Row order matters: UpdateVoltage writes by index 0 to 4 in this same order, and the
        ' values in column 1 are only placeholders until the first update.
        itm = lvw.Items.Add("Vin")
        itm.SubItems.Add("0 V")

        itm = lvw.Items.Add("Iin")
        itm.SubItems.Add("0 A")

        itm = lvw.Items.Add("Vout")
        itm.SubItems.Add("0 V")

        itm = lvw.Items.Add("Iout")
        itm.SubItems.Add("0 A")

        itm = lvw.Items.Add("Temp 1")
        itm.SubItems.Add("25° C")

        lvwVoltage = lvw

        Me.Controls.Add(lvw)
    End Sub

    Private Sub AddlvwFault()

        Dim L As Integer = 0

        Dim itm As ListViewItem

        Dim lvw As New FlickerFreeListView
        lvw.Columns.Add("Fault", 50, HorizontalAlignment.Center)
        lvw.Columns.Add("Status", 45, HorizontalAlignment.Center)
        lvw.Location = New Point(190, 6)
        lvw.Name = "lvwFault"
        lvw.Size = New System.Drawing.Size(100, 115)
        lvw.View = View.Details
        lvw.FullRowSelect = False
        lvw.GridLines = True
        lvw.HeaderStyle = ColumnHeaderStyle.Nonclickable

        itm = lvw.Items.Add("OTP")
        ' Without this, the item's own style would override the per-cell BackColor that
        ' UpdateFault uses to mark faults.
        itm.UseItemStyleForSubItems = False
        ' Each pass adds one empty sub-item, so column 1 exists for UpdateFault. The colour of
        ' cells 0 and 1 is reset to white.
        For L = 0 To 1
            itm.SubItems.Add("")
            itm.SubItems(L).BackColor = Color.White
        Next L

        itm = lvw.Items.Add("OCP")
        itm.UseItemStyleForSubItems = False
        For L = 0 To 1
            itm.SubItems.Add("")
            itm.SubItems(L).BackColor = Color.White
        Next L

        itm = lvw.Items.Add("OVP")
        itm.UseItemStyleForSubItems = False
        For L = 0 To 1
            itm.SubItems.Add("")
            itm.SubItems(L).BackColor = Color.White
        Next L

        itm = lvw.Items.Add("UVP")
        itm.UseItemStyleForSubItems = False
        For L = 0 To 1
            itm.SubItems.Add("")
            itm.SubItems(L).BackColor = Color.White
        Next L

        itm = lvw.Items.Add("Vin")
        itm.UseItemStyleForSubItems = False
        For L = 0 To 1
            itm.SubItems.Add("")
            itm.SubItems(L).BackColor = Color.White
        Next L

        lvwFault = lvw

        Me.Controls.Add(lvw)

    End Sub

    Private Sub UpdateVoltage()
        Dim L As Integer = 0

        ' "#0.00" always shows two decimals and at least one integer digit, so 12.3456 becomes
        ' "12.35 V" and 0.5 becomes "0.50 V".
        lvwVoltage.Items(L).SubItems(1).Text = (Format(Device(SelectedDeviceIndex).LoopNumber(0).Vin, "#0.00") & " V")
        L += 1
        lvwVoltage.Items(L).SubItems(1).Text = (Format(Device(SelectedDeviceIndex).LoopNumber(0).Iin, "#0.00") & " A")
        L += 1
        ' Output values get three decimals, so 1.2 is shown as "1.200 V".
        lvwVoltage.Items(L).SubItems(1).Text = (Format(Device(SelectedDeviceIndex).LoopNumber(0).Vout, "0.000") & " V")
        L += 1
        lvwVoltage.Items(L).SubItems(1).Text = (Format(Device(SelectedDeviceIndex).LoopNumber(0).Iout, "0.000") & " A")
        L += 1
        ' The "0" format rounds to a whole number, so 25.6 is shown as "26° C".
        lvwVoltage.Items(L).SubItems(1).Text = (Format(Device(SelectedDeviceIndex).LoopNumber(0).Temperature, "0") & "° C")
        L += 1
 
    End Sub
    Private Sub UpdateFault()

        ' FailCode bits &H80, &H40, &H20, &H10 and &H8 map to rows 0 to 4 (OTP, OCP, OVP, UVP,
        ' Vin). For example, FailCode &H48 turns only the OCP and Vin cells coral and leaves the
        ' rest white.
        If (Device(SelectedDeviceIndex).LoopNumber(0).FailCode And &H80S) > 0 Then
            lvwFault.Items(0).SubItems(1).BackColor = Color.Coral
        Else
            lvwFault.Items(0).SubItems(1).BackColor = Color.White
        End If

        If (Device(SelectedDeviceIndex).LoopNumber(0).FailCode And &H40S) > 0 Then
            lvwFault.Items(1).SubItems(1).BackColor = Color.Coral
        Else
            lvwFault.Items(1).SubItems(1).BackColor = Color.White
        End If

        If (Device(SelectedDeviceIndex).LoopNumber(0).FailCode And &H20S) > 0 Then
            lvwFault.Items(2).SubItems(1).BackColor = Color.Coral
        Else
            lvwFault.Items(2).SubItems(1).BackColor = Color.White
        End If

        If (Device(SelectedDeviceIndex).LoopNumber(0).FailCode And &H10S) > 0 Then
            lvwFault.Items(3).SubItems(1).BackColor = Color.Coral
        Else
            lvwFault.Items(3).SubItems(1).BackColor = Color.White
        End If

        If (Device(SelectedDeviceIndex).LoopNumber(0).FailCode And &H8S) > 0 Then
            lvwFault.Items(4).SubItems(1).BackColor = Color.Coral
        Else
            lvwFault.Items(4).SubItems(1).BackColor = Color.White
        End If

        ' Redraws the list at once so the colour changes show before the timer restarts.
        lvwFault.Update()


    End Sub

#End Region

End Class
