''' <summary>
''' A table window dragged with the left mouse button. MouseDown sets MoveForm and records the grab
''' point, MouseMove moves the form by the pointer's offset from that point while MoveForm is set,
''' and MouseUp ends the drag and restores the cursor.
''' </summary>
Public Class RockyR2DesignWizardLCTableInt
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
            ' The form moves by exactly the pointer's movement, so the grabbed spot stays under
            ' the cursor.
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
