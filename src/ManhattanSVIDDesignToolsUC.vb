''' <summary>
''' Design Tools tab of the ManhattanSVID device panel: the Design Wizard tile (SvidWizard for the
''' SVID parts, PvidWizard for IR38263/265), as on ManhattanSVIDRegMapNonPMBusUC.
''' </summary>
Public Class ManhattanSVIDDesignToolsUC
    Inherits ManhattanUtilitiesUC

    Public Sub New()
        MyBase.New({"Design Wizard"}, {"Step-by-step guide to designing a complete VR"}, {My.Resources.Mode},
                   New Func(Of Form)() {Function() DesignWizardForm()}, Color.FromArgb(251, 176, 65))
    End Sub

    ''' <summary>
    ''' The design wizard of the selected part, after the user agrees to the warning to disable
    ''' the device; Nothing when the user declines or the part has no wizard.
    ''' </summary>
    Public Shared Function DesignWizardForm() As System.Windows.Forms.Form
        Dim Showform As System.Windows.Forms.Form = Nothing
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
            Case "IR38165", "IR38163", "IR38363", "IR38365"
                Showform = New SvidWizard
            Case "IR38263", "IR38265"
                Showform = New PvidWizard
            Case "IR38165R1", "IR38163R1", "IR38363R1", "IR38365R1", "IR38164"
                Showform = New SvidR1Wizard
            Case "IR38263R1", "IR38265R1"
                Showform = New PvidR1Wizard
            Case Else
                If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Manhattan" Then Showform = New ManhattanDesignWizardOld
        End Select
        If Showform Is Nothing Then Return Nothing
        If MsgBox("WARNING: Disable the device before continuing. Leaving the device enabled while using the Design Wizard may cause issues. Do you wish to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Showform.Dispose()
            Return Nothing
        End If
        Return Showform
    End Function

End Class
