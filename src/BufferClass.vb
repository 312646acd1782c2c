''' <summary>
''' One register write of a batch for i2cWriteBufferList: the page the register sits on, its
''' address within the page and the data byte.
''' </summary>
Public Class BufferClass
    Public Page As Byte
    Public Address As Byte
    Public DataByte As Byte
End Class
