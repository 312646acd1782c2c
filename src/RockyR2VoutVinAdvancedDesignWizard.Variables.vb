' Partial form class holding per-loop state for a wizard form. Four index constants, 0 to 3, plus
' a count of 4 pick among four loops, whose settings live in arrays of four slots. Each setting
' has one list of form controls and a matching list of register entries, so each list can hold one
' entry per loop. The constructor builds the designer controls, and Dispose releases designer
' components before base cleanup.
Partial Public Class RockyR2VoutVinAdvancedDesignWizard
    Inherits System.Windows.Forms.Form

    '=============================================
    '   Initialize Variables
    '=============================================
    Dim SWITCHER_A As Integer = 0
    Dim SWITCHER_B As Integer = 1
    Dim SWITCHER_C As Integer = 2
    Dim SWITCHER_D As Integer = 3
    ''' <summary>
    ''' LoopNum matches the array size below, because a Visual Basic bound of (3) yields indices 0
    ''' through 3, which is four slots.
    ''' </summary>
    Dim LoopNum As Integer = 4

    Dim SCALE_LOOP_1 As Integer = 1
    Dim SCALE_LOOP_0P5 As Single = 0.5
    Dim VOUT_MODE_NEG8 As Single = -8
    Dim VOUT_MODE_NEG9 As Single = -9
    Dim VOUT_MODE_NEG12 As Single = -12
    ''' <summary>
    ''' The indices SWITCHER_A through SWITCHER_D (0 to 3) cover every slot, so
    ''' VoutScaleLoop(SWITCHER_D) is the last valid element.
    ''' </summary>
    Dim VoutScaleLoop(3) As Single

    Dim DAC_5MV As Integer = 0
    Dim DAC_6P25MV As Integer = 1
    ''' <summary>
    ''' DACValue also has four slots, one per loop, and DAC_5MV and DAC_6P25MV are two distinct
    ''' codes, 0 and 1.
    ''' </summary>
    Dim DACValue(3) As Integer

    Dim formLoaded As Boolean = False
    Dim VoutMode(3) As Integer

    '=============================================
    '   Initialize Objects
    '=============================================
    Private radVoutMode8 As New List(Of RadioButton)
    Private radVoutMode9 As New List(Of RadioButton)
    Private radVoutMode12 As New List(Of RadioButton)

    Private radVoutScaleLoop1 As New List(Of RadioButton)
    Private radVoutScaleLoop0p5 As New List(Of RadioButton)
    Private nudVoutCommand As New List(Of NumericUpDown)
    Private nudVoutTrim As New List(Of NumericUpDown)
    Private nudVoutMax As New List(Of NumericUpDown)
    Private nudVoutMarginHigh As New List(Of NumericUpDown)
    Private nudVoutMarginLow As New List(Of NumericUpDown)
    Private nudVoutOVFaultLimit As New List(Of NumericUpDown)
    Private nudVoutOVWarnLimit As New List(Of NumericUpDown)
    Private nudVoutUVFaultLimit As New List(Of NumericUpDown)
    Private nudVoutUVWarnLimit As New List(Of NumericUpDown)
    Private nudPowerGoodOn As New List(Of NumericUpDown)
    Private nudPowerGoodOff As New List(Of NumericUpDown)
    Private radVin12 As New List(Of RadioButton)
    Private radVin9 As New List(Of RadioButton)
    Private radVin5 As New List(Of RadioButton)
    Private nudVinOn As New List(Of NumericUpDown)
    Private nudVinOff As New List(Of NumericUpDown)
    Private nudVinUVWarnLimit As New List(Of NumericUpDown)
    Private nudVinOVFaultLimit As New List(Of NumericUpDown)

    ''' <summary>
    ''' Register lists are named to pair with the control lists above, for example regVoutMax with
    ''' nudVoutMax.
    ''' </summary>
    Private regVoutScaleLoop As New List(Of stRegisterList)
    Private regVoutMode As New List(Of stRegisterList)
    Private regVoutCommand As New List(Of stRegisterList)
    Private regVoutTrim As New List(Of stRegisterList)
    Private regVoutMax As New List(Of stRegisterList)
    Private regVoutMarginHigh As New List(Of stRegisterList)
    Private regVoutMarginLow As New List(Of stRegisterList)
    Private regVoutOVFaultLimit As New List(Of stRegisterList)
    Private regVoutOVWarnLimit As New List(Of stRegisterList)
    Private regVoutUVFaultLimit As New List(Of stRegisterList)
    Private regVoutUVWarnLimit As New List(Of stRegisterList)
    Private regPowerGoodOn As New List(Of stRegisterList)
    Private regPowerGoodOff As New List(Of stRegisterList)
    Private regVinOn As New List(Of stRegisterList)
    Private regVinOff As New List(Of stRegisterList)
    Private regVinUVWarnLimit As New List(Of stRegisterList)
    Private regVinOVFaultLimit As New List(Of stRegisterList)
    Private regDACResolution As New List(Of stRegisterList)

    ''' <summary>
    ''' Field initializers run before this body, so all lists and arrays already exist when
    ''' InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is Nothing when the designer created no components, and this check skips
            ' the call in that case.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this in Finally ensures base cleanup still runs even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
