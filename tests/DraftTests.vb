Imports Globals

''' <summary>Jobs 9 to 14: the draft screen's buttons and the keeper screen, from a logged-in league.</summary>
<Collection("Program")>
Public Class DraftTests
    ''' <summary>
    ''' Opens the draft screen as the menu does: a fresh database, a login to the league with that
    ''' code, then GetForm on the main window. DoEvents lets queued window messages run before the
    ''' test reads controls.
    ''' </summary>
    Private Function DraftScreen(ByVal sCode As String) As TelriLio.frmDraft
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn(sCode)
        TelriLio.modGlobal.GetForm(frm, "frmDraft")
        Application.DoEvents()
        Return CType(frm.frmCurrent, TelriLio.frmDraft)
    End Function

    ''' <summary>The draft screen of a league whose draft has been prepared, as PREP DRAFT leaves it.</summary>
    Private Function PreppedDraftScreen(ByVal sCode As String) As TelriLio.frmDraft
        ' Two OK answers are queued before the click because PREP DRAFT asks for confirmation and
        ' then reports that it is done, as the prep test shows.
        Dim frm As TelriLio.frmDraft = DraftScreen(sCode)
        AnswerMessage("OK")
        AnswerMessage("OK")
        ClickButton(frm, "btnPrep")
        Return frm
    End Function

    ''' <summary>Closes the draft screen as GetForm does when the user moves on, then the main window.</summary>
    Private Sub Leave(ByVal frm As Form)
        ' The main window is taken before the draft screen closes, while ParentForm still leads to
        ' it.
        Dim parent As Form = frm.ParentForm
        frm.Close()
        parent.Close()
    End Sub

    Private Function Picks(ByVal lTeamID As Integer) As Integer
        ' Counts only rows marked 'D', which are picks made in the draft; keepers are marked 'K'
        ' and are left out.
        Return CInt(Scalar("SELECT COUNT(*) FROM draft WHERE dftTeamID = " & lTeamID & " AND dftDrafted = 'D'"))
    End Function

    <Fact>
    Public Sub PrepDraftRanksThePlayersAndSetsTheDraftStatus()
        Dim frm As TelriLio.frmDraft = DraftScreen("DEMO")
        ' Collects, in order, the text of each message answered with this list.
        Dim shown As New List(Of String)
        ' Cancelling the confirmation must leave league 1 with no totals, so nothing is ranked
        ' before the user agrees.
        AnswerMessage("CANCEL")
        ClickButton(frm, "btnPrep")
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM totals WHERE totLeagueID = 1")))
        AnswerMessage("OK")
        ' The second answer is for the closing report, whose text lands in shown(0).
        AnswerMessage("OK", shown)
        ClickButton(frm, "btnPrep")
        ' AllAnswered proves both queued answers were used, so both messages appeared.
        Assert.True(AllAnswered())
        Assert.Contains("completed successfully", shown(0))
        Assert.Equal("Y", Scalar("SELECT leaDraftStatus FROM league WHERE leaLeagueID = 1"))
        Assert.True(CInt(Scalar("SELECT COUNT(*) FROM totals WHERE totLeagueID = 1")) > 0)
        Assert.True(frm.btnStartDraft.Enabled)
        Leave(frm)
    End Sub

    <Fact>
    Public Sub RankingAddsFlatPointsAndSeasonWeightedTiersForPlayersAndTeams()
        FreshDatabase()
        Dim cDraft As New clsDraft(TelriLio.modGlobal.cDatabase, 1, False)
        ' Clears the league's totals, so the rows read below come only from these two calls.
        Assert.True(cDraft.DeleteTotals())
        ' Writes a player row with totType 'P': (370 + 2.6) / 100 = 3.726.
        cDraft.RankPlayer(1001, "QB")
        ' Writes a team row with totType 'T': 0 × 0.8 + 7 × 0.2 + 11 × 0.1 = 2.5, and (102 + 2.5)
        ' / 100 = 1.045.
        cDraft.RankTeam(1)
        ' QB 1001: flat 186 + 158 - 26 + 36 + 16 = 370; pass-yard tiers 2, 4, 2 in 2025, 2024, 2023
        ' weigh 0.8, 0.2, 0.1: 2.6. Stored divided by 100.
        Assert.Equal(3.726, CDbl(Scalar("SELECT totOverall FROM totals WHERE totLeagueID = 1 AND totPlayerID = 1001 AND totType = 'P'")), 6)
        ' Team 1: flat 35 + 32 + 23 + 12 = 102; points-allowed tiers 0, 7, 11: 2.5.
        Assert.Equal(1.045, CDbl(Scalar("SELECT totOverall FROM totals WHERE totLeagueID = 1 AND totPlayerID = 1 AND totType = 'T'")), 6)
    End Sub

    <Fact>
    Public Sub LiveDraftTakesPicksInOrderAndResumesAfterStop()
        Dim frm As TelriLio.frmDraft = PreppedDraftScreen("DEMO")
        ' The handler is set before the click because Start Draft shows the order dialog during
        ' the click; the handler accepts the order as it stands.
        WhenShown("frmOrder", Sub(f) ClickButton(f, "btnOK"))
        ClickButton(frm, "btnStartDraft")
        Assert.Equal("STOP DRAFT", frm.btnStartDraft.Caption)
        ' The root node has one child per team; there are four teams, with the Blitz Brigade first
        ' and on the clock.
        Assert.Equal(4, frm.tvTeam.Nodes(0).Nodes.Count)
        Assert.Equal("Blitz Brigade", frm.tvTeam.Nodes(0).Nodes(0).Text)
        Assert.Equal("BLITZ BRIGADE", frm.lblTeam.Text.ToUpper)
        ' The pick clock starts at one and a half minutes.
        Assert.Equal("01:30", frm.lblTime.Text)

        ClickTab(frm.tsTeam, 0)
        ' Row 0 heads the list and is the player the click below takes; column 1 holds the name.
        Dim sFirst As String = frm.dgPlayer.Item(0, 1)
        ClickCell(frm.dgPlayer, 0, 6)
        ' Team 3 is the Blitz Brigade: its count and its tree node each gain one player.
        Assert.Equal(1, Picks(3))
        Assert.Equal(1, frm.tvTeam.Nodes(0).Nodes(0).Nodes.Count)
        ' The drafted player leaves the list, so a different player now heads it.
        Assert.NotEqual(sFirst, frm.dgPlayer.Item(0, 1))
        ' The Gridiron Ghosts' keeper counts as their pick, so the team with none is up next.
        Assert.Equal("END ZONE EXPRESS", frm.lblTeam.Text)

        ClickButton(frm, "btnStartDraft")
        Assert.Equal("START DRAFT", frm.btnStartDraft.Caption)
        ' Stopping stores the draft position on the league row, and the later start reads it back.
        Assert.Equal(4, CInt(Scalar("SELECT leaDraftPosition FROM league WHERE leaLeagueID = 1")))
        ' Leaving the paused draft's screen, opening it and leaving it again keeps its place.
        frm = Reopened(Reopened(frm))
        WhenShown("frmOrder", Sub(f) ClickButton(f, "btnOK"))
        ClickButton(frm, "btnStartDraft")
        ' After two reopenings, the resumed draft puts the same team on the clock as before the
        ' stop.
        Assert.Equal("END ZONE EXPRESS", frm.lblTeam.Text.ToUpper)
        ClickTab(frm.tsTeam, 1)
        ClickCell(frm.dgPlayer, 0, 6)
        ' Team 4 is End Zone Express. Its pick still goes in round 1, so the resume kept the
        ' round.
        Assert.Equal(1, Picks(4))
        Assert.Equal(1, CInt(Scalar("SELECT dftRound FROM draft WHERE dftTeamID = 4")))

        ' One OK is queued for the confirmation that these two clicks raise.
        AnswerMessage("OK")
        ClickButton(frm, "btnStartDraft")
        ClickButton(frm, "btnClearDraft")
        ' Clearing removes every pick of league 1 but keeps the single keeper.
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM draft WHERE dftLeagueID = 1 AND dftDrafted = 'D'")))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM draft WHERE dftLeagueID = 1 AND dftDrafted = 'K'")))
        Leave(frm)
    End Sub

    ''' <summary>Leaves the draft screen and opens it again, as the menu does.</summary>
    Private Function Reopened(ByVal frm As TelriLio.frmDraft) As TelriLio.frmDraft
        ' GetForm on the same main window builds a new draft screen. Callers must go on with the
        ' returned form, not the one passed in.
        Dim parent As TelriLio.frmParent = CType(frm.ParentForm, TelriLio.frmParent)
        TelriLio.modGlobal.GetForm(parent, "frmDraft")
        Return CType(parent.frmCurrent, TelriLio.frmDraft)
    End Function

    Private Function StartedDraft(Optional ByVal bKeeper As Boolean = True) As TelriLio.frmDraft
        Dim frm As TelriLio.frmDraft = PreppedDraftScreen("DEMO")
        ' With no keepers, no team is skipped, so the plain snake order shows.
        If Not bKeeper Then TelriLio.modGlobal.cDatabase.Delete("DELETE FROM draft WHERE dftLeagueID = 1")
        WhenShown("frmOrder", Sub(f) ClickButton(f, "btnOK"))
        ClickButton(frm, "btnStartDraft")
        Return frm
    End Function

    ''' <summary>
    ''' Drafts whoever heads the list on the given tab; column 6 is the cell whose click drafts.
    ''' </summary>
    Private Sub Pick(ByVal frm As TelriLio.frmDraft, ByVal nTab As Integer)
        ClickTab(frm.tsTeam, nTab)
        ClickCell(frm.dgPlayer, 0, 6)
    End Sub

    <Fact>
    Public Sub SnakeOrderTurnsAtTheEndsAndPositionLimitsKeepTheTeamUp()
        Dim frm As TelriLio.frmDraft = StartedDraft(False)
        Dim order As New List(Of String)
        ' Two full rounds of four teams: the Blitz Brigade takes from tab 0 and every other team
        ' from tab 1.
        For i As Integer = 1 To 8
            order.Add(frm.lblTeam.Text.ToUpper)
            Pick(frm, IIf(frm.lblTeam.Text.ToUpper = "BLITZ BRIGADE", 0, 1))
        Next
        ' Round 1 runs from the first team to the fourth and round 2 back again, so each end team
        ' picks twice in a row.
        Assert.Equal(New String() {"BLITZ BRIGADE", "GRIDIRON GHOSTS", "END ZONE EXPRESS", "SUNDAY SURGE",
                                   "SUNDAY SURGE", "END ZONE EXPRESS", "GRIDIRON GHOSTS", "BLITZ BRIGADE"}, order.ToArray())
        ' Round 3 opens with the Blitz Brigade again; DEMO allows two quarterbacks.
        Dim shown As New List(Of String)
        ' The OK answers the refusal. The Blitz Brigade already holds two players from tab 0, so a
        ' third is turned down.
        AnswerMessage("OK", shown)
        Pick(frm, 0)
        Assert.Equal("Only allowed to draft 2 quarterbacks.", shown(0))
        ' A refused pick leaves the same team up and its count at two.
        Assert.Equal("BLITZ BRIGADE", frm.lblTeam.Text.ToUpper)
        Assert.Equal(2, Picks(3))
        Leave(frm)
    End Sub

    <Fact>
    Public Sub OverallCapsCountEachTeamsOwnPicksAfterResumeAndStopOnlyTheirOwnSide()
        Dim frm As TelriLio.frmDraft = PreppedDraftScreen("DEMO")
        ' Keepers are removed, and league 1 is capped at two offensive players in all.
        TelriLio.modGlobal.cDatabase.Delete("DELETE FROM draft WHERE dftLeagueID = 1")
        TelriLio.modGlobal.cDatabase.Update("UPDATE league SET leaTotalOffFlag = 'T', leaOffTotal = 2 WHERE leaLeagueID = 1")
        ' Reopened so the screen reads the changed league settings.
        frm = Reopened(frm)
        Dim shown As New List(Of String)
        For i As Integer = 1 To 8
            If i = 1 Or i = 3 Then
                ' The draft stops after two picks and resumes: each team's own count is read back.
                If i = 3 Then ClickButton(frm, "btnStartDraft")
                WhenShown("frmOrder", Sub(f) ClickButton(f, "btnOK"))
                ClickButton(frm, "btnStartDraft")
            End If
            ' An OK is queued for every pick in case a refusal appears. ClearAnswers drops it when
            ' unused, so it cannot answer a later message.
            AnswerMessage("OK", shown)
            Pick(frm, 1)
            ClearAnswers()
        Next
        ' No refusal came in two rounds: each team reached the cap of two without passing it, even
        ' across the stop.
        Assert.Empty(shown)
        Assert.Equal(8, CInt(Scalar("SELECT COUNT(*) FROM draft WHERE dftLeagueID = 1 AND dftDrafted = 'D'")))
        ' Round 3: the Blitz Brigade holds two offensive players, the cap, but may take a defense.
        AnswerMessage("OK", shown)
        ' This tab-1 pick would be the team's third offensive player and is refused.
        Pick(frm, 1)
        AnswerMessage("OK", shown)
        ' The tab-5 pick is accepted, giving the Blitz Brigade its third pick.
        Pick(frm, 5)
        ClearAnswers()
        ' Single also proves that the accepted pick raised no message.
        Assert.Equal("Only allowed to draft 2 offensive players.", shown.Single())
        Assert.Equal(3, Picks(3))
        Leave(frm)
    End Sub

    <Fact>
    Public Sub ResumedDraftCountsEndsAndTacklesTogetherAsDefensiveLinemen()
        Dim frm As TelriLio.frmDraft = PreppedDraftScreen("IDP")
        ' The draft stopped with the Red Zone Rovers up, holding a DE and a DT: the two linemen
        ' IDP allows.
        TelriLio.modGlobal.cDatabase.Insert("INSERT INTO draft (dftLeagueID, dftTeamID, dftPlayerID, dftRound, dftType, dftMock, dftDrafted) VALUES (2, 8, 1008, 1, 'P', 'N', 'D')")
        ' With the insert above, team 8 of league 2 holds players 1008 and 1009 from rounds 1 and
        ' 2.
        TelriLio.modGlobal.cDatabase.Insert("INSERT INTO draft (dftLeagueID, dftTeamID, dftPlayerID, dftRound, dftType, dftMock, dftDrafted) VALUES (2, 8, 1009, 2, 'P', 'N', 'D')")
        ' Marks two rounds complete and sets position 8, so the resumed draft puts team 8 on the
        ' clock.
        TelriLio.modGlobal.cDatabase.Update("UPDATE league SET leaRoundsComp = 2, leaDraftPosition = 8 WHERE leaLeagueID = 2")
        frm = Reopened(frm)
        WhenShown("frmOrder", Sub(f) ClickButton(f, "btnOK"))
        ClickButton(frm, "btnStartDraft")
        Assert.Equal("RED ZONE ROVERS", frm.lblTeam.Text.ToUpper)
        Dim shown As New List(Of String)
        AnswerMessage("OK", shown)
        ' Tab 5 of tsIndividual lists the player taken next, who is refused because team 8 already
        ' has its two linemen.
        ClickTab(frm.tsIndividual, 5)
        ClickCell(frm.dgPlayer, 0, 6)
        Assert.Equal("Only allowed to draft 2 defensive linemen.", shown.Single())
        Assert.Equal(2, Picks(8))
        Leave(frm)
    End Sub

    <Fact>
    Public Sub DeletingAPickFreesThePlayerAndPutsItsTeamBackOnTheClock()
        Dim frm As TelriLio.frmDraft = StartedDraft()
        ' The Blitz Brigade's first pick becomes the first child of its team node.
        Pick(frm, 0)
        Dim node As TreeNode = frm.tvTeam.Nodes(0).Nodes(0).Nodes(0)
        ' The player ID is what follows the first four characters of the node's Tag.
        Dim lPlayer As Long = CLng(node.Tag.ToString.Substring(4))
        frm.tvTeam.SelectedNode = node
        Dim b As System.Drawing.Rectangle = node.Bounds
        ' Calls the private MouseDown handler with a right click two pixels inside the node, as a
        ' user's click would, before the menu's Delete runs.
        frm.GetType().GetMethod("tvTeam_MouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, New Object() {frm.tvTeam, New MouseEventArgs(MouseButtons.Right, 1, b.X + 2, b.Y + 2, 0)})
        frm.mnuDelete.PerformClick()
        Assert.Equal(0, Picks(3))
        Assert.Equal(0, frm.tvTeam.Nodes(0).Nodes(0).Nodes.Count)
        ' Deleting the team's only pick puts that team back on the clock, and its
        ' team_player_draft row is gone too.
        Assert.Equal("BLITZ BRIGADE", frm.lblTeam.Text.ToUpper)
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM team_player_draft WHERE tpdID = " & lPlayer)))
        Leave(frm)
    End Sub

    <Fact>
    Public Sub DraftClockCountsDownTurnsUnderAMinuteAndStopsAtZero()
        Dim frm As TelriLio.frmDraft = StartedDraft()
        ' The tick handler is called directly, so the test does not wait on the timer.
        Dim tick As Reflection.MethodInfo = frm.GetType().GetMethod("Timer1_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        frm.lblTime.Text = "01:00"
        ' From 01:00, one tick gives 00:59 and switches the label to image 1.
        tick.Invoke(frm, New Object() {Nothing, EventArgs.Empty})
        Assert.Equal("00:59", frm.lblTime.Text)
        Assert.Equal(1, frm.lblTime.ImageIndex)
        frm.lblTime.Refresh()
        frm.lblTime.Text = "00:00"
        ' A tick at 00:00 shows TIMES UP and stops the timer.
        tick.Invoke(frm, New Object() {Nothing, EventArgs.Empty})
        Assert.Equal("TIMES UP", frm.lblTime.Text)
        Assert.False(frm.Timer1.Enabled)
        Leave(frm)
    End Sub

    <Fact>
    Public Sub AdjustStoresAChangedRankAndShowsTheListInRankOrder()
        Dim frm As TelriLio.frmDraft = PreppedDraftScreen("DEMO")
        Dim lPlayer As Long
        Dim sFirstID As String = ""
        ' In the dialog: on tab 1, note the player in row 3, set its rank column to 0, click
        ' column 4 of that row, then read the ID that now heads the list.
        WhenShown("frmRankOrder", Sub(f)
                                      Dim dlg As TelriLio.UI.PopupForms.frmRankOrder = CType(f, TelriLio.UI.PopupForms.frmRankOrder)
                                      ClickTab(dlg.tsTeam, 1)
                                      lPlayer = CLng(dlg.dgPlayers(3, 5))
                                      dlg.dgPlayers(3, 3) = 0
                                      ClickCell(dlg.dgPlayers, 3, 4)
                                      sFirstID = dlg.dgPlayers(0, 5).ToString
                                      ClickButton(f, "btnOK")
                                  End Sub)
        ClickButton(frm, "btnAdjust")
        Assert.True(AllAnswered())
        ' The new rank of 0 is stored in totals, and the changed player now heads the list, so the
        ' list is shown in rank order.
        Assert.Equal(0, CInt(Scalar("SELECT totRankOrder FROM totals WHERE totLeagueID = 1 AND totType = 'P' AND totPlayerID = " & lPlayer)))
        Assert.Equal(lPlayer.ToString, sFirstID)
        Leave(frm)
    End Sub

    <Fact>
    Public Sub LookupFiltersThePlayersAndTheStatsDialogShowsTheirReports()
        Dim frm As TelriLio.frmDraft = DraftScreen("DEMO")
        WhenShown("frmSearch", Sub(f)
                                   ' The lower-case fragment "cald" finds exactly one player,
                                   ' Caldermoor.
                                   CType(f, TelriLio.UI.PopupForms.frmSearch).txtLName.Text = "cald"
                                   ClickButton(f, "btnOK")
                               End Sub)
        ClickButton(frm, "btnLookup")
        Assert.Equal(1, CType(frm.dgPlayer.DataSource, DataViewManager).DataSet.Tables(0).Rows.Count)
        Assert.Equal("Caldermoor", frm.dgPlayer.Item(0, 1))

        Dim texts As New List(Of String)
        ' Collects the browser text on opening, after Transactions and after Injuries. It then
        ' visits all six stat tabs and records a projected value.
        WhenShown("frmStats", Sub(f)
                                  Dim dlg As TelriLio.UI.PopupForms.frmStats = CType(f, TelriLio.UI.PopupForms.frmStats)
                                  texts.Add(dlg.wb.Text)
                                  ClickButton(f, "btnTransactions")
                                  texts.Add(dlg.wb.Text)
                                  ClickButton(f, "btnInjuries")
                                  texts.Add(dlg.wb.Text)
                                  For i As Integer = 0 To 5
                                      ClickTab(dlg.tsStats, i)
                                  Next
                                  texts.Add(dlg.dgProjected(0, 0).ToString)
                                  ClickButton(f, "btnOK")
                              End Sub)
        ' The private double-click handler is called directly to open the stats dialog for the
        ' listed player.
        frm.GetType().GetMethod("dgPlayer_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, New Object() {frm.dgPlayer, EventArgs.Empty})
        Assert.True(AllAnswered())
        Assert.Contains("may earn third-down work", texts(0))
        Assert.Contains("Drafted in the third round", texts(1))
        Assert.Contains("INJURY INFO", texts(2))
        ' A team alone lists its players and its defense, in name order.
        WhenShown("frmSearch", Sub(f)
                                   Dim cmb As ComboBox = CType(f, TelriLio.UI.PopupForms.frmSearch).cmbTeam
                                   cmb.SelectedIndex = cmb.FindStringExact("Iron Ridge Miners")
                                   ClickButton(f, "btnOK")
                               End Sub)
        ClickButton(frm, "btnLookup")
        Dim rows() As String = CType(frm.dgPlayer.DataSource, DataViewManager).DataSet.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("last_name"))).ToArray()
        ' The team's players come first in last-name order, and its defense appears in the list as
        ' Miners.
        Assert.Equal({"Cobbleton", "Driftwood"}, rows.Take(2).ToArray())
        Assert.Contains("Miners", rows)
        Leave(frm)
    End Sub

    <Fact>
    Public Sub MockDraftComputerTeamsPickUntilTheUserTeamIsUpAndStopMockResets()
        Dim frm As TelriLio.frmDraft = PreppedDraftScreen("DEMO")
        Dim sUser As String = ""
        ' Row 2 gets a click in column 2 and the other rows in column 3; the team named in row 2
        ' is then taken as the user's.
        WhenShown("frmMockDraft", Sub(f)
                                      Dim dlg As TelriLio.UI.PopupForms.frmMockDraft = CType(f, TelriLio.UI.PopupForms.frmMockDraft)
                                      For i As Integer = 0 To 3
                                          ClickCell(dlg.dgTeam, i, IIf(i = 2, 2, 3))
                                      Next
                                      sUser = dlg.dgTeam(2, 0).ToString.ToUpper
                                      ClickButton(f, "btnOK")
                                  End Sub)
        ' Clicks column 2 of each of the four rows before accepting the order.
        WhenShown("frmOrder", Sub(f)
                                  Dim dlg As TelriLio.UI.PopupForms.frmOrder = CType(f, TelriLio.UI.PopupForms.frmOrder)
                                  For i As Integer = 0 To 3
                                      ClickCell(dlg.dgTeam, i, 2)
                                  Next
                                  ClickButton(f, "btnOK")
                              End Sub)
        ClickButton(frm, "btnMock")
        Assert.True(AllAnswered())
        Assert.Equal("STOP MOCK", frm.btnMock.Caption)
        ' The two computer teams ahead of the user's team have picked; the user's team is up.
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM draft WHERE dftLeagueID = 1 AND dftMock = 'Y'")))
        Assert.Equal(sUser, frm.lblTeam.Text)
        ' Start Draft stays disabled while a mock draft runs.
        Assert.False(frm.btnStartDraft.Enabled)

        Pick(frm, 0)
        ' The last computer team picks twice at the turn of the snake, then the user is up again.
        Assert.Equal(5, CInt(Scalar("SELECT COUNT(*) FROM draft WHERE dftLeagueID = 1 AND dftMock = 'Y'")))
        Assert.Equal(sUser, frm.lblTeam.Text)
        ' Penwarden, the Gridiron Ghosts' round-10 keeper, is left out of the computer's choice.
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM draft WHERE dftLeagueID = 1 AND dftPlayerID = 1040 AND dftTeamID <> 1")))

        ' Stopping the mock removes every mock row, turns Start Draft back on and hides the team
        ' label.
        ClickButton(frm, "btnMock")
        Assert.Equal("MOCK DRAFT", frm.btnMock.Caption)
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM draft WHERE dftLeagueID = 1 AND dftMock = 'Y'")))
        Assert.True(frm.btnStartDraft.Enabled)
        Assert.False(frm.lblTeam.Visible)
        Leave(frm)
    End Sub

    <Fact>
    Public Sub ComputerTakesTheBestRankedPlayerOfAnOpenStarterSlot()
        FreshDatabase()
        Dim db As clsDatabase = TelriLio.modGlobal.cDatabase
        Dim cS As New clsSQL
        ' The three quarterbacks get 10, and player 1007 gets 50.
        For Each lPlayer As Long In New Long() {1001, 1013, 1014}
            Assert.True(cS.A_PlayerTotals(db, 1, lPlayer, 1, 10D, "P"))
        Next
        Assert.True(cS.A_PlayerTotals(db, 1, 1007, 1, 50D, "P"))
        ' One starting quarterback and kicker: a second quarterback still fits, a third does not.
        Dim start As New clsStructures.clsStartPlayer With {.StartQB = 1, .StartPK = 1}
        Dim cMock As New clsMockDraft(db, 1, start, 10)
        Dim lID As Integer, sFirst As String = "", sLast As String = "", sPos As String = ""
        For Each lPlayer As Long In New Long() {1001, 1013}
            ' Returns "P" and fills the ByRef ID, names and position of the choice.
            Assert.Equal("P", cMock.GetNextBestPlayer(start, lID, sFirst, sLast, sPos, 3))
            Assert.Equal("QB", sPos)
            ' The pick is written to draft and to team_player_draft, so the next call sees the
            ' player as taken.
            Assert.True(cS.A_DraftedPlayer(db, 1, 3, lID, 1, sPos, "Y", "D"))
            Assert.True(cS.A_TeamPlayerDraft(db, lID, sPos))
        Next
        ' With both quarterbacks taken, the third quarterback, 1014, is passed over for 1007.
        Assert.Equal("P", cMock.GetNextBestPlayer(start, lID, sFirst, sLast, sPos, 3))
        Assert.Equal(1007, lID)
    End Sub

    Private Function KeeperRounds(ByVal lTeamID As Integer) As String
        ' group_concat over the ordered inner query gives a list such as "1,5". With no keepers it
        ' gives NULL, which becomes "".
        Dim o As Object = Scalar("SELECT group_concat(dftRound) FROM (SELECT dftRound FROM draft WHERE dftDrafted = 'K' AND dftTeamID = " & lTeamID & " ORDER BY dftRound)")
        Return If(IsDBNull(o), "", o.ToString)
    End Function

    <Fact>
    Public Sub KeepersAreAddedInTheNextRoundsUpdatedToAFreeRoundAndDeleted()
        FreshDatabase()
        Dim parent As TelriLio.frmParent = LogIn("DEMO")
        TelriLio.modGlobal.GetForm(parent, "frmKeeper")
        Dim frm As TelriLio.frmKeeper = CType(parent.frmCurrent, TelriLio.frmKeeper)
        Dim r As Integer = 0
        ' Finds the grid row whose column 2 holds team ID 3.
        While CInt(frm.dgTeam(r, 2)) <> 3
            r += 1
        End While
        ClickCell(frm.dgTeam, r, 0)
        ClickTab(frm.tsTeam, 0)
        frm.dgPlayer(0, 0) = "True"
        frm.dgPlayer(1, 0) = "True"
        ClickButton(frm, "btnADD")
        ' New keepers take the team's next rounds: 1 and 2 here, since the team had none.
        Assert.Equal("1,2", KeeperRounds(3))

        frm.dgAvail(1, 3) = 5
        ' Read just before the click, so the count below covers that click alone.
        Dim lChanges As Long = Changes()
        ' Clicking column 7 saves the round change for that row.
        ClickCell(frm.dgAvail, 1, 7)
        Assert.Equal("1,5", KeeperRounds(3))
        ' One click writes once, however often the grid was built before.
        Assert.Equal(lChanges + 1, Changes())
        ' A round the team already fills is refused.
        frm.dgAvail(0, 3) = 5
        ' Round 5 is now held by the other keeper, so this move is refused.
        ClickCell(frm.dgAvail, 0, 7)
        Assert.Equal("1,5", KeeperRounds(3))

        ' Column 8 deletes the round-1 keeper, leaving only round 5.
        ClickCell(frm.dgAvail, 0, 8)
        Assert.Equal("5", KeeperRounds(3))
        ClickTab(frm.tsTeam, 1)
        frm.dgPlayer(0, 0) = "True"
        ClickButton(frm, "btnADD")
        ' The new keeper takes round 6, after the team's last keeper, not the freed round 1.
        Assert.Equal("5,6", KeeperRounds(3))
        ' Delete All clears team 3's keepers only; team 1's round-10 keeper stays.
        frm.mnuDeleteAll.PerformClick()
        Assert.Equal("", KeeperRounds(3))
        Assert.Equal("10", KeeperRounds(1))
        Leave(frm)
    End Sub
End Class
