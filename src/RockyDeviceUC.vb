''' <summary>
''' Builds a tabbed device view. The constructor creates the register map, verification, design
''' tools and utilities controls and places each in its tab. It removes the verification tab unless
''' the board's user level is MOUNTAIN, then opens either the register map or the design tools tab
''' depending on a global flag. Finally it refreshes the selected device's settings through
''' UtilityModule.
''' </summary>
Public Class RockyDeviceUC
    Public ucRegisterMap As RockyRegisterMapUC
    ''' <summary>
    ''' Keeps tab pages taken out of TabControl1, so the removed verification page is still held
    ''' here.
    ''' </summary>
    Dim lstHiddenTabs As New List(Of TabPage)

    Public Sub New()

        ' This call is required by the designer.
        Dim rvuc As New RockyVerificationUC
        Dim rutil As New RockyUtilitiesUC
        InitializeComponent()

        ucRegisterMap = New RockyRegisterMapUC()
        tabRegisterMap.Controls.Add(ucRegisterMap)
        tabVerification.Controls.Add(rvuc)

        ' Any level other than exactly MOUNTAIN hides verification; its control was already added,
        ' so it stays inside the detached page.
        If GlobalVariables.Board.UserLevel <> "MOUNTAIN" Then
            lstHiddenTabs.Add(tabVerification)
            TabControl1.TabPages.Remove(tabVerification)
        End If

        Dim rdtuc As New RockyrDesignToolsUC
        tabDesignTools.Controls.Add(rdtuc)
        tabUtilities.Controls.Add(rutil)
        If GlobalVariables.ShowRegisterMapFirst Then
            TabControl1.SelectTab("tabRegisterMap")
        Else
            TabControl1.SelectTab("tabDesignTools")
        End If

        ' Runs last, once every tab is filled.
        UpdateDeviceModel()

    End Sub

    ''' <summary>
    ''' Every update uses the same SelectedDeviceIndex.
    ''' </summary>
    Private Sub UpdateDeviceModel()
        UtilityModule.UpdatePhaseCount(GlobalVariables.SelectedDeviceIndex)
        UtilityModule.UpdateDeviceMode(GlobalVariables.SelectedDeviceIndex)
        UtilityModule.UpdateVRMode(GlobalVariables.SelectedDeviceIndex)
        UtilityModule.UpdateCombinedCD(GlobalVariables.SelectedDeviceIndex)
        UtilityModule.UpdateInternalDriver(GlobalVariables.SelectedDeviceIndex)
    End Sub

End Class
