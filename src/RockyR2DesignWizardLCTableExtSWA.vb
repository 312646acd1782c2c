''' <summary>
''' A table window the user drags with the left mouse button. MouseDown sets MoveForm and records
''' the grab point, MouseMove shifts the form while MoveForm is set, and MouseUp clears it.
''' PictureBox1_Click closes the form.
''' </summary>
Public Class RockyR2DesignWizardLCTableExtSWA
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    '--- Create moving form ---'
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If MoveForm Then
            ' e.Location is in client coordinates, so its offset from the grab point is the
            ' pointer's movement. For example, a grab at (10,5) and a move to (14,9) shift the
            ' form by (4,4), keeping the grab point under the pointer.
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub

    Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
