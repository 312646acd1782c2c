''' <summary>
''' Font sizing for forms that stretch to the whole working area (ManhattanDesignWizardOld): a
''' control's font grows with the screen height beyond the 768-pixel height the forms are laid out
''' for, so the text keeps its share of the stretched form.
''' </summary>
Module FontSizeCalculator

    Public Const DESIGN_SCREEN_HEIGHT As Integer = 768

    Public Function CalculateFontSize(ByVal font As Font) As Font
        Dim factor As Single = Math.Max(1.0F, CSng(Screen.PrimaryScreen.WorkingArea.Height / DESIGN_SCREEN_HEIGHT))
        Return New Font(font.FontFamily, font.Size * factor, font.Style, font.Unit)
    End Function

End Module
