''' <summary>
''' Device panel of AcadiaR2: the AcadiaDeviceUC tabs with the AcadiaR2 pages.
''' </summary>
Public Class AcadiaR2DeviceUC
    Inherits AcadiaDeviceUC

    Public Sub New()
        MyBase.New(New AcadiaR2RegisterMapUC, New AcadiaR2DesignToolsUC, New AcadiaR2UtilitiesUC)
    End Sub

End Class
