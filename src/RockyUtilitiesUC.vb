''' <summary>
''' Utilities tab of the Rocky device panel. The Rocky sources hold no utility form, so the tab
''' shows no tile.
''' </summary>
Public Class RockyUtilitiesUC
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        RockyrDesignToolsUC.AddTiles(Me, New String() {}, New String() {}, New Image() {}, Nothing)
    End Sub

End Class
