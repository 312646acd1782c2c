''' <summary>
''' STATUS_VOUT (7Ah), read only: the bit layout and read of C7BUC (STATUS_IOUT) with its own
''' command code, and bit names from PMBusStatusModule for the status register it shows.
''' C7DUC and C80UC reuse it with their own code and status name.
''' </summary>
Public Class C7AUC
    Inherits C7BUC

    ''' <summary>The status name DetermineStatusLabel takes, e.g. "VOUT".</summary>
    Protected StatusName As String = "VOUT"

    Public Sub New()
        CommandCode = cmdSTATUS_VOUT
    End Sub

    ''' <summary>Colours the bits as C7BUC does, then names them for this status register.</summary>
    Public Shadows WriteOnly Property UpdateUC As Byte()
        Set(value As Byte())
            MyBase.UpdateUC = value
            Dim names() As String = PMBusStatusModule.DetermineStatusLabel(Device(SelectedDeviceIndex).Family, StatusName)
            If names Is Nothing Then Exit Property
            Dim enabled() As Boolean = PMBusStatusModule.GenerateStatusEnable(names)
            Dim bits() As Label = {lblBit0, lblBit1, lblBit2, lblBit3, lblBit4, lblBit5, lblBit6, lblBit7}
            For i As Integer = 0 To 7
                bits(i).Text = "Bit " & i & " : " & names(i)
                bits(i).Enabled = enabled(i)
            Next
        End Set
    End Property

    Private Sub C7AUC_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtHelp.Clear()
        AppendRegularText(txtHelp, "A bit of " & "STATUS_" & StatusName & " that is set (red) stays set until the condition is gone and the bit is cleared, by CLEAR_FAULTS or by writing a 1 to that bit.")
    End Sub
End Class
