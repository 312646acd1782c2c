''' <summary>
''' Small window, kept on top, with the telemetry of the device selected in the tree: one row per
''' loop with input voltage and current, output voltage and current and temperature. MainForm hands
''' it the device with AddDeviceStatus and starts or stops its refresh timer.
''' </summary>
Public Class FloatingStatusForm
    Private deviceIndex As Integer
    Private _deviceStatusAdded As Boolean

    ''' <summary>
    ''' True once a device has been handed over, so the window has rows to show.
    ''' </summary>
    Public ReadOnly Property DeviceStatusAdded() As Boolean
        Get
            Return _deviceStatusAdded
        End Get
    End Property

    ''' <summary>
    ''' Shows the given device: its name in the title and one row per loop.
    ''' </summary>
    Public Sub AddDeviceStatus(ByVal index As Integer)
        deviceIndex = index
        Me.Text = Device(index).DeviceText & " 0x" & Hex(Device(index).i2cAddress).PadLeft(2, "0"c)
        lvwStatus.Items.Clear()
        For k = 0 To Device(index).NumberOfLoops - 1
            Dim item As New ListViewItem(Device(index).LoopNumber(k).LoopText)
            item.SubItems.AddRange(New String() {"", "", "", "", ""})
            lvwStatus.Items.Add(item)
        Next
        RefreshStatus()
        _deviceStatusAdded = True
    End Sub

    Public Sub EnableTimer()
        Timer1.Enabled = True
    End Sub

    Public Sub DisableTimer()
        Timer1.Enabled = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        RefreshStatus()
    End Sub

    ''' <summary>
    ''' Readings are held in LoopNumber(k)(0..4): Vin, Iin, Vout, Iout, temperature. A loop that
    ''' cannot be read over PMBus or I2C shows placeholders.
    ''' </summary>
    Private Sub RefreshStatus()
        If deviceIndex >= TotalDevice Then Exit Sub
        For k = 0 To Math.Min(Device(deviceIndex).NumberOfLoops, lvwStatus.Items.Count) - 1
            Dim readable As Boolean = Device(deviceIndex).LoopNumber(k).PMBusOK = 2 Or Device(deviceIndex).i2cOK = 2
            With lvwStatus.Items(k)
                .SubItems(1).Text = If(readable, Format(Device(deviceIndex).LoopNumber(k)(0), "#0.0") & "V", "-.- V")
                .SubItems(2).Text = If(readable, Format(Device(deviceIndex).LoopNumber(k)(1), "##0.00") & "A", "-.- A")
                .SubItems(3).Text = If(readable, Format(Device(deviceIndex).LoopNumber(k)(2), "0.000") & "V", "-.--- V")
                .SubItems(4).Text = If(readable, Format(Device(deviceIndex).LoopNumber(k)(3), "##0.00") & "A", "-.- A")
                .SubItems(5).Text = If(readable, Format(Device(deviceIndex).LoopNumber(k)(4), "##0") & "°C", "- °C")
            End With
        Next
    End Sub

    Private Sub FloatingStatusForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' MainForm keeps this window for the whole session, so closing it only hides it.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            DisableTimer()
            Hide()
        End If
    End Sub
End Class
