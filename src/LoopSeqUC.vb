''' <summary>
''' Holds one loop's sequencing inputs: on-rise, on-delay, off-delay and off-fall, plus a show
''' checkbox and a color button. Each control is tagged with its device and loop, and some inputs
''' are narrowed or disabled depending on the device family.
''' </summary>
Public Class LoopSeqUC
    Public Sub New(ByVal deviceNo As Integer, ByVal loopNo As Integer)


        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        chkShow.Tag = deviceNo.ToString.PadLeft(2, "0") + loopNo.ToString
        ' Tags are the device number padded to two digits followed by the unpadded loop number, so
        ' device 3, loop 1 gives "031". All six controls carry the same tag.
        btnColor.Tag = deviceNo.ToString.PadLeft(2, "0") + loopNo.ToString
        nudTonRise.Tag = deviceNo.ToString.PadLeft(2, "0") + loopNo.ToString
        nudTonDelay.Tag = deviceNo.ToString.PadLeft(2, "0") + loopNo.ToString
        nudToffDelay.Tag = deviceNo.ToString.PadLeft(2, "0") + loopNo.ToString
        nudToffFall.Tag = deviceNo.ToString.PadLeft(2, "0") + loopNo.ToString


        Select Case Device(deviceNo).Family
            Case "AcadiaR2", "AcadieR0"
                ' These families cap delays at 63 and rise/fall at 31. Other families keep the
                ' designer's maxima.
                nudTonDelay.Maximum = 63
                nudTonRise.Maximum = 31
                nudToffDelay.Maximum = 63
                nudToffFall.Maximum = 31
            Case "Rocky"
                ' Only Rocky loop 4 loses rise, off-delay and fall, and its on-delay stays
                ' editable.
                If loopNo = 4 Then
                    nudTonRise.Enabled = False
                    nudToffDelay.Enabled = False
                    nudToffFall.Enabled = False
                End If
        End Select

    End Sub

    Private Sub btnColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnColor.Click
        Dim myColor As ColorDialog = New ColorDialog

        ' The dialog opens on the current color. Cancelling leaves the button unchanged, and the
        ' dialog is disposed either way.
        myColor.Color = btnColor.BackColor
        If (myColor.ShowDialog() = DialogResult.OK) Then
            btnColor.BackColor = myColor.Color
        End If
        myColor.Dispose()
    End Sub
End Class
