''' <summary>
''' A tuning panel for one of two control loops: each numeric box or check box maps to a pair of
''' device word registers, one per loop. The constructor fills the controls from stored register
''' values, and each change handler updates the label, redraws any preview picture and, when tuning
''' is on, stores the value back and may write that register's address over I2C. A P term of zero
''' disables every other field, both at load and on change. Three picture boxes draw red threshold
''' and slope lines scaled from the current box values.
''' </summary>
Public Class EvsanorATAUC

    ''' <summary>
    ''' Selects the register set: 1 uses the L0 registers and device loop index 0, and any other
    ''' value uses L1 and index 1.
    ''' </summary>
    Private _loopNumber As Integer

    Public Sub New(loopNo As Integer)
        InitializeComponent()
        ' Set before any control is loaded, so change handlers raised while loading already see
        ' the right loop.
        _loopNumber = loopNo
        If _loopNumber = 1 Then
            ' The register's integer value is turned into the check state through Int2Bln, and
            ' Bln2Int does the reverse when the box changes.
            chkEnableDiodeBrake.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_DIODE_BRAKE))
            SetValue(nudErrLth, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_ERR_LTH))
            SetValue(nudFcHth, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_HTH))
            SetValue(nudFcShape, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_SHAPE))
            SetValue(nudFcSlopeTh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_SLOPE_TH))
            SetValue(nudFcD, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_D))
            SetValue(nudDbDuration, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_DB_DURATION))
            SetValue(nudVLift, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_V_LIFT))
            SetValue(nudFcP, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_P))
            ' Loaded after every field, so change events raised while the fields above load run
            ' with the tuning box in its earlier state.
            chkTuningOn.Checked = Device(SelectedDeviceIndex).LoopNumber(0).chkATATuningOn
        Else
            ' Any loop number other than 1, including 0 or 2, falls into this branch and reads the
            ' L1 registers.
            chkEnableDiodeBrake.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_DIODE_BRAKE))
            SetValue(nudErrLth, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_ERR_LTH))
            SetValue(nudFcHth, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_HTH))
            SetValue(nudFcShape, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_SHAPE))
            SetValue(nudFcSlopeTh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_SLOPE_TH))
            SetValue(nudFcD, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_D))
            SetValue(nudDbDuration, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_DB_DURATION))
            SetValue(nudVLift, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_V_LIFT))
            SetValue(nudFcP, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_P))
            chkTuningOn.Checked = Device(SelectedDeviceIndex).LoopNumber(1).chkATATuningOn
        End If

        'disable fields depdening on ATA value
        If nudFcP.Value = 0 Then
            ' A P term of zero turns off every other tuning field; this block must match the one
            ' in the P-term change handler so that load and edit agree.
            lblFcP.Text = "Disable ATA"
            nudFcHth.Enabled = False
            nudFcSlopeTh.Enabled = False
            nudFcShape.Enabled = False
            nudFcD.Enabled = False
            nudVLift.Enabled = False
            nudErrLth.Enabled = False
            chkEnableDiodeBrake.Enabled = False
            nudDbDuration.Enabled = False
        Else
            ' Any nonzero P term, including a negative one if the box allows it, enables all
            ' fields again.
            lblFcP.Text = "Increase P Term"
            nudFcHth.Enabled = True
            nudFcSlopeTh.Enabled = True
            nudFcShape.Enabled = True
            nudFcD.Enabled = True
            nudVLift.Enabled = True
            nudErrLth.Enabled = True
            chkEnableDiodeBrake.Enabled = True
            nudDbDuration.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the overshoot threshold at 4 mV per step, so a value of 5 reads "20 mV" and 0 reads
    ''' "Disable". It then redraws the overshoot preview and, if tuning is on, pushes the value to
    ''' the device.
    ''' </summary>
    Private Sub nudErrLth_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudErrLth.ValueChanged
        If nudErrLth.Value = 0 Then
            lblErrLth.Text = "Disable"
        Else
            lblErrLth.Text = (nudErrLth.Value * 4).ToString() + " mV"
        End If
        ' Forces picOvershootThreshold to repaint so its line follows the new value.
        picOvershootThreshold.Invalidate()

        ' With tuning off, only the label and picture change and the stored register value is left
        ' as it was.
        If chkTuningOn.Checked Then

            If _loopNumber = 1 Then
                ' The register value is stored whether or not the I2C write below happens.
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_ERR_LTH, CInt(nudErrLth.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_ERR_LTH, CInt(nudErrLth.Value))
            End If

            ' The orange fore colour marks a write in progress; while it is orange the handler
            ' skips the I2C write entirely.
            If Not chkTuningOn.ForeColor = Color.Orange Then
                chkTuningOn.ForeColor = Color.Orange
                ' The register is sent over I2C only when the device's i2cOK field equals 2;
                ' otherwise only the stored value changes.
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange

                    If _loopNumber = 1 Then
                        ' Passes just the register's address, so the value stored above is what
                        ' gets written.
                        i2cWriteRegister(AcadiaR1.L0_ERR_LTH.Address)
                    Else
                        i2cWriteRegister(AcadiaR1.L1_ERR_LTH.Address)
                    End If

                    chkTuningOn.ForeColor = Color.Black

                End If
                ' The fore colour always returns to black on this path, whether or not the write
                ' ran.
                chkTuningOn.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the undershoot threshold at 4 mV per step (for example, 10 reads "40 mV") and repaints
    ''' its preview line.
    ''' </summary>
    Private Sub nudFcHth_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudFcHth.ValueChanged
        lblFcHth.Text = (nudFcHth.Value * 4).ToString() + " mV"
        picUndershootThreshold.Invalidate()


        If chkTuningOn.Checked Then

            If _loopNumber = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_HTH, CInt(nudFcHth.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_HTH, CInt(nudFcHth.Value))

            End If

            If Not chkTuningOn.ForeColor = Color.Orange Then
                chkTuningOn.ForeColor = Color.Orange
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange

                    If _loopNumber = 1 Then
                        i2cWriteRegister(AcadiaR1.L0_FC_HTH.Address)
                    Else
                        i2cWriteRegister(AcadiaR1.L1_FC_HTH.Address)
                    End If
                    chkTuningOn.ForeColor = Color.Black

                End If
                chkTuningOn.ForeColor = Color.Black
            End If
        End If

    End Sub

    ''' <summary>
    ''' The shape value is shown at 3 % per step, so 10 reads "30 %". No preview depends on it.
    ''' </summary>
    Private Sub nudFcShape_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudFcShape.ValueChanged
        lblFcShape.Text = (nudFcShape.Value * 3).ToString() + " %"


        If chkTuningOn.Checked Then

            If _loopNumber = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_SHAPE, CInt(nudFcShape.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_SHAPE, CInt(nudFcShape.Value))

            End If
            If Not chkTuningOn.ForeColor = Color.Orange Then
                chkTuningOn.ForeColor = Color.Orange
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange

                    If _loopNumber = 1 Then
                        i2cWriteRegister(AcadiaR1.L0_FC_SHAPE.Address)
                    Else
                        i2cWriteRegister(AcadiaR1.L1_FC_SHAPE.Address)
                    End If
                    chkTuningOn.ForeColor = Color.Black

                End If
                chkTuningOn.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each slope step is 12 mV/us, so 3 reads "36 mV/us". The slope preview is then repainted.
    ''' </summary>
    Private Sub nudFcSlopeTh_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudFcSlopeTh.ValueChanged
        lblFcSlopeTh.Text = (nudFcSlopeTh.Value * 12).ToString() + " mV/us"

        picUndershootSlope.Invalidate()

        If chkTuningOn.Checked Then

            If _loopNumber = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_SLOPE_TH, CInt(nudFcSlopeTh.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_SLOPE_TH, CInt(nudFcSlopeTh.Value))

            End If
            If Not chkTuningOn.ForeColor = Color.Orange Then
                chkTuningOn.ForeColor = Color.Orange
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange

                    If _loopNumber = 1 Then
                        i2cWriteRegister(AcadiaR1.L0_FC_SLOPE_TH.Address)
                    Else
                        i2cWriteRegister(AcadiaR1.L1_FC_SLOPE_TH.Address)
                    End If
                    chkTuningOn.ForeColor = Color.Black

                End If
                chkTuningOn.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enabling and disabling runs before the tuning check, so the other fields follow the P term
    ''' even when tuning is off.
    ''' </summary>
    Private Sub nudFcP_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudFcP.ValueChanged
        If nudFcP.Value = 0 Then
            lblFcP.Text = "Disable ATA"
            nudFcHth.Enabled = False
            nudFcSlopeTh.Enabled = False
            nudFcShape.Enabled = False
            nudFcD.Enabled = False
            nudVLift.Enabled = False
            nudErrLth.Enabled = False
            chkEnableDiodeBrake.Enabled = False
            nudDbDuration.Enabled = False
        Else
            lblFcP.Text = "Increase P Term"
            nudFcHth.Enabled = True
            nudFcSlopeTh.Enabled = True
            nudFcShape.Enabled = True
            nudFcD.Enabled = True
            nudVLift.Enabled = True
            nudErrLth.Enabled = True
            chkEnableDiodeBrake.Enabled = True
            nudDbDuration.Enabled = True
        End If

        If chkTuningOn.Checked Then

            If _loopNumber = 1 Then
                ' Writing a zero P term here stores the value that, at the next load, shows the
                ' panel with every other field disabled.
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_P, CInt(nudFcP.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_P, CInt(nudFcP.Value))

            End If

            If Not chkTuningOn.ForeColor = Color.Orange Then
                chkTuningOn.ForeColor = Color.Orange
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange

                    If _loopNumber = 1 Then
                        i2cWriteRegister(AcadiaR1.L0_FC_P.Address)
                    Else
                        i2cWriteRegister(AcadiaR1.L1_FC_P.Address)
                    End If
                    chkTuningOn.ForeColor = Color.Black

                End If
                chkTuningOn.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Has no label or preview and only forwards the value when tuning is on.
    ''' </summary>
    Private Sub nudFcD_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudFcD.ValueChanged
        If chkTuningOn.Checked Then

            If _loopNumber = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_D, CInt(nudFcD.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_D, CInt(nudFcD.Value))

            End If
            If Not chkTuningOn.ForeColor = Color.Orange Then
                chkTuningOn.ForeColor = Color.Orange
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange

                    If _loopNumber = 1 Then
                        i2cWriteRegister(AcadiaR1.L0_FC_D.Address)
                    Else
                        i2cWriteRegister(AcadiaR1.L1_FC_D.Address)
                    End If
                    chkTuningOn.ForeColor = Color.Black

                End If
                chkTuningOn.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' The lift voltage is shown at 2 mV per step, so 7 reads "14 mV".
    ''' </summary>
    Private Sub nudVLift_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudVLift.ValueChanged
        lblVLift.Text = (nudVLift.Value * 2).ToString() + " mV"

        If chkTuningOn.Checked Then


            If _loopNumber = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_V_LIFT, CInt(nudVLift.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_V_LIFT, CInt(nudVLift.Value))

            End If
            If Not chkTuningOn.ForeColor = Color.Orange Then
                chkTuningOn.ForeColor = Color.Orange
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange

                    If _loopNumber = 1 Then
                        i2cWriteRegister(AcadiaR1.L0_V_LIFT.Address)
                    Else
                        i2cWriteRegister(AcadiaR1.L1_V_LIFT.Address)
                    End If
                    chkTuningOn.ForeColor = Color.Black

                End If
                chkTuningOn.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' The check state is converted with Bln2Int before it is stored, the reverse of the Int2Bln
    ''' used at load.
    ''' </summary>
    Private Sub chkEnableDiodeBrake_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnableDiodeBrake.CheckedChanged

        If chkTuningOn.Checked Then

            If _loopNumber = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_DIODE_BRAKE, Bln2Int(chkEnableDiodeBrake.Checked))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_DIODE_BRAKE, Bln2Int(chkEnableDiodeBrake.Checked))

            End If
            If Not chkTuningOn.ForeColor = Color.Orange Then
                chkTuningOn.ForeColor = Color.Orange
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange

                    If _loopNumber = 1 Then
                        i2cWriteRegister(AcadiaR1.L0_DIODE_BRAKE.Address)
                    Else
                        i2cWriteRegister(AcadiaR1.L1_DIODE_BRAKE.Address)
                    End If
                    chkTuningOn.ForeColor = Color.Black

                End If
                chkTuningOn.ForeColor = Color.Black
            End If
        End If


    End Sub

    ''' <summary>
    ''' Shows the duration as (value + 1) × 666 ns, so a value of 0 still reads "666 ns" and 2 reads
    ''' "1998 ns".
    ''' </summary>
    Private Sub nudDbDuration_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudDbDuration.ValueChanged
        lblDbDuration.Text = ((nudDbDuration.Value + 1) * 666).ToString() + " ns"

        If chkTuningOn.Checked Then


            If _loopNumber = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_DB_DURATION, CInt(nudDbDuration.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_DB_DURATION, CInt(nudDbDuration.Value))

            End If
            If Not chkTuningOn.ForeColor = Color.Orange Then
                chkTuningOn.ForeColor = Color.Orange
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange
                    If _loopNumber = 1 Then
                        i2cWriteRegister(AcadiaR1.L0_DB_DURATION.Address)
                    Else
                        i2cWriteRegister(AcadiaR1.L1_DB_DURATION.Address)
                    End If
                    chkTuningOn.ForeColor = Color.Black

                End If
                chkTuningOn.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Anti-aliasing is set on the picture box's own Graphics before the threshold line is drawn
    ''' onto it.
    ''' </summary>
    Private Sub picUndershootThreshold_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles picUndershootThreshold.Paint
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Me.DrawUndershootThreshold(e.Graphics)
    End Sub

    ''' <summary>
    ''' Draws one horizontal red line whose height follows the undershoot threshold box, over a
    ''' drawing area split into 15 steps.
    ''' </summary>
    Public Sub DrawUndershootThreshold(ByVal gBode As Graphics)

        Dim screenEdgeLeft As Single = 1
        Dim screenEdgeRight As Single = 1
        Dim screenEdgeTop As Single = 1
        Dim screenEdgeBottom As Single = 2

        Dim drawScaleHeight As Single = picUndershootThreshold.Height - (screenEdgeTop + screenEdgeBottom)
        Dim drawScaleWidth As Single = picUndershootThreshold.Width - (screenEdgeLeft + screenEdgeRight)

        'sample resolution divided up the screen's drawing scale
        Dim sampleResolution As Single = drawScaleHeight / 15

        Dim value As Single = Convert.ToSingle(nudFcHth.Value)

        'bar increasing overshoot
        Dim a As Single = 1
        ' Y grows downward, so larger values draw lower: a value of 5 puts the line at about 5 ×
        ' 6.47 + 2 ≈ 34.3 pixels.
        Dim b As Single = (value) * (sampleResolution) + 2
        ' The line ends 2 pixels short of the inner width, running from x = 1 to the picture width
        ' minus 4.
        Dim c As Single = drawScaleWidth - 2
        Dim d As Single = (value) * (sampleResolution) + 2

        Dim gpThreshold As New Drawing2D.GraphicsPath

        gpThreshold.AddLine(a, b, c, d)

        Dim pThreshold As New Pen(Color.Red, 2)
        gBode.DrawPath(pThreshold, gpThreshold)
        ' The pen and path are made on each paint and disposed at once, so nothing is held between
        ' repaints.
        pThreshold.Dispose()
        gpThreshold.Dispose()

    End Sub

    ''' <summary>
    ''' Same set-up as the threshold painter, but for the slope preview.
    ''' </summary>
    Private Sub picUndershootSlope_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles picUndershootSlope.Paint

        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Me.DrawUndershootSlope(e.Graphics)
    End Sub

    ''' <summary>
    ''' Draws a red line whose tilt follows the slope threshold box, using a 14-step vertical scale
    ''' so that 7 steps span half the drawing height.
    ''' </summary>
    Public Sub DrawUndershootSlope(ByVal gBode As Graphics)

        Dim screenEdgeLeft As Single = 1
        Dim screenEdgeRight As Single = 1
        Dim screenEdgeTop As Single = 2
        Dim screenEdgeBottom As Single = 2

        Dim drawScaleHeight As Single = picUndershootSlope.Height - (screenEdgeTop + screenEdgeBottom)
        Dim drawScaleWidth As Single = picUndershootSlope.Width - (screenEdgeLeft + screenEdgeRight)

        'sample resolution divided up the screen's drawing scale
        Dim sampleResolution As Single = drawScaleHeight / 14

        'bar increasing overshoot
        Dim a As Single = 1
        ' At value 0 both ends sit at 7 steps, half the height, giving a flat line. At value 7 the
        ' line runs from the top (y = 0) down to the full drawing height, its steepest drop.
        Dim b As Single = CSng(7 - nudFcSlopeTh.Value) * sampleResolution
        Dim c As Single = drawScaleWidth - 2
        ' The end point mirrors the start point about the middle of the drawing area, so the line
        ' always passes through its centre height.
        Dim d As Single = drawScaleHeight - CSng(7 - nudFcSlopeTh.Value) * sampleResolution

        Dim gpThreshold As New Drawing2D.GraphicsPath

        gpThreshold.AddLine(a, b, c, d)

        Dim pThreshold As New Pen(Color.Red, 2)
        gBode.DrawPath(pThreshold, gpThreshold)
        pThreshold.Dispose()
        gpThreshold.Dispose()

    End Sub

    ''' <summary>
    ''' Repaints the overshoot preview, which the overshoot box's handler invalidates.
    ''' </summary>
    Private Sub picOvershootThreshold_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles picOvershootThreshold.Paint
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Me.DrawOvershootThreshold(e.Graphics)
    End Sub

    ''' <summary>
    ''' Draws a horizontal red line for the overshoot threshold on a 16-step scale, placed so that
    ''' larger values sit higher.
    ''' </summary>
    Public Sub DrawOvershootThreshold(ByVal gBode As Graphics)

        Dim screenEdgeLeft As Single = 1
        Dim screenEdgeRight As Single = 1
        Dim screenEdgeTop As Single = 2
        Dim screenEdgeBottom As Single = 1

        Dim drawScaleHeight As Single = picOvershootThreshold.Height - (screenEdgeTop + screenEdgeBottom)
        Dim drawScaleWidth As Single = picOvershootThreshold.Width - (screenEdgeLeft + screenEdgeRight)

        'sample resolution divided up the screen's drawing scale
        Dim sampleResolution As Single = drawScaleHeight / 16

        'bar increasing overshoot
        Dim a As Single = 1
        ' A value of 15 puts the line at y = 2, the top. A value of 0 ("Disable") puts it at 15
        ' steps plus 2 pixels, near the bottom.
        Dim b As Single = CSng(15 - nudErrLth.Value) * (sampleResolution) + 2
        Dim c As Single = drawScaleWidth - 2
        Dim d As Single = CSng(15 - nudErrLth.Value) * (sampleResolution) + 2

        Dim gpThreshold As New Drawing2D.GraphicsPath

        gpThreshold.AddLine(a, b, c, d)

        ' A 2-pixel red pen is shared with the other two previews so the three lines look alike.
        Dim pThreshold As New Pen(Color.Red, 2)
        gBode.DrawPath(pThreshold, gpThreshold)
        pThreshold.Dispose()
        gpThreshold.Dispose()

    End Sub

End Class
