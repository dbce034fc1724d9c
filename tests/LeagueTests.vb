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
End Class
