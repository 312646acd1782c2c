' Partial class for a user control that holds many child command controls. When the control loads,
' it calls AddUserControls and then makes pmbC01 the control tracked in currentControl.
' AdjustCommand calls CustomizeUC on each child field, one after another, in the order written.
Partial Public Class PMBusCommandUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Handles the control's own Load event, so it runs once the control is loaded.
    ''' </summary>
    Private Sub PMBusCommandUC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddUserControls()
        ' Assigned after AddUserControls has returned, so pmbC01 becomes the current control only
        ' once that setup call is done.
        currentControl = pmbC01
    End Sub

    ''' <summary>
    ''' Public entry point that takes no arguments and leaves currentControl unchanged. If a
    ''' CustomizeUC call throws, the controls after it in the list are not customized.
    ''' </summary>
    Public Sub AdjustCommand()
        pmbC00.CustomizeUC()
        pmbC01.CustomizeUC()
        pmbC01M.CustomizeUC()
        pmbC02.CustomizeUC()
        pmbC02M.CustomizeUC()
        pmbC12.CustomizeUC()
        pmbC15.CustomizeUC()
        pmbC16.CustomizeUC()
        pmbC1B.CustomizeUC()
        pmbC20.CustomizeUC()
        pmbC21.CustomizeUC()
        pmbC22.CustomizeUC()
        pmbC27.CustomizeUC()
        pmbC28.CustomizeUC()
        pmbC29.CustomizeUC()
        pmbC33.CustomizeUC()
        pmbC35.CustomizeUC()
        pmbC36.CustomizeUC()
        pmbC38.CustomizeUC()
        pmbC39.CustomizeUC()
        pmbC40.CustomizeUC()
        pmbC41.CustomizeUC()
        pmbC42.CustomizeUC()
        pmbC43.CustomizeUC()
        pmbC44.CustomizeUC()
        pmbC46.CustomizeUC()
        pmbC47.CustomizeUC()
        pmbC4A.CustomizeUC()
        pmbC4F.CustomizeUC()
        pmbC50.CustomizeUC()
        pmbC51.CustomizeUC()
        pmbC55.CustomizeUC()
        pmbC58.CustomizeUC()
        pmbC5D.CustomizeUC()
        pmbC5E.CustomizeUC()
        pmbC5F.CustomizeUC()
        pmbC60.CustomizeUC()
        pmbC61.CustomizeUC()
        pmbC62.CustomizeUC()
        pmbC64.CustomizeUC()
        pmbC65.CustomizeUC()
        pmbC89.CustomizeUC()
        pmbC8B.CustomizeUC()
        pmbC8C.CustomizeUC()
        pmbC94.CustomizeUC()
        pmbC96.CustomizeUC()
        pmbC97.CustomizeUC()
        pmbC9A.CustomizeUC()
        pmbC9B.CustomizeUC()
        pmbCB0.CustomizeUC()
        pmbCB1.CustomizeUC()
        pmbCD8.CustomizeUC()
        pmbCDB.CustomizeUC()
        pmbCDC.CustomizeUC()
        pmbCDD.CustomizeUC()
        pmbCDE.CustomizeUC()
        pmbHA3.CustomizeUC()
        pmbHA4.CustomizeUC()
        pmbHA5.CustomizeUC()
        pmbHD1.CustomizeUC()
        pmbHD5.CustomizeUC()
        pmbHE1.CustomizeUC()
        pmbHE2.CustomizeUC()
        pmbHE3.CustomizeUC()
        pmbHE4.CustomizeUC()
        pmbHE5.CustomizeUC()
        pmbHE6.CustomizeUC()
        pmbHE7.CustomizeUC()
        pmbHE8.CustomizeUC()
        pmbHE9.CustomizeUC()
        pmbHEA.CustomizeUC()
        pmbHEB.CustomizeUC()
        pmbHEC.CustomizeUC()
        pmbHED.CustomizeUC()
        pmbHEE.CustomizeUC()
        pmbHEF.CustomizeUC()
        ' pmbHF0 is customized last. AdjustCommand never customizes a child control that is not
        ' named in this list.
        pmbHF0.CustomizeUC()
    End Sub

End Class
