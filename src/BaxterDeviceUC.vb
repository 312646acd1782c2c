Public Class BaxterDeviceUC

    Dim ucRegisterMap As BaxterRegisterMapUC
    Dim ucUtilities As New BaxterUtilitiesUC

    Public Sub New()

        Dim ucDesignTools As New BaxterDesignToolsUC

        ' This call is required by the designer.
        InitializeComponent()

        ucRegisterMap = New BaxterRegisterMapUC
        ucRegisterMap.RefreshRegMap() 'update register map on startup
        tabRegisterMap.Controls.Add(ucRegisterMap)
        tabDesignTools.Controls.Add(ucDesignTools)
        tabUtilities.Controls.Add(ucUtilities)

        If GlobalVariables.ShowRegisterMapFirst = True Then tbcBaxterDeviceUC.SelectTab("tabRegisterMap") Else tbcBaxterDeviceUC.SelectTab("tabDesignTools")
        UpdateDeviceModel() 'called here to update model on device changed by HB or coded system bus device change

    End Sub

    ''' <summary>
    ''' Runs on a click of a tab header, so clicking the current tab refreshes again; SelectTab in
    ''' the constructor does not raise it, hence the separate UpdateDeviceModel call there.
    ''' </summary>
    Private Sub tbcMain_Click(ByVal sender As Object, e As EventArgs) Handles tbcBaxterDeviceUC.Click
        'check which tab
        Dim tbcTemp As TabControl = sender
        ' Matched against the designer Name strings, so renaming a tab page silently skips its
        ' case.
        Select Case tbcTemp.SelectedTab.Name
            Case "tabRegisterMap"
                'update register map on tab switch
                ucRegisterMap.RefreshRegMap()
                ucRegisterMap.AddRegTreeNode()
                UpdateDeviceModel()
                ucRegisterMap.chkExpandAll.Checked = False
            Case "tabDesignTools"
                UpdateDeviceModel()
            Case "tabUtilities"

                UpdateDeviceModel()
                ucUtilities.IconSubheader(9).Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' All three updates use the current SelectedDeviceIndex.
    ''' </summary>
    Private Sub UpdateDeviceModel()
        'udate the stored phase and mode in the global para object
        UtilityModule.UpdatePhaseCount(GlobalVariables.SelectedDeviceIndex)
        UtilityModule.UpdateDeviceMode(GlobalVariables.SelectedDeviceIndex)
        UtilityModule.UpdateVRMode(GlobalVariables.SelectedDeviceIndex)
    End Sub

    Private Sub btnSpreadSpectrum_Click(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
