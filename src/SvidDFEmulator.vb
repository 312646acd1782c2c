' Declares the controls and a few private state fields of a Windows Forms window, with the rest of
' the class kept elsewhere through Partial. The controls are Friend, so other code in the same
' assembly can reach them.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class SvidDFEmulator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components that are disposed together with the form; it stays Nothing until something
    ''' assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and
    ''' assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents lblLcACK As System.Windows.Forms.Label
    Friend WithEvents lblLcRxData As System.Windows.Forms.Label
    Friend WithEvents lblLcAddress As System.Windows.Forms.Label
    Friend WithEvents lblLcCommand As System.Windows.Forms.Label
    Friend WithEvents btnLastCommand As System.Windows.Forms.Button
    Friend WithEvents radSetVidFast As System.Windows.Forms.RadioButton
    Friend WithEvents radSetVidSlow As System.Windows.Forms.RadioButton
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so storing it in one of the Int32 address fields below
    ''' needs a conversion.
    ''' </summary>
    Friend WithEvents nudLoop2Vid As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoop2VidHex As System.Windows.Forms.Label
    Friend WithEvents lblLoop2Voltage As System.Windows.Forms.Label
    Friend WithEvents nudLoop2SvidAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoop1VidHex As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents lblLoop1Voltage As System.Windows.Forms.Label
    Friend WithEvents nudLoop1Vid As System.Windows.Forms.NumericUpDown
    Friend WithEvents radLoop2Svid As System.Windows.Forms.RadioButton
    Friend WithEvents nudLoop1SvidAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents radLoop1Svid As System.Windows.Forms.RadioButton
    Friend WithEvents Label546 As System.Windows.Forms.Label
    Friend WithEvents radSetVidDecay As System.Windows.Forms.RadioButton
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents txtGetRegAddr As System.Windows.Forms.TextBox
    Friend WithEvents txtGetRegData As System.Windows.Forms.TextBox
    Friend WithEvents Label455 As System.Windows.Forms.Label
    Friend WithEvents btnGetReg As System.Windows.Forms.Button
    Friend WithEvents btnSetRegADR As System.Windows.Forms.Button
    Friend WithEvents btnSetVid As System.Windows.Forms.Button
    Friend WithEvents Label456 As System.Windows.Forms.Label
    Friend WithEvents btnSetPS As System.Windows.Forms.Button
    Friend WithEvents nudSvidPS As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSvidDAT As System.Windows.Forms.TextBox
    Friend WithEvents txtSvidADR As System.Windows.Forms.TextBox
    Friend WithEvents Label478 As System.Windows.Forms.Label
    Friend WithEvents btnSetRegDAT As System.Windows.Forms.Button

    ''' <summary>
    ''' Both loop addresses start at 0 until code assigns them.
    ''' </summary>
    Private Loop1SvidAddress As Int32
    Private Loop2SvidAddress As Int32
    ''' <summary>
    ''' Two-dimensional string tables declared without bounds stay Nothing, so they must be sized
    ''' with ReDim before any element is read or written.
    ''' </summary>
    Private lvwSvidItem(,) As String
    Private svidParity(,) As String
    ''' <summary>
    ''' Starts at 0, like any Integer field.
    ''' </summary>
    Private noRegister As Integer

End Class
