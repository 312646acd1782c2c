''' <summary>
''' One loop's page of the Meldara ATA form (loopNo 0 is loop 1, 1 is loop 2): the adaptive
''' transient settings of the loop, read from the selected Meldara/MeldaraB device's image. While
''' Real Time Tuning is checked each change is stored in the image and written to the chip; the
''' form writes all of them on Apply/OK.
''' </summary>
Public Class MeldaraATAUC
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents nudFcP As New NumericUpDown
    Friend WithEvents nudFcD As New NumericUpDown
    Friend WithEvents nudFcHth As New NumericUpDown
    Friend WithEvents nudFcSlopeTh As New NumericUpDown
    Friend WithEvents nudFcShape As New NumericUpDown
    Friend WithEvents nudErrLth As New NumericUpDown
    Friend WithEvents nudVliftErrThr As New NumericUpDown
    Friend WithEvents chkEnableDiodeBrake As New CheckBox
    Friend WithEvents chkTruncEn As New CheckBox
    Friend WithEvents chkTuningOn As New CheckBox
    Private ReadOnly _loopNumber As Integer
    Private ReadOnly fields As New Dictionary(Of Control, stRegisterList)

    Public Sub New(ByVal loopNo As Integer)
        _loopNumber = loopNo
        Me.Size = New Size(420, 330)
        Dim registers As Object = If(Device(SelectedDeviceIndex).Family = "MeldaraB", CObj(MeldaraBRegisterList.MeldaraB), CObj(MeldaraRegisterList.Meldara))
        Dim n As String = "LOOP_" & (loopNo + 1).ToString & "_"
        AddField("Increase P Term (P Boost)", nudFcP, 0, CallByName(registers, n & "P_BOOST", CallType.Get))
        AddField("Increase D Term (D Boost)", nudFcD, 1, CallByName(registers, n & "D_BOOST", CallType.Get))
        AddField("Undershoot Threshold", nudFcHth, 2, CallByName(registers, n & "FC_HTH", CallType.Get))
        AddField("Undershoot Slope Threshold", nudFcSlopeTh, 3, CallByName(registers, n & "FC_SLOPE_TH", CallType.Get))
        AddField("Shaping Term", nudFcShape, 4, CallByName(registers, n & "FC_SHAPE", CallType.Get))
        AddField("Overshoot Threshold", nudErrLth, 5, CallByName(registers, n & "ERR_LTH", CallType.Get))
        AddField("V Lift Error Threshold", nudVliftErrThr, 6, CallByName(registers, n & "V_LIFT_ERR_TH", CallType.Get))
        AddField("Enable Diode Brake", chkEnableDiodeBrake, 7, CallByName(registers, n & "DIODE_BRAKE", CallType.Get))
        AddField("Enable Pulse Truncation", chkTruncEn, 8, CallByName(registers, n & "TRUNC_EN", CallType.Get))
        chkTuningOn.Text = "Real Time Tuning"
        chkTuningOn.Location = New Point(10, 20 + 30 * 9)
        chkTuningOn.AutoSize = True
        Me.Controls.Add(chkTuningOn)
        ' Tuning is checked last, so restoring the values writes nothing.
        chkTuningOn.Checked = Device(SelectedDeviceIndex).LoopNumber(loopNo).chkATATuningOn
    End Sub

    ''' <summary>
    ''' Adds a caption and its control, bound to register, and shows the register's value.
    ''' </summary>
    Private Sub AddField(ByVal caption As String, ByVal field As Control, ByVal row As Integer, ByVal register As stRegisterList)
        Dim lbl As New Label
        lbl.Text = caption
        lbl.Location = New Point(10, 22 + 30 * row)
        lbl.Size = New Size(200, 20)
        Me.Controls.Add(lbl)
        field.Location = New Point(220, 20 + 30 * row)
        fields(field) = register
        Dim value As Integer = GetRegisterValue(SelectedDeviceIndex, register)
        If TypeOf field Is NumericUpDown Then
            Dim nud As NumericUpDown = CType(field, NumericUpDown)
            nud.Size = New Size(60, 20)
            nud.Maximum = CDec(2 ^ register.Length - 1)
            SetValue(nud, value)
            AddHandler nud.ValueChanged, AddressOf Field_Changed
        Else
            Dim chk As CheckBox = CType(field, CheckBox)
            chk.Size = New Size(20, 20)
            chk.Checked = Int2Bln(value)
            AddHandler chk.CheckedChanged, AddressOf Field_Changed
        End If
        Me.Controls.Add(field)
    End Sub

    ''' <summary>
    ''' Real time tuning: stores the changed field in the image and writes its register.
    ''' </summary>
    Private Sub Field_Changed(ByVal sender As Object, ByVal e As EventArgs)
        If Not chkTuningOn.Checked Then Exit Sub
        Dim register As stRegisterList = fields(CType(sender, Control))
        If TypeOf sender Is CheckBox Then
            UpdateRegisterValue(register, Bln2Int(CType(sender, CheckBox).Checked))
        Else
            UpdateRegisterValue(register, CInt(CType(sender, NumericUpDown).Value))
        End If
        If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then i2cWriteRegister(register.Address)
    End Sub

End Class
