' Stand-in for the Flash player ActiveX control (AxShockwaveFlashObjects.AxShockwaveFlash), which
' Mono can't host: a blank panel that keeps the movie's path and plays nothing.
Namespace AxShockwaveFlashObjects
    Public Class AxShockwaveFlash
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize

        Public Property OcxState As Object
        Public Property Movie As String

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
