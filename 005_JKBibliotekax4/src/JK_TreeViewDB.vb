''' <summary>
''' Drops WM_ERASEBKGND messages before the base window procedure; all others pass through.
''' </summary>
Public Class JK_TreeViewDB
    Private Const WM_ERASEBKGND As Integer = &H14

    Protected Overrides Sub WndProc(ByRef msg As Message)
        If msg.Msg = WM_ERASEBKGND Then Return
        MyBase.WndProc(msg)
    End Sub
End Class
