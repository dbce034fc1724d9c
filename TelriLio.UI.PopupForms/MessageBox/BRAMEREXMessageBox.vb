' Static Show overloads give callers a one-line message box. The shorter forms fill in the OKOnly
' style and empty button captions, and all of them end in the five-argument overload. That
' overload builds a frmMessageBox, takes the result from its MessageBox method and then closes the
' form.
Namespace MessageBox
    Public Class PPZMessageBox
        Public Shared Function Show(ByVal [text] As String) As PPZMessageBoxResult
            Return Show([text], PPZMessageBoxStyle.OKOnly, "", "", "")
        End Function

        Public Shared Function Show(ByVal [text] As String, ByVal [style] As PPZMessageBoxStyle) As PPZMessageBoxResult
            Return Show([text], [style], "", "", "")
        End Function

        Public Shared Function Show(ByVal [text] As String, ByVal [style] As PPZMessageBoxStyle, ByVal buttonText1 As String, ByVal buttonText2 As String) As PPZMessageBoxResult
            Return Show([text], [style], buttonText1, buttonText2, "")
        End Function

        Public Shared Function Show(ByVal text As String, ByVal [style] As PPZMessageBoxStyle, ByVal buttonText1 As String, ByVal buttonText2 As String, ByVal buttonText3 As String) As PPZMessageBoxResult
            Dim frmMessage As New frmMessageBox

            ' Assigning to Show sets the function's return value first, so the result is kept
            ' before the form is closed and released below.
            Show = frmMessage.MessageBox(text, [style], buttonText1, buttonText2, buttonText3)
            frmMessage.Close()

            frmMessage = Nothing
        End Function
    End Class
End Namespace
