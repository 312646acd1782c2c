''' <summary>
''' Picture shown over the SVID design wizard's System tab while the pointer rests on the FCCM
''' choice. The art is a blank placeholder; the other PicSVID* pictures are this control with their
''' own image.
''' </summary>
Public Class PicSVIDFCCMUC
    Inherits System.Windows.Forms.UserControl

    Friend picImage As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}

    Public Sub New()
        Me.New(New Bitmap(320, 180))
    End Sub

    Protected Sub New(ByVal image As Image)
        Me.Size = New Size(320, 180)
        Me.BorderStyle = BorderStyle.FixedSingle
        Me.BackColor = Color.White
        picImage.Image = image
        Me.Controls.Add(picImage)
    End Sub

End Class
