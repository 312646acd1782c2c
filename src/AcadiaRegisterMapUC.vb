''' <summary>
''' Register map page of Acadia R0 (IR35207/09/10/12/15). Its layout and jobs are those of the
''' AcadiaR1 page, which takes the Acadia designer table, region bounds and device read when the
''' selected device's family is "Acadia".
''' </summary>
Public Class AcadiaRegisterMapUC
    Inherits AcadiaR1RegisterMapUC
End Class
