Partial Public Class BaxterRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Bounds are inclusive, so this starts as 501 rows of 8 columns.
    ''' </summary>
    Private reg(500, 7) As String ' All register list
    Private regHashTable As New Hashtable() ' to store all register name
    ' Tree view
    Dim treeViewReadRegGo As Boolean = False
    Dim treeViewSelected As Boolean = False
    ' Register Map
    Dim lblRegisterMap(255) As Label
    ''' <summary>
    ''' Indices 0 to 31 give 32 labels.
    ''' </summary>
    Dim lblMuxedReadOnly(31) As Label
    Dim SiliconVersion As String = "0" ' Assume that Silicon cut is 0 to start with, then read it from part when gui starts.
    Dim DPCOrLSPBALRegisters() As String = {"loop_1_low_pbal_en", "loop_1_phase2_delta", "loop_1_phase3_delta", "loop_1_phase4_delta", "loop_1_phase5_delta", "loop_1_phase6_delta"}
    ''' <summary>
    ''' Parallel to DPCOrLSPBALRegisters: both hold six entries, and index i in one names the same
    ''' register as index i in the other, so keep their order matched.
    ''' </summary>
    Dim DPCOrLSPBALRegList() As stRegisterList = {BaxterRegisterList.Baxter.LOOP_1_LOW_PBAL_EN, BaxterRegisterList.Baxter.LOOP_1_PHASE2_DELTA, BaxterRegisterList.Baxter.LOOP_1_PHASE3_DELTA, BaxterRegisterList.Baxter.LOOP_1_PHASE4_DELTA, BaxterRegisterList.Baxter.LOOP_1_PHASE5_DELTA, BaxterRegisterList.Baxter.LOOP_1_PHASE6_DELTA}
    Dim DPCOrLSPBALOk As Boolean = False ' Used By AddRegisterMap on Ok_Click
    ''' <summary>
    ''' GlobalVariables.Device, SelectedDeviceIndex and Board must already be set before this
    ''' control is created, because New reads them.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        AddRegisterMap() ' Add register map info
        ' Only part number "ASP1257" gets the Briveria table; every other part, including an
        ' unrecognised one, falls back to the designer table.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "ASP1257" Then
            ' This replaces the 501 x 8 array created with the field, so later code sees the
            ' bounds of the assigned table.
            reg = BaxterRegisterBriveria.BaxterBriveriaReg
        Else
            reg = BaxterRegisterDesigner.BaxterDesignerReg
        End If
        ' Runs only after reg has been assigned above.
        AddRegTreeNode() ' Create a tree view with register name
        ' Any other user level leaves pnlSvidRW as the designer set it.
        If GlobalVariables.Board.UserLevel = "MOUNTAIN" Then pnlSvidRW.Visible = True   ' SVID Read Writes. Mountain Only
    End Sub

End Class
