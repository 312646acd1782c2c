''' <summary>
''' Declares a class with no members, so its instances hold no state.
''' </summary>
Public Class SvpProtection
End Class
