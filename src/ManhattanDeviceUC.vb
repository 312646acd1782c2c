''' <summary>
''' Device panel of the Manhattan family: tabs Register Map / Design Tools / Utilites, as
''' ManhattanSVIDDeviceUC builds them, with the Manhattan pages. ManhattanSVIDR1DeviceUC is the same
''' panel with the R1 pages.
''' </summary>
Public Class ManhattanDeviceUC
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents TabControl1 As New TabControl
    Friend tabRegisterMap As New TabPage With {.Name = "tabRegisterMap", .Text = "Register Map", .UseVisualStyleBackColor = True}
    Friend tabDesignTools As New TabPage With {.Name = "tabDesignTools", .Text = "Design Tools", .UseVisualStyleBackColor = True}
    Friend tabUtilities As New TabPage With {.Name = "tabUtilities", .Text = "Utilites", .UseVisualStyleBackColor = True}

    ''' <summary>
    ''' Kept as a field so the tab handler can refresh it later.
    ''' </summary>
    Friend ucManhattanRegisterMap As ManhattanSVIDRegisterMapUC

    Public Sub New()
        Me.New(New ManhattanRegisterMapUC, New ManhattanDesignToolsUC, New ManhattanUtilitiesUC)
    End Sub

    Protected Sub New(ByVal registerMap As ManhattanSVIDRegisterMapUC, ByVal designTools As Control, ByVal utilities As Control)
        Me.Size = New Size(717 * If(GlobalVariables.Xscale = 0, 1, GlobalVariables.Xscale), 560 * If(GlobalVariables.Yscale = 0, 1, GlobalVariables.Yscale))
        TabControl1.Dock = DockStyle.Fill
        TabControl1.TabPages.AddRange({tabRegisterMap, tabDesignTools, tabUtilities})
        Me.Controls.Add(TabControl1)

        ucManhattanRegisterMap = registerMap
        tabRegisterMap.Controls.Add(ucManhattanRegisterMap)
        tabDesignTools.Controls.Add(designTools)
        tabUtilities.Controls.Add(utilities)

        If ShowRegisterMapFirst = True Then
            TabControl1.SelectTab("tabRegisterMap")
        Else
            TabControl1.SelectTab("tabDesignTools")
        End If
        UpdateDeviceModel()
    End Sub

    Private Sub UpdateDeviceModel()
        UpdatePhaseCount(SelectedDeviceIndex)
        UpdateDeviceMode(SelectedDeviceIndex)
        UpdateVRMode(SelectedDeviceIndex)
    End Sub

    ''' <summary>
    ''' A click on a tab shows the register map again from the image and updates the device model.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        If TabControl1.SelectedTab Is tabRegisterMap Then
            ucManhattanRegisterMap.SyncingRegisterValues()
            ucManhattanRegisterMap.AddRegTreeNode()
            ucManhattanRegisterMap.chkExpandAll.Checked = False
        End If
        UpdateDeviceModel()
    End Sub

End Class
