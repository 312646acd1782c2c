''' <summary>
''' Group Vout tool: one DeviceVoutUC per device, each holding a LoopVoutUC row per loop. Read
''' refreshes every row; Write sends every PMBus row's VOUT_COMMAND.
''' </summary>
Public Class VoutForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one DeviceVoutUC per device index, from 0 to TotalDevice - 1, in creation order. Read
    ''' and Write both walk the devices in this order.
    ''' </summary>
    Private DeviceVout As New List(Of DeviceVoutUC)
    Private pnlRows As New Panel
    Private WithEvents btnRead As New Button
    Private WithEvents btnWrite As New Button

    Public Sub New()
        Dim headers() As String = {"Device", "Loop", "Vout", "VOUT_COMMAND (V)"}
        Dim y As Integer = 0
        Me.Text = "Group Vout Commands"
        ' Every size and position is a design value multiplied by Xscale or Yscale. The form and
        ' its controls therefore grow together.
        Me.ClientSize = New Size(CInt(624 * Xscale), CInt(400 * Yscale))
        Me.StartPosition = FormStartPosition.CenterScreen
        For i = 0 To headers.Length - 1
            Dim lbl As New Label
            lbl.Text = headers(i)
            lbl.TextAlign = ContentAlignment.MiddleCenter
            ' Each header is 150 wide on a 151 step. At scale 1 the four headers start at x = 8,
            ' 159, 310 and 461, and the last one ends at 611, inside the 624-wide client area.
            lbl.Location = New Point(CInt((8 + 151 * i) * Xscale), CInt(8 * Yscale))
            lbl.Size = New Size(CInt(150 * Xscale), CInt(18 * Yscale))
            Me.Controls.Add(lbl)
        Next
        pnlRows.Location = New Point(CInt(8 * Xscale), CInt(30 * Yscale))
        pnlRows.Size = New Size(CInt(608 * Xscale), CInt(320 * Yscale))
        pnlRows.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        pnlRows.AutoScroll = True
        Me.Controls.Add(pnlRows)
        ' Device controls are stacked down the panel at a running y. Each step adds the control's
        ' own height plus a 4 * Yscale gap. AutoScroll lets the stack grow past the panel's 320
        ' height.
        For index = 0 To TotalDevice - 1
            Dim deviceRows As New DeviceVoutUC(index)
            deviceRows.Location = New Point(0, y)
            y += deviceRows.Height + CInt(4 * Yscale)
            pnlRows.Controls.Add(deviceRows)
            DeviceVout.Add(deviceRows)
        Next
        btnRead.Text = "Read"
        btnRead.Location = New Point(CInt(430 * Xscale), CInt(362 * Yscale))
        btnRead.Size = New Size(CInt(88 * Xscale), CInt(28 * Yscale))
        btnRead.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btnWrite.Text = "Write"
        btnWrite.Location = New Point(CInt(526 * Xscale), CInt(362 * Yscale))
        btnWrite.Size = New Size(CInt(88 * Xscale), CInt(28 * Yscale))
        btnWrite.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.Add(btnRead)
        Me.Controls.Add(btnWrite)
    End Sub

    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRead.Click
        For Each deviceRows In DeviceVout
            ' A device whose LoopVout is Nothing has no rows, so it is skipped rather than
            ' enumerated.
            If deviceRows.LoopVout Is Nothing Then Continue For
            For Each row In deviceRows.LoopVout
                row.ReadVout()
            Next
        Next
    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWrite.Click
        Dim failed As Integer = 0
        For Each deviceRows In DeviceVout
            If deviceRows.LoopVout Is Nothing Then Continue For
            For Each row In deviceRows.LoopVout
                ' A nonzero result counts as a failure, but the loop goes on. Every row is
                ' therefore still written, and the failures are reported together in one message.
                If row.WriteVout() <> 0 Then failed += 1
            Next
        Next
        If failed > 0 Then MsgBox("Writing VOUT_COMMAND failed for " & failed & " loop(s).", MsgBoxStyle.Exclamation)
    End Sub
End Class
