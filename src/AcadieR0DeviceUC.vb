''' <summary>
''' Device panel of an AcadieR0 (XDPE11280A) device node: the register map, the design-tool tiles
''' and the utility tiles, each on its own tab.
''' </summary>
Public Class AcadieR0DeviceUC

    Private ucRegisterMap As AcadieR0RegisterMapUC

    Public Sub New()
        Dim ucDesignTools As New AcadieR0DesignToolsUC
        Dim ucUtilities As New AcadieR0UtilitiesUC

        ' This call is required by the designer.
        InitializeComponent()

        ucRegisterMap = New AcadieR0RegisterMapUC
        ucRegisterMap.RefreshRegMap() 'update register map on startup
        tabRegisterMap.Controls.Add(ucRegisterMap)
        tabDesignTools.Controls.Add(ucDesignTools)
        tabUtilities.Controls.Add(ucUtilities)

        If ShowRegisterMapFirst Then tbcAcadieR0DeviceUC.SelectTab("tabRegisterMap") Else tbcAcadieR0DeviceUC.SelectTab("tabDesignTools")
        UpdateDeviceModel()
    End Sub

    ''' <summary>
    ''' Runs on a click of a tab header; the register map is refreshed from the device image.
    ''' </summary>
    Private Sub tbcAcadieR0DeviceUC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbcAcadieR0DeviceUC.Click
        Dim tbcTemp As TabControl = sender
        Select Case tbcTemp.SelectedTab.Name
            Case "tabRegisterMap"
                ucRegisterMap.RefreshRegMap()
                ucRegisterMap.AddRegTreeNode()
                UpdateDeviceModel()
                ucRegisterMap.chkExpandAll.Checked = False
            Case "tabDesignTools", "tabUtilities"
                UpdateDeviceModel()
        End Select
    End Sub

    Private Sub UpdateDeviceModel()
        UpdatePhaseCount(SelectedDeviceIndex)
        UpdateDeviceMode(SelectedDeviceIndex)
        UpdateVRMode(SelectedDeviceIndex)
    End Sub

End Class
