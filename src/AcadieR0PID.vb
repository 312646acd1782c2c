''' <summary>
''' PID host form of the AcadieR0 family: the AcadiaPID form with one AcadieR0PIDUC per loop (the
''' controls cast their Parent to AcadiaPID).
''' </summary>
Public Class AcadieR0PID
    Inherits AcadiaPID

    Protected Overrides Function CreateLoopControl(ByVal loopIndex As Integer) As UserControl
        Return New AcadieR0PIDUC(loopIndex)
    End Function

End Class
