''' <summary>
''' Hosts the register map, design tools and utilities controls in three tabs. The constructor
''' builds them, picks the opening tab from a global flag, then updates phase count, device mode and
''' VR mode for the selected device index. Clicking any of these tabs repeats that update, and the
''' register map tab is also refreshed and rebuilt first.
''' </summary>
Public Class ComancheDeviceUC
    ''' <summary>
    ''' Held as a field because the tab click handler refreshes this same instance.
    ''' </summary>
    Dim ucRegisterMap As ComancheRegisterMapUC

    Public Sub New()
        ''Load user controls
        Dim test As New ComancheDesignToolsUC
        Dim test3 As New ComancheUtilitiesUC

        InitializeComponent()

        ''Register Map
        ucRegisterMap = New ComancheRegisterMapUC()
        ucRegisterMap.RefreshRegMap()
        tabRegisterMap.Controls.Add(ucRegisterMap)

        ''Design Tools
        tabDesignTools.Controls.Add(test)
        ''Utilities
        tabUtilities.Controls.Add(test3)

        ''Set named form tab instead of selected index to prevent incorrect forms from loading when toggling visibility.
        If GlobalVariables.ShowRegisterMapFirst = True Then
            TabControl1.SelectTab("tabRegisterMap")
        Else
            TabControl1.SelectTab("tabDesignTools")
        End If

        ''Set device modes
        UpdateDeviceModel()
    End Sub

    Private Sub tbcMain_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.Click
        Dim tab As TabControl = CType(sender, TabControl)
        ' The cases match tab names as strings, so renaming a tab silently skips its branch.
        Select Case tab.SelectedTab.Name
            Case "tabRegisterMap"
                ucRegisterMap.RefreshRegMap()
                ' Runs after RefreshRegMap so the tree is rebuilt from refreshed data.
                ucRegisterMap.AddRegTreeNode()
                UpdateDeviceModel()
                ucRegisterMap.chkExpandAll.Checked = False
            Case "tabDesignTools"
                UpdateDeviceModel()
            Case "tabUtilities"
                UpdateDeviceModel()
        End Select
    End Sub

    ''' <summary>
    ''' All three updates read the same global SelectedDeviceIndex, so they must run after that
    ''' index is set.
    ''' </summary>
    Private Sub UpdateDeviceModel()
        UtilityModule.UpdatePhaseCount(GlobalVariables.SelectedDeviceIndex)
        UtilityModule.UpdateDeviceMode(GlobalVariables.SelectedDeviceIndex)
        UtilityModule.UpdateVRMode(GlobalVariables.SelectedDeviceIndex)
    End Sub

End Class
