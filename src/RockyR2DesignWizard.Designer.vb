Partial Class RockyR2DesignWizard
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private DeviceInDesign As New DeviceClass("IRPS5401R2", False)

    Dim outputDisabledCheckBox As New List(Of CheckBox)

    Dim nudVoutCommand As New List(Of NumericUpDown)
    Dim picVoutDivider As New List(Of PictureBox)

    Dim voutMode(3) As Integer
    Dim radVoutModeNeg8 As New List(Of RadioButton)
    Dim radVoutModeNeg9 As New List(Of RadioButton)
    Dim radVoutModeNeg12 As New List(Of RadioButton)

    Dim voutScaleLoop(3) As Single
    Dim radVoutScaleLoop0p5 As New List(Of RadioButton)
    Dim radVoutScaleLoop1 As New List(Of RadioButton)

    Dim lvwOutputSettings As New List(Of ListView)

    Dim nudMaxIout As New List(Of NumericUpDown)

    Dim nudTonDelay As New List(Of NumericUpDown)
    Dim nudTonRise As New List(Of NumericUpDown)

    Dim nudToffDelay As New List(Of NumericUpDown)
    Dim nudToffFall As New List(Of NumericUpDown)

    Dim nudOTWarnLimit As New List(Of NumericUpDown)

    Dim nudOTFaultLimit As New List(Of NumericUpDown)

    Dim cboOTFaultResponse As New List(Of ComboBox)
    Dim dicOTFaultResponse As New Dictionary(Of Integer, Integer) From {{0, 0}, {128, 1}, {192, 2}}

    Dim cboVin As New List(Of ComboBox)

    Dim cboVinOVFaultResponse As New List(Of ComboBox)
    Dim dicVinOVFaultResponse As New Dictionary(Of Integer, Integer) From {{0, 0}, {128, 1}}

    Dim nudOSVout As New List(Of NumericUpDown)

    Dim chkShow As New List(Of CheckBox)
    Dim lblLoopOS As New List(Of Label)

    Dim lvwVinSettings As New List(Of ListView)

    Dim DAC_5MV As Integer = 0
    Dim DAC_6P25MV As Integer = 1

    Dim nudInductor As New List(Of NumericUpDown)
    Dim nudCapacitor As New List(Of NumericUpDown)

    Dim chtLoopGain As New List(Of System.Windows.Forms.DataVisualization.Charting.Chart)


    Dim txtKp As New List(Of TextBox)
    Dim txtKi As New List(Of TextBox)
    Dim regKp As New List(Of stRegisterList)
    Dim regKi As New List(Of stRegisterList)

    Dim txtLCVin As New List(Of TextBox)
    Dim txtLCVout As New List(Of TextBox)

    Dim WizardStepImage As New List(Of System.Drawing.Image)

    Dim lstVoutUpperLimit As Single() = {1, 1.5, 2, 2.5, 3.3, 5}

    Dim lst12VRecommendedL As Single() = {1.1, 1.6, 2, 2.5, 3, 3.6}
    Dim lst12VRecommendedC As Single() = {154, 132, 110, 88, 88, 66}

    Dim lst9VRecommendedL As Single() = {1.1, 1.5, 2, 2.2, 2.7, 2.7}
    Dim lst9VRecommendedC As Single() = {154, 132, 110, 88, 88, 66}

    Dim lst5VRecommendedL As Single() = {1, 1.3, 1.5, 1.5}
    Dim lst5VRecommendedC As Single() = {154, 132, 110, 88, 88}

    Dim x As Single = 1
    Dim y As Single = 1

    Dim DesignLoaded As Boolean = False

    Dim operationOnlySoft As String = "00011010"
    Dim operationOnlyHard As String = "00011011"

    Dim enOnlySoft As String = "00010110"
    Dim enOnlyHard As String = "00010111"

    Dim enOpSoft As String = "00011110"
    Dim enOpHard As String = "00011111"

    Dim regOnOffConfig As New List(Of stRegisterList)
    Dim regOperation As New List(Of stRegisterList)

    Dim hardStop(3) As Boolean

    Dim tonXMax As Single = 0
    Dim toffXMax As Single = 0

    Dim kpDictionary(63) As Single
    Dim kidictionary(63) As Single
    Dim loopMagDB(450) As Single
    Dim PhaseDeg(450) As Single
    Dim sweepFreq(450) As Integer

    Dim savedFile As Boolean = False
End Class
