''' <summary>
''' Shows frmStats for one id and type, passing the in-season flag and league ID, then closes the
''' form without returning anything.
''' </summary>
Public Class BrowseStats
    Public Shared Sub Show(ByRef cDB As Globals.clsDatabase, ByVal id As Integer, ByVal sType As String, ByVal bIsInSeason As Boolean, ByVal lLeagueID As Long)
        Dim frm As New frmStats
        frm.ShowStats(cDB, id, sType, bIsInSeason, lLeagueID)
        frm.Close()
        frm = Nothing
    End Sub
End Class
