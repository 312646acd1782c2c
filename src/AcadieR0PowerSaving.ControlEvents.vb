' Keeps the power-saving form's readout labels in step with its trackbars, numeric up-downs and
' scale combo box by turning raw control steps into amps, millivolts and nanoseconds. Phase
' current thresholds form a running sum: the phase 1 trackbar holds an absolute step count, and
' each later trackbar adds a delta. Every step is multiplied by the form-level field
' iPhaseThreshScale, which the combo box handler sets. The dropout pulse-width handlers first load
' the selected device's loop input and output voltages into form-level fields, then compute an
' on-time from them and from the chosen code.
Partial Public Class AcadieR0PowerSaving
    Inherits System.Windows.Forms.Form

#Region "AR0PS & ILCO Thresholds"

    ''' <summary>
    ''' Each scroll handler rewrites its own label and every later label in the same loop, because
    ''' each later label shows the total of all steps up to that phase. With a scale of 2 and steps
    ''' of 10, 2 and 3, the phase 3 label reads (10+2+3)*2 = 30 A.
    ''' </summary>
    Private Sub tkbLoop1Phase3Delta_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase3Delta.Scroll
        lblLoop1Phase3Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value) * iPhaseThreshScale) & " A"
        lblLoop1Phase4Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value) * iPhaseThreshScale) & " A"
        lblLoop1Phase5Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value) * iPhaseThreshScale) & " A"
        lblLoop1Phase6Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * iPhaseThreshScale) & " A"
        lblLoop1Phase7Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * iPhaseThreshScale) & " A"
    End Sub

    Private Sub tkbLoop1Phase4Delta_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase4Delta.Scroll
        lblLoop1Phase4Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value) * iPhaseThreshScale) & " A"
        lblLoop1Phase5Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value) * iPhaseThreshScale) & " A"
        lblLoop1Phase6Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * iPhaseThreshScale) & " A"
        lblLoop1Phase7Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * iPhaseThreshScale) & " A"
    End Sub

    Private Sub tkbLoop1Phase5Delta_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase5Delta.Scroll
        lblLoop1Phase5Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value) * iPhaseThreshScale) & " A"
        lblLoop1Phase6Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * iPhaseThreshScale) & " A"
        lblLoop1Phase7Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * iPhaseThreshScale) & " A"
    End Sub

    Private Sub tkbLoop1Phase6Delta_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase6Delta.Scroll
        lblLoop1Phase6Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * iPhaseThreshScale) & " A"
        lblLoop1Phase7Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase6Delta.Value) * iPhaseThreshScale) & " A"
        SetValue(Me.tkbLoop1Phase7Delta, CSng(tkbLoop1Phase6Delta.Value))
    End Sub

    Private Sub tkbLoop1Phase7Delta_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase7Delta.Scroll
        ' Phase 7 is the end of the loop 1 chain, so moving it changes only its own label.
        lblLoop1Phase7Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * iPhaseThreshScale) & " A"
    End Sub

    ''' <summary>
    ''' Loop 2 has a chain of three phases. Moving its absolute phase 1 trackbar shifts all three
    ''' labels.
    ''' </summary>
    Private Sub tkbLoop2Phase1Thresh_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkbLoop2Phase1Thresh.Scroll
        lblLoop2Phase1Thresh.Text = CStr(tkbLoop2Phase1Thresh.Value * iPhaseThreshScale) & " A"
        lblLoop2Phase2Delta.Text = CStr((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value) * iPhaseThreshScale) & " A"
        lblLoop2Phase3Delta.Text = CStr((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value + tkbLoop2Phase3Delta.Value) * iPhaseThreshScale) & " A"
    End Sub

    Private Sub tkbLoop2Phase2Delta_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkbLoop2Phase2Delta.Scroll
        lblLoop2Phase2Delta.Text = CStr((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value) * iPhaseThreshScale) & " A"
        lblLoop2Phase3Delta.Text = CStr((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value + tkbLoop2Phase3Delta.Value) * iPhaseThreshScale) & " A"
    End Sub

    Private Sub tkbLoop2Phase3Delta_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkbLoop2Phase3Delta.Scroll
        lblLoop2Phase3Delta.Text = CStr((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value + tkbLoop2Phase3Delta.Value) * iPhaseThreshScale) & " A"
    End Sub
#End Region

#Region "Decrementers"

    Private Sub nudLoop1OffTimeAdj_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop1OffTimeAdj.ValueChanged
        ' Each step is 62.5 ns, so a value of 3 shows 187.5 ns. The Decimal result keeps the
        ' fraction.
        lblLoop1OffTimeAdj.Text = (nudLoop1OffTimeAdj.Value * 62.5).ToString & " ns"
    End Sub

    Private Sub nudLoop1DePw_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop1DePw.ValueChanged
        Dim ton As Single
        Dim bitGroup As String

        ' Index 2 of the loop entry is read as Vout and index 0 as Vin. They are stored in the
        ' form-level fields loop1Vout and loop1Vin, not in locals.
        loop1Vout = Device(SelectedDeviceIndex).LoopNumber(0)(2)
        loop1Vin = Device(SelectedDeviceIndex).LoopNumber(0)(0)
        ' The code falls back to the loop's numeric up-down values only when both readings are
        ' zero. A single zero reading is kept as it is.
        If loop1Vin = 0 And loop1Vout = 0 Then
            loop1Vin = Device(SelectedDeviceIndex).LoopNumber(0).nudVin
            loop1Vout = Device(SelectedDeviceIndex).LoopNumber(0).nudVout
        End If

        ' Only the first three characters are sliced below: the first acts as an exponent bit and
        ' the last two as a multiplier field.
        bitGroup = Int2Bin(CInt(nudLoop1DePw.Value), 3).ToString 'Converts the number to a binary string
        ' The on-time is (4 + m * 2^e) scaled by sqrt(Vout / (Vin * (Vin - Vout))) and the
        ' constants 11.49 and 20.83. With e = 1, m = 2, Vin = 12 and Vout = 1, the factor is 8 and
        ' the square root is about 0.08704, giving about 166.65 ns.
        ton = (4 + Bin2Int(bitGroup.Substring(1, 2), False) * 2 ^ Bin2Int(bitGroup.Substring(0, 1), False)) * Math.Sqrt(loop1Vout / (loop1Vin * (loop1Vin - loop1Vout))) * 11.49 * 20.83
        ' The label is always shown with two decimals, whatever the input precision.
        lblLoop1DePw.Text = Format((ton), "0.00") & " ns"
    End Sub

    Private Sub nudLoop1DeThresh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop1DeThresh.ValueChanged
        ' Each step is 4 mV, so 5 shows 20 mV.
        lblLoop1DeThresh.Text = (nudLoop1DeThresh.Value * 4).ToString & " mV"
    End Sub

#End Region

#Region "Phase Shedding Thresholds"

    Private Sub nudLoop1LeTh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop1LeTh.ValueChanged
        ' The value 15 is reserved to mean the threshold is off, so no voltage is shown for it.
        If nudLoop1LeTh.Value = 15 Then
            lblLoop1LeTh.Text = "Disabled"
        Else
            ' An offset of 2 steps is added before scaling, so 3 shows (3+2)*4 = 20 mV and 0 shows
            ' 8 mV.
            lblLoop1LeTh.Text = ((nudLoop1LeTh.Value + 2) * 4).ToString & " mV"
        End If
    End Sub

    Private Sub nudLoop1NiThresh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop1NiThresh.ValueChanged
        ' Each step is a quarter amp, so 6 shows 1.5 A.
        lblLoop1NiThresh.Text = (nudLoop1NiThresh.Value * 0.25).ToString & " A"
    End Sub

#End Region

#Region "PS2"
    Private Sub nudLoop2OffTimeAdj_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop2OffTimeAdj.ValueChanged
        ' Loop 2 uses the same 62.5 ns step as loop 1.
        lblLoop2OffTimeAdj.Text = (nudLoop2OffTimeAdj.Value * 62.5).ToString & " ns"
    End Sub

    Private Sub nudLoop2DePw_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop2DePw.ValueChanged
        Dim ton As Single
        Dim bitGroup As String

        ' Reads from loop index 1 and keeps the same zero-zero fallback as loop 1, but writes into
        ' the loop 2 fields.
        loop2Vout = Device(SelectedDeviceIndex).LoopNumber(1)(2)
        loop2Vin = Device(SelectedDeviceIndex).LoopNumber(1)(0)
        If loop2Vin = 0 And loop2Vout = 0 Then
            loop2Vin = Device(SelectedDeviceIndex).LoopNumber(1).nudVin
            loop2Vout = Device(SelectedDeviceIndex).LoopNumber(1).nudVout
        End If

        bitGroup = Int2Bin(CInt(nudLoop2DePw.Value), 3).ToString 'Converts the number to a binary string
        ' Uses the same on-time formula and constants as loop 1, with loop 2's voltages.
        ton = (4 + Bin2Int(bitGroup.Substring(1, 2), False) * 2 ^ Bin2Int(bitGroup.Substring(0, 1), False)) * Math.Sqrt(loop2Vout / (loop2Vin * (loop2Vin - loop2Vout))) * 11.49 * 20.83
        lblLoop2DePw.Text = Format((ton), "0.00") & " ns"
    End Sub

    Private Sub nudLoop2DeThresh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop2DeThresh.ValueChanged
        ' Loop 2 uses the same 4 mV per step as loop 1.
        lblLoop2DeThresh.Text = (nudLoop2DeThresh.Value * 4).ToString & " mV"
    End Sub

    Private Sub nudLoop2LeTh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop2LeTh.ValueChanged
        ' As in loop 1, 15 means disabled, and any other value v shows (v+2)*4 mV.
        If nudLoop2LeTh.Value = 15 Then
            lblLoop2LeTh.Text = "Disabled"
        Else
            lblLoop2LeTh.Text = ((nudLoop2LeTh.Value + 2) * 4).ToString & " mV"
        End If
    End Sub

    Private Sub nudLoop2NiThresh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop2NiThresh.ValueChanged
        ' Loop 2 uses the same 0.25 A per step as loop 1.
        lblLoop2NiThresh.Text = (nudLoop2NiThresh.Value * 0.25).ToString & " A"
    End Sub

#End Region


    Private Sub cboPhaseCurrentThreshScale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPhaseCurrentThreshScale.SelectedIndexChanged
        ' Index 0 selects a scale of 2 A per step. Any other index, including -1 when nothing is
        ' selected, selects 4. The threshold labels are not refreshed here, so they show the new
        ' scale only after the next trackbar scroll.
        If cboPhaseCurrentThreshScale.SelectedIndex = 0 Then
            iPhaseThreshScale = 2
        Else
            iPhaseThreshScale = 4
        End If
    End Sub



End Class
