''' <summary>
''' Data shared by the Acadia multi-image config file list: the register images picked for the
''' images of a multi-image (.mic) file, 16 images of 3072 byte entries (two hex digits each), as the
''' .mic reader of AcadiaR2ComparatorUC lays them out.
''' </summary>
Module AcadiaPublic
    Public AcadiaConfigData(15, 3071) As String
End Module
