''' <summary>
''' Device panel of Acadia R0, shown by MainForm when a device node is selected: tabs Register Map,
''' Design Tools and Utilites, as BaxterDeviceUC and SalemDeviceUC build them. The AcadiaR1,
''' AcadiaR2 and Evsanor panels are this panel with their own three tab pages.
''' </summary>
Public Class AcadiaDeviceUC
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents tbcDeviceUC As New TabControl
    Friend tabRegisterMap As New TabPage("Register Map")
    Friend tabDesignTools As New TabPage("Design Tools")
    Friend tabUtilities As New TabPage("Utilites")
    ''' <summary>
    ''' The family's register-map page; it has RefreshRegMap, AddRegTreeNode and chkExpandAll.
    ''' </summary>
    Private ucRegisterMap As Object

    Public Sub New()
        Me.New(New AcadiaRegisterMapUC, New AcadiaDesignToolsUC, New AcadiaUtilitiesUC)
    End Sub

    Protected Sub New(ByVal registerMap As UserControl, ByVal designTools As UserControl, ByVal utilities As UserControl)
        Me.Size = New Size(717, 560)
        tabRegisterMap.Name = "tabRegisterMap"
        tabDesignTools.Name = "tabDesignTools"
        tabUtilities.Name = "tabUtilities"
        For Each tab As TabPage In New TabPage() {tabRegisterMap, tabDesignTools, tabUtilities}
            tab.Padding = New Padding(3)
            tab.UseVisualStyleBackColor = True
            tbcDeviceUC.TabPages.Add(tab)
        Next
        tbcDeviceUC.Dock = DockStyle.Fill
        Me.Controls.Add(tbcDeviceUC)

        ucRegisterMap = registerMap
        tabRegisterMap.Controls.Add(registerMap)
        tabDesignTools.Controls.Add(designTools)
        tabUtilities.Controls.Add(utilities)
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font

        If ShowRegisterMapFirst Then tbcDeviceUC.SelectTab("tabRegisterMap") Else tbcDeviceUC.SelectTab("tabDesignTools")
        UpdateDeviceModel()
    End Sub

    ''' <summary>
    ''' Runs on a click of a tab header, so clicking the current tab refreshes it again.
    ''' </summary>
    Private Sub tbcDeviceUC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbcDeviceUC.Click
        Select Case tbcDeviceUC.SelectedTab.Name
            Case "tabRegisterMap"
                ucRegisterMap.RefreshRegMap()
                ucRegisterMap.AddRegTreeNode()
                UpdateDeviceModel()
                CType(CType(ucRegisterMap, Control).Controls("chkExpandAll"), CheckBox).Checked = False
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
