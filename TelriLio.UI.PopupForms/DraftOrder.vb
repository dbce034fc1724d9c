''' <summary>
''' Returns frmOrder's DraftOrder result for a league, passing bIsReal through, then closes the form
''' and releases the reference.
''' </summary>
Public Class DraftOrder
    Public Shared Function Show(ByRef cDB As Globals.clsDatabase, ByRef lLeagueID As Integer, bIsReal As Boolean) As Boolean
        Dim frm As New frmOrder
        Show = frm.DraftOrder(cDB, lLeagueID, bIsReal)
        frm.Close()
        frm = Nothing
    End Function
End Class
