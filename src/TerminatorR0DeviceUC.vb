''' <summary>
''' Device panel of a TERMINATORFPGA device node. The part has no design or utility tools, so the
''' panel holds the register map tab only.
''' </summary>
Public Class TerminatorR0DeviceUC

    Private ucRegisterMap As TerminatorR0RegisterMapUC

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ucRegisterMap = New TerminatorR0RegisterMapUC
        tabRegisterMap.Controls.Add(ucRegisterMap)
    End Sub

    Private Sub tbcTerminatorR0DeviceUC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbcTerminatorR0DeviceUC.Click
        If tbcTerminatorR0DeviceUC.SelectedTab Is tabRegisterMap Then
            ucRegisterMap.RefreshRegMap()
            ucRegisterMap.AddRegTreeNode()
            ucRegisterMap.chkExpandAll.Checked = False
        End If
    End Sub

End Class
