Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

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
        Public PartNumber As String
        Public i2cAddress As Byte
        Public pmbAddress1 As Byte
        Public pmbAddress2 As Byte
        Public siliconVersion As Byte
    End Class
#End Region

End Class
