''' <summary>
''' A dialog for the selected device's loop power-saving register values. On load, it reads each
''' value into a numeric up-down, check box or trackbar, and labels beside them show the raw values
''' converted into ns, mV or A. OK stages every edited value back with UpdateRegisterValue and
''' closes the dialog. If the device's i2cOK is 2, it also does a block write first and reports the
''' result on the main form. Cancel closes without staging or writing anything.
''' </summary>
Public Class KatahdinPowerSaving

    Private Sub KatahdinPowerSaving_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Initialize window parameters
        SetValue(nudDePw, GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_DE_PW))
        SetValue(nudOffTimeAdj, GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_OFF_TIME_ADJ))
        SetValue(nudDeThresh, GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_DE_THRESH))
        chkAutoPsMode.Checked = Int2Bln(GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_AUTO_PS_MODE))
        chkLowPowerOnDisable.Checked = Int2Bln(GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOW_POWER_ON_DISABLE))
        SetValue(nudLeTh, GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_LE_TH))
        SetValue(nudNiThresh, GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_NI_THRESH))
        SetValue(tkbPhase1Thresh, GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_PHASE1_THRESH))
        SetValue(tkbPhase2Delta, GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_PHASE2_DELTA))

        ' Trackbar Scroll fires only when the user moves the trackbar, so the two phase labels are
        ' computed here once the loaded values are in place.
        lblPhase1Thresh.Text = (tkbPhase1Thresh.Value * 2).ToString & " A"
        ' The phase 2 label shows the absolute level, phase 1 plus delta, at 2 A per step: phase 1
        ' = 5 and delta = 3 gives (5 + 3) * 2 = 16 A.
        lblPhase2Delta.Text = ((tkbPhase1Thresh.Value + tkbPhase2Delta.Value) * 2).ToString & " A"

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_AUTO_PS_MODE, Bln2Int(chkAutoPsMode.Checked))
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOW_POWER_ON_DISABLE, Bln2Int(chkLowPowerOnDisable.Checked))

        ' Up-down values are Decimal and need CInt, while trackbar values are already Integer and
        ' are passed as they are.
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_OFF_TIME_ADJ, CInt(nudOffTimeAdj.Value))
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_DE_PW, CInt(nudDePw.Value))
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_DE_THRESH, CInt(nudDeThresh.Value))
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_NI_THRESH, CInt(nudNiThresh.Value))
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_LE_TH, CInt(nudLeTh.Value))

        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_PHASE1_THRESH, tkbPhase1Thresh.Value)
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_PHASE2_DELTA, tkbPhase2Delta.Value)

        ' With any other i2cOK value, nothing is sent to the device here and no status message is
        ' set, but the staged values are kept and the form still closes.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            ' Return 0 counts as success, -1 is reported as a USB problem, and any other code is
            ' reported as a supply or i2c problem.
            Select Case i2cWriteBlockRegister(0, 256)
                Case 0
                    MainForm.tssMessage.Text = "Ready"
                    MainForm.tssMessage.ForeColor = Color.Black
                Case -1
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = Color.Red
                Case Else
                    MainForm.tssMessage.Text = "Check device 3.3V and i2c connections"
                    MainForm.tssMessage.ForeColor = Color.Red
            End Select
        End If
        ' The form closes whatever the write returned, so the main form's status text is the only
        ' feedback.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Show opens the help window without blocking, so this dialog stays open alongside it.
        KatahdinHelpNi.Show()
    End Sub

    Private Sub nudOffTimeAdj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOffTimeAdj.ValueChanged
        ' Each step is 60 ns, so 5 shows 300 ns.
        lblDeOffAdj.Text = (nudOffTimeAdj.Value * 60).ToString & " ns"  '60ns resolution
    End Sub

    Private Sub nudDePw_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDePw.ValueChanged
        ' The raw value is offset by one, so 0 shows 40 ns and 3 shows 160 ns.
        lblDePw.Text = ((nudDePw.Value + 1) * 40).ToString & " ns"          '40ns resolution
    End Sub

    Private Sub nudDeThresh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDeThresh.ValueChanged
        ' Each step is 3 mV, so 10 shows 30 mV.
        lblDeThresh.Text = (nudDeThresh.Value * 3).ToString & " mV"     '3mV resolution
    End Sub

    Private Sub nudLeTh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLeTh.ValueChanged
        lblLeTh.Text = (nudLeTh.Value * 4).ToString & " mV"     '4mV resolution
    End Sub

    Private Sub nudNiThresh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNiThresh.ValueChanged
        ' Each step is a quarter amp, so 6 shows 1.5 A.
        lblNiThresh.Text = (nudNiThresh.Value * 0.25).ToString & " A"
    End Sub

    Private Sub tkbPhase1Thresh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbPhase1Thresh.Scroll
        lblPhase1Thresh.Text = (tkbPhase1Thresh.Value * 2).ToString & " A" 'Max 30 A
        ' The phase 2 label is recomputed here as well, because its absolute level depends on the
        ' phase 1 value.
        lblPhase2Delta.Text = ((tkbPhase1Thresh.Value + tkbPhase2Delta.Value) * 2).ToString & " A"
    End Sub

    Private Sub tkbPhase2Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbPhase2Delta.Scroll
        ' Only the phase 2 label changes, since phase 1 does not depend on the delta.
        lblPhase2Delta.Text = ((tkbPhase1Thresh.Value + tkbPhase2Delta.Value) * 2).ToString & " A"
    End Sub

End Class
