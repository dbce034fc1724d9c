''' <summary>
''' Returns frmSearch's BrowsePlayer result for one league, passing sPlayerWhere and sTeamWhere
''' ByRef so the search can set them, then closes the form.
''' </summary>
Public Class BrowsePlayer
    Public Shared Function Show(ByRef cDB As Globals.clsDatabase, ByVal lLeagueID As Integer, ByRef sPlayerWhere As String, ByRef sTeamWhere As String) As Boolean
        Dim frm As New frmSearch
        Show = frm.BrowsePlayer(cDB, lLeagueID, sPlayerWhere, sTeamWhere)
        frm.Close()
        frm = Nothing
    End Function
End Class
