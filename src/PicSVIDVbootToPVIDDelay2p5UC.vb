''' <summary>
''' Picture the design wizard shows while the pointer rests on the Vboot-to-PVID delay of 2.5 ms (PVID wizard); a PicSVIDFCCMUC with
''' its own image (a blank placeholder where no art exists).
''' </summary>
Public Class PicSVIDVbootToPVIDDelay2p5UC
    Inherits PicSVIDFCCMUC

    Public Sub New()
        MyBase.New(New Bitmap(320, 180))
    End Sub

End Class
