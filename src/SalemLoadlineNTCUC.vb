''' <summary>
''' One loop's page of the Salem Loadline &amp; NTC form (loopNo 0 is loop 1, 1 is loop 2): the
''' Meldara page, which reads the Salem loadline registers for a Salem device.
''' </summary>
Public Class SalemLoadlineNTCUC
    Inherits MeldaraLoadlineNTCUC

    Public Sub New(ByVal loopNo As Integer)
        MyBase.New(loopNo)
    End Sub

    ''' <summary>
    ''' AVP bandwidth in kHz, stored by the form as the loop's AVPBW.
    ''' </summary>
    Public ReadOnly Property LLAvpBW() As Single
        Get
            Return AvpBW
        End Get
    End Property

End Class
