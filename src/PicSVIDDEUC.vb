''' <summary>
''' Picture the design wizard shows while the pointer rests on the Diode Emulation choice; a PicSVIDFCCMUC with
''' its own image (a blank placeholder where no art exists).
''' </summary>
Public Class PicSVIDDEUC
    Inherits PicSVIDFCCMUC

    Public Sub New()
        MyBase.New(My.Resources.Diode_Emulation)
    End Sub

End Class
