''' <summary>
''' Builds a device panel whose tabs depend on the board's user level or a valid license: privileged
''' users get the register map, tools, wizard and utilities panels, while others lose the register
''' map tab and see a POL register map in the wizard tab. The wizard tab opens first. The device
''' model is refreshed at construction and on clicks on some tabs. Register reads and writes are
''' passed to the register map panel.
''' </summary>
Public Class RockyR2DeviceUC
    Public ucRegisterMap As RockyR2RegisterMapUC
    Private lstHiddenTabs As New List(Of TabPage)

    Public Sub New()
        MyBase.New()

        ' This call is required by designer.
        InitializeComponent()
        ucRegisterMap = New RockyR2RegisterMapUC
        Dim ucDesignTools As New RockyR2DesignToolsUC
        Dim ucDesignWizard As New RockyR2DesignWizardUC
        Dim ucUtilites As New RockyR2UtilitiesUC
        Dim ucPOLRegisterMap As New RockyR2RegisterMapPolUC
        ' Or evaluates every operand, and any one being true grants the full tab set.
        If GlobalVariables.Board.UserLevel = "FAE" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Or _
          GlobalVariables.Board.UserLevel = "POWERUSER" Or ValidLicense Then
            tabRegisterMap.Controls.Add(ucRegisterMap)
            tabDesignTools.Controls.Add(ucDesignTools)
            tabDesignWizard.Controls.Add(ucDesignWizard)
            tabUtilities.Controls.Add(ucUtilites)
        Else
            ' With the tab removed, the click handler's register map case can never be reached for
            ' this user.
            TabControl1.TabPages.Remove(tabRegisterMap)
            tabDesignTools.Controls.Add(ucDesignTools)
            tabDesignWizard.Controls.Add(ucPOLRegisterMap)
            tabUtilities.Controls.Add(ucUtilites)
        End If

        TabControl1.SelectTab("tabDesignWizard")
        UpdateDeviceModel()
    End Sub

    ''' <summary>
    ''' Passes the same SelectedDeviceIndex to five update routines, always in this order.
    ''' </summary>
    Private Sub UpdateDeviceModel()
        UpdatePhaseCount(SelectedDeviceIndex)
        UpdateDeviceMode(SelectedDeviceIndex)
        UpdateVRMode(SelectedDeviceIndex)
        UpdateCombinedCD(SelectedDeviceIndex)
        UpdateInternalDriver(SelectedDeviceIndex)
    End Sub

    ''' <summary>
    ''' Acts on whichever tab is selected when the click arrives. The register map tree is
    ''' refreshed, rebuilt and collapsed before the model update, and the wizard tab falls through
    ''' to Case Else and does nothing.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Dim tabCntrl As TabControl = CType(sender, System.Windows.Forms.TabControl)
        Dim tabname As String = tabCntrl.SelectedTab.Name
        Select Case tabname
            Case "tabRegisterMap"
                ucRegisterMap.RefreshRegMap()
                ucRegisterMap.AddRegTreeNode()
                ucRegisterMap.chkExpandAll.Checked = False
                UpdateDeviceModel()
            Case "tabDesignTools"
                UpdateDeviceModel()
            Case "tabUtilities"
                UpdateDeviceModel()
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Returns the register map panel's Integer result unchanged.
    ''' </summary>
    Public Function ReadAllRegisters() As Integer
        Return ucRegisterMap.ReadAllRegisters()
    End Function

    Public Function WriteAllRegisters() As Integer
        Return ucRegisterMap.WriteAllRegisters()
    End Function
End Class
