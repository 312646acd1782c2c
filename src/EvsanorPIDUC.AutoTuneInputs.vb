' Recomputes the auto-tune PID outputs whenever any of the auto-tune inputs change, once the form
' has loaded. It first checks the loadline against MAXLOADLINEVALUE, and if that fails it only
' posts a red status message. Otherwise it runs the coefficient calculations and the Bode
' analysis, then fills the display boxes. It also writes the output filter frequency and the total
' bank capacitance, and finishes with Pid2ZeroAT.
Partial Public Class EvsanorPIDUC
    Inherits System.Windows.Forms.UserControl

#Region "Globals"
    ' pid form constants

    ' Alternate bank variables

#End Region ' Globals

#Region "Functions"

    Private Sub txtParametersChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpAT.ValueChanged, nudKiAT.ValueChanged, nudKdAT.ValueChanged, nudKpole1AT.ValueChanged, nudKpole2AT.ValueChanged, txtFswAT.TextChanged, txtNumOfPhasesAT.TextChanged, txtLoadlineAT.TextChanged, txtLoutAT.TextChanged, txtCoutAT.TextChanged
        ' Value-changed events fire while the controls are being initialised, so nothing is
        ' calculated until formLoaded is set.
        If Not formLoaded Then
            Return
        End If

        ' Any conversion failure, such as empty or non-numeric text, lands in the empty Catch,
        ' which leaves the outputs and status message as they were.
        Try
            ' use only on valid text values
            ' do not calculate on invalid values during changes, i.e. '5.' or
            ' checks
            If CSng(txtLoadlineAT.Text) > MAXLOADLINEVALUE Then
                My.Forms.AcadiaPID.tssMessage.Text = "Loadline must be less than " & MAXLOADLINEVALUE & "mOhms."
                My.Forms.AcadiaPID.tssMessage.ForeColor = Color.Red
            Else ' Loadline is less than max
                CalculateKpAT()

                CalculateKiAT()

                CalculateKdAT()

                CalculateKpole1AT()

                CalculateKpole2AT()

                RecalculateRequirements()

                ' set default calculation values
                ATCrossoverFreq = -1
                ' The -1 sentinels are reset before CalculateBodePhaseGainAT, so a value it does
                ' not find shows as a placeholder rather than a stale result.
                ATPhaseMargin = -1
                ATGainMargin = -1

                CalculateBodePhaseGainAT()

                ' set output values
                If ATCrossoverFreq = -1 Then
                    txtFcoAT.Text = "---"
                Else
                    ' Hz to kHz, e.g. 250000 becomes "250.0".
                    txtFcoAT.Text = Format(ATCrossoverFreq / 1000.0F, "##0.0")
                End If

                If ATPhaseMargin = -1 Then
                    txtPMAT.Text = "N/A"
                Else
                    txtPMAT.Text = Format(ATPhaseMargin, "##0.0")
                End If

                If ATGainMargin = -1 Then
                    txtGMAT.Text = "N/A"
                Else
                    txtGMAT.Text = Format(ATGainMargin, "##0.0")
                End If

                ' AT bank outputs
                txtFoAT.Text = Format(1 / (2 * Math.PI * Math.Sqrt(CDbl(txtLoutAT.Text) * 10 ^ -9 * CDbl(txtCoutAT.Text) * 10 ^ -6)), "##0.0")

                ' The filter frequency above uses the Cout text as it was before this line; for
                ' 100 nH and 1000 µF, LC = 1e-10 and fo ≈ 15915.5.
                txtCoutAT.Text = Format(nudBank1Cap.Value * nudBank1Quantity.Value + nudBank2Cap.Value * nudBank2Quantity.Value + nudBank3Cap.Value * nudBank3Quantity.Value + nudBank4Cap.Value * nudBank4Quantity.Value, "")

                ' Calculate the appropriate Pid2ZeroAT value
                Pid2ZeroAT()

                My.Forms.AcadiaPID.tssMessage.Text = "Ready"
                My.Forms.AcadiaPID.tssMessage.ForeColor = Color.Black
            End If ' Loadline less then max
        Catch ex As Exception
        End Try
    End Sub ' txtParametersChanged

#End Region ' Functions

End Class
