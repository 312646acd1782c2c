' Keeps the readouts on a two-loop settings form in step with its trackbars, numeric up-downs and
' radio buttons, by turning each raw control value into a labelled amount in A, ns or mV. Each
' phase label shows the running total of the first threshold plus every delta up to that phase. So
' a scroll handler rewrites its own label and every later one in the same loop, but never an
' earlier one. The pulse-width handlers also write the form-level loop1Vin/loop1Vout and
' loop2Vin/loop2Vout fields from the selected device's loop data. The driver radio buttons swap a
' group box's background image and move the pulse-width controls to match it.
Option Explicit On

Partial Public Class AcadiaPowerSaving
    Inherits System.Windows.Forms.Form

#Region "Loop 1 Change Events"

    ''' <summary>
    ''' Phase 1 is the base of every cumulative label, so all seven labels are redrawn. Each bar
    ''' step is 2 A: a threshold of 5 with a phase 2 delta of 3 shows "10 A" here and "16 A" for
    ''' phase 2.
    ''' </summary>
    Private Sub tkbLoop1Phase1Thresh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase1Thresh.Scroll
        lblLoop1Phase1Thresh.Text = (tkbLoop1Phase1Thresh.Value * 2).ToString + " A"
        lblLoop1Phase2Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value) * 2).ToString + " A"
        lblLoop1Phase3Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value) * 2).ToString + " A"
        lblLoop1Phase4Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value) * 2).ToString + " A"
        lblLoop1Phase5Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value) * 2).ToString + " A"
        lblLoop1Phase6Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * 2).ToString + " A"
        lblLoop1Phase7Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * 2).ToString + " A"
    End Sub

    ''' <summary>
    ''' Phase 1 is unchanged, so only phases 2 to 7 are recomputed, each as twice the sum of the
    ''' threshold and the deltas up to it.
    ''' </summary>
    Private Sub tkbLoop1Phase2Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase2Delta.Scroll
        lblLoop1Phase2Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value) * 2).ToString + " A"
        lblLoop1Phase3Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value) * 2).ToString + " A"
        lblLoop1Phase4Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value) * 2).ToString + " A"
        lblLoop1Phase5Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value) * 2).ToString + " A"
        lblLoop1Phase6Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * 2).ToString + " A"
        lblLoop1Phase7Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * 2).ToString + " A"
    End Sub

    ''' <summary>
    ''' Redraws phases 3 to 7. A delta of 0 makes a phase label equal the one before it.
    ''' </summary>
    Private Sub tkbLoop1Phase3Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase3Delta.Scroll
        lblLoop1Phase3Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value) * 2).ToString + " A"
        lblLoop1Phase4Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value) * 2).ToString + " A"
        lblLoop1Phase5Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value) * 2).ToString + " A"
        lblLoop1Phase6Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * 2).ToString + " A"
        lblLoop1Phase7Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * 2).ToString + " A"
    End Sub

    ''' <summary>
    ''' Redraws phases 4 to 7 from the full running sum, because a later label has no stored
    ''' subtotal to build on.
    ''' </summary>
    Private Sub tkbLoop1Phase4Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase4Delta.Scroll
        lblLoop1Phase4Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value) * 2).ToString + " A"
        lblLoop1Phase5Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value) * 2).ToString + " A"
        lblLoop1Phase6Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * 2).ToString + " A"
        lblLoop1Phase7Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * 2).ToString + " A"
    End Sub

    ''' <summary>
    ''' Redraws phases 5 to 7 only.
    ''' </summary>
    Private Sub tkbLoop1Phase5Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase5Delta.Scroll
        lblLoop1Phase5Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value) * 2).ToString + " A"
        lblLoop1Phase6Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * 2).ToString + " A"
        lblLoop1Phase7Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * 2).ToString + " A"
    End Sub

    ''' <summary>
    ''' After rewriting the phase 6 and 7 labels, the phase 7 bar and the phase 6 value are passed
    ''' to SetValue.
    ''' </summary>
    Private Sub tkbLoop1Phase6Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase6Delta.Scroll
        lblLoop1Phase6Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * 2).ToString + " A"
        lblLoop1Phase7Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase6Delta.Value) * 2).ToString + " A"
        SetValue(tkbLoop1Phase7Delta, tkbLoop1Phase6Delta.Value)
    End Sub

    ''' <summary>
    ''' The last phase has no later labels, so only its own label changes.
    ''' </summary>
    Private Sub tkbLoop1Phase7Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase7Delta.Scroll
        lblLoop1Phase7Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * 2).ToString + " A"
    End Sub

    ''' <summary>
    ''' Each up-down step is 62.5 ns, for example 4 gives "250 ns". The Decimal value is converted
    ''' to Double first so the fractional step multiplies cleanly.
    ''' </summary>
    Private Sub nudLoop1OffTimeAdj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1OffTimeAdj.ValueChanged
        lblLoop1OffTimeAdj.Text = (CType(nudLoop1OffTimeAdj.Value, Double) * 62.5).ToString + " ns"
    End Sub

    ''' <summary>
    ''' Shows the pulse width in ns that the chosen setting gives at the selected device's loop 1
    ''' input and output levels. The shared loop1Vin and loop1Vout fields are overwritten on every
    ''' change.
    ''' </summary>
    Private Sub nudLoop1DePw_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1DePw.ValueChanged
        Dim slope As Single
        Dim deGain As Single
        Dim deGain4bit As String

        ' Entries 2 and 0 of the first loop entry supply the output and input levels.
        loop1Vout = Device(SelectedDeviceIndex).LoopNumber(0)(2)
        loop1Vin = Device(SelectedDeviceIndex).LoopNumber(0)(0)
        ' The up-down values are used only when both stored levels are zero; if just one is zero,
        ' the stored pair is kept.
        If loop1Vin = 0 And loop1Vout = 0 Then
            loop1Vin = Device(SelectedDeviceIndex).LoopNumber(0).nudVin
            loop1Vout = Device(SelectedDeviceIndex).LoopNumber(0).nudVout
        End If
        ' The setting is offset by 6 before the Byte conversion, so it must stay at or below 249
        ' to fit in a Byte.
        deGain4bit = Byte2Bin(CType(nudLoop1DePw.Value + 6, Byte)).ToString
        ' Two two-character fields of the Byte2Bin string, read by Bin2Int, give a multiplier m
        ' (characters 6 to 7) and an exponent k (characters 4 to 5), so slope = 4 + m * 2^k. With
        ' m = 3 and k = 1, slope = 10.
        slope = 4 + Bin2Int(deGain4bit.Substring(6, 2), False) * 2 ^ Bin2Int(deGain4bit.Substring(4, 2), False)
        ' Slope times the square root of Vout, divided by Vin, scaled by 160. With slope 10, Vout
        ' 4 and Vin 12: 10 * 2 / 12 * 160 = 266.67, shown as "266.67 ns".
        deGain = slope * Math.Sqrt(loop1Vout) / (loop1Vin) * 160
        lblLoop1DePw.Text = Format(deGain, "0.00") + " ns"
    End Sub

    ''' <summary>
    ''' Each step is 3 mV, for example 10 gives "30 mV".
    ''' </summary>
    Private Sub nudLoop1DeThresh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1DeThresh.ValueChanged
        lblLoop1DeThresh.Text = (nudLoop1DeThresh.Value * 3).ToString + " mV"
    End Sub

    ''' <summary>
    ''' The value 15 is reserved to show "Disabled" and is not scaled. Every other value is offset
    ''' by 2 and then multiplied by 4 mV, so 0 gives "8 mV" and 14 gives "64 mV".
    ''' </summary>
    Private Sub nudLoop1LeTh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1LeTh.ValueChanged
        If nudLoop1LeTh.Value = 15 Then
            lblLoop1LeTh.Text = "Disabled"
        Else
            lblLoop1LeTh.Text = ((nudLoop1LeTh.Value + 2) * 4).ToString + " mV"
        End If
    End Sub

    ''' <summary>
    ''' Each step is a quarter amp, for example 6 gives "1.5 A".
    ''' </summary>
    Private Sub nudLoop1NiThresh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1NiThresh.ValueChanged
        lblLoop1NiThresh.Text = (CType(nudLoop1NiThresh.Value, Double) * 0.25).ToString + " A"
    End Sub


#End Region

#Region "Loop 2 change events"

    ''' <summary>
    ''' Loop 2 has only three phases, built the same way as loop 1: each label is twice the running
    ''' sum up to that phase.
    ''' </summary>
    Private Sub tkbLoop2Phase1Thresh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop2Phase1Thresh.Scroll
        lblLoop2Phase1Thresh.Text = (tkbLoop2Phase1Thresh.Value * 2).ToString + " A"
        lblLoop2Phase2Delta.Text = ((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value) * 2).ToString + " A"
        lblLoop2Phase3Delta.Text = ((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value + tkbLoop2Phase3Delta.Value) * 2).ToString + " A"
    End Sub

    ''' <summary>
    ''' Redraws phases 2 and 3; the phase 1 label does not depend on this bar.
    ''' </summary>
    Private Sub tkbLoop2Phase2Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop2Phase2Delta.Scroll
        lblLoop2Phase2Delta.Text = ((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value) * 2).ToString + " A"
        lblLoop2Phase3Delta.Text = ((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value + tkbLoop2Phase3Delta.Value) * 2).ToString + " A"
    End Sub

    ''' <summary>
    ''' Only the last loop 2 label depends on this bar.
    ''' </summary>
    Private Sub tkbLoop2Phase3Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop2Phase3Delta.Scroll
        lblLoop2Phase3Delta.Text = ((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value + tkbLoop2Phase3Delta.Value) * 2).ToString + " A"
    End Sub

    ''' <summary>
    ''' Same 62.5 ns per step as loop 1.
    ''' </summary>
    Private Sub nudLoop2OffTimeAdj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2OffTimeAdj.ValueChanged
        lblLoop2OffTimeAdj.Text = (CType(nudLoop2OffTimeAdj.Value, Double) * 62.5).ToString + " ns"
    End Sub

    ''' <summary>
    ''' Same formula as the loop 1 handler, using the second loop entry and the loop2Vin and
    ''' loop2Vout fields.
    ''' </summary>
    Private Sub nudLoop2DePw_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2DePw.ValueChanged
        Dim slope As Single
        Dim deGain As Single
        Dim deGain4bit As String
        loop2Vout = Device(SelectedDeviceIndex).LoopNumber(1)(2)
        loop2Vin = Device(SelectedDeviceIndex).LoopNumber(1)(0)
        ' The binary string does not depend on the voltages, so building it before the zero check
        ' does not change the result.
        deGain4bit = Byte2Bin(CType(nudLoop2DePw.Value + 6, Byte)).ToString
        ' The up-down voltages replace the stored ones only when both stored values are zero.
        If loop2Vin = 0 And loop2Vout = 0 Then
            loop2Vin = Device(SelectedDeviceIndex).LoopNumber(1).nudVin
            loop2Vout = Device(SelectedDeviceIndex).LoopNumber(1).nudVout
        End If
        ' slope = 4 + m * 2^k, with m from characters 6 to 7 and k from characters 4 to 5, as for
        ' loop 1.
        slope = 4 + Bin2Int(deGain4bit.Substring(6, 2), False) * 2 ^ Bin2Int(deGain4bit.Substring(4, 2), False)
        deGain = slope * Math.Sqrt(loop2Vout) / (loop2Vin) * 160
        lblLoop2DePw.Text = Format(deGain, "0.00") + " ns"
    End Sub

    ''' <summary>
    ''' Each step is 3 mV.
    ''' </summary>
    Private Sub nudLoop2DeThresh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2DeThresh.ValueChanged
        lblLoop2DeThresh.Text = (nudLoop2DeThresh.Value * 3).ToString + " mV"
    End Sub

    ''' <summary>
    ''' As for loop 1, 15 shows "Disabled" and any other value v shows (v + 2) * 4 mV.
    ''' </summary>
    Private Sub nudLoop2LeTh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2LeTh.ValueChanged
        If nudLoop2LeTh.Value = 15 Then
            lblLoop2LeTh.Text = "Disabled"
        Else
            lblLoop2LeTh.Text = ((nudLoop2LeTh.Value + 2) * 4).ToString + " mV"
        End If
    End Sub

    ''' <summary>
    ''' Each step is 0.25 A.
    ''' </summary>
    Private Sub nudLoop2NiThresh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2NiThresh.ValueChanged
        lblLoop2NiThresh.Text = (CType(nudLoop2NiThresh.Value, Double) * 0.25).ToString + " A"
    End Sub


#End Region

#Region "measurements"

    ''' <summary>
    ''' Handles CheckedChanged for both radio buttons, so one switch raises it twice, once for the
    ''' button that clears and once for the one that sets. Both calls test only the tri-state
    ''' button, so they give the same layout.
    ''' </summary>
    Private Sub radLoop1Driver_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLoop1ActiveTriLevel.CheckedChanged, radLoop1TriState.CheckedChanged
        ' The tri-state picture places the pulse label higher and further right, so the up-down
        ' and its readout move up with it. Points are in pixels inside the group box.
        If radLoop1TriState.Checked = True Then
            grpLoop1DE.BackgroundImage = My.Resources.DE_TriState
            lblLoop1PulseOn.Location = New Point(141, 40)
            nudLoop1DePw.Location = New Point(144, 58)
            lblLoop1DePw.Location = New Point(165, 61)
        Else
            ' The active tri-level picture puts the pulse label lower, so the up-down and its
            ' readout drop to the same row.
            grpLoop1DE.BackgroundImage = My.Resources.DE_ATL
            lblLoop1PulseOn.Location = New Point(117, 59)
            nudLoop1DePw.Location = New Point(144, 77)
            lblLoop1DePw.Location = New Point(165, 77)
        End If
    End Sub

    ''' <summary>
    ''' Loop 2 uses the same two images and the same coordinates as loop 1, applied to its own group
    ''' box and controls.
    ''' </summary>
    Private Sub radLoop2Driver_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLoop2ActiveTriLevel.CheckedChanged, radLoop2TriState.CheckedChanged
        If radLoop2TriState.Checked = True Then
            grpLoop2DE.BackgroundImage = My.Resources.DE_TriState
            lblLoop2PulseOn.Location = New Point(141, 40)
            nudLoop2DePw.Location = New Point(144, 58)
            lblLoop2DePw.Location = New Point(165, 61)
        Else
            grpLoop2DE.BackgroundImage = My.Resources.DE_ATL
            lblLoop2PulseOn.Location = New Point(117, 59)
            nudLoop2DePw.Location = New Point(144, 77)
            lblLoop2DePw.Location = New Point(165, 77)
        End If
    End Sub
#End Region

End Class
