''' <summary>
''' Hosts the Manhattan SVID device screen as a tab control holding register-map, utilities and
''' design-tool user controls, all created in the constructor. The register-map control is kept in a
''' field so the tab handler can refresh it again later. Construction and every handled tab click
''' re-read the phase count, device mode and VR mode for the selected device.
''' </summary>
Public Class ManhattanSVIDDeviceUC

    Dim ucManhattanRegisterMap As New ManhattanSVIDRegisterMapUC

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Dim ucManhattanUtilities As New ManhattanSVIDUtilitiesUC

        ucManhattanRegisterMap.RefreshRegMapColor()
        tabRegisterMap.Controls.Add(ucManhattanRegisterMap)
        tabUtilities.Controls.Add(ucManhattanUtilities)

        Dim ucDesignTool As New ManhattanSVIDDesignToolsUC
        tabDesignTools.Controls.Add(ucDesignTool)

        If ShowRegisterMapFirst = True Then
            TabControl1.SelectTab("tabRegisterMap")
        Else
            TabControl1.SelectTab("tabDesignTools")
        End If

        UpdateDeviceModel()

        ' Parts IR38165, IR38265 and IR38365 hide Label2 and Label4; any other part number leaves
        ' both labels visible.
        Select Case (Device(SelectedDeviceIndex).PartNumber)
            Case "IR38165", "IR38265", "IR38365"
                Label2.Visible = False
                Label4.Visible = False
        End Select


    End Sub
    Private Sub ManhattanSVIDDeviceUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub UpdateDeviceModel()

        UpdatePhaseCount(SelectedDeviceIndex)
        UpdateDeviceMode(SelectedDeviceIndex)
        UpdateVRMode(SelectedDeviceIndex)

    End Sub
    ''' <summary>
    ''' Bound to Click rather than SelectedIndexChanged, so it runs on a click of the tab strip and
    ''' acts on whichever tab is selected at that moment, even an unchanged one.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click

        Dim tc As TabControl = CType(sender, TabControl)

        Select Case tc.SelectedTab.Name

            Case "tabRegisterMap"

                ' Each visit recolors, resyncs values and rebuilds the tree nodes, then unchecks
                ' expand-all before the device model is refreshed.
                ucManhattanRegisterMap.RefreshRegMapColor()
                ucManhattanRegisterMap.SyncingRegisterValues()
                ucManhattanRegisterMap.AddRegTreeNode()
                ucManhattanRegisterMap.chkExpandAll.Checked = False
                UpdateDeviceModel()

            Case "tabDesignTools"

                UpdateDeviceModel()

            Case "tabUtilities"

                UpdateDeviceModel()

        End Select

    End Sub
End Class
