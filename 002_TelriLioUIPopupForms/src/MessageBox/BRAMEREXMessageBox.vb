Namespace MessageBox
    ''' <summary>
    ''' The shorter overloads default the style to OKOnly and fill missing button captions with
    ''' empty strings. All of them end in the five-argument form.
    ''' </summary>
    Public Class BRAMEREXMessageBox
        Public Shared Function Show(ByVal [text] As String) As BRAMEREXMessageBoxResult
            Return Show([text], BRAMEREXMessageBoxStyle.OKOnly, "", "", "")
        End Function

        Public Shared Function Show(ByVal [text] As String, ByVal [style] As BRAMEREXMessageBoxStyle) As BRAMEREXMessageBoxResult
            Return Show([text], [style], "", "", "")
        End Function

        Public Shared Function Show(ByVal [text] As String, ByVal [style] As BRAMEREXMessageBoxStyle, ByVal buttonText1 As String, ByVal buttonText2 As String) As BRAMEREXMessageBoxResult
            Return Show([text], [style], buttonText1, buttonText2, "")
        End Function

        Public Shared Function Show(ByVal text As String, ByVal [style] As BRAMEREXMessageBoxStyle, ByVal buttonText1 As String, ByVal buttonText2 As String, ByVal buttonText3 As String) As BRAMEREXMessageBoxResult
            Dim frmMessage As New frmMessageBox

            ' The result is whatever frmMessageBox.MessageBox returns, and the form is closed
            ' afterwards.
            Show = frmMessage.MessageBox(text, [style], buttonText1, buttonText2, buttonText3)
            frmMessage.Close()

            frmMessage = Nothing
        End Function
    End Class
End Namespace
