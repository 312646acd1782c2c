''' <summary>
''' Host form of EvsanorATAUC: the AcadiaPID frame with one ATA control per loop. EvsanorATAUC
''' numbers its loops from 1 (1 = loop 0).
''' </summary>
Public Class EvsanorATA
    Inherits AcadiaPID

    Public Sub New()
        MyBase.New()
        Me.Text = "ATA"
        btnHelp.Visible = False
    End Sub

    Protected Overrides Function CreateLoopControl(ByVal loopIndex As Integer) As UserControl
        Return New EvsanorATAUC(loopIndex + 1)
    End Function

End Class
