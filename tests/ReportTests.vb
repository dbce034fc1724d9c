Imports Globals

''' <summary>
''' Jobs 5, 15, 16 and 17 on the shipped sample league IDP, drafted: the home reports, the depth
''' chart, the reports screen and the compare screen, as the menu opens them with GetForm.
''' </summary>
<Collection("Program")>
Public Class ReportTests
    Private ReadOnly m_Printed As New StringWriter

    ''' <summary>The open screen of the program, logged into IDP, after GetForm opened sForm.</summary>
    Private Function OpenScreen(ByVal sForm As String, Optional ByVal sLeague As String = "IDP") As TelriLio.frmParent
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn(sLeague)
        If sForm <> "frmHome" Then TelriLio.modGlobal.GetForm(frm, sForm)
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>SAVE through the file dialog and PRINT through the browser stand-in; the saved text.</summary>
    Private Function SaveAndPrint(ByVal frm As Form, ByVal sd As SaveFileDialog) As String
        Dim sSaved As String = Path.Combine(Path.GetTempPath(), "telrilio-report7.html")
        If File.Exists(sSaved) Then File.Delete(sSaved)
        Assert.True(CType(FindControl(frm, "btnSave"), SolmeRex.PPZButton).Enabled)
        AnswerFileDialog(sd, sSaved)
        ClickButton(frm, "btnSave")
        Dim listener As New TextWriterTraceListener(m_Printed)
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
        Dim sNews1 As String = CStr(Scalar("SELECT news FROM player_news ORDER BY news_date DESC"))
        Dim sNews2 As String = CStr(Scalar("SELECT news FROM player_news ORDER BY news_date DESC LIMIT 1 OFFSET 1"))
        Assert.InRange(home.wb.Text.IndexOf(sNews1), 0, home.wb.Text.IndexOf(sNews2))
        ClickButton(home, "btnInjuries")
        Assert.Contains(CStr(Scalar("SELECT injury_info FROM player_injury ORDER BY injury_date DESC")), home.wb.Text)
        ClickButton(home, "btnTransactions")
        Dim sDesc As String = CStr(Scalar("SELECT trans_desc FROM player_trans ORDER BY trans_date DESC"))
        Assert.Contains(sDesc, home.wb.Text)
        Assert.Contains(sDesc, SaveAndPrint(home, home.sd))
        frm.Close()
    End Sub
    <Fact>
    Public Sub DepthChartShowsTheChosenTeamsPlayersByPosition()
        Dim frm As TelriLio.frmParent = OpenScreen("frmDepthChart")
        Dim dc As Form = frm.frmCurrent
        ' Red Mesa plays a nose tackle and outside linebackers: the grids take those labels.
        Dim cmb As ComboBox = CType(FindControl(dc, "cmbTeams"), ComboBox)
        cmb.SelectedIndex = cmb.FindStringExact("Red Mesa Coyotes")
        For Each pair As String() In {({"dgQB", "QB", "QUARTERBACK"}), ({"dgDL2", "NT", "NOSE TACKLE"}), ({"dgLB1", "LOLB", "LEFT OUTSIDE LINEBACKER"})}
            Dim dg As DataGrid = CType(FindControl(dc, pair(0)), DataGrid)
            Assert.Equal(Scalar("SELECT last_name FROM player p INNER JOIN depth_chart_player d ON d.player_id = p.player_id WHERE d.team_id = 3 AND d.depth = 1 AND d.player_position = '" & pair(1) & "'"), dg(0, 1))
            If pair(0) <> "dgQB" Then Assert.Equal(pair(2), dg.CaptionText.Trim())
        Next
        Assert.Equal(CStr(Scalar("SELECT game_week FROM bye_week WHERE team_id = 3 AND season = 2026")), FindControl(dc, "lblByeWeek").Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ReportsShowEachReportBuiltFromTheData()
        Dim frm As TelriLio.frmParent = OpenScreen("frmReports")
        Dim rep As TelriLio.frmReports = CType(frm.frmCurrent, TelriLio.frmReports)
        ' Depth chart: every team, each with its first position (FS) too.
        ClickButton(rep, "btnDepthChart")
        For Each sName As String In Names("SELECT p.first_name || ' ' || p.last_name FROM player p INNER JOIN depth_chart_player d ON d.player_id = p.player_id WHERE d.player_position = 'FS'")
            Assert.Contains(sName, rep.wb.Text)
        Next
        ' Draft: each team's picks in round order.
        ClickButton(rep, "btnDraft")
        Dim sFirst As String = CStr(Scalar("SELECT p.last_name FROM draft d INNER JOIN player p ON p.player_id = d.dftPlayerID WHERE d.dftTeamID = 7 AND d.dftRound = 1"))
        Dim sLast As String = CStr(Scalar("SELECT p.last_name FROM draft d INNER JOIN player p ON p.player_id = d.dftPlayerID WHERE d.dftTeamID = 7 AND d.dftRound = 12"))
        Assert.InRange(rep.wb.Text.IndexOf(sFirst), rep.wb.Text.IndexOf("Pick Six"), rep.wb.Text.IndexOf(sLast))
        ' Players, quarterbacks by rank, as chosen in the report options dialog.
        WhenShown("frmReportOpts", Sub(f)
                                       CType(FindControl(f, "chkQB"), CheckBox).Checked = True
                                       CType(FindControl(f, "cmbSort"), ComboBox).SelectedIndex = 1
                                       ClickButton(f, "btnOK")
                                   End Sub)
        ClickButton(rep, "btnPlayers")
        Dim qbs As List(Of String) = Names("SELECT p.last_name FROM totals t INNER JOIN player p ON p.player_id = t.totPlayerID INNER JOIN roster_player r ON r.player_id = p.player_id WHERE t.totLeagueID = 2 AND r.player_position = 'QB' ORDER BY t.totOverall DESC")
        Assert.Equal(qbs, qbs.OrderBy(Function(n) rep.wb.Text.IndexOf(n)).ToList())
        Assert.DoesNotContain("Wickersham", rep.wb.Text)
        ' Cheat sheet: down to the last kicker.
        ClickButton(rep, "btnCheatSheet")
        For Each sName As String In Names("SELECT p.first_name || ' ' || p.last_name FROM roster_player r INNER JOIN player p ON p.player_id = r.player_id WHERE r.player_position = 'K'")
            Assert.Contains(sName, rep.wb.Text)
        Next
        ' Schedule: Iron Ridge's week 2 is its bye.
        ClickButton(rep, "btnSchedule")
        Dim sSchedule As String = rep.wb.Text.Substring(rep.wb.Text.IndexOf("Iron Ridge Miners"))
        Assert.Matches("^\s*2\s+BYE\s+WEEK", sSchedule.Substring(sSchedule.IndexOf("@Pine Valley Lumberjacks") + 24))
        Assert.Contains("BYE", SaveAndPrint(rep, rep.sd))
        frm.Close()
    End Sub

    <Fact>
    Public Sub PlayersReportListsTeamDefensesInTheChosenOrder()
        Dim frm As TelriLio.frmParent = OpenScreen("frmHome", "DEMO")
        ' League DEMO ranks team defenses; Summit Bay (6) ranks first.
        Assert.Equal(6, TelriLio.modGlobal.cDatabase.Insert("INSERT INTO totals (totLeagueID, totPlayerID, totTeamID, totOverall, totType, totRankOrder) SELECT 1, team_id, team_id, team_id * 10, 'T', 7 - team_id FROM team"))
        TelriLio.modGlobal.GetForm(frm, "frmReports")
        Dim rep As TelriLio.frmReports = CType(frm.frmCurrent, TelriLio.frmReports)
        WhenShown("frmReportOpts", Sub(f)
                                       CType(FindControl(f, "chkDEF"), CheckBox).Checked = True
                                       CType(FindControl(f, "cmbSort"), ComboBox).SelectedIndex = 1
                                       ClickButton(f, "btnOK")
                                   End Sub)
        ClickButton(rep, "btnPlayers")
        Assert.InRange(rep.wb.Text.IndexOf("Summit Bay"), 0, rep.wb.Text.IndexOf("Iron Ridge"))
        Assert.InRange(rep.wb.Text.IndexOf("Iron Ridge"), 0, rep.wb.Text.IndexOf("Harbor City"))
        frm.Close()
    End Sub

    Private Function Names(ByVal sql As String) As List(Of String)
        Dim ds As DataSet = Nothing
        Assert.True(TelriLio.modGlobal.cDatabase.FillData(ds, sql))
        Return ds.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList()
    End Function
End Class
