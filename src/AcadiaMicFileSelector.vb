''' <summary>
''' Image selector of an Acadia multi-image (.mic) config file, as used by the comparator and the
''' config file converter: the AcadiaR1 selector (cboConfigSelector, SelectedMicIndex).
''' </summary>
Public Class AcadiaMicFileSelector
    Inherits AcadiaR1MicFileSelector
End Class
