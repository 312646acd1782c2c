''' <summary>
''' One loop's page of the Baxter Loadline &amp; NTC form: loadline (the loop's LL_REG code and its
''' LL_EN enable, shown as Disable Loadline), NTC thermistor network, current sensing by inductor DCR
''' or by RdsOn, and the AVP bandwidth. loopNo is 1 for loop 0 and 2 for loop 1. The form reads the
''' controls back into the device's loop settings and writes the loadline registers.
''' </summary>
Public Class BaxterLoadlineNtcUC
    Inherits LoadlineNtcPageUC

    ''' <summary>
    ''' Checked when the loop's LL_EN register reads 0. Its CheckedChanged event runs the override
    ''' below, which greys out the loadline code while the box is checked.
    ''' </summary>
    Friend WithEvents chkDisableLoadline As New CheckBox
    ''' <summary>
    ''' Holds the 1-based loop number. RestoreSettings subtracts 1 from it to get the loop index,
    ''' and reads loop 1 registers only when it is exactly 1.
    ''' </summary>
    Private ReadOnly _loopNumber As Integer

    ''' <summary>
    ''' AVP bandwidth in kHz, stored by the form as the loop's AVPBW.
    ''' </summary>
    Public ReadOnly Property LLAvpBW() As Single
        Get
            ' nudAvpBW has no decimal places and a range of 0 to 2000, so this returns a whole
            ' number of kHz.
            Return CSng(nudAvpBW.Value)
        End Get
    End Property

    ''' <summary>
    ''' The controls must be built before RestoreSettings, because it writes into them and then
    ''' reads them back to set the enables.
    ''' </summary>
    Public Sub New(ByVal loopNo As Integer)
        _loopNumber = loopNo
        Me.Size = New Size(671, 400)
        Dim loadline As GroupBox = AddGroup("Loadline", 10, 10, 320, 110)
        ' A whole-number code from 0 to 255, so it fits a single byte register.
        AddField(loadline, "Loadline (code)", nudLoadline, 0, 0, 255, 0)
        AddField(loadline, "AVP Bandwidth (kHz)", nudAvpBW, 1, 0, 2000, 0)
        chkDisableLoadline.Text = "Disable Loadline"
        chkDisableLoadline.Location = New Point(10, 80)
        chkDisableLoadline.AutoSize = True
        loadline.Controls.Add(chkDisableLoadline)
        ' At 130 the NTC group sits just below the loadline group, which ends at 10 + 110 = 120.
        AddNtcAndSense(130)
        RestoreSettings()
    End Sub

    Private Sub RestoreSettings()
        ' Loop number 1 maps to loop index 0, and loop number 2 to index 1.
        RestoreLoopSettings(_loopNumber - 1)
        ' Any loop number other than 1 reads the loop 2 registers.
        If _loopNumber = 1 Then
            SetValue(nudLoadline, GetRegisterValue(SelectedDeviceIndex, Baxter.LOOP_1_LL_REG))
            ' Only a register value of exactly 0 checks the box. Any nonzero value leaves loadline
            ' enabled.
            chkDisableLoadline.Checked = (GetRegisterValue(SelectedDeviceIndex, Baxter.LOOP_1_LL_EN) = 0)
        Else
            SetValue(nudLoadline, GetRegisterValue(SelectedDeviceIndex, Baxter.LOOP_2_LL_REG))
            chkDisableLoadline.Checked = (GetRegisterValue(SelectedDeviceIndex, Baxter.LOOP_2_LL_EN) = 0)
        End If
        ' The enables are applied once here by direct call. Setting Checked to the value it
        ' already has raises no CheckedChanged, so the handler might otherwise never run.
        SenseMode_CheckedChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The loadline field is set first, then the base class applies the current-sense enables.
    ''' </summary>
    Protected Overrides Sub SenseMode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkDisableLoadline.CheckedChanged
        nudLoadline.Enabled = Not chkDisableLoadline.Checked
        MyBase.SenseMode_CheckedChanged(sender, e)
    End Sub

