''' <summary>
''' IOUT_OC_FAULT_RESPONSE (47h) for the Manhattan families: the layout, responses and
''' reads/writes of C47UC, which already handles those families.
''' </summary>
Public Class C47MUC
    Inherits C47UC
End Class
