Imports System.Reflection

''' <summary>
''' Jobs 2, 3, 4, 6, 7 and 8: log in, browse and create leagues, league, team and score setup, as
''' the login screen and the menu open them on the sample data.
''' </summary>
<Collection("Program")>
Public Class LeagueTests
    Private ReadOnly m_Shown As New List(Of String)

    Public Sub New()
        ClearAnswers()
    End Sub

    ' Job 2
    <Fact>
    Public Sub LogInByCodeOpensTheHomeScreenAndAnUnknownCodeIsRefused()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn("IDP")
        Assert.IsType(Of TelriLio.frmHome)(frm.frmCurrent)
        Assert.Equal(Scalar("SELECT leaLeagueID FROM league WHERE leaCode = 'IDP'"), CLng(TelriLio.modGlobal.mlLeagueID))
        frm.Close()

        TelriLio.modGlobal.mbLoggedIn = False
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
        WhenShown("frmFindLeague", Sub(f)
                                       Dim dg As DataGrid = CType(FindControl(f, "dgLeague"), DataGrid)
                                       nRows = CType(dg.DataSource, DataViewManager).DataSet.Tables(0).Rows.Count
                                       dg.CurrentRowIndex = 1
                                       ClickButton(f, "OK")
                                   End Sub)
        ClickButton(frm.frmCurrent, "BROWSE LEAGUE")
        Assert.Equal(CLng(Scalar("SELECT COUNT(*) FROM league")), nRows)
        Assert.IsType(Of TelriLio.frmHome)(frm.frmCurrent)
        Assert.True(TelriLio.modGlobal.mbLoggedIn)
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
        Dim lID As Object = Scalar("SELECT leaLeagueID FROM league WHERE leaCode = 'POOL'")
        Assert.Equal("OFFICE POOL", Scalar("SELECT leaName FROM league WHERE leaCode = 'POOL'"))
        Assert.Equal(lID, CLng(TelriLio.modGlobal.mlLeagueID))
        Assert.IsType(Of TelriLio.frmHome)(frm.frmCurrent)
        frm.Close()
    End Sub

    <Fact>
    Public Sub CreateLeagueRefusesAMissingFieldAndAnExistingLeague()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = OpenParent()
        Dim lLeagues As Object = Scalar("SELECT COUNT(*) FROM league")
        WhenShown("frmAddLeague", Sub(f)
                                      FindControl(f, "txtName").Text = "OFFICE POOL"
                                      ClickButton(f, "ADD")
                                  End Sub)
        AnswerMessage("OK", m_Shown)
        WhenShown("frmAddLeague", Sub(f)
                                      ' Jet compares text without case: the sample league's name, typed in capitals.
                                      FindControl(f, "txtName").Text = "SAMPLE TEAM DEFENSE LEAGUE"
                                      FindControl(f, "txtCode").Text = "POOL"
                                      ClickButton(f, "ADD")
                                  End Sub)
        AnswerMessage("OK", m_Shown)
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
        TelriLio.modGlobal.GetForm(frm, "frmLeagueSetup")
        Dim frmL As TelriLio.frmLeagueSetup = CType(frm.frmCurrent, TelriLio.frmLeagueSetup)
        Assert.Equal("Sample Team Defense League", frmL.txtLeagueName.Text)
        Assert.Equal("Pat Example", frmL.txtCommissioner.Text)
        Assert.Equal("01:30", frmL.dtpTime.Text)
        Assert.Equal(New Date(2026, 9, 5), frmL.mvDraft.SelectionStart)
        Assert.True(frmL.optTeamDef.Checked)

        frmL.txtCommissioner.Text = "LEE"
        frmL.txtRounds.Text = "14"
        frmL.optSeq.Checked = True
        frmL.mvDraft.SetDate(New Date(2026, 9, 12))
        ClickButton(frmL, "UPDATE")
        Assert.Equal("LEE", Scalar("SELECT leaCommissioner FROM league WHERE leaCode = 'DEMO'"))
        Assert.Equal(14L, Scalar("SELECT leaRounds FROM league WHERE leaCode = 'DEMO'"))
        Assert.Equal("N", Scalar("SELECT leaSnake FROM league WHERE leaCode = 'DEMO'"))
        Assert.Equal(New Date(2026, 9, 12), Scalar("SELECT leaDraftDay FROM league WHERE leaCode = 'DEMO'"))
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
        Assert.True(frmL.txtTotalLB.Enabled)
        frmL.txtTotalLB.Text = "3"
        frmL.txtStartLB.Text = "1"
        frmL.optOffTotal.Checked = True
        Assert.False(frmL.txtTotalQB.Enabled)
        frmL.txtOffTotal.Text = "15"
        ClickButton(frmL, "UPDATE")
        Dim ds As DataSet = Nothing
        Assert.True(TelriLio.modGlobal.cDatabase.FillData(ds, "SELECT leaTotalDefFlag, leaTeamDefFlag, leaTotalDEF, leaStartDEF, leaTotalLB, leaStartLB, leaDefTotal, " &
                                                             "leaTotalOffFlag, leaOffTotal, leaTotalQB FROM league WHERE leaCode = 'DEMO'"))
        Assert.Equal(New Object() {"S", "N", 0L, 0L, 3L, 1L, 3L, "T", 15L, 0L}, ds.Tables(0).Rows(0).ItemArray)
        Assert.True(frmL.optPlayerDef.Checked)
        Assert.True(frmL.optOffTotal.Checked)
        frm.Close()
    End Sub

    <Fact>
    Public Sub DraftOrderIsDrawnMovedAndStoredOnOK()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn("DEMO")
        TelriLio.modGlobal.GetForm(frm, "frmLeagueSetup")
        Dim drawn As New List(Of Long)
        WhenShown("frmOrder", Sub(f)
                                  ClickButton(f, "RANDOMIZE")
                                  drawn.AddRange(XOrder("N"))
                                  Dim dg As DataGrid = CType(FindControl(f, "dgOrder"), DataGrid)
                                  dg.CurrentRowIndex = 0
                                  XClickArrow(FindControl(f, "udDown"))
                                  Assert.Equal(1, dg.CurrentRowIndex)
                                  XClickArrow(FindControl(f, "udDown"))
                                  ClickButton(f, "OK")
                              End Sub)
        ClickButton(frm.frmCurrent, "SET DRAFT ORDER")
        Assert.Equal({drawn(1), drawn(2), drawn(0), drawn(3)}, XOrder("Y"))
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
        Assert.Equal(5, XGridRows(frmT.dgTeam))

        frmT.txtOwner.Text = "SAM B"
        ClickButton(frmT, "UPDATE")
        Assert.Equal("SAM B", Scalar("SELECT teaOwner FROM leagueteam WHERE teaName = 'MONDAY MARAUDERS'"))

        ' A double-click on a row makes that team the one to update or delete.
        frmT.dgTeam.CurrentRowIndex = 1
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmT.dgTeam, New Object() {EventArgs.Empty})
        Assert.Equal("Sunday Surge", frmT.txtTeamName.Text)
        AnswerMessage("YES", m_Shown)
        ClickButton(frmT, "DELETE")
        Assert.Equal("Are you sure you want to delete team Sunday Surge", m_Shown.Single())
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM leagueteam WHERE teaName = 'Sunday Surge'"))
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
        AnswerMessage("OK", m_Shown)
        ClickButton(frmT, "ADD")
        ' Jet finds the sample team typed in capitals.
        frmT.txtTeamName.Text = "GRIDIRON GHOSTS"
        AnswerMessage("OK", m_Shown)
        ClickButton(frmT, "ADD")
        AnswerMessage("OK", m_Shown)
        ClickButton(frmT, "UPDATE")
        AnswerMessage("OK", m_Shown)
        ClickButton(frmT, "DELETE")
        Assert.Equal({"Must enter a team name", "Cannot enter a team with the same name.",
                      "Must have an existing team to update." & vbNewLine & "Please select a league from the list below.",
                      "Please select a team to delete."}, m_Shown)
        Assert.Equal(4L, Scalar("SELECT COUNT(*) FROM leagueteam WHERE teaLeagueID = 1"))

        frmT.dgTeam.CurrentRowIndex = 0
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmT.dgTeam, New Object() {EventArgs.Empty})
        AnswerMessage("NO")
        ClickButton(frmT, "DELETE")
        Assert.Equal(4L, Scalar("SELECT COUNT(*) FROM leagueteam WHERE teaLeagueID = 1"))
        Assert.Equal("Gridiron Ghosts", frmT.txtTeamName.Text)
        frm.Close()
    End Sub

    Private Function XGridRows(ByVal dg As DataGrid) As Integer
        Return CType(dg.DataSource, DataViewManager).DataSet.Tables(0).Rows.Count
    End Function

    ''' <summary>The league's real draft order, by team id, of the rows with this committed flag.</summary>
    Private Function XOrder(ByVal sCommitted As String) As List(Of Long)
        Dim ds As DataSet = Nothing
        Assert.True(TelriLio.modGlobal.cDatabase.FillData(ds, "SELECT dftTeamID FROM draftorder WHERE dftLeagueID = 1 AND dftType = 'R' " &
                                                             "AND dftIsCommitted = '" & sCommitted & "' ORDER BY dftOrder"))
        Return ds.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CLng(r(0))).ToList()
    End Function

    Private Sub XClickArrow(ByVal arrow As Control)
        arrow.GetType().GetMethod("Label2_MouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(arrow, New Object() {Nothing, Nothing})
    End Sub
End Class
