Imports Globals

''' <summary>Jobs 9 to 14: the draft screen's buttons and the keeper screen, from a logged-in league.</summary>
<Collection("Program")>
Public Class DraftTests
    Private Function DraftScreen(ByVal sCode As String) As TelriLio.frmDraft
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn(sCode)
        TelriLio.modGlobal.GetForm(frm, "frmDraft")
        Application.DoEvents()
        Return CType(frm.frmCurrent, TelriLio.frmDraft)
    End Function

    <Fact>
    Public Sub PrepDraftRanksThePlayersAndSetsTheDraftStatus()
        Dim frm As TelriLio.frmDraft = DraftScreen("DEMO")
        Dim shown As New List(Of String)
        AnswerMessage("CANCEL")
        ClickButton(frm, "btnPrep")
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM totals WHERE totLeagueID = 1")))
        AnswerMessage("OK")
        AnswerMessage("OK", shown)
        ClickButton(frm, "btnPrep")
        Assert.True(AllAnswered())
        Assert.Contains("completed successfully", shown(0))
        Assert.Equal("Y", Scalar("SELECT leaDraftStatus FROM league WHERE leaLeagueID = 1"))
        Assert.True(CInt(Scalar("SELECT COUNT(*) FROM totals WHERE totLeagueID = 1")) > 0)
        Assert.True(frm.btnStartDraft.Enabled)
        frm.ParentForm.Close()
    End Sub

    <Fact>
    Public Sub RankingAddsFlatPointsAndSeasonWeightedTiersForPlayersAndTeams()
        FreshDatabase()
        Dim cDraft As New clsDraft(TelriLio.modGlobal.cDatabase, 1, False)
        Assert.True(cDraft.DeleteTotals())
        cDraft.RankPlayer(1001, "QB")
        cDraft.RankTeam(1)
        ' QB 1001: flat 186 + 158 - 26 + 36 + 16 = 370; pass-yard tiers 2, 4, 2 in 2025, 2024, 2023
        ' weigh 0.8, 0.2, 0.1: 2.6. Stored divided by 100.
        Assert.Equal(3.726, CDbl(Scalar("SELECT totOverall FROM totals WHERE totPlayerID = 1001 AND totType = 'P'")), 6)
        ' Team 1: flat 35 + 32 + 23 + 12 = 102; points-allowed tiers 0, 7, 11: 2.5.
        Assert.Equal(1.045, CDbl(Scalar("SELECT totOverall FROM totals WHERE totPlayerID = 1 AND totType = 'T'")), 6)
    End Sub
End Class
