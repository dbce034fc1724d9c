' Stand-in for the Internet Explorer ActiveX control (AxSHDocVw.AxWebBrowser), which Mono can't
' host. Navigate2 shows the file's text plainly, without its HTML tags, and raises
' NavigateComplete2; ExecWB's print is a plain stand-in for the printer that only traces the request.
Namespace SHDocVw
    Public Enum OLECMDID
        OLECMDID_PRINT = 6
    End Enum

    Public Enum OLECMDEXECOPT
        OLECMDEXECOPT_PROMPTUSER = 1
    End Enum
End Namespace

Namespace AxSHDocVw
    Public Class DWebBrowserEvents2_NavigateComplete2Event
        Public URL As Object

        Public Sub New(ByVal url As Object)
            Me.URL = url
        End Sub
    End Class

    Public Delegate Sub DWebBrowserEvents2_NavigateComplete2EventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NavigateComplete2Event)

    Public Class AxWebBrowser
        Inherits TextBox
        Implements System.ComponentModel.ISupportInitialize

        Public Event NavigateComplete2 As DWebBrowserEvents2_NavigateComplete2EventHandler

        ' The designers hand in the ActiveX state they saved; nothing here needs it.
        Public Property OcxState As Object
        Public Property ContainingControl As ContainerControl

        Public Sub New()
            Multiline = True
            Me.ReadOnly = True
            ScrollBars = ScrollBars.Both
        End Sub

        Public Sub Navigate2(ByVal url As Object)
            Dim sFile As String = CStr(url)
            ' Mono's TextBox fails as it loses the focus when its text was replaced under a selection.
            SelectionLength = 0
            If System.IO.File.Exists(sFile) Then
                Text = System.Text.RegularExpressions.Regex.Replace(System.IO.File.ReadAllText(sFile), "<[^>]*>", "")
            Else
                Text = ""
            End If
            RaiseEvent NavigateComplete2(Me, New DWebBrowserEvents2_NavigateComplete2Event(url))
        End Sub

        Public Sub ExecWB(ByVal cmdID As SHDocVw.OLECMDID, ByVal cmdexecopt As SHDocVw.OLECMDEXECOPT)
            Trace.WriteLine(String.Concat("AxWebBrowser.ExecWB ", cmdID.ToString(), ": ", Text))
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
