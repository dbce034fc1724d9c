''' <summary>
''' Hands an exception to frmException's ExceptionSubmission method, then closes the form.
''' </summary>
Public Class ExceptionSubmission
    Public Shared Sub Show(ex As Exception)
        Dim frm As New frmException
        frm.ExceptionSubmission(ex)
        frm.Close()
        frm = Nothing
    End Sub
End Class
