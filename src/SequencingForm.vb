''' <summary>
''' Group start-up/shut-down sequencing: one DeviceSeqUC per device, each holding a LoopSeqUC row
''' per loop with TON_DELAY, TON_RISE, TOFF_DELAY and TOFF_FALL in ms. Read and Write go over
''' PMBus (linear format); Plot draws the sequence of the ticked rows in their colours; Print
''' prints the plot.
''' </summary>
Public Class SequencingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PMBus command codes for the four timing words; ReadSequence and btnWrite_Click pass the same
    ''' code for a timing to pmbReadWord and to WriteMs.
    ''' </summary>
    Private Const TON_DELAY As Byte = &H60
    Private Const TON_RISE As Byte = &H61
    Private Const TOFF_DELAY As Byte = &H64
    Private Const TOFF_FALL As Byte = &H65
    ''' <summary>
    ''' Holds only the devices that have a LoopSeq array, in device order; Read, Write and Plot all
    ''' walk this list and not TotalDevice.
    ''' </summary>
    Private DeviceSeq As New List(Of DeviceSeqUC)
    Private pnlRows As New Panel
    Private picPlot As New PictureBox
    Private WithEvents btnRead As New Button
    Private WithEvents btnWrite As New Button
    Private WithEvents btnPlot As New Button
    Private WithEvents btnPrint As New Button
    Private WithEvents printPlot As New Printing.PrintDocument

    Public Sub New()
        Dim headers() As String = {"Device", "Loop", "TON_DELAY (ms)", "TON_RISE (ms)", "TOFF_DELAY (ms)", "TOFF_FALL (ms)"}
        ' Each entry is the left edge of a header column before the 8-pixel form margin and
        ' scaling, so the third header starts at (8 + 300) * Xscale.
        Dim headerX() As Integer = {58, 179, 300, 401, 502, 603}
        Dim y As Integer = 0
        Me.Text = "Group Sequencing"
        ' Every position and size on the form is multiplied by Xscale or Yscale, so the layout
        ' keeps its proportions at other scalings.
        Me.ClientSize = New Size(CInt(724 * Xscale), CInt(560 * Yscale))
        Me.StartPosition = FormStartPosition.CenterScreen
        For i = 0 To headers.Length - 1
            Dim lbl As New Label
            lbl.Text = headers(i)
            lbl.TextAlign = ContentAlignment.MiddleCenter
            lbl.Location = New Point(CInt((8 + headerX(i)) * Xscale), CInt(8 * Yscale))
            lbl.Size = New Size(CInt(If(i < 2, 120, 100) * Xscale), CInt(18 * Yscale))
            Me.Controls.Add(lbl)
        Next
        pnlRows.Location = New Point(CInt(8 * Xscale), CInt(30 * Yscale))
        pnlRows.Size = New Size(CInt(708 * Xscale), CInt(200 * Yscale))
        pnlRows.AutoScroll = True
        Me.Controls.Add(pnlRows)
        For index = 0 To TotalDevice - 1
            Dim deviceRows As New DeviceSeqUC(index)
            ' A device with no loop rows is skipped and takes no vertical space, because y only
            ' advances for devices that are added.
            If deviceRows.LoopSeq Is Nothing Then Continue For
            deviceRows.Location = New Point(0, y)
            ' Device blocks are stacked top to bottom with a 4-pixel scaled gap, and the panel's
            ' AutoScroll lets the list grow past its 200-pixel height.
            y += deviceRows.Height + CInt(4 * Yscale)
            For loopIndex = 0 To deviceRows.LoopSeq.Length - 1
                deviceRows.LoopSeq(loopIndex).lblDevice.Text = Device(index).DeviceText
                deviceRows.LoopSeq(loopIndex).lblLoop.Text = Device(index).LoopNumber(loopIndex).LoopText
                ' Every row starts ticked, so the first Plot shows every loop.
                deviceRows.LoopSeq(loopIndex).chkShow.Checked = True
            Next
            pnlRows.Controls.Add(deviceRows)
            DeviceSeq.Add(deviceRows)
        Next
        picPlot.Location = New Point(CInt(8 * Xscale), CInt(238 * Yscale))
        picPlot.Size = New Size(CInt(708 * Xscale), CInt(274 * Yscale))
        picPlot.BackColor = Color.White
        picPlot.BorderStyle = BorderStyle.FixedSingle
        Me.Controls.Add(picPlot)
        Dim buttons() As Button = {btnRead, btnWrite, btnPlot, btnPrint}
        Dim captions() As String = {"Read", "Write", "Plot", "Print"}
        For i = 0 To buttons.Length - 1
            buttons(i).Text = captions(i)
            buttons(i).Location = New Point(CInt((332 + 96 * i) * Xscale), CInt(522 * Yscale))
            buttons(i).Size = New Size(CInt(88 * Xscale), CInt(28 * Yscale))
            Me.Controls.Add(buttons(i))
        Next
        ' The device values are read while the form is being built, so the rows open with the
        ' current settings instead of the controls' defaults.
        ReadSequence()
    End Sub

    ''' <summary>
    ''' Each LoopSeqUC carries the tag "DDL" (device, loop) on its controls.
    ''' </summary>
    Private Sub ReadSequence()
        ' SelectedDeviceIndex is pointed at each row's device before its PMBus calls and restored
        ' at the end, so the rest of the program sees the same selection after the read.
        Dim savedIndex As Integer = SelectedDeviceIndex
        For Each deviceRows In DeviceSeq
            For Each row In deviceRows.LoopSeq
                ' The first two characters of the tag are the device index and the rest are the
                ' loop, so tag "031" gives device 3, loop 1.
                Dim deviceIndex As Integer = CInt(CStr(row.chkShow.Tag).Substring(0, 2))
                Dim loopIndex As Integer = CInt(CStr(row.chkShow.Tag).Substring(2))
                Dim address As Byte = CByte(Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2) ' the 8-bit write address the pmb calls take
                SelectedDeviceIndex = deviceIndex
                ' An exception on one row is swallowed so the other rows are still read; any value
                ' set before the failing read stays, and the rest keep their old contents.
                Try
                    SetMs(row.nudTonDelay, LinearDataFormat2Value(pmbReadWord(address, loopIndex, TON_DELAY)))
                    SetMs(row.nudTonRise, LinearDataFormat2Value(pmbReadWord(address, loopIndex, TON_RISE)))
                    SetMs(row.nudToffDelay, LinearDataFormat2Value(pmbReadWord(address, loopIndex, TOFF_DELAY)))
                    SetMs(row.nudToffFall, LinearDataFormat2Value(pmbReadWord(address, loopIndex, TOFF_FALL)))
                Catch ex As Exception
                End Try
            Next
        Next
        SelectedDeviceIndex = savedIndex
    End Sub

    Private Sub SetMs(ByVal nud As NumericUpDown, ByVal value As Single)
        ' Rounds to whole ms and clamps to the control's range so setting Value cannot throw;
        ' Math.Round rounds halves to even, so 12.5 gives 12 and 12.6 gives 13.
        nud.Value = Math.Max(nud.Minimum, Math.Min(nud.Maximum, CDec(Math.Round(value))))
    End Sub

    ''' <summary>
    ''' Writes the four times of every row as linear values with exponent 0, i.e. whole ms.
    ''' </summary>
    Private Function WriteMs(ByVal address As Byte, ByVal loopIndex As Integer, ByVal command As Byte, ByVal value As Decimal) As Integer
        ' The NumericUpDown value becomes the 11-bit mantissa; masking the high byte to 3 bits
        ' leaves the 5 exponent bits at zero, so 300 ms is sent as low &H2C and high &H01.
        Dim mantissa As Integer = CInt(value)
        Return pmbWriteWord(address, loopIndex, command, CByte(mantissa And &HFF), CByte((mantissa >> 8) And &H7))
    End Function

    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRead.Click
        ReadSequence()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWrite.Click
        Dim savedIndex As Integer = SelectedDeviceIndex
        Dim failed As Integer = 0
        For Each deviceRows In DeviceSeq
            For Each row In deviceRows.LoopSeq
                Dim deviceIndex As Integer = CInt(CStr(row.chkShow.Tag).Substring(0, 2))
                Dim loopIndex As Integer = CInt(CStr(row.chkShow.Tag).Substring(2))
                Dim address As Byte = CByte(Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2) ' the 8-bit write address the pmb calls take
                SelectedDeviceIndex = deviceIndex
                ' TON_DELAY is always written, while the other three are written only when their
                ' control is enabled; every command that returns a non-zero status adds to the
                ' count, and writing carries on to the remaining rows.
                If WriteMs(address, loopIndex, TON_DELAY, row.nudTonDelay.Value) <> 0 Then failed += 1
                If row.nudTonRise.Enabled AndAlso WriteMs(address, loopIndex, TON_RISE, row.nudTonRise.Value) <> 0 Then failed += 1
                If row.nudToffDelay.Enabled AndAlso WriteMs(address, loopIndex, TOFF_DELAY, row.nudToffDelay.Value) <> 0 Then failed += 1
                If row.nudToffFall.Enabled AndAlso WriteMs(address, loopIndex, TOFF_FALL, row.nudToffFall.Value) <> 0 Then failed += 1
            Next
        Next
        SelectedDeviceIndex = savedIndex
        If failed > 0 Then MsgBox("Writing failed for " & failed & " command(s).", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Each ticked loop ramps up after its TON_DELAY over TON_RISE, and, once every loop is up,
    ''' ramps down after its TOFF_DELAY over TOFF_FALL. Time runs left to right.
    ''' </summary>
    Private Sub btnPlot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPlot.Click
        Dim rows As New List(Of LoopSeqUC)
        ' offStart is where the shut-down phase begins, after the latest loop has finished rising.
        ' total starts at 1 so that dividing by it stays valid when no rows are ticked.
        Dim offStart As Decimal = 0
        Dim total As Decimal = 1
        For Each deviceRows In DeviceSeq
            For Each row In deviceRows.LoopSeq
                If row.chkShow.Checked Then rows.Add(row)
            Next
        Next
        For Each row In rows
            offStart = Math.Max(offStart, row.nudTonDelay.Value + row.nudTonRise.Value)
        Next
        ' A 10 ms gap separates the last rise from the first fall, and another 10 ms is added
        ' after the last fall. For rows (5, 10, 0, 0) and (20, 5, 3, 7), offStart is 25 + 10 = 35
        ' and total is 45 + 10 = 55.
        offStart += 10
        For Each row In rows
            total = Math.Max(total, offStart + row.nudToffDelay.Value + row.nudToffFall.Value)
        Next
        total += 10
        Dim plot As New Bitmap(picPlot.ClientSize.Width, picPlot.ClientSize.Height)
        Using g As Graphics = Graphics.FromImage(plot)
            Dim left As Integer = 40, top As Integer = 10
            ' The margins leave 40 pixels at the left for the axis and 30 at the bottom for the
            ' time labels.
            Dim w As Integer = plot.Width - left - 10, h As Integer = plot.Height - top - 30
            g.Clear(Color.White)
            g.DrawLine(Pens.Black, left, top + h, left + w, top + h)
            g.DrawLine(Pens.Black, left, top, left, top + h)
            g.DrawString("0 ms", Me.Font, Brushes.Black, left, top + h + 4)
            g.DrawString(total & " ms", Me.Font, Brushes.Black, left + w - 50, top + h + 4)
            For Each row In rows
                ' The six times and levels trace a trapezoid: low until TON_DELAY, high after the
                ' rise, low again after the fall, flat to the end of the axis.
                Dim times() As Decimal = {0, row.nudTonDelay.Value, row.nudTonDelay.Value + row.nudTonRise.Value, offStart + row.nudToffDelay.Value, offStart + row.nudToffDelay.Value + row.nudToffFall.Value, total}
                Dim levels() As Integer = {0, 0, 1, 1, 0, 0}
                Dim points(times.Length - 1) As Point
                For i = 0 To times.Length - 1
                    ' Time maps linearly onto the plot width, and level 1 maps to the top edge.
                    ' With w = 600 and total = 55, t = 15 lands at 40 + 164 = 204.
                    points(i) = New Point(left + CInt(w * times(i) / total), top + h - levels(i) * h)
                Next
                ' Each trace uses the colour shown on its row's colour button.
                Using p As New Pen(row.btnColor.BackColor, 2)
                    g.DrawLines(p, points)
                End Using
            Next
        End Using
        picPlot.Image = plot
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        ' Printing with no plot yet draws one first, so PrintPage always has an image to draw.
        If picPlot.Image Is Nothing Then btnPlot.PerformClick()
        Dim dialog As New PrintDialog
        dialog.Document = printPlot
        If dialog.ShowDialog() = DialogResult.OK Then printPlot.Print()
    End Sub

    Private Sub printPlot_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles printPlot.PrintPage
        ' The plot is drawn at its pixel size from the top-left margin corner, and HasMorePages
        ' keeps its default of False, so the document prints as one page.
        e.Graphics.DrawImage(picPlot.Image, e.MarginBounds.Left, e.MarginBounds.Top)
    End Sub
End Class
