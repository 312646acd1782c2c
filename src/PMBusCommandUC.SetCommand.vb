' Selects in cboPMBcommand the position of the first PMBcommand entry whose Command equals the
' given text.
Partial Public Class PMBusCommandUC
    Inherits System.Windows.Forms.UserControl

    Public Sub SetPMBusCommand(ByVal command As String)
        Dim tmpPMBcommand As GlobalVariables.stPMBusCommand
        Dim i As Integer = 0
        For Each tmpPMBcommand In PMBcommand
            If tmpPMBcommand.Command = command Then
                cboPMBcommand.SelectedIndex = i
                ' Stops at the first match; if nothing matches, the current selection stays as it
                ' was.
                Exit Sub
            End If
            i = i + 1
        Next
    End Sub

End Class
