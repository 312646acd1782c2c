' Fills a wizard's numeric fields with default input-voltage and output-voltage limits, and sets
' the step size and shown precision of the per-loop output-voltage fields. Input defaults come
' from fixed presets chosen by which input-voltage radio button is checked. Output defaults are
' all derived from the current output command value, so that command must be set before the
' matching AutoGenerateVoutValues method runs. One group of methods works on control arrays
' indexed by loopIndex, and another works on four separately named sets of controls prefixed SWA
' through SWD. SetResolution reads DACValue and the scale radio buttons for one loop and changes
' only Increment and DecimalPlaces, never Value.
Partial Public Class RockyR2VoutVinAdvancedDesignWizard
    Inherits Form

#Region "Private Methods"

    ''' <summary>
    ''' Writes one of three fixed input presets into the loop's fields, chosen by the checked radio
    ''' button; when neither the 12 nor the 9 button is checked, the lowest preset is used. Each
    ''' preset keeps off below warn below on (8 &lt; 9 &lt; 10, 5 &lt; 6 &lt; 7, 4 &lt; 4.125 &lt;
    ''' 4.25), so the turn-off point sits under the warning. Values are assigned straight to Value
    ''' rather than through SetValue, so a preset outside a field's Minimum or Maximum raises
    ''' ArgumentOutOfRangeException, as NumericUpDown does.
    ''' </summary>
    Private Sub AutoGenerateVinValues(ByVal loopIndex As Integer)
        If radVin12(loopIndex).Checked = True Then
            nudVinOn(loopIndex).Value = 10
            nudVinOff(loopIndex).Value = 8
            nudVinUVWarnLimit(loopIndex).Value = 9
            nudVinOVFaultLimit(loopIndex).Value = 14
        ElseIf radVin9(loopIndex).Checked = True Then
            nudVinOn(loopIndex).Value = 7
            nudVinOff(loopIndex).Value = 5
            nudVinUVWarnLimit(loopIndex).Value = 6
            nudVinOVFaultLimit(loopIndex).Value = 14
        Else
            ' The D suffix gives a Decimal literal matching the type of Value, while whole numbers
            ' such as 4 widen from Integer on their own.
            nudVinOn(loopIndex).Value = 4.25D
            nudVinOff(loopIndex).Value = 4
            nudVinUVWarnLimit(loopIndex).Value = 4.125D
            nudVinOVFaultLimit(loopIndex).Value = 6
        End If
    End Sub

    ''' <summary>
    ''' Derives every SWA output field from nudSWAVoutCommand.Value alone: trim is cleared, max is
    ''' twice the command, and the margins are plus and minus 10 %. Power good turns on 0.1 below
    ''' the command and off 0.2 below, leaving 0.1 of hysteresis. Because the Decimal command is
    ''' combined with Double literals such as 1.1 or 0.4, most arguments reach SetValue as Double,
    ''' while the trim and doubled-max arguments stay Integer and Decimal.
    ''' </summary>
    Private Sub AutoGenerateVoutValuesSWA()
        SetValue(nudSWAVoutTrim, 0)
        SetValue(nudSWAVoutMax, nudSWAVoutCommand.Value * 2)
        SetValue(nudSWAMarginHigh, nudSWAVoutCommand.Value * 1.1)
        SetValue(nudSWAMarginLow, nudSWAVoutCommand.Value * 0.9)
        ' Fault limits sit 0.4 V off the command, or 30 % once that is wider, while warnings
        ' scale by 20 %, so each warning stays between the command and its fault at any command.
        ' At 3 V the OV warn is 3.6 and the OV fault 3.9.
        SetValue(nudSWAOvFaultLimit, Math.Max(nudSWAVoutCommand.Value + 0.4, nudSWAVoutCommand.Value * 1.3))
        SetValue(nudSWAOvWarnLimit, nudSWAVoutCommand.Value * 1.2)
        ' Min mirrors the OV rule downward: at 3 V, 3 - 0.4 = 2.6 and 3 × 0.7 = 2.1, so the fault
        ' lands at 2.1, below the 2.4 warning.
        SetValue(nudSWAUvFaultLimit, Math.Min(nudSWAVoutCommand.Value - 0.4, nudSWAVoutCommand.Value * 0.7))
        SetValue(nudSWAUvWarnLimit, nudSWAVoutCommand.Value * 0.8)
        ' At a 3 V command, power good turns on at 2.9 and off at 2.8, both above the 2.4 UV
        ' warning.
        SetValue(nudSWAPowerGoodOn, nudSWAVoutCommand.Value - 0.1)
        SetValue(nudSWAPowerGoodOff, nudSWAVoutCommand.Value - 0.2)
    End Sub

    ''' <summary>
    ''' Same derivation as the SWA method, but it reads and writes the SWB controls; the four
    ''' switcher methods only stay alike if a formula change is made in all of them.
    ''' </summary>
    Private Sub AutoGenerateVoutValuesSWB()
        SetValue(nudSWBVoutTrim, 0)
        SetValue(nudSWBVoutMax, nudSWBVoutCommand.Value * 2)
        SetValue(nudSWBMarginHigh, nudSWBVoutCommand.Value * 1.1)
        SetValue(nudSWBMarginLow, nudSWBVoutCommand.Value * 0.9)
        ' At a 1 V command the fixed 0.4 offset wins: max(1.4, 1.3) gives 1.4, above the 1.2
        ' warning. The 30 % rule takes over past about 1.33 V, where both terms are equal.
        SetValue(nudSWBOvFaultLimit, Math.Max(nudSWBVoutCommand.Value + 0.4, nudSWBVoutCommand.Value * 1.3))
        SetValue(nudSWBOvWarnLimit, nudSWBVoutCommand.Value * 1.2)
        ' At 1 V, min(0.6, 0.7) gives 0.6, still below the 0.8 warning.
        SetValue(nudSWBUvFaultLimit, Math.Min(nudSWBVoutCommand.Value - 0.4, nudSWBVoutCommand.Value * 0.7))
        SetValue(nudSWBUvWarnLimit, nudSWBVoutCommand.Value * 0.8)
        ' With a zero command these give -0.1 and -0.2, and the UV fault above gives -0.4, while
        ' the warnings, margins and max all come out as 0.
        SetValue(nudSWBPowerGoodOn, nudSWBVoutCommand.Value - 0.1)
        SetValue(nudSWBPowerGoodOff, nudSWBVoutCommand.Value - 0.2)
    End Sub

    ''' <summary>
    ''' Same derivation as the SWA method, applied to the SWC controls.
    ''' </summary>
    Private Sub AutoGenerateVoutValuesSWC()
        SetValue(nudSWCVoutTrim, 0)
        SetValue(nudSWCVoutMax, nudSWCVoutCommand.Value * 2)
        SetValue(nudSWCMarginHigh, nudSWCVoutCommand.Value * 1.1)
        SetValue(nudSWCMarginLow, nudSWCVoutCommand.Value * 0.9)
        SetValue(nudSWCOvFaultLimit, Math.Max(nudSWCVoutCommand.Value + 0.4, nudSWCVoutCommand.Value * 1.3))
        SetValue(nudSWCOvWarnLimit, nudSWCVoutCommand.Value * 1.2)
        SetValue(nudSWCUvFaultLimit, Math.Min(nudSWCVoutCommand.Value - 0.4, nudSWCVoutCommand.Value * 0.7))
        SetValue(nudSWCUvWarnLimit, nudSWCVoutCommand.Value * 0.8)
        SetValue(nudSWCPowerGoodOn, nudSWCVoutCommand.Value - 0.1)
        SetValue(nudSWCPowerGoodOff, nudSWCVoutCommand.Value - 0.2)
    End Sub

    ''' <summary>
    ''' Same derivation as the SWA method, applied to the SWD controls.
    ''' </summary>
    Private Sub AutoGenerateVoutValuesSWD()
        SetValue(nudSWDVoutTrim, 0)
        SetValue(nudSWDVoutMax, nudSWDVoutCommand.Value * 2)
        SetValue(nudSWDMarginHigh, nudSWDVoutCommand.Value * 1.1)
        SetValue(nudSWDMarginLow, nudSWDVoutCommand.Value * 0.9)
        SetValue(nudSWDOvFaultLimit, Math.Max(nudSWDVoutCommand.Value + 0.4, nudSWDVoutCommand.Value * 1.3))
        SetValue(nudSWDOvWarnLimit, nudSWDVoutCommand.Value * 1.2)
        SetValue(nudSWDUvFaultLimit, Math.Min(nudSWDVoutCommand.Value - 0.4, nudSWDVoutCommand.Value * 0.7))
        SetValue(nudSWDUvWarnLimit, nudSWDVoutCommand.Value * 0.8)
        SetValue(nudSWDPowerGoodOn, nudSWDVoutCommand.Value - 0.1)
        SetValue(nudSWDPowerGoodOff, nudSWDVoutCommand.Value - 0.2)
    End Sub

    ''' <summary>
    ''' Same three input presets as AutoGenerateVinValues, applied to the SWA controls through
    ''' SetValue instead of direct Value assignment. The 12 button is tested first, so it takes
    ''' precedence over the 9 button, and the lowest preset is the fallback.
    ''' </summary>
    Private Sub AutoGenerateVinValuesSWA()
        If radSWAVin12.Checked = True Then
            SetValue(nudSWAVinOn, 10)
            SetValue(nudSWAVinOff, 8)
            SetValue(nudSWAVinUVWarnLimit, 9)
            SetValue(nudSWAVinOVFaultLimit, 14)
        ElseIf radSWAVin9.Checked = True Then
            SetValue(nudSWAVinOn, 7)
            SetValue(nudSWAVinOff, 5)
            SetValue(nudSWAVinUVWarnLimit, 6)
            SetValue(nudSWAVinOVFaultLimit, 14)
        Else
            ' Unsuffixed literals such as 4.25 are Double here, unlike the Decimal literals in the
            ' loop-indexed version.
            SetValue(nudSWAVinOn, 4.25)
            SetValue(nudSWAVinOff, 4)
            SetValue(nudSWAVinUVWarnLimit, 4.125)
            SetValue(nudSWAVinOVFaultLimit, 6)
        End If
    End Sub

    ''' <summary>
    ''' Same presets and branch order as the SWA method, applied to the SWB controls.
    ''' </summary>
    Private Sub AutoGenerateVinValuesSWB()
        If radSWBVin12.Checked = True Then
            SetValue(nudSWBVinOn, 10)
            SetValue(nudSWBVinOff, 8)
            SetValue(nudSWBVinUVWarnLimit, 9)
            SetValue(nudSWBVinOVFaultLimit, 14)
        ElseIf radSWBVin9.Checked = True Then
            SetValue(nudSWBVinOn, 7)
            SetValue(nudSWBVinOff, 5)
            SetValue(nudSWBVinUVWarnLimit, 6)
            SetValue(nudSWBVinOVFaultLimit, 14)
        Else
            SetValue(nudSWBVinOn, 4.25)
            SetValue(nudSWBVinOff, 4)
            SetValue(nudSWBVinUVWarnLimit, 4.125)
            SetValue(nudSWBVinOVFaultLimit, 6)
        End If
    End Sub

    ''' <summary>
    ''' Same presets and branch order as the SWA method, applied to the SWC controls.
    ''' </summary>
    Private Sub AutoGenerateVinValuesSWC()
        If radSWCVin12.Checked = True Then
            SetValue(nudSWCVinOn, 10)
            SetValue(nudSWCVinOff, 8)
            SetValue(nudSWCVinUVWarnLimit, 9)
            SetValue(nudSWCVinOVFaultLimit, 14)
        ElseIf radSWCVin9.Checked = True Then
            SetValue(nudSWCVinOn, 7)
            SetValue(nudSWCVinOff, 5)
            SetValue(nudSWCVinUVWarnLimit, 6)
            SetValue(nudSWCVinOVFaultLimit, 14)
        Else
            SetValue(nudSWCVinOn, 4.25)
            SetValue(nudSWCVinOff, 4)
            SetValue(nudSWCVinUVWarnLimit, 4.125)
            SetValue(nudSWCVinOVFaultLimit, 6)
        End If
    End Sub

    ''' <summary>
    ''' Same presets and branch order as the SWA method, applied to the SWD controls.
    ''' </summary>
    Private Sub AutoGenerateVinValuesSWD()
        If radSWDVin12.Checked = True Then
            SetValue(nudSWDVinOn, 10)
            SetValue(nudSWDVinOff, 8)
            SetValue(nudSWDVinUVWarnLimit, 9)
            SetValue(nudSWDVinOVFaultLimit, 14)
        ElseIf radSWDVin9.Checked = True Then
            SetValue(nudSWDVinOn, 7)
            SetValue(nudSWDVinOff, 5)
            SetValue(nudSWDVinUVWarnLimit, 6)
            SetValue(nudSWDVinOVFaultLimit, 14)
        Else
            SetValue(nudSWDVinOn, 4.25)
            SetValue(nudSWDVinOff, 4)
            SetValue(nudSWDVinUVWarnLimit, 4.125)
            SetValue(nudSWDVinOVFaultLimit, 6)
        End If
    End Sub

    ''' <summary>
    ''' Sets the arrow-step size and shown decimal places of one loop's output fields from
    ''' DACValue(loopIndex) and the checked scale button. The Decimal(Integer()) constructor takes
    ''' the low, middle and high 32-bit parts and a flags word whose bits 16 to 23 hold the scale,
    ''' so {5, 0, 0, 196608} is 5 with scale 3, that is 0.005. If DACValue matches neither case, or
    ''' neither scale button is checked, the fields keep their previous settings.
    ''' </summary>
    Private Sub SetResolution(ByVal loopIndex As Integer)
        Select Case DACValue(loopIndex)
            Case DAC_5MV
                If radVoutScaleLoop1(loopIndex).Checked = True Then
                    nudVoutCommand(loopIndex).Increment = New Decimal(New Integer() {5, 0, 0, 196608})
                    nudVoutTrim(loopIndex).Increment = New Decimal(New Integer() {5, 0, 0, 196608})
                    nudVoutMax(loopIndex).Increment = New Decimal(New Integer() {5, 0, 0, 196608})
                    nudVoutMarginHigh(loopIndex).Increment = New Decimal(New Integer() {5, 0, 0, 196608})
                    nudVoutMarginLow(loopIndex).Increment = New Decimal(New Integer() {5, 0, 0, 196608})
                    ' The OV and UV fault fields step ten times coarser: scale 2 makes this 0.05,
                    ' while the other fields step by 0.005.
                    nudVoutOVFaultLimit(loopIndex).Increment = New Decimal(New Integer() {5, 0, 0, 131072})
                    nudVoutOVWarnLimit(loopIndex).Increment = New Decimal(New Integer() {5, 0, 0, 196608})
                    nudVoutUVWarnLimit(loopIndex).Increment = New Decimal(New Integer() {5, 0, 0, 196608})
                    nudVoutUVFaultLimit(loopIndex).Increment = New Decimal(New Integer() {5, 0, 0, 131072})
                    nudPowerGoodOn(loopIndex).Increment = New Decimal(New Integer() {5, 0, 0, 196608})
                    nudPowerGoodOff(loopIndex).Increment = New Decimal(New Integer() {5, 0, 0, 196608})

                    ' Three places show a 0.005 step exactly, and the 0.05 fault step fits as
                    ' well.
                    nudVoutCommand(loopIndex).DecimalPlaces = 3
                    nudVoutTrim(loopIndex).DecimalPlaces = 3
                    nudVoutMax(loopIndex).DecimalPlaces = 3
                    nudVoutMarginHigh(loopIndex).DecimalPlaces = 3
                    nudVoutMarginLow(loopIndex).DecimalPlaces = 3
                    nudVoutOVFaultLimit(loopIndex).DecimalPlaces = 3
                    nudVoutOVWarnLimit(loopIndex).DecimalPlaces = 3
                    nudVoutUVFaultLimit(loopIndex).DecimalPlaces = 3
                    nudVoutUVWarnLimit(loopIndex).DecimalPlaces = 3
                    nudPowerGoodOn(loopIndex).DecimalPlaces = 3
                    nudPowerGoodOff(loopIndex).DecimalPlaces = 3
                ElseIf radVoutScaleLoop0p5(loopIndex).Checked = True Then
                    ' With the 0p5 scale button checked, the steps become 0.01 (scale 2), and the
                    ' fault fields step by 0.1 (scale 1), again ten times apart.
                    nudVoutCommand(loopIndex).Increment = New Decimal(New Integer() {1, 0, 0, 131072})
                    nudVoutTrim(loopIndex).Increment = New Decimal(New Integer() {1, 0, 0, 131072})
                    nudVoutMax(loopIndex).Increment = New Decimal(New Integer() {1, 0, 0, 131072})
                    nudVoutMarginHigh(loopIndex).Increment = New Decimal(New Integer() {1, 0, 0, 131072})
                    nudVoutMarginLow(loopIndex).Increment = New Decimal(New Integer() {1, 0, 0, 131072})
                    nudVoutOVFaultLimit(loopIndex).Increment = New Decimal(New Integer() {1, 0, 0, 65536})
                    nudVoutOVWarnLimit(loopIndex).Increment = New Decimal(New Integer() {1, 0, 0, 131072})
                    nudVoutUVFaultLimit(loopIndex).Increment = New Decimal(New Integer() {1, 0, 0, 65536})
                    nudVoutUVWarnLimit(loopIndex).Increment = New Decimal(New Integer() {1, 0, 0, 131072})
                    nudPowerGoodOn(loopIndex).Increment = New Decimal(New Integer() {1, 0, 0, 131072})
                    nudPowerGoodOff(loopIndex).Increment = New Decimal(New Integer() {1, 0, 0, 131072})

                    ' Two places match the 0.01 step and the 0.1 fault step.
                    nudVoutCommand(loopIndex).DecimalPlaces = 2
                    nudVoutTrim(loopIndex).DecimalPlaces = 2
                    nudVoutMax(loopIndex).DecimalPlaces = 2
                    nudVoutMarginHigh(loopIndex).DecimalPlaces = 2
                    nudVoutMarginLow(loopIndex).DecimalPlaces = 2
                    nudVoutOVFaultLimit(loopIndex).DecimalPlaces = 2
                    nudVoutOVWarnLimit(loopIndex).DecimalPlaces = 2
                    nudVoutUVFaultLimit(loopIndex).DecimalPlaces = 2
                    nudVoutUVWarnLimit(loopIndex).DecimalPlaces = 2
                    nudPowerGoodOn(loopIndex).DecimalPlaces = 2
                    nudPowerGoodOff(loopIndex).DecimalPlaces = 2
                End If
            Case DAC_6P25MV
                If radVoutScaleLoop1(loopIndex).Checked = True Then
                    ' 625 with scale 5 is 0.00625, which needs all five decimal places set below
                    ' to show without rounding; the fault fields still step by 0.05.
                    nudVoutCommand(loopIndex).Increment = New Decimal(New Integer() {625, 0, 0, 327680})
                    nudVoutTrim(loopIndex).Increment = New Decimal(New Integer() {625, 0, 0, 327680})
                    nudVoutMax(loopIndex).Increment = New Decimal(New Integer() {625, 0, 0, 327680})
                    nudVoutMarginHigh(loopIndex).Increment = New Decimal(New Integer() {625, 0, 0, 327680})
                    nudVoutMarginLow(loopIndex).Increment = New Decimal(New Integer() {625, 0, 0, 327680})
                    nudVoutOVFaultLimit(loopIndex).Increment = New Decimal(New Integer() {5, 0, 0, 131072})
                    nudVoutOVWarnLimit(loopIndex).Increment = New Decimal(New Integer() {625, 0, 0, 327680})
                    nudVoutUVFaultLimit(loopIndex).Increment = New Decimal(New Integer() {5, 0, 0, 131072})
                    nudVoutUVWarnLimit(loopIndex).Increment = New Decimal(New Integer() {625, 0, 0, 327680})
                    nudPowerGoodOn(loopIndex).Increment = New Decimal(New Integer() {625, 0, 0, 327680})
                    nudPowerGoodOff(loopIndex).Increment = New Decimal(New Integer() {625, 0, 0, 327680})

                    nudVoutCommand(loopIndex).DecimalPlaces = 5
                    nudVoutTrim(loopIndex).DecimalPlaces = 5
                    nudVoutMax(loopIndex).DecimalPlaces = 5
                    nudVoutMarginHigh(loopIndex).DecimalPlaces = 5
                    nudVoutMarginLow(loopIndex).DecimalPlaces = 5
                    nudVoutOVFaultLimit(loopIndex).DecimalPlaces = 5
                    nudVoutOVWarnLimit(loopIndex).DecimalPlaces = 5
                    nudVoutUVFaultLimit(loopIndex).DecimalPlaces = 5
                    nudVoutUVWarnLimit(loopIndex).DecimalPlaces = 5
                    nudPowerGoodOn(loopIndex).DecimalPlaces = 5
                    nudPowerGoodOff(loopIndex).DecimalPlaces = 5
                ElseIf radVoutScaleLoop0p5(loopIndex).Checked = True Then
                    ' Here the step is 12 with scale 3, that is 0.012, and the fault fields step
                    ' by 0.1.
                    nudVoutCommand(loopIndex).Increment = New Decimal(New Integer() {12, 0, 0, 196608})
                    nudVoutTrim(loopIndex).Increment = New Decimal(New Integer() {12, 0, 0, 196608})
                    nudVoutMax(loopIndex).Increment = New Decimal(New Integer() {12, 0, 0, 196608})
                    nudVoutMarginHigh(loopIndex).Increment = New Decimal(New Integer() {12, 0, 0, 196608})
                    nudVoutMarginLow(loopIndex).Increment = New Decimal(New Integer() {12, 0, 0, 196608})
                    nudVoutOVFaultLimit(loopIndex).Increment = New Decimal(New Integer() {1, 0, 0, 65536})
                    nudVoutOVWarnLimit(loopIndex).Increment = New Decimal(New Integer() {12, 0, 0, 196608})
                    nudVoutUVFaultLimit(loopIndex).Increment = New Decimal(New Integer() {1, 0, 0, 65536})
                    nudVoutUVWarnLimit(loopIndex).Increment = New Decimal(New Integer() {12, 0, 0, 196608})
                    nudPowerGoodOn(loopIndex).Increment = New Decimal(New Integer() {12, 0, 0, 196608})
                    nudPowerGoodOff(loopIndex).Increment = New Decimal(New Integer() {12, 0, 0, 196608})

                    ' Three places fit the 0.012 step and the 0.1 fault step.
                    nudVoutCommand(loopIndex).DecimalPlaces = 3
                    nudVoutTrim(loopIndex).DecimalPlaces = 3
                    nudVoutMax(loopIndex).DecimalPlaces = 3
                    nudVoutMarginHigh(loopIndex).DecimalPlaces = 3
                    nudVoutMarginLow(loopIndex).DecimalPlaces = 3
                    nudVoutOVFaultLimit(loopIndex).DecimalPlaces = 3
                    nudVoutOVWarnLimit(loopIndex).DecimalPlaces = 3
                    nudVoutUVFaultLimit(loopIndex).DecimalPlaces = 3
                    nudVoutUVWarnLimit(loopIndex).DecimalPlaces = 3
                    nudPowerGoodOn(loopIndex).DecimalPlaces = 3
                    nudPowerGoodOff(loopIndex).DecimalPlaces = 3
                End If
        End Select
    End Sub

#End Region

End Class
