''' <summary>
''' Device panel of the Katahdin family: tabs Register Map, Design Tools and Utilities.
''' </summary>
Public Class KatahdinDeviceUC
    Private ucRegisterMap As KatahdinRegisterMapUC
    Sub New()
        Dim ucDesignTools As New KatahdinDesignToolsUC
        Dim ucUtilities As New KatahdinUtilitiesUC
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ucRegisterMap = New KatahdinRegisterMapUC
        ucRegisterMap.RefreshRegMap() 'Make sure file gets loaded the first time
        tabRegisterMap.Controls.Add(ucRegisterMap)
        tabDesignTools.Controls.Add(ucDesignTools)
        tabUtilities.Controls.Add(ucUtilities)
        ' SelectTab is given tab names as text, so these must match the Name values set in the
        ' designer.
        If ShowRegisterMapFirst Then
            TabControl1.SelectTab("tabRegisterMap")
        Else
            TabControl1.SelectTab("tabDesignTools")
        End If
        UpdateDeviceModel()
    End Sub

    ''' <summary>
    ''' This runs on a click, not on a selection change, so clicking the current tab refreshes it
    ''' again.
    ''' </summary>
    Private Sub tbcMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        Dim tbcMain As TabControl = sender
        ' Names must match the designer's tab names; any other name does nothing.
        Select Case tbcMain.SelectedTab.Name
            Case "tabRegisterMap"
                ucRegisterMap.RefreshRegMap()
                ucRegisterMap.AddRegTreeNode()
                UpdateDeviceModel()
                ucRegisterMap.chkExpandAll.Checked = False
                Return
            Case "tabDesignTools"
                UpdateDeviceModel()
                Return
            Case "tabUtilities"
                UpdateDeviceModel()
                Return

        End Select
    End Sub
    Private Sub UpdateDeviceModel()
        'This function calls on UtilityModule to update phase count, device mode, vr mode of the device.
        'Make sure all global variables are up to date before calling this function. such as selectedderviceindex
        UpdatePhaseCount(SelectedDeviceIndex)
        UpdateDeviceMode(SelectedDeviceIndex)
        UpdateVRMode(SelectedDeviceIndex)
    End Sub

End Class
