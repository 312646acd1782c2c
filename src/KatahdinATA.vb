' Dialog for viewing and editing one loop's transient-response register settings on the selected
' device, with small pictures that show the chosen thresholds. On load it fills the controls from
' the register cache and snapshots those values. While "real-time tuning" is checked, each control
' change updates the cache and writes that single register over I2C at once. OK copies every
' control into the cache and, if the device link reports ready, writes the whole register block.
' Cancel only closes the form, so anything already written in real-time mode stays on the device.
Imports System.Drawing.Drawing2D

Public Class KatahdinATA

    ''' <summary>
    ''' Snapshot of the register cache taken by SaveDefaults at load. btnRestoreDefault_Click copies
    ''' these back into the controls. Loop1FcP holds the P boost value and Loop1FcD holds the D
    ''' boost value.
    ''' </summary>
    Dim Loop1EnableDiodeBrake As Boolean
    Dim Loop1TuningOn As Boolean
    Dim Loop1ErrLth, Loop1FcP, Loop1FcHth As Integer
    Dim Loop1FcShape, Loop1FcSlopeTh As Integer
    Dim Loop1FcD As Integer
    Dim Loop1TruncEN As Boolean

    Private Sub KatahdinATA_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Setting Checked here raises CheckedChanged if the state changes, but that handler only
        ' writes to the device when real-time tuning is checked.
        chkTruncEn.Checked = Int2Bln(GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.TRUNC_EN))
        chkEnableDiodeBrake.Checked = Int2Bln(GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_DIODE_BRAKE))

        SetValue(nudErrLth, GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_ERR_LTH))
        SetValue(nudFcHth, GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_FC_HTH))
        SetValue(nudFcShape, GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_FC_SHAPE))
        SetValue(nudFcSlopeTh, GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_FC_SLOPE_TH))
        SetValue(nudPboost, GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_P_BOOST))
        SetValue(nudDboost, GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_D_BOOST))

        ' Repeats the nudFcHth handler's logic so the label and enabled states match the loaded
        ' value, because NumericUpDown raises ValueChanged only when the value actually changes. A
        ' value of 15 means "Disable ATA" and greys out every other tuning control. Any other
        ' value is shown as value times 4 mV, for example 6 gives "24 mV".
        If nudFcHth.Value = 15 Then
            lblFcHth.Text = "Disable ATA"
            nudPboost.Enabled = False
            nudFcSlopeTh.Enabled = False
            nudFcShape.Enabled = False
            nudDboost.Enabled = False
            nudErrLth.Enabled = False
            chkEnableDiodeBrake.Enabled = False
        Else
            lblFcHth.Text = (nudFcHth.Value * 4).ToString & " mV"
            picUndershootThreshold.Invalidate()
            nudPboost.Enabled = True
            nudFcSlopeTh.Enabled = True
            nudFcShape.Enabled = True
            nudDboost.Enabled = True
            nudErrLth.Enabled = True
            chkEnableDiodeBrake.Enabled = True
        End If
        ' Runs after the controls are filled and reads the register cache again, not the controls.
        SaveDefaults()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' Only the cached values are updated here. The device sees them only through the block
        ' write below, and only when i2cOK is 2.
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.TRUNC_EN, Bln2Int(chkTruncEn.Checked))
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_DIODE_BRAKE, Bln2Int(chkEnableDiodeBrake.Checked))
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_ERR_LTH, CInt(nudErrLth.Value))
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_FC_SHAPE, CInt(nudFcShape.Value))
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_FC_SLOPE_TH, CInt(nudFcSlopeTh.Value))
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_P_BOOST, CInt(nudPboost.Value))
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_D_BOOST, CInt(nudDboost.Value))
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_FC_HTH, CInt(nudFcHth.Value))

        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            Dim e1 As Integer
            ' Writes the block from 0 to 256. A result of 0 means success, -1 is reported as a USB
            ' fault, and any other non-zero value is reported as a device power or I2C fault. The
            ' form closes whatever the result.
            e1 = i2cWriteBlockRegister(0, 256)
            If e1 = 0 Then
                MainForm.tssMessage.Text = "Ready"
                MainForm.tssMessage.ForeColor = Color.Black
            ElseIf e1 = -1 Then
                MainForm.tssMessage.Text = "Check USB cable connections"
                MainForm.tssMessage.ForeColor = Color.Red
            Else
                MainForm.tssMessage.Text = "Check device 3.3V and i2c connections"
                MainForm.tssMessage.ForeColor = Color.Red
            End If
        End If
        Me.Close()
    End Sub

    Private Sub nudErrLth_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudErrLth.ValueChanged
        ' 0 is shown as "Disable", and any other value is shown as value times 4 mV, for example 5
        ' gives "20 mV".
        If nudErrLth.Value = 0 Then
            lblErrLth.Text = "Disable"
        Else
            lblErrLth.Text = (nudErrLth.Value * 4).ToString & " mV"
        End If
        picOvershootThreshold.Invalidate()
        ' Real-time path, shared by every change handler below: update the cached register, then
        ' write just that register's address when i2cOK is 2. If the link isn't ready, only the
        ' cache changes until OK does a block write.
        If chkRealTimeTuning.Checked Then
            UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_ERR_LTH, CInt(nudErrLth.Value))
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                i2cWriteRegister(KatahdinRegisterList.Katahdin.LOOP_1_ERR_LTH.Address)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 15 acts as a master off switch. It disables the other tuning controls, but it does not
    ''' change their values or registers; only FC_HTH is written.
    ''' </summary>
    Private Sub nudFcHth_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudFcHth.ValueChanged
        If nudFcHth.Value = 15 Then
            lblFcHth.Text = "Disable ATA"
            nudPboost.Enabled = False
            nudFcSlopeTh.Enabled = False
            nudFcShape.Enabled = False
            nudDboost.Enabled = False
            nudErrLth.Enabled = False
            chkEnableDiodeBrake.Enabled = False
        Else
            lblFcHth.Text = (nudFcHth.Value * 4).ToString & " mV"
            picUndershootThreshold.Invalidate()
            nudPboost.Enabled = True
            nudFcSlopeTh.Enabled = True
            nudFcShape.Enabled = True
            nudDboost.Enabled = True
            nudErrLth.Enabled = True
            chkEnableDiodeBrake.Enabled = True
        End If

        picUndershootThreshold.Invalidate()

        If chkRealTimeTuning.Checked Then
            UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_FC_HTH, CInt(nudFcHth.Value))
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                i2cWriteRegister(KatahdinRegisterList.Katahdin.LOOP_1_FC_HTH.Address)
            End If
        End If
    End Sub

    Private Sub nudFcShape_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudFcShape.ValueChanged
        ' Shape is shown as value times 3 %, for example 4 gives "12 %".
        lblFcShape.Text = (nudFcShape.Value * 3).ToString & " %"
        If chkRealTimeTuning.Checked Then
            UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_FC_SHAPE, CInt(nudFcShape.Value))
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                i2cWriteRegister(KatahdinRegisterList.Katahdin.LOOP_1_FC_SHAPE.Address)
            End If
        End If
    End Sub

    Private Sub nudFcSlopeTh_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudFcSlopeTh.ValueChanged
        ' Slope threshold is shown as value times 12 mV/us, for example 3 gives "36 mV/us". The
        ' slope picture is repainted to match.
        lblFcSlopeTh.Text = (nudFcSlopeTh.Value * 12).ToString & " mV/us"
        picUndershootSlope.Invalidate()
        If chkRealTimeTuning.Checked Then
            UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_FC_SLOPE_TH, CInt(nudFcSlopeTh.Value))
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                i2cWriteRegister(KatahdinRegisterList.Katahdin.LOOP_1_FC_SLOPE_TH.Address)
            End If
        End If
    End Sub

    Private Sub nudPboost_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudPboost.ValueChanged
        If chkRealTimeTuning.Checked Then
            UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_P_BOOST, CInt(nudPboost.Value))
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                i2cWriteRegister(KatahdinRegisterList.Katahdin.LOOP_1_P_BOOST.Address)
            End If
        End If
    End Sub

    Private Sub nudDboost_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudDboost.ValueChanged
        If chkRealTimeTuning.Checked Then
            UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_D_BOOST, CInt(nudDboost.Value))
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                i2cWriteRegister(KatahdinRegisterList.Katahdin.LOOP_1_D_BOOST.Address)
            End If
        End If
    End Sub

    Private Sub chkTruncEn_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkTruncEn.CheckedChanged
        If chkRealTimeTuning.Checked Then
            UpdateRegisterValue(KatahdinRegisterList.Katahdin.TRUNC_EN, Bln2Int(chkTruncEn.Checked))
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                i2cWriteRegister(KatahdinRegisterList.Katahdin.TRUNC_EN.Address)
            End If
        End If
    End Sub

    Private Sub chkEnableDiodeBrake_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnableDiodeBrake.CheckedChanged
        If chkRealTimeTuning.Checked Then
            UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_DIODE_BRAKE, Bln2Int(chkEnableDiodeBrake.Checked))
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                i2cWriteRegister(KatahdinRegisterList.Katahdin.LOOP_1_DIODE_BRAKE.Address)
            End If
        End If
    End Sub

    Private Sub picUndershootThreshold_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles picUndershootThreshold.Paint
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        DrawUndershootThreshold(e.Graphics)
    End Sub

    ''' <summary>
    ''' Draws a horizontal red line whose height shows the FC_HTH setting. Usable height is the
    ''' picture height minus 3 and width minus 2. The height is divided into 15 steps and Y = value
    ''' × step + 2, so larger values draw lower. For example, a height of 63 gives a grid of 60 and
    ''' a step of 4, so value 5 draws at Y = 22.
    ''' </summary>
    Public Sub DrawUndershootThreshold(ByVal gBode As System.Drawing.Graphics)
        Dim BorderTop As Single = 1
        Dim BorderBottom As Single = 1
        Dim BorderLeft As Single = 1
        Dim BorderRight As Single = 2

        Dim intCenterGridHeight As Single = picUndershootThreshold.Height - (BorderRight + BorderLeft)
        Dim intCenterGridWidth As Single = picUndershootThreshold.Width - (BorderTop + BorderBottom)

        Dim HorizontalStep As Single = intCenterGridHeight / 15

        Dim X1 As Single = 1
        Dim X2 As Single = intCenterGridWidth - 2

        Dim Y1 As Single = CSng(nudFcHth.Value) * HorizontalStep + 2
        Dim Y2 As Single = Y1

        Dim path As GraphicsPath = New GraphicsPath
        path.AddLine(X1, Y1, X2, Y2)

        ' Create pen.
        Dim pen As Pen = New Pen(Color.Red, 2)

        ' Draw path to screen.
        gBode.DrawPath(pen, path)
        ' Pen and path are disposed on every paint, so each repaint allocates fresh GDI+ objects.
        pen.Dispose()
        path.Dispose()

    End Sub

    Private Sub picUndershootSlope_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles picUndershootSlope.Paint
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        DrawUndershootSlope(e.Graphics)
    End Sub

    ''' <summary>
    ''' Draws a line pivoting about the vertical centre to show the slope setting. The height minus
    ''' 4 is split into 14 steps. Y1 = (7 − value) × step and Y2 = grid − Y1, so value 7 gives a
    ''' full diagonal from top to bottom and value 0 gives a flat line at mid-height. For example, a
    ''' height of 60 gives a grid of 56 and a step of 4, so value 3 draws from Y 16 to Y 40.
    ''' </summary>
    Public Sub DrawUndershootSlope(ByVal gBode As System.Drawing.Graphics)
        Dim BorderTop As Single = 1
        Dim BorderBottom As Single = 1
        Dim BorderLeft As Single = 2
        Dim BorderRight As Single = 2

        Dim intCenterGridHeight As Single = picUndershootSlope.Height - (BorderRight + BorderLeft)
        Dim intCenterGridWidth As Single = picUndershootSlope.Width - (BorderTop + BorderBottom)

        Dim HorizontalStep As Single = intCenterGridHeight / 14

        Dim X1 As Single = 1
        Dim X2 As Single = intCenterGridWidth - 2

        Dim Y1 As Single = CSng(7 - nudFcSlopeTh.Value) * HorizontalStep
        Dim Y2 As Single = CSng(intCenterGridHeight - (CSng(7 - nudFcSlopeTh.Value)) * HorizontalStep)

        Dim path As GraphicsPath = New GraphicsPath
        path.AddLine(X1, Y1, X2, Y2)

        ' Create pen.
        Dim pen As Pen = New Pen(Color.Red, 2)

        ' Draw path to screen.
        gBode.DrawPath(pen, path)
        pen.Dispose()
        path.Dispose()
    End Sub

    Private Sub picOvershootThreshold_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles picOvershootThreshold.Paint
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        DrawOvershootThreshold(e.Graphics)
    End Sub

    ''' <summary>
    ''' Draws a horizontal line for ERR_LTH using 16 steps of (height − 3). Y = (15 − value) × step
    ''' + 2 is inverted, so larger values draw higher. For example, a height of 67 gives a step of
    ''' 4, so value 5 draws at Y = 42.
    ''' </summary>
    Public Sub DrawOvershootThreshold(ByVal gBode As System.Drawing.Graphics)
        Dim BorderTop As Single = 1
        Dim BorderBottom As Single = 1
        Dim BorderLeft As Single = 2
        Dim BorderRight As Single = 1

        Dim intCenterGridHeight As Single = picOvershootThreshold.Height - (BorderRight + BorderLeft)
        Dim intCenterGridWidth As Single = picOvershootThreshold.Width - (BorderTop + BorderBottom)

        Dim HorizontalStep As Single = intCenterGridHeight / 16

        Dim X1 As Single = 1
        Dim X2 As Single = intCenterGridWidth - 2

        Dim Y1 As Single = CSng(15 - nudErrLth.Value) * HorizontalStep + 2
        Dim Y2 As Single = Y1

        Dim path As GraphicsPath = New GraphicsPath
        path.AddLine(X1, Y1, X2, Y2)

        ' Create pen.
        Dim pen As Pen = New Pen(Color.Red, 2)

        ' Draw path to screen.
        gBode.DrawPath(pen, path)
        pen.Dispose()
        path.Dispose()
    End Sub

    ''' <summary>
    ''' Reads straight from the register cache for the selected device. The real-time tuning default
    ''' comes from the device's first loop entry rather than from a register.
    ''' </summary>
    Private Sub SaveDefaults()
        Loop1EnableDiodeBrake = Int2Bln(GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_DIODE_BRAKE))
        Loop1ErrLth = GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_ERR_LTH)
        Loop1FcP = GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_P_BOOST)
        Loop1FcHth = GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_FC_HTH)
        Loop1FcShape = GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_FC_SHAPE)
        Loop1FcSlopeTh = GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_FC_SLOPE_TH)
        Loop1FcD = GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_D_BOOST)
        Loop1TuningOn = Device(SelectedDeviceIndex).LoopNumber(0).chkATATuningOn
        Loop1TruncEN = Int2Bln(GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.TRUNC_EN))
    End Sub

    Private Sub btnRestoreDefault_Click(sender As System.Object, e As System.EventArgs) Handles btnRestoreDefault.Click
        ' Restoring through the controls raises their change handlers. If real-time tuning is
        ' currently checked, each restored value is written to the device at once. The tuning
        ' checkbox is restored after the numeric values, so those writes follow the old tuning
        ' state, while chkTruncEn, restored last, follows the restored state. Restoring FcHth also
        ' re-applies its enable or disable rule to the other controls.
        chkEnableDiodeBrake.Checked = Loop1EnableDiodeBrake
        SetValue(nudErrLth, Loop1ErrLth)
        SetValue(nudPboost, Loop1FcP)
        SetValue(nudFcHth, Loop1FcHth)
        SetValue(nudFcShape, Loop1FcShape)
        SetValue(nudFcSlopeTh, Loop1FcSlopeTh)
        SetValue(nudDboost, Loop1FcD)
        chkRealTimeTuning.Checked = Loop1TuningOn
        chkTruncEn.Checked = Loop1TruncEN
    End Sub

End Class
