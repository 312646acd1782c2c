' Declares part of a Windows Forms window class that is marked as designer-generated. It holds the
' window's text boxes, labels, buttons and a tab page as WithEvents fields, plus private flags,
' counters and one shared instance slot.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class I2CBusDebugger
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods of this class attach to the control's events through Handles
    ''' clauses; those handlers fire only once a control instance is assigned to the field.
    ''' </summary>
    Friend WithEvents txtSaurabhAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtOpusRegAddr As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents btnOpusWritePage As System.Windows.Forms.Button
    Friend WithEvents txtOpusPage As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents btnOpusReadPage As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents btnProgramFT2 As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents btnReadOTPCRC8 As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents btnNorvetroTest As System.Windows.Forms.Button
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents lblTimeRemaining As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents btnSclLow35ms As System.Windows.Forms.Button

    ''' <summary>
    ''' Class-level Dim fields are private to each form and start as False or 0 until assigned.
    ''' </summary>
    Dim PecEnabled As Boolean
    Dim InsertPecError As Boolean
    Dim noGroupCommand As Integer
    Dim blnListViewAdd As Boolean
    ''' <summary>
    ''' Because it is Shared, one slot is common to every I2CBusDebugger instance rather than held
    ''' per form.
    ''' </summary>
    Private Shared anInstance As I2CBusDebugger
    Dim LogCounter As Long
    Dim WrtReadData As Byte
    Dim stoptest As Boolean
    Dim continueTest As Boolean

End Class
