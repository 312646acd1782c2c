''' <summary>
''' Shows a register map, design tools and utilities view in three tabs. The constructor creates the
''' views, opens one tab according to a global flag, and updates the device model. Clicking a tab
''' refreshes that tab's view and updates the device model again.
''' </summary>
Public Class MeldaraDeviceUC


    Private ucRegisterMap As MeldaraRegisterMapUC
    Public Sub New()
        Dim ucDesignTools As New MeldaraDesignToolsUC
        Dim ucUtilities As New MeldaraUtilitiesUC

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ucRegisterMap = New MeldaraRegisterMapUC
        ' Refreshed once before it is added to its tab; each later click on that tab refreshes it
        ' again.
        ucRegisterMap.RefreshRegMap()
        tabRegisterMap.Controls.Add(ucRegisterMap)

        tabDesignTools.Controls.Add(ucDesignTools)

        tabUtilities.Controls.Add(ucUtilities)

        'Select Tab
        If GlobalVariables.ShowRegisterMapFirst = True Then
            TabControl1.SelectTab("tabRegisterMap")
        Else
            TabControl1.SelectTab("tabDesignTools")
        End If

        UpdateDeviceModel()
    End Sub

    Private Sub tbcMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        Dim tbcMain As TabControl = CType(sender, TabControl)

        Select Case tbcMain.SelectedTab.Name
            Case "tabRegisterMap"
                ucRegisterMap.RefreshRegMap()
                ' The tree is rebuilt after the refresh, and Expand All is then cleared.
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
    ''' Each update reads GlobalVariables.SelectedDeviceIndex, so it follows whichever device is
    ''' selected when it runs.
    ''' </summary>
    Private Sub UpdateDeviceModel()
        UtilityModule.UpdatePhaseCount(GlobalVariables.SelectedDeviceIndex)
        UtilityModule.UpdateDeviceMode(GlobalVariables.SelectedDeviceIndex)
        UtilityModule.UpdateVRMode(GlobalVariables.SelectedDeviceIndex)
    End Sub

End Class
