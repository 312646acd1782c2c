' Sets the spin-box step size and displayed decimal places for the output-voltage, trim, max,
' margin, warning, fault and power-good boxes of four channel groups, A through D, with one method
' per group. Each method reads two pieces of form state for its group: a DAC value field, compared
' against DAC_5MV and DAC_6P25MV, and which of two scale-loop radio buttons is checked. Each DAC
' and loop pair picks one of four presets; for example, DAC_5MV with the ScaleLoop1 button gives a
' 0.005 step shown to 3 places. Callers must update the DAC field and the radio buttons before
' calling, because nothing is cached and each call reflects only the state at that moment.
Imports System.Math
Partial Public Class RockyR2VoutVinAdvancedDesignWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the group A preset. Only Increment and DecimalPlaces are assigned, so the current
    ''' Value of each box is not reassigned; it is just displayed at the new precision. Calling it
    ''' again with unchanged state writes the same numbers and has no further effect.
    ''' </summary>
    Private Sub SetResolutionSWA()

        ' There is no Case Else, so if SWADACValue equals neither constant, every box keeps
        ' whatever step and precision it already had.
        Select Case SWADACValue
            Case DAC_5MV
                ' If neither scale-loop radio button is checked, neither branch runs and the boxes
                ' are left untouched, the same as with an unmatched DAC value.
                If radSWAScaleLoop1.Checked = True Then
                    nudSWAVoutCommand.Increment = 0.005 : nudSWAVoutTrim.Increment = 0.005 : nudSWAVoutMax.Increment = 0.005
                    ' The over- and under-voltage fault limits step ten times coarser than the
                    ' other boxes (0.05 against 0.005), while the warning limits keep the fine
                    ' step.
                    nudSWAMarginHigh.Increment = 0.005 : nudSWAMarginLow.Increment = 0.005 : nudSWAOvFaultLimit.Increment = 0.05
                    nudSWAOvWarnLimit.Increment = 0.005 : nudSWAUvWarnLimit.Increment = 0.005 : nudSWAUvFaultLimit.Increment = 0.05
                    nudSWAPowerGoodOn.Increment = 0.005 : nudSWAPowerGoodOff.Increment = 0.005
                    ' Three places is the fewest that show a 0.005 step exactly, so stepping from
                    ' 1.200 gives 1.205, then 1.210, with no rounding in the display.
                    nudSWAVoutCommand.DecimalPlaces = 3 : nudSWAVoutTrim.DecimalPlaces = 3 : nudSWAVoutMax.DecimalPlaces = 3 : nudSWAMarginHigh.DecimalPlaces = 3
                    nudSWAMarginLow.DecimalPlaces = 3 : nudSWAOvFaultLimit.DecimalPlaces = 3 : nudSWAOvWarnLimit.DecimalPlaces = 3 : nudSWAUvFaultLimit.DecimalPlaces = 3
                    nudSWAUvWarnLimit.DecimalPlaces = 3 : nudSWAPowerGoodOn.DecimalPlaces = 3 : nudSWAPowerGoodOff.DecimalPlaces = 3
                ElseIf radSWAScaleLoop0p5.Checked = True Then
                    ' With the 0.5 loop choice, the fine step doubles to 0.01 and the fault step
                    ' to 0.1, so 1.20 advances to 1.21 in one click.
                    nudSWAVoutCommand.Increment = 0.01 : nudSWAVoutTrim.Increment = 0.01 : nudSWAVoutMax.Increment = 0.01
                    nudSWAMarginHigh.Increment = 0.01 : nudSWAMarginLow.Increment = 0.01 : nudSWAOvFaultLimit.Increment = 0.1
                    nudSWAOvWarnLimit.Increment = 0.01 : nudSWAUvFaultLimit.Increment = 0.1 : nudSWAUvWarnLimit.Increment = 0.01
                    nudSWAPowerGoodOn.Increment = 0.01 : nudSWAPowerGoodOff.Increment = 0.01
                    ' Two places are enough for a 0.01 step. A Value carried over from the 3-place
                    ' preset, such as 1.205, keeps its digits but is shown rounded to two places.
                    nudSWAVoutCommand.DecimalPlaces = 2 : nudSWAVoutTrim.DecimalPlaces = 2 : nudSWAVoutMax.DecimalPlaces = 2 : nudSWAMarginHigh.DecimalPlaces = 2
                    nudSWAMarginLow.DecimalPlaces = 2 : nudSWAOvFaultLimit.DecimalPlaces = 2 : nudSWAOvWarnLimit.DecimalPlaces = 2 : nudSWAUvFaultLimit.DecimalPlaces = 2
                    nudSWAUvWarnLimit.DecimalPlaces = 2 : nudSWAPowerGoodOn.DecimalPlaces = 2 : nudSWAPowerGoodOff.DecimalPlaces = 2
                End If
            ' For the second DAC setting, the fine step becomes 0.00625, while the fault boxes
            ' keep the same 0.05 and 0.1 steps as under DAC_5MV.
            Case DAC_6P25MV
                If radSWAScaleLoop1.Checked = True Then
                    ' Increment is a Decimal property, so the Double literal 0.00625 is converted
                    ' when it is assigned; the value has five digits after the point.
                    nudSWAVoutCommand.Increment = 0.00625 : nudSWAVoutTrim.Increment = 0.00625 : nudSWAVoutMax.Increment = 0.00625
                    nudSWAMarginHigh.Increment = 0.00625 : nudSWAMarginLow.Increment = 0.00625 : nudSWAOvFaultLimit.Increment = 0.05
                    nudSWAOvWarnLimit.Increment = 0.00625 : nudSWAUvFaultLimit.Increment = 0.05 : nudSWAUvWarnLimit.Increment = 0.00625
                    nudSWAPowerGoodOn.Increment = 0.00625 : nudSWAPowerGoodOff.Increment = 0.00625
                    ' Five places are needed to show 0.00625 steps exactly: from 1.00000, one
                    ' click gives 1.00625 and two give 1.01250. With 3 places these would appear
                    ' as 1.006 and 1.013.
                    nudSWAVoutCommand.DecimalPlaces = 5 : nudSWAVoutTrim.DecimalPlaces = 5 : nudSWAVoutMax.DecimalPlaces = 5 : nudSWAMarginHigh.DecimalPlaces = 5
                    nudSWAMarginLow.DecimalPlaces = 5 : nudSWAOvFaultLimit.DecimalPlaces = 5 : nudSWAOvWarnLimit.DecimalPlaces = 5 : nudSWAUvFaultLimit.DecimalPlaces = 5
                    nudSWAUvWarnLimit.DecimalPlaces = 5 : nudSWAPowerGoodOn.DecimalPlaces = 5 : nudSWAPowerGoodOff.DecimalPlaces = 5
                ElseIf radSWAScaleLoop0p5.Checked = True Then
                    ' With the 0.5 loop choice, the fine step here is 0.012, so one click from
                    ' 1.000 gives 1.012 and three clicks give 1.036.
                    nudSWAVoutCommand.Increment = 0.012 : nudSWAVoutTrim.Increment = 0.012 : nudSWAVoutMax.Increment = 0.012
                    nudSWAMarginHigh.Increment = 0.012 : nudSWAMarginLow.Increment = 0.012 : nudSWAOvFaultLimit.Increment = 0.1
                    nudSWAOvWarnLimit.Increment = 0.012 : nudSWAUvFaultLimit.Increment = 0.1 : nudSWAUvWarnLimit.Increment = 0.012
                    nudSWAPowerGoodOn.Increment = 0.012 : nudSWAPowerGoodOff.Increment = 0.012
                    ' A 0.012 step needs three decimal places to display without rounding, so this
                    ' preset uses the same 3-place format as the DAC_5MV loop-1 branch.
                    nudSWAVoutCommand.DecimalPlaces = 3 : nudSWAVoutTrim.DecimalPlaces = 3 : nudSWAVoutMax.DecimalPlaces = 3 : nudSWAMarginHigh.DecimalPlaces = 3
                    nudSWAMarginLow.DecimalPlaces = 3 : nudSWAOvFaultLimit.DecimalPlaces = 3 : nudSWAOvWarnLimit.DecimalPlaces = 3 : nudSWAUvFaultLimit.DecimalPlaces = 3
                    nudSWAUvWarnLimit.DecimalPlaces = 3 : nudSWAPowerGoodOn.DecimalPlaces = 3 : nudSWAPowerGoodOff.DecimalPlaces = 3
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same preset table as SetResolutionSWA, applied to the group B boxes with
    ''' SWBDACValue and the group B scale-loop buttons. A change to any step or precision has to be
    ''' repeated in all four methods to keep the groups consistent.
    ''' </summary>
    Private Sub SetResolutionSWB()

        ' As in group A, an SWBDACValue that matches neither constant makes this method do
        ' nothing.
        Select Case SWBDACValue
            Case DAC_5MV
                If radSWBScaleLoop1.Checked = True Then
                    ' Group B mirrors group A exactly: 0.005 fine steps, 0.05 fault steps and 3
                    ' places when DAC_5MV and the loop-1 button are selected.
                    nudSWBVoutCommand.Increment = 0.005 : nudSWBVoutTrim.Increment = 0.005 : nudSWBVoutMax.Increment = 0.005
                    nudSWBMarginHigh.Increment = 0.005 : nudSWBMarginLow.Increment = 0.005 : nudSWBOvFaultLimit.Increment = 0.05
                    nudSWBOvWarnLimit.Increment = 0.005 : nudSWBUvWarnLimit.Increment = 0.005 : nudSWBUvFaultLimit.Increment = 0.05
                    nudSWBPowerGoodOn.Increment = 0.005 : nudSWBPowerGoodOff.Increment = 0.005
                    nudSWBVoutCommand.DecimalPlaces = 3 : nudSWBVoutTrim.DecimalPlaces = 3 : nudSWBVoutMax.DecimalPlaces = 3 : nudSWBMarginHigh.DecimalPlaces = 3
                    nudSWBMarginLow.DecimalPlaces = 3 : nudSWBOvFaultLimit.DecimalPlaces = 3 : nudSWBOvWarnLimit.DecimalPlaces = 3 : nudSWBUvFaultLimit.DecimalPlaces = 3
                    nudSWBUvWarnLimit.DecimalPlaces = 3 : nudSWBPowerGoodOn.DecimalPlaces = 3 : nudSWBPowerGoodOff.DecimalPlaces = 3
                ElseIf radSWBScaleLoop0p5.Checked = True Then
                    nudSWBVoutCommand.Increment = 0.01 : nudSWBVoutTrim.Increment = 0.01 : nudSWBVoutMax.Increment = 0.01
                    nudSWBMarginHigh.Increment = 0.01 : nudSWBMarginLow.Increment = 0.01 : nudSWBOvFaultLimit.Increment = 0.1
                    nudSWBOvWarnLimit.Increment = 0.01 : nudSWBUvFaultLimit.Increment = 0.1 : nudSWBUvWarnLimit.Increment = 0.01
                    nudSWBPowerGoodOn.Increment = 0.01 : nudSWBPowerGoodOff.Increment = 0.01
                    nudSWBVoutCommand.DecimalPlaces = 2 : nudSWBVoutTrim.DecimalPlaces = 2 : nudSWBVoutMax.DecimalPlaces = 2 : nudSWBMarginHigh.DecimalPlaces = 2
                    nudSWBMarginLow.DecimalPlaces = 2 : nudSWBOvFaultLimit.DecimalPlaces = 2 : nudSWBOvWarnLimit.DecimalPlaces = 2 : nudSWBUvFaultLimit.DecimalPlaces = 2
                    nudSWBUvWarnLimit.DecimalPlaces = 2 : nudSWBPowerGoodOn.DecimalPlaces = 2 : nudSWBPowerGoodOff.DecimalPlaces = 2
                End If
            Case DAC_6P25MV
                ' The radio buttons are tested in order, and ElseIf stops at the first true test,
                ' so the loop-1 preset is applied whenever radSWBScaleLoop1 reports Checked.
                If radSWBScaleLoop1.Checked = True Then
                    nudSWBVoutCommand.Increment = 0.00625 : nudSWBVoutTrim.Increment = 0.00625 : nudSWBVoutMax.Increment = 0.00625
                    nudSWBMarginHigh.Increment = 0.00625 : nudSWBMarginLow.Increment = 0.00625 : nudSWBOvFaultLimit.Increment = 0.05
                    nudSWBOvWarnLimit.Increment = 0.00625 : nudSWBUvFaultLimit.Increment = 0.05 : nudSWBUvWarnLimit.Increment = 0.00625
                    nudSWBPowerGoodOn.Increment = 0.00625 : nudSWBPowerGoodOff.Increment = 0.00625
                    nudSWBVoutCommand.DecimalPlaces = 5 : nudSWBVoutTrim.DecimalPlaces = 5 : nudSWBVoutMax.DecimalPlaces = 5 : nudSWBMarginHigh.DecimalPlaces = 5
                    nudSWBMarginLow.DecimalPlaces = 5 : nudSWBOvFaultLimit.DecimalPlaces = 5 : nudSWBOvWarnLimit.DecimalPlaces = 5 : nudSWBUvFaultLimit.DecimalPlaces = 5
                    nudSWBUvWarnLimit.DecimalPlaces = 5 : nudSWBPowerGoodOn.DecimalPlaces = 5 : nudSWBPowerGoodOff.DecimalPlaces = 5
                ElseIf radSWBScaleLoop0p5.Checked = True Then
                    nudSWBVoutCommand.Increment = 0.012 : nudSWBVoutTrim.Increment = 0.012 : nudSWBVoutMax.Increment = 0.012
                    nudSWBMarginHigh.Increment = 0.012 : nudSWBMarginLow.Increment = 0.012 : nudSWBOvFaultLimit.Increment = 0.1
                    nudSWBOvWarnLimit.Increment = 0.012 : nudSWBUvFaultLimit.Increment = 0.1 : nudSWBUvWarnLimit.Increment = 0.012
                    nudSWBPowerGoodOn.Increment = 0.012 : nudSWBPowerGoodOff.Increment = 0.012
                    ' These lines assign the boxes in a different order from the other groups, but
                    ' each assignment is independent, so the resulting formats are identical.
                    nudSWBVoutCommand.DecimalPlaces = 3 : nudSWBVoutTrim.DecimalPlaces = 3 : nudSWBMarginHigh.DecimalPlaces = 3 : nudSWBMarginLow.DecimalPlaces = 3
                    nudSWBVoutMax.DecimalPlaces = 3 : nudSWBOvFaultLimit.DecimalPlaces = 3 : nudSWBOvWarnLimit.DecimalPlaces = 3 : nudSWBUvFaultLimit.DecimalPlaces = 3
                    nudSWBUvWarnLimit.DecimalPlaces = 3 : nudSWBPowerGoodOn.DecimalPlaces = 3 : nudSWBPowerGoodOff.DecimalPlaces = 3
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Group C copy of the preset table, driven by SWCDACValue and the group C scale-loop buttons,
    ''' with the same two silent no-op cases.
    ''' </summary>
    Private Sub SetResolutionSWC()

        Select Case SWCDACValue
            Case DAC_5MV
                If radSWCScaleLoop1.Checked = True Then
                    nudSWCVoutCommand.Increment = 0.005 : nudSWCVoutTrim.Increment = 0.005 : nudSWCVoutMax.Increment = 0.005
                    ' This is the coarse fault step. With OvFaultLimit at 1.200, one click reaches
                    ' 1.250, while OvWarnLimit reaches only 1.205 from the same start.
                    nudSWCMarginHigh.Increment = 0.005 : nudSWCMarginLow.Increment = 0.005 : nudSWCOvFaultLimit.Increment = 0.05
                    nudSWCOvWarnLimit.Increment = 0.005 : nudSWCUvWarnLimit.Increment = 0.005 : nudSWCUvFaultLimit.Increment = 0.05
                    nudSWCPowerGoodOn.Increment = 0.005 : nudSWCPowerGoodOff.Increment = 0.005
                    nudSWCVoutCommand.DecimalPlaces = 3 : nudSWCVoutTrim.DecimalPlaces = 3 : nudSWCVoutMax.DecimalPlaces = 3 : nudSWCMarginHigh.DecimalPlaces = 3
                    nudSWCMarginLow.DecimalPlaces = 3 : nudSWCOvFaultLimit.DecimalPlaces = 3 : nudSWCOvWarnLimit.DecimalPlaces = 3 : nudSWCUvFaultLimit.DecimalPlaces = 3
                    nudSWCUvWarnLimit.DecimalPlaces = 3 : nudSWCPowerGoodOn.DecimalPlaces = 3 : nudSWCPowerGoodOff.DecimalPlaces = 3
                ElseIf radSWCScaleLoop0p5.Checked = True Then
                    nudSWCVoutCommand.Increment = 0.01 : nudSWCVoutTrim.Increment = 0.01 : nudSWCVoutMax.Increment = 0.01
                    nudSWCMarginHigh.Increment = 0.01 : nudSWCMarginLow.Increment = 0.01 : nudSWCOvFaultLimit.Increment = 0.1
                    ' The order in which the under-voltage warning and fault boxes are assigned
                    ' differs from the loop-1 branch above, which has no effect on the result.
                    nudSWCOvWarnLimit.Increment = 0.01 : nudSWCUvFaultLimit.Increment = 0.1 : nudSWCUvWarnLimit.Increment = 0.01
                    nudSWCPowerGoodOn.Increment = 0.01 : nudSWCPowerGoodOff.Increment = 0.01
                    nudSWCVoutCommand.DecimalPlaces = 2 : nudSWCVoutTrim.DecimalPlaces = 2 : nudSWCVoutMax.DecimalPlaces = 2 : nudSWCMarginHigh.DecimalPlaces = 2
                    nudSWCMarginLow.DecimalPlaces = 2 : nudSWCOvFaultLimit.DecimalPlaces = 2 : nudSWCOvWarnLimit.DecimalPlaces = 2 : nudSWCUvFaultLimit.DecimalPlaces = 2
                    nudSWCUvWarnLimit.DecimalPlaces = 2 : nudSWCPowerGoodOn.DecimalPlaces = 2 : nudSWCPowerGoodOff.DecimalPlaces = 2
                End If
            Case DAC_6P25MV
                If radSWCScaleLoop1.Checked = True Then
                    nudSWCVoutCommand.Increment = 0.00625 : nudSWCVoutTrim.Increment = 0.00625 : nudSWCVoutMax.Increment = 0.00625
                    nudSWCMarginHigh.Increment = 0.00625 : nudSWCMarginLow.Increment = 0.00625 : nudSWCOvFaultLimit.Increment = 0.05
                    nudSWCOvWarnLimit.Increment = 0.00625 : nudSWCUvFaultLimit.Increment = 0.05 : nudSWCUvWarnLimit.Increment = 0.00625
                    nudSWCPowerGoodOn.Increment = 0.00625 : nudSWCPowerGoodOff.Increment = 0.00625
                    ' The fault boxes also get 5 places here, so their 0.05 step from 1.00000
                    ' shows as 1.05000.
                    nudSWCVoutCommand.DecimalPlaces = 5 : nudSWCVoutTrim.DecimalPlaces = 5 : nudSWCVoutMax.DecimalPlaces = 5 : nudSWCMarginHigh.DecimalPlaces = 5
                    nudSWCMarginLow.DecimalPlaces = 5 : nudSWCOvFaultLimit.DecimalPlaces = 5 : nudSWCOvWarnLimit.DecimalPlaces = 5 : nudSWCUvFaultLimit.DecimalPlaces = 5
                    nudSWCUvWarnLimit.DecimalPlaces = 5 : nudSWCPowerGoodOn.DecimalPlaces = 5 : nudSWCPowerGoodOff.DecimalPlaces = 5
                ElseIf radSWCScaleLoop0p5.Checked = True Then
                    ' For the second DAC setting with the 0.5 loop choice, group C matches groups
                    ' A and B: a 0.012 fine step and a 0.1 fault step.
                    nudSWCVoutCommand.Increment = 0.012 : nudSWCVoutTrim.Increment = 0.012 : nudSWCVoutMax.Increment = 0.012
                    nudSWCMarginHigh.Increment = 0.012 : nudSWCMarginLow.Increment = 0.012 : nudSWCOvFaultLimit.Increment = 0.1
                    nudSWCOvWarnLimit.Increment = 0.012 : nudSWCUvFaultLimit.Increment = 0.1 : nudSWCUvWarnLimit.Increment = 0.012
                    nudSWCPowerGoodOn.Increment = 0.012 : nudSWCPowerGoodOff.Increment = 0.012
                    nudSWCVoutCommand.DecimalPlaces = 3 : nudSWCVoutTrim.DecimalPlaces = 3 : nudSWCVoutMax.DecimalPlaces = 3 : nudSWCMarginHigh.DecimalPlaces = 3
                    nudSWCMarginLow.DecimalPlaces = 3 : nudSWCOvFaultLimit.DecimalPlaces = 3 : nudSWCOvWarnLimit.DecimalPlaces = 3 : nudSWCUvFaultLimit.DecimalPlaces = 3
                    nudSWCUvWarnLimit.DecimalPlaces = 3 : nudSWCPowerGoodOn.DecimalPlaces = 3 : nudSWCPowerGoodOff.DecimalPlaces = 3
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Group D copy of the same table, keyed on SWDDACValue and the group D scale-loop buttons.
    ''' Callers update all four groups independently, so each group can be set to a different
    ''' preset.
    ''' </summary>
    Private Sub SetResolutionSWD()

        ' This Select Case also has no Case Else, so for any other SWDDACValue the group D boxes
        ' keep their previous step and precision.
        Select Case SWDDACValue
            Case DAC_5MV
                If radSWDScaleLoop1.Checked = True Then
                    nudSWDVoutCommand.Increment = 0.005 : nudSWDVoutTrim.Increment = 0.005 : nudSWDVoutMax.Increment = 0.005
                    nudSWDMarginHigh.Increment = 0.005 : nudSWDMarginLow.Increment = 0.005 : nudSWDOvFaultLimit.Increment = 0.05
                    nudSWDOvWarnLimit.Increment = 0.005 : nudSWDUvWarnLimit.Increment = 0.005 : nudSWDUvFaultLimit.Increment = 0.05
                    nudSWDPowerGoodOn.Increment = 0.005 : nudSWDPowerGoodOff.Increment = 0.005
                    nudSWDVoutCommand.DecimalPlaces = 3 : nudSWDVoutTrim.DecimalPlaces = 3 : nudSWDVoutMax.DecimalPlaces = 3 : nudSWDMarginHigh.DecimalPlaces = 3
                    nudSWDMarginLow.DecimalPlaces = 3 : nudSWDOvFaultLimit.DecimalPlaces = 3 : nudSWDOvWarnLimit.DecimalPlaces = 3 : nudSWDUvFaultLimit.DecimalPlaces = 3
                    nudSWDUvWarnLimit.DecimalPlaces = 3 : nudSWDPowerGoodOn.DecimalPlaces = 3 : nudSWDPowerGoodOff.DecimalPlaces = 3
                ElseIf radSWDScaleLoop0p5.Checked = True Then
                    ' With the 0.5 loop choice, the fine step is 0.01 and the fault step 0.1, the
                    ' same values as the DAC_5MV branch in the other three groups.
                    nudSWDVoutCommand.Increment = 0.01 : nudSWDVoutTrim.Increment = 0.01 : nudSWDVoutMax.Increment = 0.01
                    nudSWDMarginHigh.Increment = 0.01 : nudSWDMarginLow.Increment = 0.01 : nudSWDOvFaultLimit.Increment = 0.1
                    nudSWDOvWarnLimit.Increment = 0.01 : nudSWDUvFaultLimit.Increment = 0.1 : nudSWDUvWarnLimit.Increment = 0.01
                    nudSWDPowerGoodOn.Increment = 0.01 : nudSWDPowerGoodOff.Increment = 0.01
                    nudSWDVoutCommand.DecimalPlaces = 2 : nudSWDVoutTrim.DecimalPlaces = 2 : nudSWDVoutMax.DecimalPlaces = 2 : nudSWDMarginHigh.DecimalPlaces = 2
                    nudSWDMarginLow.DecimalPlaces = 2 : nudSWDOvFaultLimit.DecimalPlaces = 2 : nudSWDOvWarnLimit.DecimalPlaces = 2 : nudSWDUvFaultLimit.DecimalPlaces = 2
                    nudSWDUvWarnLimit.DecimalPlaces = 2 : nudSWDPowerGoodOn.DecimalPlaces = 2 : nudSWDPowerGoodOff.DecimalPlaces = 2
                End If
            Case DAC_6P25MV
                If radSWDScaleLoop1.Checked = True Then
                    ' These are 0.00625 fine steps, with the fault limits at 0.05. The precision
                    ' line below must stay at 5 places, or each click would appear to land on a
                    ' rounded value.
                    nudSWDVoutCommand.Increment = 0.00625 : nudSWDVoutTrim.Increment = 0.00625 : nudSWDVoutMax.Increment = 0.00625
                    nudSWDMarginHigh.Increment = 0.00625 : nudSWDMarginLow.Increment = 0.00625 : nudSWDOvFaultLimit.Increment = 0.05
                    nudSWDOvWarnLimit.Increment = 0.00625 : nudSWDUvFaultLimit.Increment = 0.05 : nudSWDUvWarnLimit.Increment = 0.00625
                    nudSWDPowerGoodOn.Increment = 0.00625 : nudSWDPowerGoodOff.Increment = 0.00625
                    nudSWDVoutCommand.DecimalPlaces = 5 : nudSWDVoutTrim.DecimalPlaces = 5 : nudSWDVoutMax.DecimalPlaces = 5 : nudSWDMarginHigh.DecimalPlaces = 5
                    nudSWDMarginLow.DecimalPlaces = 5 : nudSWDOvFaultLimit.DecimalPlaces = 5 : nudSWDOvWarnLimit.DecimalPlaces = 5 : nudSWDUvFaultLimit.DecimalPlaces = 5
                    nudSWDUvWarnLimit.DecimalPlaces = 5 : nudSWDPowerGoodOn.DecimalPlaces = 5 : nudSWDPowerGoodOff.DecimalPlaces = 5
                ElseIf radSWDScaleLoop0p5.Checked = True Then
                    ' The fault boxes share the 3-place format with the rest of this preset, so a
                    ' 0.1 step from 1.000 shows as 1.100.
                    nudSWDVoutCommand.Increment = 0.012 : nudSWDVoutTrim.Increment = 0.012 : nudSWDVoutMax.Increment = 0.012
                    nudSWDMarginHigh.Increment = 0.012 : nudSWDMarginLow.Increment = 0.012 : nudSWDOvFaultLimit.Increment = 0.1
                    nudSWDOvWarnLimit.Increment = 0.012 : nudSWDUvFaultLimit.Increment = 0.1 : nudSWDUvWarnLimit.Increment = 0.012
                    nudSWDPowerGoodOn.Increment = 0.012 : nudSWDPowerGoodOff.Increment = 0.012
                    ' This is the last preset of the four groups. Every branch in the file assigns
                    ' the same eleven boxes, so after any matched call all of a group's boxes
                    ' share one precision.
                    nudSWDVoutCommand.DecimalPlaces = 3 : nudSWDVoutTrim.DecimalPlaces = 3 : nudSWDVoutMax.DecimalPlaces = 3 : nudSWDMarginHigh.DecimalPlaces = 3
                    nudSWDMarginLow.DecimalPlaces = 3 : nudSWDOvFaultLimit.DecimalPlaces = 3 : nudSWDOvWarnLimit.DecimalPlaces = 3 : nudSWDUvFaultLimit.DecimalPlaces = 3
                    nudSWDUvWarnLimit.DecimalPlaces = 3 : nudSWDPowerGoodOn.DecimalPlaces = 3 : nudSWDPowerGoodOff.DecimalPlaces = 3
                End If
        End Select
    End Sub

End Class
