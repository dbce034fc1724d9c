''' <summary>
''' Returns the form's AddLeague result, passing league ID and name ByRef so it can set them, then
''' closes and disposes the form.
''' </summary>
Public Class AddLeague
    Public Shared Function Show(ByRef cDB As Globals.clsDatabase, ByRef lLeagueID As Integer, ByRef sName As String) As Boolean
        Dim frm As New frmAddLeague
        Show = frm.AddLeague(cDB, lLeagueID, sName)
        frm.Close()
        frm.Dispose()
        frm = Nothing
    End Function
End Class
