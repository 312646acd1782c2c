''' <summary>
''' Device panel of the M2 family. M2 has no design tool forms, so the panel holds the register
''' map and the Utilities tab only.
''' </summary>
Public Class M2DeviceUC
    Private ucRegisterMap As M2RegisterMapUC
    Sub New()
        Dim ucUtilities As New M2UtilitiesUC
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ucRegisterMap = New M2RegisterMapUC
        ucRegisterMap.RefreshRegMap() 'Make sure file gets loaded the first time
        tabRegisterMap.Controls.Add(ucRegisterMap)
        tabUtilities.Controls.Add(ucUtilities)
        If ShowRegisterMapFirst Then
            TabControl1.SelectTab("tabRegisterMap")
        Else
            TabControl1.SelectTab("tabUtilities")
        End If
    End Sub

    ''' <summary>
    ''' Runs on a click, not on a selection change, so clicking the current tab refreshes it again.
    ''' </summary>
    Private Sub tbcMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        Dim tbcMain As TabControl = sender
        If tbcMain.SelectedTab.Name = "tabRegisterMap" Then
            ucRegisterMap.RefreshRegMap()
            ucRegisterMap.AddRegTreeNode()
            ucRegisterMap.chkExpandAll.Checked = False
        End If
    End Sub

End Class
