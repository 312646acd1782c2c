''' <summary>
''' Device panel of Evsanor: the AcadiaDeviceUC tabs with the Evsanor pages. Its register map is
''' the AcadiaR1 page, which takes the Evsanor designer table for an Evsanor device.
''' </summary>
Public Class EvsanorDeviceUC
    Inherits AcadiaDeviceUC

    Public Sub New()
        MyBase.New(New AcadiaR1RegisterMapUC, New EvsanorDesignToolsUC, New EvsanorUtilitiesUC)
    End Sub

End Class
