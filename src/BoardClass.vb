''' <summary>
''' The interface board the program talks through. UserLevel ("FAE", "MOUNTAIN", "POWERUSER") opens
''' the factory and power-user panels, and Customer ("IXVEVO", "TORRITIX", ...) selects the
''' customer variant of the command tables. Both start empty, the ordinary user with no customer
''' variant, until the program sets them.
''' </summary>
Public Class BoardClass
    Public Property UserLevel As String = ""
    Public Property Customer As String = ""
End Class
