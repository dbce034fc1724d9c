''' <summary>
''' Shows the about dialog modally for the given database, then closes and disposes it.
''' </summary>
Public Class AboutTelriLio
    Public Shared Sub Show(ByRef cDB As Globals.clsDatabase)
        Dim frm As New frmAbout
        frm.AboutTelriLio(cDB)
        frm.Close()
        frm.Dispose()
        frm = Nothing
    End Sub
End Class
