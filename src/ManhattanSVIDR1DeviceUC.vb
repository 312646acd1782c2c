''' <summary>
''' Device panel of the ManhattanSVIDR1 family: the ManhattanDeviceUC tabs with the R1 pages.
''' </summary>
Public Class ManhattanSVIDR1DeviceUC
    Inherits ManhattanDeviceUC

    Public Sub New()
        MyBase.New(New ManhattanSVIDR1RegisterMapUC, New ManhattanSVIDR1DesignToolsUC, New ManhattanSVIDR1UtilitiesUC)
    End Sub

End Class
