' Holds the main window's menu, toolbar, status bar, split container, timer and tooltip controls
' as fields of the form. Every field is declared WithEvents, so any method of the class can take
' that control's events through a Handles clause, and assigning a new instance to a field moves
' those handlers to it. Nothing here creates a control, so each field stays Nothing until it is
' assigned. Friend fields are reachable anywhere in the assembly.
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents tsmDeleteDevice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAddDevice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuDesign As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOpenDesign As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveDeviceUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveDeviceDown As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Typed as a whole ToolStrip, not a button, so it can carry its own items and Handles clauses
    ''' get ToolStrip events rather than a single button's Click.
    ''' </summary>
    Friend WithEvents tsbReadRegister As System.Windows.Forms.ToolStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents tssUSB As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbLinearFormat As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbIRLogo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbVout As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSequencing As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can update these status
    ''' labels without marshalling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tsbOpenDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmEditTextAddress As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Typed as a separator, so it draws a divider and takes no clicks.
    ''' </summary>
    Friend WithEvents tsbEditTextAddress As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFirmwareUpgrade As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNewDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExpand As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClearFault As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnProgrammer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmBaxter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3580 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmComanche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR36021 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmKatahdin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmManhattan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRocky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuI2C As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Public, like tssFirmware and tssI2CSpeed, so code outside the assembly can read or set this
    ''' label's text.
    ''' </summary>
    Public WithEvents tssHardware As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents tssFirmware As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsmIR3581 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmASP1257 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3584 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbI2CBus As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Typed as a menu item despite its prefix, so it has to sit inside a menu or drop-down.
    ''' </summary>
    Friend WithEvents tsbI2cDebugger As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tssI2CSpeed As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsmIR3563B As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3564B As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3565B As System.Windows.Forms.ToolStripMenuItem
End Class
