''' <summary>
''' Device panel of AcadiaR1: the AcadiaDeviceUC tabs with the AcadiaR1 pages.
''' </summary>
Public Class AcadiaR1DeviceUC
    Inherits AcadiaDeviceUC

    Public Sub New()
        MyBase.New(New AcadiaR1RegisterMapUC, New AcadiaR1DesignToolsUC, New AcadiaR1UtilitiesUC)
    End Sub

End Class
