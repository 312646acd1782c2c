''' <summary>
''' Shows a picker where clicking any of 17 numbered panels, or one of the three labels on a panel,
''' stores that number in FileNo and closes the form. The caller reads FileNo after the form closes:
''' 1 to 17 is a choice, -1 means the close image was clicked, and 6 is left if the form closes any
''' other way. A left-button drag anywhere on the form's own surface moves the window. Two link
''' labels try to open web pages and show a message if that fails.
''' </summary>
Public Class RockyR2DefaultPCDFile

#Region "FOR FORM MOVEMENT"

    ''' <summary>
    ''' Set on a left press and cleared on a left release; MouseMove only repositions the form while
    ''' this is True.
    ''' </summary>
    Public MoveForm As Boolean
    ''' <summary>
    ''' The grab point in client coordinates, kept fixed so the same spot on the form stays under
    ''' the cursor.
    ''' </summary>
    Public MoveForm_MousePosition As Point

    Public Sub MoveForm_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If e.Button = MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public Sub MoveForm_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If MoveForm Then
            ' Example: grabbed at (10,10), the mouse reaches (15,12), so the form shifts by (5,2).
            ' The cursor is then back at (10,10) relative to the form, so offsets never pile up.
            Me.Location += CType(e.Location - CType(MoveForm_MousePosition, Size), Size)
        End If
    End Sub

    Public Sub MoveForm_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        If e.Button = MouseButtons.Left Then
            ' Only a left release ends the drag, so releasing another button leaves it running.
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Read by the caller after Close. Nothing in this class clears it, so the starting 6 is what a
    ''' caller sees unless a panel or the close image was clicked.
    ''' </summary>
    Public FileNo As Integer = 6 'default pcd file selection

    Private Sub picClose_Click(sender As Object, e As EventArgs) Handles picClose.Click
        ' -1 lies outside 1 to 17, so the caller can tell that no entry was picked.
        FileNo = -1
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each panel handler also handles that panel's three labels, so a click anywhere on the tile
    ''' selects it. The value always equals the panel's number.
    ''' </summary>
    Private Sub pnlFileNo1_Click(sender As Object, e As EventArgs) Handles pnlFileNo1.Click, lblNo1.Click, lblNo1Iout.Click, lblNo1Vout.Click
        FileNo = 1
        Me.Close()
    End Sub

    Private Sub pnlFileNo2_Click(sender As Object, e As EventArgs) Handles pnlFileNo2.Click, lblNo2.Click, lblNo2Iout.Click, lblNo2Vout.Click
        FileNo = 2
        Me.Close()
    End Sub

    Private Sub pnlFileNo3_Click(sender As Object, e As EventArgs) Handles pnlFileNo3.Click, lblNo3.Click, lblNo3Iout.Click, lblNo3Vout.Click
        FileNo = 3
        Me.Close()
    End Sub

    Private Sub pnlFileNo4_Click(sender As Object, e As EventArgs) Handles pnlFileNo4.Click, lblNo4.Click, lblNo4Iout.Click, lblNo4Vout.Click
        FileNo = 4
        Me.Close()
    End Sub

    Private Sub pnlFileNo5_Click(sender As Object, e As EventArgs) Handles pnlFileNo5.Click, lblNo5.Click, lblNo5Iout.Click, lblNo5Vout.Click
        FileNo = 5
        Me.Close()
    End Sub

    ''' <summary>
    ''' Choosing 6 yields the same value as the untouched default, so the caller cannot tell this
    ''' click from closing the form in some other way.
    ''' </summary>
    Private Sub pnlFileNo6_Click(sender As Object, e As EventArgs) Handles pnlFileNo6.Click, lblNo6.Click, lblNo6Iout.Click, lblNo6Vout.Click
        FileNo = 6 'default pcd file selection
        Me.Close()
    End Sub

    Private Sub pnlFileNo7_Click(sender As Object, e As EventArgs) Handles pnlFileNo7.Click, lblNo7.Click, lblNo7Iout.Click, lblNo7Vout.Click
        FileNo = 7
        Me.Close()
    End Sub

    Private Sub pnlFileNo8_Click(sender As Object, e As EventArgs) Handles pnlFileNo8.Click, lblNo8.Click, lblNo8Iout.Click, lblNo8Vout.Click
        FileNo = 8
        Me.Close()
    End Sub

    Private Sub pnlFileNo9_Click(sender As Object, e As EventArgs) Handles pnlFileNo9.Click, lblNo9.Click, lblNo9Iout.Click, lblNo9Vout.Click
        FileNo = 9
        Me.Close()
    End Sub

    Private Sub pnlFileNo10_Click(sender As Object, e As EventArgs) Handles pnlFileNo10.Click, lblNo10.Click, lblNo10Iout.Click, lblNo10Vout.Click
        FileNo = 10
        Me.Close()
    End Sub

    Private Sub pnlFileNo11_Click(sender As Object, e As EventArgs) Handles pnlFileNo11.Click, lblNo11.Click, lblNo11Iout.Click, lblNo11Vout.Click
        FileNo = 11
        Me.Close()
    End Sub

    Private Sub pnlFileNo12_Click(sender As Object, e As EventArgs) Handles pnlFileNo12.Click, lblNo12.Click, lblNo12Iout.Click, lblNo12Vout.Click
        FileNo = 12
        Me.Close()
    End Sub

    Private Sub pnlFileNo13_Click(sender As Object, e As EventArgs) Handles pnlFileNo13.Click, lblNo13.Click, lblNo13Iout.Click, lblNo13Vout.Click
        FileNo = 13
        Me.Close()
    End Sub

    Private Sub pnlFileNo14_Click(sender As Object, e As EventArgs) Handles pnlFileNo14.Click, lblNo14.Click, lblNo14Iout.Click, lblNo14Vout.Click
        FileNo = 14
        Me.Close()
    End Sub

    Private Sub pnlFileNo15_Click(sender As Object, e As EventArgs) Handles pnlFileNo15.Click, lblNo15.Click, lblNo15Iout.Click, lblNo15Vout.Click
        FileNo = 15
        Me.Close()
    End Sub

    Private Sub pnlFileNo16_Click(sender As Object, e As EventArgs) Handles pnlFileNo16.Click, lblNo16.Click, lblNo16Iout.Click, lblNo16Vout.Click
        FileNo = 16
        Me.Close()
    End Sub

    Private Sub pnlFileNo17_Click(sender As Object, e As EventArgs) Handles pnlFileNo17.Click, lblNo17.Click, lblNo17Iout.Click, lblNo17Vout.Click
        FileNo = 17
        Me.Close()
    End Sub

    Private Sub lnkXilinx_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkXilinx.LinkClicked

        Try
            ' Process.Start hands the address to the shell to open in the default browser. Any
            ' exception, such as a missing handler, falls to a message giving the address to enter
            ' by hand.
            Process.Start("http://www.pelrebex.com/xilinx")
        Catch ex As Exception
            MsgBox("Website link could not be open. Please visit ""http://www.pelrebex.com/xilinx"" in your default web browser.")
        End Try

    End Sub

    Private Sub lnkAltera_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkAltera.LinkClicked

        Try
            ' Same open-or-explain pattern as the other link, with its own address.
            Process.Start("http://www.pelrebex.com/altera")
        Catch ex As Exception
            MsgBox("Website link could not be open. Please visit ""http://www.pelrebex.com/altera"" in your default web browser.")
        End Try

    End Sub

End Class
