''' <summary>
''' Small progress form that ManhattanDesignWizardOld shows through its default instance while it
''' writes the design to the device; each register write advances pgbWriteRegisters by one step.
''' </summary>
Public Class PleaseWait
    Inherits System.Windows.Forms.Form

    Friend WithEvents pgbWriteRegisters As New ProgressBar With {.Minimum = 0, .Maximum = 29, .Step = 1, .Location = New Point(12, 40), .Size = New Size(276, 23)}

    Public Sub New()
        Me.Text = "Please Wait"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.Manual
        Me.ClientSize = New Size(300, 80)
        Me.Controls.Add(New Label With {.Text = "Writing registers to the device...", .AutoSize = True, .Location = New Point(12, 14)})
        Me.Controls.Add(pgbWriteRegisters)
    End Sub

End Class
