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
        For Each tilePart As Control In New Control() {ucUtilities.PicBox(BaxterUtilitiesUC.SpreadSpectrumTile), ucUtilities.IconHeader(BaxterUtilitiesUC.SpreadSpectrumTile), ucUtilities.IconSubheader(BaxterUtilitiesUC.SpreadSpectrumTile)}
            AddHandler tilePart.Click, AddressOf btnSpreadSpectrum_Click
        Next

        If GlobalVariables.ShowRegisterMapFirst = True Then tbcBaxterDeviceUC.SelectTab("tabRegisterMap") Else tbcBaxterDeviceUC.SelectTab("tabDesignTools")
        UpdateDeviceModel() 'called here to update model on device changed by HB or coded system bus device change

    End Sub

    ''' <summary>
    ''' Runs on a click of a tab header, so clicking the current tab refreshes again; SelectTab in
    ''' the constructor does not raise it, hence the separate UpdateDeviceModel call there.
    ''' </summary>
    Private Sub tbcBaxterDeviceUC_Click(ByVal sender As Object, e As EventArgs) Handles tbcBaxterDeviceUC.Click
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

    ''' <summary>
    ''' Turns the switching-frequency spread spectrum of the selected device on or off through the
    ''' dongle (FswSpreadSpectrum), with an interval of 1 between frequency jumps.
    ''' </summary>
    Private Sub btnSpreadSpectrum_Click(sender As System.Object, e As System.EventArgs)
        Dim fssOn As Byte
        Select Case MsgBox("Turn the Fsw spread spectrum on? (No turns it off)", MsgBoxStyle.YesNoCancel, "Spread Spectrum")
            Case MsgBoxResult.Yes
                fssOn = 1
            Case MsgBoxResult.No
                fssOn = 0
            Case Else
                Exit Sub
        End Select
        If Not UsbOk Then
            ucUtilities.IconSubheader(BaxterUtilitiesUC.SpreadSpectrumTile).Text = "USB dongle not connected"
            Exit Sub
        End If
        FswSpreadSpectrum(GlobalVariables.SelectedDeviceIndex, fssOn, 1)
        If UsbError = 0 Then
            ucUtilities.IconSubheader(BaxterUtilitiesUC.SpreadSpectrumTile).Text = "Spread spectrum " & If(fssOn = 1, "on", "off")
        Else
            ucUtilities.IconSubheader(BaxterUtilitiesUC.SpreadSpectrumTile).Text = "Check USB and i2c connection/address"
        End If
    End Sub
End Class
