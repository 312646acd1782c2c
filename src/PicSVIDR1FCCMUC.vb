''' <summary>
''' Picture the design wizard shows while the pointer rests on the FCCM choice (R1 wizards); a PicSVIDFCCMUC with
''' its own image (a blank placeholder where no art exists).
''' </summary>
Public Class PicSVIDR1FCCMUC
    Inherits PicSVIDFCCMUC

    Public Sub New()
        MyBase.New(New Bitmap(320, 180))
    End Sub

End Class
