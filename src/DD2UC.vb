''' <summary>
''' SVID_PMBUS_CONTROL (D2h), one data byte, in the plain layout of C10UC. It is the pattern of
''' the controls that read their own value when shown (UpdateUC with no data) rather than being
''' handed the read cache; the controls of that kind with no layout of their own inherit it.
''' </summary>
Public Class DD2UC
    Inherits C10UC

    Public Sub New()
        CommandCode = &HD2
        HelpText = "SVID_PMBUS_CONTROL selects whether the output voltage follows the SVID interface or PMBus commands. One data byte, shown in hex."
    End Sub

    ''' <summary>Reads the value from the selected loop and clears both icons.</summary>
    Public Shadows Sub UpdateUC()
        picRead.Image = Nothing
        picWrite.Image = Nothing
        ReadValue()
    End Sub
End Class
