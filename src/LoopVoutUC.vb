''' <summary>
''' One row of the group Vout tool for one loop of one device: the device and loop names, the
''' output voltage last read, and the VOUT_COMMAND value to set. Loops without a PMBus address show
''' the reading only.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class LoopVoutUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' These are the PMBus command codes read and written for this loop.
    ''' </summary>
    Private Const VOUT_MODE As Byte = &H20
    Private Const VOUT_COMMAND As Byte = &H21
    ''' <summary>
    ''' Index into Device, fixed for the life of the row. Every bus call is made on this device and
    ''' loop.
    ''' </summary>
    Private deviceNo As Integer
    Private loopNo As Integer

    Public Sub New(ByVal deviceIndex As Integer, ByVal loopIndex As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        deviceNo = deviceIndex
        loopNo = loopIndex
        lblDevice.Text = Device(deviceIndex).DeviceText
        lblLoop.Text = Device(deviceIndex).LoopNumber(loopIndex).LoopText
        ' Loops without a PMBus address cannot be set, and WriteVout returns 0 for them without a
        ' bus call.
        nudVout.Enabled = Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress <> 0
        ReadVout()
    End Sub

    ''' <summary>
    ''' Shows the Vout telemetry (LoopNumber(..)(2)) and, for a PMBus loop, VOUT_COMMAND scaled by
    ''' the VOUT_MODE exponent.
    ''' </summary>
    Public Sub ReadVout()
        ' SelectedDeviceIndex points at this row's device during the bus calls, then goes back to
        ' its old value so the caller's selection is kept.
        Dim savedIndex As Integer = SelectedDeviceIndex
        With Device(deviceNo).LoopNumber(loopNo)
            If .PMBusOK = 2 Or Device(deviceNo).i2cOK = 2 Then lblReadVout.Text = Format(Device(deviceNo).LoopNumber(loopNo)(2), "0.000") & " V" Else lblReadVout.Text = "-.--- V"
            ' This return comes before SelectedDeviceIndex is changed, so there is nothing to
            ' restore.
            If .PMBusAddress = 0 Then Exit Sub
            SelectedDeviceIndex = deviceNo
            ' A failed read is swallowed and leaves the previous set value. Because the exception
            ' is caught, the restore below still runs.
            Try
                Dim word() As Byte = pmbReadWord(CByte(.PMBusAddress * 2), loopNo, VOUT_COMMAND)
                ' word(1) is the high byte. Bytes 00 and 02 with exponent -9 give 512 × 2^-9 =
                ' 1.000 V.
                Dim value As Decimal = CDec((word(1) * 256 + word(0)) * 2 ^ VoutExponent())
                ' The value is clamped to the control's 64 V maximum, so an out-of-range reading
                ' does not throw.
                nudVout.Value = Math.Min(nudVout.Maximum, value)
            Catch ex As Exception
            End Try
            SelectedDeviceIndex = savedIndex
        End With
    End Sub

    ''' <summary>
    ''' Writes the set value as VOUT_COMMAND (linear, VOUT_MODE exponent). Returns 0 on success.
    ''' </summary>
    Public Function WriteVout() As Integer
        Dim savedIndex As Integer = SelectedDeviceIndex
        Dim result As Integer
        If Device(deviceNo).LoopNumber(loopNo).PMBusAddress = 0 Then Return 0
        SelectedDeviceIndex = deviceNo
        ' This is the inverse of ReadVout: 1.000 V with exponent -9 gives mantissa 512, written as
        ' low byte &H00 and high byte &H02.
        Dim mantissa As Integer = CInt(Math.Round(nudVout.Value / CDec(2 ^ VoutExponent())))
        result = pmbWriteWord(CByte(Device(deviceNo).LoopNumber(loopNo).PMBusAddress * 2), loopNo, VOUT_COMMAND, CByte(mantissa And &HFF), CByte((mantissa >> 8) And &HFF))
        SelectedDeviceIndex = savedIndex
        Return result
    End Function

    ' The low five bits of VOUT_MODE are the signed exponent, e.g. &H17 gives -9.
    Private Function VoutExponent() As Integer
        ' VOUT_MODE is read again on every call, so the device selection must already be set by
        ' the caller. The result ranges from -16 to 15.
        Dim exponent As Integer = pmbReadByte(CByte(Device(deviceNo).LoopNumber(loopNo).PMBusAddress * 2), loopNo, VOUT_MODE) And &H1F
        If exponent > 15 Then exponent -= 32
        Return exponent
    End Function

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.lblLoop = New System.Windows.Forms.Label()
        Me.lblReadVout = New System.Windows.Forms.Label()
        Me.nudVout = New System.Windows.Forms.NumericUpDown()
        CType(Me.nudVout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDevice
        '
        Me.lblDevice.BackColor = System.Drawing.Color.White
        Me.lblDevice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDevice.Location = New System.Drawing.Point(0, 1)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(150, 18)
        Me.lblDevice.TabIndex = 0
        Me.lblDevice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoop
        '
        Me.lblLoop.BackColor = System.Drawing.Color.White
        Me.lblLoop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoop.Location = New System.Drawing.Point(151, 1)
        Me.lblLoop.Name = "lblLoop"
        Me.lblLoop.Size = New System.Drawing.Size(150, 18)
        Me.lblLoop.TabIndex = 1
        Me.lblLoop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReadVout
        '
        Me.lblReadVout.BackColor = System.Drawing.Color.White
        Me.lblReadVout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReadVout.Location = New System.Drawing.Point(302, 1)
        Me.lblReadVout.Name = "lblReadVout"
        Me.lblReadVout.Size = New System.Drawing.Size(150, 18)
        Me.lblReadVout.TabIndex = 2
        Me.lblReadVout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudVout
        '
        Me.nudVout.DecimalPlaces = 3
        Me.nudVout.Increment = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.nudVout.Location = New System.Drawing.Point(453, 0)
        Me.nudVout.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.nudVout.Name = "nudVout"
        Me.nudVout.Size = New System.Drawing.Size(150, 20)
        Me.nudVout.TabIndex = 3
        Me.nudVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LoopVoutUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None ' kept at the 604 pixels DeviceVoutUC gives each row
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.nudVout)
        Me.Controls.Add(Me.lblReadVout)
        Me.Controls.Add(Me.lblLoop)
        Me.Controls.Add(Me.lblDevice)
        Me.Name = "LoopVoutUC"
        Me.Size = New System.Drawing.Size(604, 20)
        CType(Me.nudVout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDevice As System.Windows.Forms.Label
    Friend WithEvents lblLoop As System.Windows.Forms.Label
    Friend WithEvents lblReadVout As System.Windows.Forms.Label
    Friend WithEvents nudVout As System.Windows.Forms.NumericUpDown
End Class
