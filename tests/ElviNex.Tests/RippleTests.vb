' The ripple calculators: overshoot, output ripple and inductor ripple from the power-stage inputs.
Public Class RippleTests

    <Fact>
    Public Sub KatahdinRippleGivesTheVosSpecAndRippleOfItsInputs()
        Using f As New ElviNex.KatahdinRipple()
            f.Show()
            f.RPLnudLoadStep.Value = 65
            f.RPLnudLoadLine.Value = 0.8D
            f.btnCalculate.PerformClick()
            Assert.Equal("Vos Spec 102.0 mV", f.lbl1CapVosSpec.Text)
            Assert.EndsWith(" mV", f.lbl1CapVoutRipple.Text)
            Assert.NotEqual("0.0 mV", f.lbl1CapVoutRipple.Text)
        End Using
    End Sub
End Class
