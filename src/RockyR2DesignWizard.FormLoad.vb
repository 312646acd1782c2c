' Prepares the wizard form when it loads: it hides the tab headers, stores one image per wizard
' step, records the form's size ratios and fills the Csen choices. StartDesign runs three setup
' calls in a fixed order: loop grouping, the Kp/Ki dictionary, then restoring settings from
' registers.
Imports System.Threading.Thread
Imports System.Media
Imports System.Net.Mail
Imports System.Globalization

Partial Public Class RockyR2DesignWizard
    Inherits System.Windows.Forms.Form

#Region "Code Behind During Load"
    Private Sub DesignWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Init
        tabDesignWizard.Appearance = TabAppearance.FlatButtons
        ' Fixed-size one-pixel tab headers with blank captions hide the tab strip, so only code
        ' changes pages.
        tabDesignWizard.ItemSize = New Size(0, 1)
        tabDesignWizard.SizeMode = TabSizeMode.Fixed
        For Each tp As TabPage In tabDesignWizard.TabPages
            tp.Text = ""
        Next
        ' Images go in step order: index 0 holds step 1, and index 8 holds the finished image.
        WizardStepImage.Add(My.Resources.WizardOnStep1)
        WizardStepImage.Add(My.Resources.WizardOnStep2)
        WizardStepImage.Add(My.Resources.WizardOnStep3)
        WizardStepImage.Add(My.Resources.WizardOnStep4)
        WizardStepImage.Add(My.Resources.WizardOnStep5)
        WizardStepImage.Add(My.Resources.WizardOnStep6)
        WizardStepImage.Add(My.Resources.WizardOnStep7)
        WizardStepImage.Add(My.Resources.WizardOnStep8)
        WizardStepImage.Add(My.Resources.WizardDone)

        ' Size ratios against a 697 by 501 layout, e.g. a 1394-pixel-wide form gives x = 2.
        x = Me.Size.Width / 697
        y = Me.Size.Height / 501

        Dim lstCsen As Single() = New Single() {0.22, 0.47, 1}

        For Each val As Single In lstCsen
            ' Uses two decimals in the current culture, so 0.22 shows as "0.22" or "0,22".
            cboSWAExtCsen.Items.Add(val.ToString("F2", System.Globalization.CultureInfo.CurrentCulture))
        Next
        cboSWAExtCsen.SelectedIndex = 0
    End Sub
    Private Sub StartDesign()
        GroupLoopSettings()
        BuildKpKiDictionary()
        RestoreSettingsFromRegisters()
    End Sub
#End Region
End Class