End Class

''' <summary>
''' The part that the Baxter, Evsanor and Meldara Loadline &amp; NTC pages share: the loadline and AVP
''' bandwidth fields, the NTC network and current-sense groups, their restore from the loop's
''' settings and the sense mode enables.
''' </summary>
Public Class LoadlineNtcPageUC
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents nudLoadline As New NumericUpDown
    Friend WithEvents nudAvpBW As New NumericUpDown
    Friend WithEvents nudBetaConst As New NumericUpDown
    Friend WithEvents nudRth As New NumericUpDown
    Friend WithEvents nudRseries As New NumericUpDown
    Friend WithEvents radDcr As New RadioButton
    Friend WithEvents nudInductor As New NumericUpDown
    Friend WithEvents nudDCR As New NumericUpDown
    Friend WithEvents nudRcs As New NumericUpDown
    Friend WithEvents cboCcs As New ComboBox
    Friend WithEvents cboCsen As New ComboBox
    Friend WithEvents radRdsOn As New RadioButton
    Friend WithEvents chkEnableR2 As New CheckBox
    Friend WithEvents nudRdsOnR1 As New NumericUpDown
    Friend WithEvents nudRdsOnR2 As New NumericUpDown
    Private ReadOnly CapacitorValues() As String = {"1 nF", "1.5 nF", "2.2 nF", "3.3 nF", "4.7 nF", "6.8 nF", "10 nF", "15 nF", "22 nF", "33 nF", "47 nF", "68 nF", "100 nF", "150 nF", "220 nF"}

    ''' <summary>
    ''' Coordinates are relative to this page, and the group is added straight to it.
    ''' </summary>
    Protected Function AddGroup(ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As GroupBox
        Dim grp As New GroupBox
        grp.Text = text
        grp.Location = New Point(x, y)
        grp.Size = New Size(w, h)
        Me.Controls.Add(grp)
        Return grp
    End Function

    ''' <summary>
    ''' Rows are 30 px apart, so row 2 puts the label at y 82 and the field at y 80. The min, max
    ''' and decimals arguments only apply to a NumericUpDown. Any other control is cast to ComboBox
    ''' and must be one.
    ''' </summary>
    Protected Sub AddField(ByVal grp As GroupBox, ByVal caption As String, ByVal field As Control, ByVal row As Integer, Optional ByVal min As Decimal = 0, Optional ByVal max As Decimal = 0, Optional ByVal decimals As Integer = 0)
        Dim lbl As New Label
        lbl.Text = caption
        lbl.Location = New Point(10, 22 + 30 * row)
        lbl.Size = New Size(140, 20)
        grp.Controls.Add(lbl)
        field.Location = New Point(160, 20 + 30 * row)
        field.Size = New Size(100, 20)
        If TypeOf field Is NumericUpDown Then
            Dim nud As NumericUpDown = CType(field, NumericUpDown)
            nud.Minimum = min
            nud.Maximum = max
            nud.DecimalPlaces = decimals
            ' With decimals 2 the increment becomes 0.01. With decimals 0 the default increment is
            ' kept.
            If decimals > 0 Then nud.Increment = CDec(10 ^ -decimals)
        Else
            CType(field, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
        End If
        grp.Controls.Add(field)
    End Sub

    ''' <summary>
    ''' Adds the NTC group at ntcTop and the current-sense group, and fills the capacitor lists.
    ''' </summary>
    Protected Sub AddNtcAndSense(ByVal ntcTop As Integer)
        ' Rows 0 to 2 fill the 120-high group.
        Dim ntc As GroupBox = AddGroup("NTC", 10, ntcTop, 320, 120)
        AddField(ntc, "Beta Constant", nudBetaConst, 0, 0, 10000, 0)
        AddField(ntc, "Rth (kOhm)", nudRth, 1, 0, 1000, 0)
        AddField(ntc, "Rseries (kOhm)", nudRseries, 2, 0, 1000, 0)
        ' The sense group always sits at the top of the right column, whatever ntcTop is.
        Dim sense As GroupBox = AddGroup("Current Sense", 340, 10, 320, 310)
        radDcr.Text = "Inductor DCR"
        radDcr.Location = New Point(10, 20)
        radDcr.AutoSize = True
        sense.Controls.Add(radDcr)
        ' Fields start at row 1 because the DCR radio occupies the row 0 position, y 20.
        AddField(sense, "Inductor (nH)", nudInductor, 1, 0, 10000, 1)
        AddField(sense, "DCR (mOhm)", nudDCR, 2, 0, 100, 2)
        AddField(sense, "Rcs", nudRcs, 3, 0, 100000, 0)
        AddField(sense, "Ccs", cboCcs, 4)
        AddField(sense, "Csen", cboCsen, 5)
        radRdsOn.Text = "RdsOn"
        ' y 200 is the row 6 position (20 + 30 × 6). The RdsOn radio and Enable R2 share that row,
        ' and their fields take rows 7 and 8.
        radRdsOn.Location = New Point(10, 200)
        radRdsOn.AutoSize = True
        sense.Controls.Add(radRdsOn)
        chkEnableR2.Text = "Enable R2"
        chkEnableR2.Location = New Point(160, 200)
        chkEnableR2.AutoSize = True
        sense.Controls.Add(chkEnableR2)
        AddField(sense, "RdsOn R1", nudRdsOnR1, 7, 0, 100000, 0)
        AddField(sense, "RdsOn R2", nudRdsOnR2, 8, 0, 100000, 0)
        ' Both boxes get the same list, so a stored index names the same capacitor in either one.
        cboCcs.Items.AddRange(CapacitorValues)
        cboCsen.Items.AddRange(CapacitorValues)
    End Sub

    Protected Sub RestoreLoopSettings(ByVal loopIndex As Integer)
        With Device(SelectedDeviceIndex).LoopNumber(loopIndex)
            SetValue(nudBetaConst, .nudBetaConst)
            SetValue(nudRth, .nudRth)
            SetValue(nudRseries, .nudRseries)
            SetValue(nudRcs, .nudRcs)
            ' A stored index at or past the list length leaves the current selection unchanged.
            If .cboCcs < cboCcs.Items.Count Then cboCcs.SelectedIndex = .cboCcs
            If .cboCsen < cboCsen.Items.Count Then cboCsen.SelectedIndex = .cboCsen
            chkEnableR2.Checked = .chkEnableR2
            SetValue(nudRdsOnR1, .nudRdsOnR1)
            SetValue(nudRdsOnR2, .nudRdsOnR2)
            SetValue(nudInductor, .nudInductor)
            SetValue(nudDCR, .nudDCR)
            SetValue(nudAvpBW, .AVPBW)
            radRdsOn.Checked = .radRdsOn
            ' radDcr is set explicitly from radRdsOn. When radRdsOn is set False, no radio would
            ' be checked otherwise.
            radDcr.Checked = Not radRdsOn.Checked
        End With
    End Sub

    ''' <summary>
    ''' In DCR mode, the inductor, DCR, Rcs and Ccs fields are enabled. In RdsOn mode, R1 and Enable
    ''' R2 are enabled, and R2 only when Enable R2 is also checked. cboCsen is not touched here.
    ''' </summary>
    Protected Overridable Sub SenseMode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radDcr.CheckedChanged, radRdsOn.CheckedChanged, chkEnableR2.CheckedChanged
        nudInductor.Enabled = radDcr.Checked
        nudDCR.Enabled = radDcr.Checked
        nudRcs.Enabled = radDcr.Checked
        cboCcs.Enabled = radDcr.Checked
        nudRdsOnR1.Enabled = radRdsOn.Checked
        chkEnableR2.Enabled = radRdsOn.Checked
        nudRdsOnR2.Enabled = radRdsOn.Checked And chkEnableR2.Checked
    End Sub

End Class
