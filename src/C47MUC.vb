''' <summary>
''' IOUT_OC_FAULT_RESPONSE (47h) for the Manhattan families: the layout, responses and
''' reads/writes of C47UC, which handles those families, with their two responses.
''' </summary>
Public Class C47MUC
    Inherits C47UC

    Public Sub New()
        radShutdown.Text = "8 pulses, latched off"
        radHCForever.Text = "8 pulses, retry after 20ms"
        radHC3Times.Visible = False
        radIgnore.Visible = False
    End Sub
End Class
