Imports System.Reflection

''' <summary>
''' Jobs 2, 3, 4, 6, 7 and 8: log in, browse and create leagues, league, team and score setup, as
''' the login screen and the menu open them on the sample data.
''' </summary>
<Collection("Program")>
Public Class LeagueTests
    ''' <summary>
    ''' Collects the text of every message box answered through AnswerMessage(…, m_Shown), in the
    ''' order shown, so a test can check both the exact wording and how many boxes appeared.
    ''' </summary>
    Private ReadOnly m_Shown As New List(Of String)

    Public Sub New()
        ' Runs once per test, because xUnit constructs a new instance of the class for every test
        ' method.
        ClearAnswers()
    End Sub

    ' Job 2
    <Fact>
    Public Sub LogInByCodeOpensTheHomeScreenAndAnUnknownCodeIsRefused()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn("IDP")
        Assert.IsType(Of TelriLio.frmHome)(frm.frmCurrent)
        ' CLng makes the global comparable with the Long the query returns; Assert.Equal on boxed
        ' values fails when the types differ, so Integer 1 against Long 1 would not match.
        Assert.Equal(Scalar("SELECT leaLeagueID FROM league WHERE leaCode = 'IDP'"), CLng(TelriLio.modGlobal.mlLeagueID))
        frm.Close()

        ' The first login left the flag set, so it is cleared here; otherwise the check that a
        ' refused code leaves it False would prove nothing.
        TelriLio.modGlobal.mbLoggedIn = False
        ' Queued before LogIn because the refusal message comes up while that call runs, and the
        ' list then holds exactly that one text.
        AnswerMessage("OK", m_Shown)
        frm = LogIn("NOSUCH")
        Assert.Equal("Invalid League.  Either select a valid league or create a new league.", m_Shown.Single())
        Assert.IsType(Of TelriLio.frmLogin)(frm.frmCurrent)
        Assert.False(TelriLio.modGlobal.mbLoggedIn)
        frm.Close()
    End Sub

    ' Job 3
    <Fact>
    Public Sub BrowseLeagueListsTheLeaguesAndOpensThePickedOne()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = OpenParent()
        Dim nRows As Integer
        ' The handler is registered before the click, and nRows is read after it, because
        ' frmFindLeague only appears while BROWSE LEAGUE is being handled.
        WhenShown("frmFindLeague", Sub(f)
                                       Dim dg As DataGrid = CType(FindControl(f, "dgLeague"), DataGrid)
                                       ' The grid's rows are counted while the dialog is open and
                                       ' compared with the table count after it closes, so every
                                       ' league must be listed.
                                       nRows = CType(dg.DataSource, DataViewManager).DataSet.Tables(0).Rows.Count
                                       ' Row index 1 is the second listed league, which the OFFSET
                                       ' 1 query below takes to be the second-lowest ID.
                                       dg.CurrentRowIndex = 1
                                       ClickButton(f, "OK")
                                   End Sub)
        ClickButton(frm.frmCurrent, "BROWSE LEAGUE")
        Assert.Equal(CLng(Scalar("SELECT COUNT(*) FROM league")), nRows)
        Assert.IsType(Of TelriLio.frmHome)(frm.frmCurrent)
        Assert.True(TelriLio.modGlobal.mbLoggedIn)
        ' LIMIT 1 OFFSET 1 yields the second-lowest leaLeagueID, so this holds only while the grid
        ' lists leagues in ascending ID order.
        Assert.Equal(Scalar("SELECT leaLeagueID FROM league ORDER BY leaLeagueID LIMIT 1 OFFSET 1"), CLng(TelriLio.modGlobal.mlLeagueID))
        frm.Close()
    End Sub

    ' Job 4
    <Fact>
    Public Sub CreateLeagueStoresTheLeagueAndOpensItsHomeScreen()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = OpenParent()
        WhenShown("frmAddLeague", Sub(f)
                                      FindControl(f, "txtName").Text = "OFFICE POOL"
                                      FindControl(f, "txtCode").Text = "POOL"
                                      ClickButton(f, "ADD")
                                  End Sub)
        ClickButton(frm.frmCurrent, "CREATE LEAGUE")
        ' Kept as the Object the query returns, so it compares with the CLng value below as Long
        ' against Long.
        Dim lID As Object = Scalar("SELECT leaLeagueID FROM league WHERE leaCode = 'POOL'")
        Assert.Equal("OFFICE POOL", Scalar("SELECT leaName FROM league WHERE leaCode = 'POOL'"))
        Assert.Equal(lID, CLng(TelriLio.modGlobal.mlLeagueID))
        Assert.IsType(Of TelriLio.frmHome)(frm.frmCurrent)
        frm.Close()
    End Sub

    <Fact>
    Public Sub CreateLeagueRefusesAMissingFieldAndAnExistingLeague()
        ' One CREATE LEAGUE click brings up frmAddLeague three times: once with no code, once with
        ' a name that already exists, then a cancel. Each WhenShown below handles the next of
        ' these.
        FreshDatabase()
        Dim frm As TelriLio.frmParent = OpenParent()
        ' Counted first so the check at the end shows that neither refused attempt inserted a row.
        Dim lLeagues As Object = Scalar("SELECT COUNT(*) FROM league")
        WhenShown("frmAddLeague", Sub(f)
                                      ' Only the name is filled and txtCode stays empty, which
                                      ' produces the first message.
                                      FindControl(f, "txtName").Text = "OFFICE POOL"
                                      ClickButton(f, "ADD")
                                  End Sub)
        ' Answers the missing-field message; the second AnswerMessage answers the duplicate
        ' message, and both land in m_Shown in that order.
        AnswerMessage("OK", m_Shown)
        WhenShown("frmAddLeague", Sub(f)
                                      ' Jet compares text without case: the sample league's name, typed in capitals.
                                      FindControl(f, "txtName").Text = "SAMPLE TEAM DEFENSE LEAGUE"
                                      ' POOL is not an existing code here, so the refusal rests on
                                      ' the name alone.
                                      FindControl(f, "txtCode").Text = "POOL"
                                      ClickButton(f, "ADD")
                                  End Sub)
        AnswerMessage("OK", m_Shown)
        ' Cancelling ends the loop and leaves the login screen as the current form, as checked
        ' below.
        WhenShown("frmAddLeague", Sub(f) ClickButton(f, "CANCEL"))
        ClickButton(frm.frmCurrent, "CREATE LEAGUE")
        Assert.Equal({"Must enter a name a code to add a league.",
                      "This league already exists.  Either login to this league or enter a new league."}, m_Shown)
        Assert.Equal(lLeagues, Scalar("SELECT COUNT(*) FROM league"))
        Assert.IsType(Of TelriLio.frmLogin)(frm.frmCurrent)
        frm.Close()
    End Sub

    ' Job 6
    <Fact>
    Public Sub LeagueSetupShowsTheSettingsAndUpdateStoresThem()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn("DEMO")
        ' GetForm replaces frmCurrent with the named screen, which is then cast to reach its
        ' controls directly.
        TelriLio.modGlobal.GetForm(frm, "frmLeagueSetup")
        Dim frmL As TelriLio.frmLeagueSetup = CType(frm.frmCurrent, TelriLio.frmLeagueSetup)
        Assert.Equal("Sample Team Defense League", frmL.txtLeagueName.Text)
        Assert.Equal("Pat Example", frmL.txtCommissioner.Text)
        ' The picker shows "01:30" for a stored limit of one minute thirty seconds; the check
        ' after UPDATE reads back 1899-12-30 00:01:30.
        Assert.Equal("01:30", frmL.dtpTime.Text)
        Assert.Equal(New Date(2026, 9, 5), frmL.mvDraft.SelectionStart)
        Assert.True(frmL.optTeamDef.Checked)
        ' An UPDATE that changes nothing keeps the draft day, more than six days before today.
        ClickButton(frmL, "UPDATE")
        ' Compared as a Date because the column comes back as a date value rather than text.
        Assert.Equal(New Date(2026, 9, 5), Scalar("SELECT leaDraftDay FROM league WHERE leaCode = 'DEMO'"))

        frmL.txtCommissioner.Text = "LEE"
        frmL.txtRounds.Text = "14"
        ' Choosing sequential order in place of snake order is stored as leaSnake = 'N'.
        frmL.optSeq.Checked = True
        ' SetDate moves the calendar's SelectionStart, which UPDATE writes as leaDraftDay.
        frmL.mvDraft.SetDate(New Date(2026, 9, 12))
        ClickButton(frmL, "UPDATE")
        Assert.Equal("LEE", Scalar("SELECT leaCommissioner FROM league WHERE leaCode = 'DEMO'"))
        Assert.Equal(14L, Scalar("SELECT leaRounds FROM league WHERE leaCode = 'DEMO'"))
        Assert.Equal("N", Scalar("SELECT leaSnake FROM league WHERE leaCode = 'DEMO'"))
        Assert.Equal(New Date(2026, 9, 12), Scalar("SELECT leaDraftDay FROM league WHERE leaCode = 'DEMO'"))
        ' A time with no date is held on 1899-12-30, the zero day of OLE Automation dates, so the
        ' time part carries the limit.
        Assert.Equal("1899-12-30 00:01:30", CDate(Scalar("SELECT leaDraftTimeLmt FROM league WHERE leaCode = 'DEMO'")).ToString("yyyy-MM-dd HH:mm:ss"))
        frm.Close()
    End Sub
    <Fact>
    Public Sub LeagueSetupOptionsDecideWhichTotalsUpdateWrites()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn("DEMO")
        TelriLio.modGlobal.GetForm(frm, "frmLeagueSetup")
        Dim frmL As TelriLio.frmLeagueSetup = CType(frm.frmCurrent, TelriLio.frmLeagueSetup)
        ' From team defense and per-position offense to defensive players and one offense total.
        frmL.optPlayerDef.Checked = True
        ' Switching to defensive players enables the per-position defensive boxes such as
        ' linebackers.
        Assert.True(frmL.txtTotalLB.Enabled)
        frmL.txtTotalLB.Text = "3"
        frmL.txtStartLB.Text = "1"
        frmL.optOffTotal.Checked = True
        ' Choosing one offense total disables the per-position offense boxes.
        Assert.False(frmL.txtTotalQB.Enabled)
        frmL.txtOffTotal.Text = "15"
        ClickButton(frmL, "UPDATE")
        Dim ds As DataSet = Nothing
        Assert.True(TelriLio.modGlobal.cDatabase.FillData(ds, "SELECT leaTotalDefFlag, leaTeamDefFlag, leaTotalDEF, leaStartDEF, leaTotalLB, leaStartLB, leaDefTotal, " &
                                                             "leaTotalOffFlag, leaOffTotal, leaTotalQB FROM league WHERE leaCode = 'DEMO'"))
        ' Worked row: player defense "S", team defense "N", DEF total and start zeroed, LB 3 and
        ' 1, defense total 3 (matching the linebackers, the only defensive total typed), offense
        ' flag "T" with 15, and the QB total cleared to 0.
        Assert.Equal(New Object() {"S", "N", 0L, 0L, 3L, 1L, 3L, "T", 15L, 0L}, ds.Tables(0).Rows(0).ItemArray)
        ' The option buttons still hold their state after UPDATE reloads the screen.
        Assert.True(frmL.optPlayerDef.Checked)
        Assert.True(frmL.optOffTotal.Checked)
        frm.Close()
    End Sub

    <Fact>
    Public Sub DraftOrderIsDrawnMovedDownAndUpAndStoredOnOK()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn("DEMO")
        TelriLio.modGlobal.GetForm(frm, "frmLeagueSetup")
        Dim drawn As New List(Of Long)
        WhenShown("frmOrder", Sub(f)
                                  ' RANDOMIZE writes the drawn order as uncommitted rows ('N'),
                                  ' which XOrder reads back as the starting list.
                                  ClickButton(f, "RANDOMIZE")
                                  drawn.AddRange(XOrder("N"))
                                  Dim dg As DataGrid = CType(FindControl(f, "dgOrder"), DataGrid)
                                  ' Trace with drawn order [a,b,c,d]: down gives [b,a,c,d] at row
                                  ' 1, down again gives [b,c,a,d] at row 2, and up restores
                                  ' [b,a,c,d] at row 1.
                                  dg.CurrentRowIndex = 0
                                  XClickArrow(FindControl(f, "udDown"))
                                  Assert.Equal(1, dg.CurrentRowIndex)
                                  XClickArrow(FindControl(f, "udDown"))
                                  XClickArrow(FindControl(f, "udUp"))
                                  ' OK commits the order, so it is read back below with the 'Y'
                                  ' flag.
                                  ClickButton(f, "OK")
                              End Sub)
        ClickButton(frm.frmCurrent, "SET DRAFT ORDER")
        Assert.Equal({drawn(1), drawn(0), drawn(2), drawn(3)}, XOrder("Y"))
        ' Exactly four rows remain for league 1, so the uncommitted draw is not kept beside the
        ' committed order.
        Assert.Equal(4L, Scalar("SELECT COUNT(*) FROM draftorder WHERE dftLeagueID = 1"))
        frm.Close()
    End Sub

    ' Job 7
    <Fact>
    Public Sub TeamSetupAddsUpdatesDeletesAndResetsTeams()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn("DEMO")
        TelriLio.modGlobal.GetForm(frm, "frmTeamSetup")
        Dim frmT As TelriLio.frmTeamSetup = CType(frm.frmCurrent, TelriLio.frmTeamSetup)
        frmT.txtTeamName.Text = "MONDAY MARAUDERS"
        frmT.txtOwner.Text = "SAM"
        frmT.txtFeePaid.Text = "10"
        ClickButton(frmT, "ADD")
        Assert.Equal("SAM", Scalar("SELECT teaOwner FROM leagueteam WHERE teaLeagueID = 1 AND teaName = 'MONDAY MARAUDERS'"))
        ' Five rows: the league's four sample teams plus the one just added.
        Assert.Equal(5, XGridRows(frmT.dgTeam))

        frmT.txtOwner.Text = "SAM B"
        ' The added team stays selected, so UPDATE changes it without a pick from the grid.
        ClickButton(frmT, "UPDATE")
        Assert.Equal("SAM B", Scalar("SELECT teaOwner FROM leagueteam WHERE teaName = 'MONDAY MARAUDERS'"))

        ' A double-click on a row makes that team the one to update or delete.
        frmT.dgTeam.CurrentRowIndex = 1
        ' OnDoubleClick is protected, so reflection raises the grid's DoubleClick without real
        ' mouse input.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmT.dgTeam, New Object() {EventArgs.Empty})
        Assert.Equal("Sunday Surge", frmT.txtTeamName.Text)
        ' Loaded, still owed is the league's fee less the amount paid; an UPDATE keeps it and the phone.
        Assert.Equal({"(555) 555 - 0102", "25"}, {frmT.txtPhone.Text, frmT.txtStill.Text})
        ClickButton(frmT, "UPDATE")
        ' The stored phone keeps only the digits of the formatted text, and still-owed is a real
        ' number, so the concatenation prints "25.0".
        Assert.Equal("5555550102 25.0", Scalar("SELECT teaPhone || ' ' || teaStillOwe FROM leagueteam WHERE teaName = 'Sunday Surge'"))
        ' YES is queued before DELETE because the confirmation appears during the click.
        AnswerMessage("YES", m_Shown)
        ClickButton(frmT, "DELETE")
        Assert.Equal("Are you sure you want to delete team Sunday Surge", m_Shown.Single())
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM leagueteam WHERE teaName = 'Sunday Surge'"))
        ' A delete clears the entry fields and reloads the grid, back to the four sample teams.
        Assert.Equal("", frmT.txtTeamName.Text)
        Assert.Equal(4, XGridRows(frmT.dgTeam))

        frmT.txtTeamName.Text = "X"
        ClickButton(frmT, "RESET")
        Assert.Equal("", frmT.txtTeamName.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub TeamSetupRefusesEmptyAndDuplicateNamesAndKeepsATeamOnNo()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn("DEMO")
        TelriLio.modGlobal.GetForm(frm, "frmTeamSetup")
        Dim frmT As TelriLio.frmTeamSetup = CType(frm.frmCurrent, TelriLio.frmTeamSetup)
        ' Each of the four clicks below shows one message, so an answer is queued before each;
        ' m_Shown collects all four in order.
        AnswerMessage("OK", m_Shown)
        ClickButton(frmT, "ADD")
        ' Jet finds the sample team typed in capitals.
        frmT.txtTeamName.Text = "GRIDIRON GHOSTS"
        AnswerMessage("OK", m_Shown)
        ClickButton(frmT, "ADD")
        AnswerMessage("OK", m_Shown)
        ' Nothing has been picked from the grid, so UPDATE has no existing team to change.
        ClickButton(frmT, "UPDATE")
        AnswerMessage("OK", m_Shown)
        ClickButton(frmT, "DELETE")
        Assert.Equal({"Must enter a team name", "Cannot enter a team with the same name.",
                      "Must have an existing team to update." & vbNewLine & "Please select a league from the list below.",
                      "Please select a team to delete."}, m_Shown)
        Assert.Equal(4L, Scalar("SELECT COUNT(*) FROM leagueteam WHERE teaLeagueID = 1"))

        frmT.dgTeam.CurrentRowIndex = 0
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmT.dgTeam, New Object() {EventArgs.Empty})
        ' NO on the delete confirmation must leave both the row and the loaded fields as they
        ' were.
        AnswerMessage("NO")
        ClickButton(frmT, "DELETE")
        Assert.Equal(4L, Scalar("SELECT COUNT(*) FROM leagueteam WHERE teaLeagueID = 1"))
        Assert.Equal("Gridiron Ghosts", frmT.txtTeamName.Text)
        frm.Close()
    End Sub

    ' Job 8
    <Fact>
    Public Sub ScoreSetupShowsTheTreeAndStoresFlatRules()
        Dim frmS As TelriLio.frmScoreSetup = XScoreSetup()
        ' Passing TD is scored, rushing TD is not, so the tight end's touchdowns are partial.
        Dim nde As TreeNode = XNode(frmS.treeSystem, "TIGHT END", "TOUCHDOWNS", "RUSHING TD")
        ' Image 0 marks a rule with no points and 2 a node whose children are only partly scored;
        ' after APPLY a scored node shows 1.
        Assert.Equal({0, 2, 2}, {nde.ImageIndex, nde.Parent.ImageIndex, nde.Parent.Parent.ImageIndex})
        frmS.treeSystem.SelectedNode = XNode(frmS.treeSystem, "QUARTERBACK", "TOUCHDOWNS", "PASSING TD")
        ' Selecting the quarterback's passing TD loads the sample rule's 4 points into the box.
        Assert.Equal("4", frmS.txtPoints.Text)

        frmS.treeSystem.SelectedNode = nde
        ' A flat-rate rule shows the points frame rather than the tiers grid.
        Assert.True(frmS.fraPoints.Visible)
        frmS.txtPoints.Text = "6"
        ClickButton(frmS, "APPLY")
        frmS.txtPoints.Text = "5"
        ClickButton(frmS, "APPLY")
        ' 6 then 5 sums to 5, not 11, so a second APPLY replaces the rule rather than adding
        ' another.
        Assert.Equal(5L, Scalar("SELECT SUM(scfPoints) FROM ScoreFlat WHERE scfLeagueID = 1 AND scfCode = 'TERUTD'"))
        ' With both touchdown rules now scored, the parent turns from partial (2) to scored (1).
        Assert.Equal({1, 1}, {nde.ImageIndex, nde.Parent.ImageIndex})

        AnswerMessage("YES", m_Shown)
        ClickButton(frmS, "DELETE")
        Assert.Equal("Are you sure that you want to delete selected items?", m_Shown.Single())
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM ScoreFlat WHERE scfLeagueID = 1 AND scfCode = 'TERUTD'"))
        ' Deleting the only scored touchdown rule returns the leaf to 0 and the parent to partial.
        Assert.Equal({0, 2}, {nde.ImageIndex, nde.Parent.ImageIndex})
        ' frmS is only the child screen; its ParentForm is the frmParent that LogIn opened.
        frmS.ParentForm.Close()
    End Sub

    <Fact>
    Public Sub ScoreSetupStoresTiersAndDeletesThemByButtonMenuAndAll()
        Dim frmS As TelriLio.frmScoreSetup = XScoreSetup()
        Dim nde As TreeNode = XNode(frmS.treeSystem, "TIGHT END", "YARDS", "RUSHING YARDS")
        frmS.treeSystem.SelectedNode = nde
        Assert.True(frmS.fraTiers.Visible)
        Dim tbl As DataTable = CType(frmS.dg.DataSource, DataViewManager).DataSet.Tables(0)
        ' Each row is start, end and points, so 100 to 149 yards scores 2.
        tbl.Rows.Add(50, 99, 1)
        tbl.Rows.Add(100, 149, 2)
        tbl.Rows.Add(150, 999, 3)
        ClickButton(frmS, "ADD")
        ' ADD writes every grid row, which gives three tiers for the code.
        Assert.Equal(3L, XTiers("TERUY"))
        Assert.Equal(1, nde.ImageIndex)

        ' UPDATE replaces the row's tier once: one delete and one insert.
        frmS.dg(2, 2) = 4
        ' Changes() is read before and after the click so the difference counts the rows the click
        ' touched.
        Dim lChanges As Long = Changes()
        ' Column 4 of a row holds that row's UPDATE button.
        XClickCell(frmS.dg, 2, 4, MouseButtons.Left)
        Assert.Equal(4L, Scalar("SELECT sctPoints FROM ScoreTier WHERE sctLeagueID = 1 AND sctCode = 'TERUY' AND sctStart = 150"))
        Assert.Equal(lChanges + 2, Changes())

        ' The DELETE button of the first row, then the context menu's delete on the row clicked
        ' with the right button.
        XClickCell(frmS.dg, 0, 5, MouseButtons.Left)
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM ScoreTier WHERE sctCode = 'TERUY' AND sctStart = 50"))
        ' After the 50-yard tier is gone the grid shows 100 and 150, so row 1 is now the 150 tier,
        ' and it is the one the menu deletes.
        XClickCell(frmS.dg, 1, 0, MouseButtons.Right)
        frmS.mnuDelete.PerformClick()
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM ScoreTier WHERE sctCode = 'TERUY' AND sctStart = 150"))
        Assert.Equal(1L, XTiers("TERUY"))

        ' CANCEL on the delete-all confirmation must keep the remaining 100-yard tier.
        AnswerMessage("CANCEL")
        frmS.mnuDeleteAll.PerformClick()
        Assert.Equal(1L, XTiers("TERUY"))
        AnswerMessage("OK", m_Shown)
        frmS.mnuDeleteAll.PerformClick()
        Assert.Equal("Are you sure you want to delete all records for this scoring type", m_Shown.Single())
        Assert.Equal(0L, XTiers("TERUY"))
        ' With no tiers left the rule is unscored again, so the leaf shows 0.
        Assert.Equal(0, nde.ImageIndex)
        frmS.ParentForm.Close()
    End Sub

    <Fact>
    Public Sub ChangingTheScoringFormatDeletesTheOldRulesOnlyWhenConfirmed()
        Dim frmS As TelriLio.frmScoreSetup = XScoreSetup()
        ' Rushing yards of a running back are scored by tiers (and flat).
        frmS.treeSystem.SelectedNode = XNode(frmS.treeSystem, "RUNNING BACK", "YARDS", "RUSHING YARDS")
        Assert.True(frmS.fraTiers.Visible)
        ' The warning comes up on each FLAT RATE click; CANCEL keeps the sample's two tiers and
        ' the tiers frame.
        AnswerMessage("CANCEL", m_Shown)
        ClickButton(frmS, "FLAT RATE")
        Assert.Equal(2L, XTiers("RBRUY"))
        Assert.True(frmS.fraTiers.Visible)
        AnswerMessage("OK", m_Shown)
        ' OK deletes the tiers and switches to the flat frame, with its per-unit box shown.
        ClickButton(frmS, "FLAT RATE")
        Assert.Equal(0L, XTiers("RBRUY"))
        Assert.True(frmS.fraPoints.Visible)
        Assert.True(frmS.txtPer.Visible)
        Assert.Equal({"Changing scoring formats deletes all records for this scoring type",
                      "Changing scoring formats deletes all records for this scoring type"}, m_Shown)
        frmS.ParentForm.Close()
    End Sub

    Private Function XScoreSetup() As TelriLio.frmScoreSetup
        ' Every score test starts from fresh data logged into DEMO; elsewhere in this file DEMO's
        ' rows are queried as league 1.
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn("DEMO")
        TelriLio.modGlobal.GetForm(frm, "frmScoreSetup")
        Return CType(frm.frmCurrent, TelriLio.frmScoreSetup)
    End Function

    Private Function XNode(ByVal tree As TreeView, ByVal ParamArray sPath() As String) As TreeNode
        ' The walk starts at the single root. Single throws when a label matches no child or
        ' several, so a renamed or duplicated node fails at lookup, and an empty path returns the
        ' root.
        Dim nde As TreeNode = tree.Nodes(0)
        For Each sText As String In sPath
            nde = nde.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = sText)
        Next
        Return nde
    End Function

    Private Function XTiers(ByVal sCode As String) As Long
        ' Counts tiers of league 1 (DEMO) for one score code.
        Return CLng(Scalar("SELECT COUNT(*) FROM ScoreTier WHERE sctLeagueID = 1 AND sctCode = '" & sCode & "'"))
    End Function

    ''' <summary>Presses and releases the mouse button on the middle of a grid cell.</summary>
    Private Sub XClickCell(ByVal dg As DataGrid, ByVal iRow As Integer, ByVal iCol As Integer, ByVal button As MouseButtons)
        ' Centre of the cell, by integer division: a cell at X 100 with width 75 gives X 137.
        Dim r As System.Drawing.Rectangle = dg.GetCellBounds(iRow, iCol)
        Dim e As New MouseEventArgs(button, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        ' The protected OnMouseDown and OnMouseUp are raised with the same point and button, as a
        ' real click would be.
        GetType(DataGrid).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dg, New Object() {e})
        GetType(DataGrid).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dg, New Object() {e})
    End Sub

    Private Function XGridRows(ByVal dg As DataGrid) As Integer
        ' Counts the rows of the first table behind the grid, not the visible rows; the cast
        ' throws if the source is not a DataViewManager.
        Return CType(dg.DataSource, DataViewManager).DataSet.Tables(0).Rows.Count
    End Function

    ''' <summary>The league's real draft order, by team id, of the rows with this committed flag.</summary>
    Private Function XOrder(ByVal sCommitted As String) As List(Of Long)
        Dim ds As DataSet = Nothing
        ' Only rows of type 'R' are read, in dftOrder; the test fails at once if FillData returns
        ' False.
        Assert.True(TelriLio.modGlobal.cDatabase.FillData(ds, "SELECT dftTeamID FROM draftorder WHERE dftLeagueID = 1 AND dftType = 'R' " &
                                                             "AND dftIsCommitted = '" & sCommitted & "' ORDER BY dftOrder"))
        Return ds.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CLng(r(0))).ToList()
    End Function

    Private Sub XClickArrow(ByVal arrow As Control)
        ' Nothing is passed for both sender and event arguments, so this works only while that
        ' handler uses neither.
        arrow.GetType().GetMethod("Label2_MouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(arrow, New Object() {Nothing, Nothing})
    End Sub
End Class
