Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses elsewhere in MainForm, such as the part-adding
    ''' handler for tsmIR35207R5 or tsmIR38165R3, can attach their Click handlers to these menu
    ''' items.
    ''' </summary>
    Friend WithEvents tsmIR35207R5 As ToolStripMenuItem
    Friend WithEvents tsmIR35209R4 As ToolStripMenuItem
    Friend WithEvents tsmIR35210R4 As ToolStripMenuItem
    Friend WithEvents tsmIR35212R4 As ToolStripMenuItem
    Friend WithEvents tsmIR35215R5 As ToolStripMenuItem
    Friend WithEvents tsmSVIDOnly As ToolStripMenuItem
    Friend WithEvents tsmIR38165R3 As ToolStripMenuItem
    Friend WithEvents tsmIR38365R3 As ToolStripMenuItem
    Friend WithEvents tsmSVIDPMBus As ToolStripMenuItem
    Friend WithEvents tsmIR38163R3 As ToolStripMenuItem
    Friend WithEvents tsmIR38164R4 As ToolStripMenuItem
    Friend WithEvents tsmIR38363R3 As ToolStripMenuItem
    Friend WithEvents tsmPVIDOnly As ToolStripMenuItem
    Friend WithEvents tsmIR38265R3 As ToolStripMenuItem
    Friend WithEvents tsmPVIDPMBus As ToolStripMenuItem
    Friend WithEvents tsmIR38263R3 As ToolStripMenuItem
    Friend WithEvents tsmActivateLicense As ToolStripMenuItem
    Friend WithEvents tsmIR3536 As ToolStripMenuItem
    Friend WithEvents tsmXDPE11280AR0 As ToolStripMenuItem

#Region "Module Variables"
    ''' <summary>
    ''' Plain record for one scanned device. There is no constructor, so PartNumber starts as
    ''' Nothing and every Byte field starts at 0 until set.
    ''' </summary>
    Private Class ScanDevices
        ''' <summary>
        ''' Filled from IDtoPN of the scanned product byte; for IRPS5401 with silicon version 2 or
        ''' later the scan replaces it with "IRPS5401R2", and AddDevice takes it as given.
        ''' </summary>
        Public PartNumber As String
        ''' <summary>
        ''' The scan slot, 0 to 127, where the device answered, so it stays within the 7-bit range
        ''' that the address editor also enforces.
        ''' </summary>
        Public i2cAddress As Byte
        ''' <summary>
        ''' PMBus addresses read back in the scan; a nonzero value replaces the default of loop 0
        ''' (pmbAddress1) or loop 1 (pmbAddress2), and 0 keeps the default.
        ''' </summary>
        Public pmbAddress1 As Byte
        Public pmbAddress2 As Byte
        Public siliconVersion As Byte
    End Class

    ' The three right-hand panels; CurrentPanel is the one on show.
    Private pnlBoardStatus As Panel
    Private pnlDevice As Panel
    Private pnlPMBus As Panel
    ''' <summary>
    ''' Always one of the three panels above; code that swaps panels hides CurrentPanel, shows the
    ''' new one and then repoints this field, as ShowBoardNode does.
    ''' </summary>
    Private CurrentPanel As Panel
    Friend PMBusLoop As PMBusLoopUC
    ''' <summary>
    ''' Set to True by every change to the device list or its labels; Timer1_Tick uses it to rebuild
    ''' the board view while the root node is selected.
    ''' </summary>
    Private DeviceChange As Boolean
    Friend TotalOutputPower As Single
    Private CurrentRegMap As String = ""
    ' Continuous PMBus update of the selected loop, and per loop index.
    Friend EnableReadPMBus As Boolean
    ''' <summary>
    ''' VB declares the upper bound, so this array holds MAXLOOPS + 1 flags, indexed 0 through
    ''' MAXLOOPS.
    ''' </summary>
    Friend EnableLoopReadPMBus(MAXLOOPS) As Boolean
    ''' <summary>
    ''' True means the tree is currently expanded, so the first toolbar click collapses it.
    ''' </summary>
    Private TreeViewExpand As Boolean = True
    ''' <summary>
    ''' Kept beside the executable; LoadOptions reads it at start-up and SaveOptions rewrites it
    ''' when the form closes.
    ''' </summary>
    Private OptionsFile As String = IO.Path.Combine(Application.StartupPath, "Options.txt")

    ' The device panel shown for the selected device, one field per family control.
    Private ManhattanDevice As ManhattanDeviceUC
    Private ManhattanBlankDevice As ManhattanRegisterMapPolUC
    Private ManhattanSVIDDevice As ManhattanSVIDDeviceUC
    Private ManhattanSVIDNonPMBusDevice As ManhattanSVIDRegMapNonPMBusUC
    Private ManhattanSVIDPolDevice As ManhattanSVIDRegisterMapPolUC
    Private ManhattanSVIDR1Device As ManhattanSVIDR1DeviceUC
    Private ManhattanSVIDR1NonPMBusDevice As ManhattanSVIDR1RegMapNonPMBusUC
    Private ManhattanSVIDR1PolDevice As ManhattanSVIDR1RegisterMapPolUC
    Private RockyDevice As RockyDeviceUC
    Private RockyBlankDevice As RockyRegisterMapPolUC
    Private RockyR2Device As RockyR2DeviceUC
    Private ComancheDevice As ComancheDeviceUC
    Private BaxterDevice As BaxterDeviceUC
    Private KatahdinDevice As KatahdinDeviceUC
    Private AcadiaDevice As AcadiaDeviceUC
    Private AcadiaR1Device As AcadiaR1DeviceUC
    Private AcadiaR2Device As AcadiaR2DeviceUC
    Private AcadieR0Device As AcadieR0DeviceUC
    Private EvsanorDevice As EvsanorDeviceUC
    Private SalemDevice As SalemDeviceUC
    Private TerminatorR0Device As TerminatorR0DeviceUC
    Private MeldaraDevice As MeldaraDeviceUC
    Private M2Device As M2DeviceUC
#End Region

End Class
