''' <summary>
''' Picture the design wizard shows while the pointer rests on the Vboot-to-PVID delay of 0 ms (PVID R1 wizard); a PicSVIDFCCMUC with
''' its own image (a blank placeholder where no art exists).
''' </summary>
Public Class PicSVIDR1VbootToPVIDDelay0UC
    Inherits PicSVIDFCCMUC

    Public Sub New()
        MyBase.New(New Bitmap(320, 180))
    End Sub

End Class
