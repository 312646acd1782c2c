''' <summary>
''' Register map of the TERMINATORFPGA test part (family TerminatorR0): the AcadieR0 map page over
''' TerminatorR0RegisterDesigner and the region bounds of TerminatorR0RegisterList. The part reuses
''' the AcadiaR2 image layout, so the whole image is read as an AcadiaR2 device.
''' </summary>
Public Class TerminatorR0RegisterMapUC
    Inherits AcadieR0RegisterMapUC

    Public Sub New()
        MyBase.New()
        reg = TerminatorR0RegisterDesigner.TerminatorR0RegDesigner
        btnPackageConfig.Visible = False
        btnLoadStandard.Visible = False
        btnWriteFT2.Visible = False
        tbcRegisterTree.TabPages.Remove(tabLoop1) 'one loop
        AddRegTreeNode()
        RefreshRegMap()
    End Sub

    Protected Overrides Function RegionList() As Object
        Return TerminatorR0RegisterList.TerminatorR0
    End Function

    Protected Overrides Function ReadDevice() As Integer
        Return i2cReadAcadiaR2Device()
    End Function

End Class
