''' <summary>
''' Each class wraps one popup form behind a shared Show call. It creates a new form, runs the
''' form's method of the same name with the caller's arguments, and returns that method's result
''' where there is one. Then it closes the form and drops the reference. ByRef parameters such as
''' sWhere or bCanDraft let the form's method write values back into the caller's variables.
''' </summary>
Public Class ReportOptions
    Public Shared Function Show(ByRef sWhere As String, _
                                ByRef sGroup As String, _
                                ByRef sTeamOrder As String, _
                                ByRef bTeamOnly As Boolean, _
                                ByRef sOrder As String) As Boolean
        Dim frmTemp As New frmReportOpts
        ' Show takes the form's Boolean result before Close runs. Since every call builds its own
        ' frmReportOpts, no state carries over between calls.
        Show = frmTemp.ReportOptions(sWhere, sGroup, sTeamOrder, bTeamOnly, sOrder)
        frmTemp.Close()
        frmTemp = Nothing
    End Function
End Class
Public Class RankOrder
    ''' <summary>
    ''' Unlike the other wrappers, this one takes the league ID as a Long and returns nothing.
    ''' </summary>
    Public Shared Sub Show(ByRef cDB As Globals.clsDatabase, ByVal lLeagueID As Long)
        Dim frmTemp As New frmRankOrder
        frmTemp.RankOrder(cDB, lLeagueID)
        frmTemp.Close()
        frmTemp = Nothing
    End Sub
End Class
Public Class PrepDraft
    Public Shared Function Show(ByRef cDB As Globals.clsDatabase, ByVal lLeagueID As Integer, ByRef bCanDraft As Boolean, ByVal bInSeason As Boolean) As Boolean
        Dim frmTemp As New frmPrepDraft
        Show = frmTemp.PrepDraft(cDB, lLeagueID, bCanDraft, bInSeason)
        frmTemp.Close()
        frmTemp = Nothing
    End Function
End Class
Public Class PlayerNews
    Public Shared Sub Show(ByRef cDB As Globals.clsDatabase, ByVal lNewsID As Integer)
        Dim frmTemp As New frmPlayerNews
        frmTemp.PlayerNews(cDB, lNewsID)
        frmTemp.Close()
        frmTemp = Nothing
    End Sub
End Class
Public Class PDASetup
    Public Shared Sub Show(ByRef cDB As Globals.clsDatabase, ByVal lLeagueID As Integer)
        Dim frmTemp As New frmPDASetup
        frmTemp.PDASetup(cDB, lLeagueID)
        frmTemp.Close()
        frmTemp = Nothing
    End Sub
End Class
Public Class MockDraft
    Public Shared Function Show(ByRef cDB As Globals.clsDatabase, ByVal lLeagueID As Integer) As Boolean
        Dim frmTemp As New frmMockDraft
        Show = frmTemp.MockDraft(cDB, lLeagueID)
        frmTemp.Close()
        frmTemp = Nothing
    End Function
End Class
