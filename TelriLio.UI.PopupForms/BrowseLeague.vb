''' <summary>
''' Returns frmFindLeague's BrowseLeague result, sharing league ID and name ByRef, then closes the
''' form and drops its reference.
''' </summary>
Public Class BrowseLeague
    Public Shared Function Show(ByRef cDB As Globals.clsDatabase, ByRef lLeagueID As Integer, ByRef sName As String) As Boolean
        Dim frm As New frmFindLeague
        Show = frm.BrowseLeague(cDB, lLeagueID, sName)
        frm.Close()
        frm = Nothing
    End Function
End Class
