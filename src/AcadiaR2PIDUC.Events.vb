''' <summary>
''' Help icons of the AcadiaR2 PID control: each opens its AcadiaR2 help document (the output
''' impedance plot sits on the Bode plot page).
''' </summary>
Partial Public Class AcadiaR2PIDUC

    Private Sub picHelpPIDBodePlot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHelpPIDBodePlot.Click, picHelpPIDOutputImpedance.Click
        LaunchHelpFile(AcadiaR2HelpDocuments.PIDBodePlot)
    End Sub

    Private Sub picHelpPIDLoadModel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHelpPIDLoadModel.Click
        LaunchHelpFile(AcadiaR2HelpDocuments.PIDLoadModel)
    End Sub

End Class
