' Keeps a designer-built banner control fixed at 347 by 203 pixels by resetting its size on every
' resize.
Namespace SolmeRex
Public Class PPZBanner

    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()


    End Sub

    Private Sub PPZBanner_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Me.Width = 347
        Me.Height = 203

    End Sub


End Class
End Namespace
