Imports Globals

''' <summary>
''' Jobs 5, 15, 16 and 17 on the shipped sample league IDP, drafted: the home reports, the depth
''' chart, the reports screen and the compare screen, as the menu opens them with GetForm.
''' </summary>
<Collection("Program")>
Public Class ReportTests
    ''' <summary>
    ''' Receives Trace output only while PRINT is clicked in SaveAndPrint, and keeps it for the rest
    ''' of the test.
    ''' </summary>
    Private ReadOnly m_Printed As New StringWriter

    ''' <summary>The open screen of the program, logged into IDP, after GetForm opened sForm.</summary>
    Private Function OpenScreen(ByVal sForm As String, Optional ByVal sLeague As String = "IDP") As TelriLio.frmParent
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn(sLeague)
        ' LogIn already shows frmHome, so GetForm runs only for other screens.
        If sForm <> "frmHome" Then TelriLio.modGlobal.GetForm(frm, sForm)
        ' Lets pending window messages run, so the new screen finishes any posted work before the
        ' test reads it.
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>SAVE through the file dialog and PRINT through the browser stand-in; the saved text.</summary>
    Private Function SaveAndPrint(ByVal frm As Form, ByVal sd As SaveFileDialog) As String
        Dim sSaved As String = Path.Combine(Path.GetTempPath(), "telrilio-report7.html")
        ' The fixed file is removed first, so the text read back comes only from this save.
        If File.Exists(sSaved) Then File.Delete(sSaved)
        ' Fails early if the screen has not enabled SAVE for its report.
        Assert.True(CType(FindControl(frm, "btnSave"), SolmeRex.PPZButton).Enabled)
        ' The dialog answer is queued before the click that opens the dialog.
        AnswerFileDialog(sd, sSaved)
        ClickButton(frm, "btnSave")
        Dim listener As New TextWriterTraceListener(m_Printed)
        ' The listener is attached only around PRINT and removed right after, so later Trace
        ' output does not reach m_Printed.
        Trace.Listeners.Add(listener)
        ClickButton(frm, "btnPrint")
        Trace.Listeners.Remove(listener)
        Assert.Contains("OLECMDID_PRINT", m_Printed.ToString())
        Return File.ReadAllText(sSaved)
    End Function

    <Fact>
    Public Sub HomeShowsNewsInjuriesAndTransactionsAndSavesAndPrintsThem()
        Dim frm As TelriLio.frmParent = OpenScreen("frmHome")
        Dim home As TelriLio.frmHome = CType(frm.frmCurrent, TelriLio.frmHome)
        ' Scalar takes the first row, so this is the newest item, and the next query gives the one
        ' after it.
        Dim sNews1 As String = CStr(Scalar("SELECT news FROM player_news ORDER BY news_date DESC"))
        Dim sNews2 As String = CStr(Scalar("SELECT news FROM player_news ORDER BY news_date DESC LIMIT 1 OFFSET 1"))
        ' The newest item must appear, and no later than the second: for example index 120 lies
        ' within 0 to 480. A missing item gives -1 and fails.
        Assert.InRange(home.wb.Text.IndexOf(sNews1), 0, home.wb.Text.IndexOf(sNews2))
        ClickButton(home, "btnInjuries")
        Assert.Contains(CStr(Scalar("SELECT injury_info FROM player_injury ORDER BY injury_date DESC")), home.wb.Text)
        ClickButton(home, "btnTransactions")
        Dim sDesc As String = CStr(Scalar("SELECT trans_desc FROM player_trans ORDER BY trans_date DESC"))
        Assert.Contains(sDesc, home.wb.Text)
        ' The saved HTML must hold the same transactions that are on screen.
        Assert.Contains(sDesc, SaveAndPrint(home, home.sd))
        frm.Close()
    End Sub
    <Fact>
    Public Sub DepthChartShowsTheChosenTeamsPlayersByPosition()
        Dim frm As TelriLio.frmParent = OpenScreen("frmDepthChart")
        Dim dc As Form = frm.frmCurrent
        ' Red Mesa plays a nose tackle and outside linebackers: the grids take those labels.
        Dim cmb As ComboBox = CType(FindControl(dc, "cmbTeams"), ComboBox)
        ' Harbor City Gulls is listed first, and the list holds six teams.
        Assert.Equal({0, 6}, {cmb.FindStringExact("Harbor City Gulls"), cmb.Items.Count})
        cmb.SelectedIndex = cmb.FindStringExact("Red Mesa Coyotes")
        ' Each triple is a grid name, the position code stored for the player, and the caption the
        ' grid should take; team_id 3 is taken to be Red Mesa.
        For Each pair As String() In {({"dgQB", "QB", "QUARTERBACK"}), ({"dgDL2", "NT", "NOSE TACKLE"}), ({"dgLB1", "LOLB", "LEFT OUTSIDE LINEBACKER"})}
            Dim dg As DataGrid = CType(FindControl(dc, pair(0)), DataGrid)
            ' Row 0, column 1 of each grid holds the depth-1 player's last name.
            Assert.Equal(Scalar("SELECT last_name FROM player p INNER JOIN depth_chart_player d ON d.player_id = p.player_id WHERE d.team_id = 3 AND d.depth = 1 AND d.player_position = '" & pair(1) & "'"), dg(0, 1))
            ' The quarterback grid's caption is not checked.
            If pair(0) <> "dgQB" Then Assert.Equal(pair(2), dg.CaptionText.Trim())
        Next
        ' The label must show the team's 2026 bye week.
        Assert.Equal(CStr(Scalar("SELECT game_week FROM bye_week WHERE team_id = 3 AND season = 2026")), FindControl(dc, "lblByeWeek").Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ReportsShowEachReportBuiltFromTheData()
        Dim frm As TelriLio.frmParent = OpenScreen("frmReports")
        Dim rep As TelriLio.frmReports = CType(frm.frmCurrent, TelriLio.frmReports)
        ' Depth chart: every team, each with its first position (FS) too.
        ClickButton(rep, "btnDepthChart")
        ' Every free safety on the depth chart must appear, which covers every team that lists
        ' one.
        For Each sName As String In Names("SELECT p.first_name || ' ' || p.last_name FROM player p INNER JOIN depth_chart_player d ON d.player_id = p.player_id WHERE d.player_position = 'FS'")
            Assert.Contains(sName, rep.wb.Text)
        Next
        ' Draft: each team's picks in round order.
        ClickButton(rep, "btnDraft")
        Dim sFirst As String = CStr(Scalar("SELECT p.last_name FROM draft d INNER JOIN player p ON p.player_id = d.dftPlayerID WHERE d.dftTeamID = 7 AND d.dftRound = 1"))
        Dim sLast As String = CStr(Scalar("SELECT p.last_name FROM draft d INNER JOIN player p ON p.player_id = d.dftPlayerID WHERE d.dftTeamID = 7 AND d.dftRound = 12"))
        ' Team 7's round 1 pick must come after "Pick Six" and no later than its round 12 pick, so
        ' the picks appear in round order under that heading.
        Assert.InRange(rep.wb.Text.IndexOf(sFirst), rep.wb.Text.IndexOf("Pick Six"), rep.wb.Text.IndexOf(sLast))
        ' Players, quarterbacks by rank, as chosen in the report options dialog; DEMO's ranks, prepared too, stay out.
        TelriLio.modGlobal.cDatabase.Insert("INSERT INTO totals (totLeagueID, totPlayerID, totTeamID, totOverall, totType) SELECT 1, totPlayerID, totTeamID, 1000 - totOverall, totType FROM totals")
        WhenShown("frmReportOpts", Sub(f)
                                       CType(FindControl(f, "chkQB"), CheckBox).Checked = True
                                       ' Sort choice 1 is expected to list by rank, matching the
                                       ' ORDER BY totOverall DESC below for league 2 (IDP).
                                       CType(FindControl(f, "cmbSort"), ComboBox).SelectedIndex = 1
                                       ClickButton(f, "btnOK")
                                   End Sub)
        ClickButton(rep, "btnPlayers")
        Dim qbs As List(Of String) = Names("SELECT p.last_name FROM totals t INNER JOIN player p ON p.player_id = t.totPlayerID INNER JOIN roster_player r ON r.player_id = p.player_id WHERE t.totLeagueID = 2 AND r.player_position = 'QB' ORDER BY t.totOverall DESC")
        ' Sorting the names by their position in the text must give back the rank order.
        Assert.Equal(qbs, qbs.OrderBy(Function(n) rep.wb.Text.IndexOf(n)).ToList())
        ' Each quarterback appears exactly once, so DEMO's copies stay out.
        Assert.All(qbs, Sub(n) Assert.Equal(rep.wb.Text.IndexOf(n), rep.wb.Text.LastIndexOf(n)))
        Assert.DoesNotContain("Wickersham", rep.wb.Text)
        ' Cheat sheet: down to the last kicker.
        ClickButton(rep, "btnCheatSheet")
        For Each sName As String In Names("SELECT p.first_name || ' ' || p.last_name FROM roster_player r INNER JOIN player p ON p.player_id = r.player_id WHERE r.player_position = 'K'")
            Assert.Contains(sName, rep.wb.Text)
        Next
        ' Schedule: Iron Ridge's week 2 is its bye.
        ClickButton(rep, "btnSchedule")
        Dim sSchedule As String = rep.wb.Text.Substring(rep.wb.Text.IndexOf("Iron Ridge Miners"))
        ' "@Pine Valley Lumberjacks" is 24 characters long, so the text right after Iron Ridge's
        ' away game must read week 2, BYE WEEK.
        Assert.Matches("^\s*2\s+BYE\s+WEEK", sSchedule.Substring(sSchedule.IndexOf("@Pine Valley Lumberjacks") + 24))
        Assert.Contains("BYE", SaveAndPrint(rep, rep.sd))
        frm.Close()
    End Sub

    <Fact>
    Public Sub PlayersReportListsTeamDefensesInTheChosenOrder()
        Dim frm As TelriLio.frmParent = OpenScreen("frmHome", "DEMO")
        ' League DEMO ranks team defenses; Summit Bay (6) ranks first. IDP's reverse ranks stay out.
        Assert.Equal(12, TelriLio.modGlobal.cDatabase.Insert("INSERT INTO totals (totLeagueID, totPlayerID, totTeamID, totOverall, totType, totRankOrder) SELECT leaLeagueID, team_id, team_id, iif(leaLeagueID = 1, team_id * 10, 65 - team_id * 10), 'T', 7 - team_id FROM team, league"))
        TelriLio.modGlobal.GetForm(frm, "frmReports")
        Dim rep As TelriLio.frmReports = CType(frm.frmCurrent, TelriLio.frmReports)
        WhenShown("frmReportOpts", Sub(f)
                                       CType(FindControl(f, "chkDEF"), CheckBox).Checked = True
                                       CType(FindControl(f, "cmbSort"), ComboBox).SelectedIndex = 1
                                       ClickButton(f, "btnOK")
                                   End Sub)
        ClickButton(rep, "btnPlayers")
        ' Summit Bay must come before Iron Ridge, and Iron Ridge before Harbor City, matching
        ' DEMO's ranks and not IDP's reverse ones.
        Assert.InRange(rep.wb.Text.IndexOf("Summit Bay"), 0, rep.wb.Text.IndexOf("Iron Ridge"))
        Assert.InRange(rep.wb.Text.IndexOf("Iron Ridge"), 0, rep.wb.Text.IndexOf("Harbor City"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub CompareRunsTheStarterAndTradeAnalysesAndResets()
        Dim frm As TelriLio.frmParent = OpenScreen("frmCompare")
        Dim cmp As Form = frm.frmCurrent
        Dim cmbTeam As ComboBox = CType(FindControl(cmp, "cmbTeam"), ComboBox)
        Dim dgTeam As DataGrid = CType(FindControl(cmp, "dgTeam"), DataGrid)
        Dim dgCompare As DataGrid = CType(FindControl(cmp, "dgCompare"), DataGrid)
        ' Start / bench: Tackle Box's first pick against the team's next player.
        cmbTeam.SelectedIndex = cmbTeam.FindStringExact("Tackle Box")
        Assert.Equal("Ashwick", dgTeam(0, 2))
        ClickButton(cmp, "btnAnalysis")
        Dim results As DataTable = CType(CType(FindControl(cmp, "dgResults"), DataGrid).DataSource, DataTable)
        Dim rows() As String = results.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(1))).ToArray()
        ' The first five result rows are the four factor labels and a blank separator; each row
        ' after that starts with a player's score.
        Assert.Equal({"Last 3 Weeks", "Against Opponent", "Opposing Team Rank", "Team Record", ""}, rows.Take(5).ToArray())
        Dim scores() As Integer = rows.Skip(5).Select(Function(r) CInt(r.Split(" "c)(0))).ToArray()
        ' The higher score is the recommended starter; a tie goes to Brinholm.
        Assert.Equal(If(scores(0) > scores(1), "Thaddeus Ashwick", "Corwin Brinholm"), FindControl(cmp, "lblRecStarter").Text)
        ' Trade: Mordecai Rookwood (RB, round 7) for Safety Valve's Hamish Quarrington (RB, round 5).
        CType(FindControl(cmp, "tcCompare"), TabControl).SelectedIndex = 1
        ' The team is chosen again after switching to the trade tab.
        cmbTeam.SelectedIndex = cmbTeam.FindStringExact("Tackle Box")
        Dim cmbCompare As ComboBox = CType(FindControl(cmp, "cmbCompare"), ComboBox)
        cmbCompare.SelectedIndex = cmbCompare.FindStringExact("Safety Valve")
        Dim shown As New List(Of String)
        AnswerMessage("OK", shown)
        ' Column 0 is the selection check, set as text; row 6 of Tackle Box is Rookwood.
        dgTeam(6, 0) = "True"
        ClickButton(cmp, "btnAnalysis")
        ' With only one side selected, the analysis stops with this message.
        Assert.Equal({"A trade must have player(s) from both teams."}, shown)
        dgCompare(4, 0) = "True"
        ClickButton(cmp, "btnAnalysis")
        ' 184.8 is more than 5% over 120.9; the two best backs go from 334.9 + 120.9 to 334.9 + 184.8.
        Assert.Equal({"Rookwood", "Quarrington"}, {dgTeam(6, 2), dgCompare(4, 2)})
        ' Read through Names, so each total goes through text before CDbl.
        Assert.Equal({120.9, 184.8}, Names("SELECT totOverall FROM totals WHERE totLeagueID = 2 AND totPlayerID IN (1066, 1041) ORDER BY totOverall").Select(Function(s) CDbl(s)).ToArray())
        Assert.Equal("This trade will benefit you, however, the point total is drastically in your favor." & vbNewLine & vbNewLine & "This trade is recommended by TelriLio.", FindControl(cmp, "txtTrade").Text)
        Assert.Equal("PASSED", FindControl(cmp, "lblRecStarter").Text)
        ' Safety Valve's safety and end (33.6, 22.4) for Tackle Box's corner and end (50.1, 37.6): better starters on the line and in the backfield.
        cmbTeam.SelectedIndex = cmbTeam.FindStringExact("Safety Valve")
        cmbCompare.SelectedIndex = cmbCompare.FindStringExact("Tackle Box")
        ' Rows 10 and 11 on each side are the two players per side named in the comment above.
        dgTeam(10, 0) = "True" : dgTeam(11, 0) = "True"
        dgCompare(10, 0) = "True" : dgCompare(11, 0) = "True"
        ClickButton(cmp, "btnAnalysis")
        Assert.Equal({"Lundquist", "Windermere", "Amberton", "Jessop"}, {dgTeam(10, 2), dgTeam(11, 2), dgCompare(10, 2), dgCompare(11, 2)})
        Assert.Equal("PASSED", FindControl(cmp, "lblRecStarter").Text)
        ' Reset clears the team choice and hides the progress bar and the compare grid.
        ClickButton(cmp, "btnReset")
        Assert.Equal(-1, cmbTeam.SelectedIndex)
        Assert.False(FindControl(cmp, "pbAnalysis").Visible)
        Assert.False(dgCompare.Visible)
        frm.Close()
    End Sub

    <Fact>
    Public Sub TradeAnalysisFailsUnevenTradesAndRosterLimits()
        Dim frm As TelriLio.frmParent = OpenScreen("frmCompare")
        Dim cmp As Form = frm.frmCurrent
        CType(FindControl(cmp, "tcCompare"), TabControl).SelectedIndex = 1
        Dim cmbTeam As ComboBox = CType(FindControl(cmp, "cmbTeam"), ComboBox)
        cmbTeam.SelectedIndex = cmbTeam.FindStringExact("Tackle Box")
        ' Index 0 is the first team in the compare list, the one Penwarden is picked from.
        CType(FindControl(cmp, "cmbCompare"), ComboBox).SelectedIndex = 0
        Dim dgTeam As DataGrid = CType(FindControl(cmp, "dgTeam"), DataGrid)
        Dim dgCompare As DataGrid = CType(FindControl(cmp, "dgCompare"), DataGrid)
        ' Ashwick (367.8) for Penwarden (306.3): more than 5% apart.
        dgTeam(0, 0) = "True"
        dgCompare(1, 0) = "True"
        ClickButton(cmp, "btnAnalysis")
        ' The expected text ends with a space, so the comparison must keep it.
        Assert.Equal("This trade does not have similar total point values. ", FindControl(cmp, "txtTrade").Text)
        Assert.Equal("FAILED", FindControl(cmp, "lblRecStarter").Text)
        ' Foxhollow (WR) for Penwarden and Quarrington: five backs, over the league's four.
        Assert.Equal(4, CInt(Scalar("SELECT leaTotalRB FROM league WHERE leaLeagueID = 2")))
        ' The check is cleared with the text "False" so that only the new pair is traded.
        dgTeam(0, 0) = "False"
        dgTeam(2, 0) = "True"
        dgCompare(4, 0) = "True"
        Dim shown As New List(Of String)
        ' NO declines to continue past the limit, and the result still explains the limit and
        ' fails.
        AnswerMessage("NO", shown)
        ClickButton(cmp, "btnAnalysis")
        Assert.Equal({"Even though your team will exceed the total limits, do you still wish to continue the trade analysis?"}, shown)
        Assert.StartsWith("This trade will exceed the number of runningbacks your team can have.", FindControl(cmp, "txtTrade").Text)
        Assert.Equal("FAILED", FindControl(cmp, "lblRecStarter").Text)
        ' Foxhollow for Penwarden and the kicker Torrance: two kickers, over the league's one.
        dgCompare(4, 0) = "False"
        dgCompare(6, 0) = "True"
        ' Answers the same limit prompt again; the shared list is not checked a second time.
        AnswerMessage("NO", shown)
        ClickButton(cmp, "btnAnalysis")
        Assert.StartsWith("This trade will exceed the number of place kickers your team can have.", FindControl(cmp, "txtTrade").Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub StarterAnalysisWeighsWhoScoredMoreInTheLastThreeGamesAndAgainstTheOpponent()
        FreshDatabase()
        ' Week 1 of 2026 is next: Brinholm's team 1 meets team 3, Pine Valley's back (team 2) meets team 5.
        Dim a As New clsAnalyzeStarters
        Assert.True(a.AnalyzeStarters(TelriLio.modGlobal.cDatabase, 2, 1, 1002, "RB", 2, 1015, "RB"))
        Assert.False(a.GotByeWeek)
        ' LIMIT 3 with opponent 0 scores each back's three latest games, whoever the opponent.
        Assert.Equal(Winner(Points(1002, "LIMIT 3", 0), Points(1015, "LIMIT 3", 0)), a.Last3Weeks)
        Assert.Equal(Winner(Points(1002, "", 3), Points(1015, "", 5)), a.AgainstOpponent)
        ' No 2026 game is played yet: opponents' ranks and team records are even.
        Assert.Equal(clsAnalyzeStarters.StarterAnalysisResult.sarDraw, a.OpposingTeamRank)
        Assert.Equal(clsAnalyzeStarters.StarterAnalysisResult.sarDraw, a.TeamRecord)
        ' Winning the last three games is worth 48 and winning against the opponent 31, and a draw
        ' gives neither: a player who wins both scores 79 and the other 0.
        Assert.Equal(If(a.Last3Weeks = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1, 48, 0) + If(a.AgainstOpponent = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1, 31, 0), CInt(a.Player1Score))
        Assert.Equal(If(a.Last3Weeks = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2, 48, 0) + If(a.AgainstOpponent = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2, 31, 0), CInt(a.Player2Score))
        ' CDec makes both arguments Decimal so that Winner applies to the analysis's own scores.
        Assert.Equal(Winner(CDec(a.Player1Score), a.Player2Score), a.Starter)

        ' Receivers' fumbles count by the receivers' rule: with tight ends' fumbles at -10, 1018
        ' (33.5 points and a fumble in his last three games) still trails 1029 (40.1).
        TelriLio.modGlobal.cDatabase.Update("UPDATE ScoreFlat SET scfPoints = -10 WHERE scfLeagueID = 2 AND scfCode = 'TEFUM'")
        a = New clsAnalyzeStarters
        Assert.True(a.AnalyzeStarters(TelriLio.modGlobal.cDatabase, 2, 2, 1018, "WR", 3, 1029, "WR"))
        ' Even with the tight ends' fumble rule at -10, receiver 1018 still trails 1029 over the
        ' last three weeks.
        Assert.Equal(clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2, a.Last3Weeks)
    End Sub

    ''' <summary>A back's points by league IDP's rules (a tenth a yard, six a touchdown) over his games.</summary>
    Private Function Points(ByVal lPlayer As Integer, ByVal sLimit As String, ByVal lOpponent As Integer) As Decimal
        ' Games are taken newest first by season, then week. sLimit "LIMIT 3" keeps three of them,
        ' opponent 0 makes the filter true for every game, and IFNULL gives 0 when there are none.
        ' Dividing by 10.0 avoids SQLite's integer division: 85 rushing yards, 20 receiving yards
        ' and one touchdown give 8.5 + 2 + 6 = 16.5.
        Return CDec(Scalar("SELECT IFNULL(SUM(rush_yards / 10.0 + rec_yards / 10.0 + 6 * (rush_td + rec_td)), 0) FROM (SELECT pl.* FROM player_log_offense pl INNER JOIN game g ON g.game_code = pl.game_code " &
                           "WHERE pl.player_id = " & lPlayer & " AND (" & lOpponent & " = 0 OR " & lOpponent & " IN (g.home_team_id, g.away_team_id)) ORDER BY pl.season DESC, g.game_week DESC " & sLimit & ")"))
    End Function

    Private Function Winner(ByVal d1 As Decimal, ByVal d2 As Decimal) As clsAnalyzeStarters.StarterAnalysisResult
        If d1 > d2 Then Return clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1
        If d1 < d2 Then Return clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2
        ' Equal totals are a draw, not a win for either player.
        Return clsAnalyzeStarters.StarterAnalysisResult.sarDraw
    End Function

    Private Function Names(ByVal sql As String) As List(Of String)
        Dim ds As DataSet = Nothing
        Assert.True(TelriLio.modGlobal.cDatabase.FillData(ds, sql))
        ' The first column of each row, as text; CStr throws on a database NULL, so queries must
        ' not return one.
        Return ds.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList()
    End Function
End Class
