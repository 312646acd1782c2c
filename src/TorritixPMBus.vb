''' <summary>
''' On load, divides its width by 301 and height by 562 into units, then adds the command control
''' two units in from its top-left corner.
''' </summary>
Public Class TorritixPMBus
    Public ucTorritixPMBusCommand As New TorritixPMBusCommandUC
    Dim xUnit As Single
    Dim yUnit As Single

    Private Sub TorritixPMBus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        xUnit = Me.Size.Width / 301
        yUnit = Me.Size.Height / 562

        ucTorritixPMBusCommand.Location = New Point(CInt(2 * xUnit), CInt(2 * yUnit))
        Me.Controls.Add(ucTorritixPMBusCommand)
    End Sub
End Class
