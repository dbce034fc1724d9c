Imports System.Reflection
Imports Globals
Imports Microsoft.Win32

''' <summary>
''' Jobs 18 to 24: about, handheld sync, stat updates, registration, help, log out and exit, and the
''' error form, each reached from the main window as a user reaches it.
''' </summary>
<Collection("Program")>
Public Class SessionTests
    ''' <summary>
    ''' Seeds league 1 with two totals rows and one extra pick, pushes it to the handheld, adds a
    ''' pick and draft progress there, pulls it back, and checks that the desktop rows carry those
    ''' changes.
    ''' </summary>
    <Fact>
    Public Sub HandheldSyncCopiesTheLeaguesRowsToTheHandheldAndBack()
        ' FreshDatabase replaces the database folder with the shipped defaults and reconnects
        ' cDatabase, so every count below starts from the sample data.
        FreshDatabase()
        Dim cS As New clsSQL
        ' This is the program's own connection, so the rows written here are the ones the sync
        ' reads.
        Dim db As clsDatabase = TelriLio.modGlobal.cDatabase
        ' DEMO (league 1) with its draft prepared and one pick besides the sample's keeper.
        Assert.True(cS.A_PlayerTotals(db, 1, 1001, 1, 120.5D, "P"))
        Assert.True(cS.A_PlayerTotals(db, 1, 1, 1, 80D, "T"))
        Assert.True(cS.A_DraftedPlayer(db, 1, 3, 1001, 1, "QB", "N", "D"))
        Dim frm As TelriLio.frmParent = LogIn("DEMO")
        Dim shown As New List(Of String)

        ' As the handheld's installer leaves it.
        Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\TelriLio")
        ' Without this value the PDA menu shows only the not-installed message, as the test
        ' further down checks, and never opens the setup form.
        key.SetValue("PDAsetup", "True")
        ' The Finally removes the value even when an assertion fails, so later tests in the
        ' collection don't find the handheld installed.
        Try
            ' Answers are queued before the menu click, in the order the dialogs open: handheld
            ' button, YES to confirm, OK to the HotSync reminder (text kept), then OK to close the
            ' setup form.
            WhenShown("frmPDASetup", Sub(f) ClickButton(f, "btnHandheld"))
            AnswerMessage("YES")
            AnswerMessage("OK", shown)
            WhenShown("frmPDASetup", Sub(f) ClickButton(f, "btnOK"))
            ' XClickMenu asserts that all four answers were used, so a missing dialog fails here.
            XClickMenu(frm, "mnuItem10")

            ' A second clsDatabase, connected to the handheld's store instead of the desktop file.
            Dim pda As New clsDatabase
            Assert.True(pda.ConnectToPDA())
            ' Two draft rows are the sample's keeper plus pick 1001; the two totals rows are the
            ' ones written before logging in.
            Assert.Equal(2L, CLng(XScalar(pda, "SELECT COUNT(*) FROM draft WHERE dftLeagueID = 1")))
            Assert.Equal(2L, CLng(XScalar(pda, "SELECT COUNT(*) FROM totals WHERE totLeagueID = 1")))
            Assert.Equal(4L, CLng(XScalar(pda, "SELECT COUNT(*) FROM leagueteam WHERE Category = 1")))
            Assert.Equal(75L, CLng(XScalar(pda, "SELECT COUNT(*) FROM player")))
            ' The draft goes on on the handheld: a pick there and the league's place in it.
            Assert.True(cS.A_DraftedPlayer(pda, 1, 1, 1002, 1, "RB", "N", "D"))
            ' Update returns the rows it changed, so 4 means every Category 1 leagueteam row got
            ' round 1 and position 2; the pull must carry these into league.
            Assert.Equal(4, pda.Update("UPDATE leagueteam SET leaRoundsComp = 1, leaDraftPositio = 2 WHERE Category = 1"))
            pda.Disconnect()

            ' The same four answers, with btnDesktop, so the second kept text is the transfer
            ' confirmation.
            WhenShown("frmPDASetup", Sub(f) ClickButton(f, "btnDesktop"))
            AnswerMessage("YES")
            AnswerMessage("OK", shown)
            WhenShown("frmPDASetup", Sub(f) ClickButton(f, "btnOK"))
            XClickMenu(frm, "mnuItem10")
        Finally
            ' The False argument means no exception is thrown if the value is already gone.
            key.DeleteValue("PDAsetup", False)
        End Try

        ' Only the two OK answers were given the list; the YES prompts are answered but not
        ' recorded.
        Assert.Equal(New String() {"Please HotSync your Palm to complete the synchronization procress.", "Data has been transferred successfully."}, shown.ToArray())
        ' Three rows: the two pushed to the handheld plus its pick of player 1002.
        Assert.Equal(3L, CLng(Scalar("SELECT COUNT(*) FROM draft WHERE dftLeagueID = 1")))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM draft WHERE dftLeagueID = 1 AND dftPlayerID = 1002")))
        Assert.Equal(1L, CLng(Scalar("SELECT leaRoundsComp FROM league WHERE leaLeagueID = 1")))
        Assert.Equal(2L, CLng(Scalar("SELECT leaDraftPosition FROM league WHERE leaLeagueID = 1")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub AboutShowsTheStatFilesVersionAndDate()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn("DEMO")
        Dim sText As String = Nothing
        ' The label is read while the form is still up; clicking OK then closes it so the menu
        ' click returns.
        WhenShown("frmAbout", Sub(f)
                                  sText = FindControl(f, "lblVersion").Text
                                  ClickButton(f, "btnOK")
                              End Sub)
        XClickMenu(frm, "mnuItem9")
        ' The expected text puts the stat version on its own line after the product version; CStr
        ' renders the date in the current culture.
        Assert.Equal("TelriLio Version " & TelriLio.PPZApplication.ProductVersion & vbCrLf & "Stat Version 350 as of " & CStr(#8/1/2026#), sText)
        frm.Close()
    End Sub

    <Fact>
    Public Sub WithoutTheHandheldsRegistryValueThePdaMenuSaysSo()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn("DEMO")
        Dim shown As New List(Of String)
        ' CreateSubKey opens the key or creates it, and DeleteValue with False tolerates a missing
        ' value, so this works whatever earlier tests left.
        Registry.LocalMachine.CreateSubKey("Software\TelriLio").DeleteValue("PDAsetup", False)
        AnswerMessage("OK", shown)
        XClickMenu(frm, "mnuItem10")
        ' Single also fails if more than one message box was answered.
        Assert.Equal("The PDA application is not installed." & vbCrLf & "Please download the application from www.pda-app.example", shown.Single())
        frm.Close()
    End Sub

    <Fact>
    Public Sub StatUpdatesAreRefusedInTheDemoVersion()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn("DEMO")
        Dim shown As New List(Of String)
        AnswerMessage("OK", shown)
        XClickMenu(frm, "mnuItem11")
        ' DEMO is the demo login, so the stat update menu stops at this one message.
        Assert.Equal("Stat updates are not allowed in the demo version.", shown.Single())
        frm.Close()
    End Sub

    <Fact>
    Public Sub HelpHandsTheHelpFileToTheViewer()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn("DEMO")
        Dim sHelp As String = Path.Combine(TelriLio.PPZApplication.StartupPath, "TELRILIOHELP.CHM")
        ' The file is deleted first, so its existence afterwards can only come from the viewer the
        ' menu starts.
        File.Delete(sHelp)
        ' Mono starts the viewer that MONO_HELP_VIEWER names with the file; touch only marks it.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", "touch")
        Try
            XClickMenu(frm, "mnuItem12")
            ' The viewer runs as a separate process; this polls up to 50 times at 100 ms, about
            ' five seconds.
            For i As Integer = 1 To 50
                If File.Exists(sHelp) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.True(File.Exists(sHelp))
        Finally
            ' The variable and the file are restored even on failure, so other tests see neither.
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
            File.Delete(sHelp)
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LogOutFromTheHomeScreenAsksAndShowsTheLoginScreen()
        FreshDatabase()
        Dim frm As TelriLio.frmParent = LogIn("DEMO")
        ' Kept to prove that declining leaves this same screen current.
        Dim home As Form = frm.frmCurrent
        Dim shown As New List(Of String)
        ' Declined: the session stays.
        AnswerMessage("NO", shown)
        XCloseButton(FindControl(home, "btnClose"))
        Assert.Same(home, frm.frmCurrent)
        Assert.True(TelriLio.modGlobal.mbLoggedIn)

        AnswerMessage("YES", shown)
        XCloseButton(FindControl(home, "btnClose"))
        Assert.IsType(Of TelriLio.frmLogin)(frm.frmCurrent)
        Assert.False(TelriLio.modGlobal.mbLoggedIn)
        ' Logging out resets the league to 0 as well as clearing the logged-in flag.
        Assert.Equal(0, TelriLio.modGlobal.mlLeagueID)
        Assert.Equal(New String() {"Are you sure you want to logout?", "Are you sure you want to logout?"}, shown.ToArray())
        frm.Close()
    End Sub

    <Fact>
    Public Sub ExitAsksThenClosesTheDatabaseAndTheMainWindow()
        FreshDatabase()
        ' No login here: exit is reached from the login screen.
        Dim frm As TelriLio.frmParent = OpenParent()
        Dim shown As New List(Of String)
        AnswerMessage("NO", shown)
        XCloseButton(frm.btnEnd)
        Assert.True(frm.Visible)
        Assert.True(TelriLio.modGlobal.cDatabase.IsDBOpen)

        AnswerMessage("YES", shown)
        XCloseButton(frm.btnEnd)
        Assert.False(frm.Visible)
        Assert.False(TelriLio.modGlobal.cDatabase.IsDBOpen)
        ' shown(1) is the accepted prompt; the declined one comes first.
        Assert.Equal("Are you sure you want to exit?", shown(1))
    End Sub

    ''' <summary>A PPZCloseButton clicked as the mouse does: its picture's mouse-up.</summary>
    Private Sub XCloseButton(ByVal btn As Control)
        ' The private mouse-up handler is invoked with Nothing for sender and args; DoEvents then
        ' lets queued answers posted by BeginInvoke run.
        btn.GetType().GetMethod("PictureBox1_MouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(btn, New Object() {Nothing, Nothing})
        Application.DoEvents()
        ' Fails if a queued dialog never opened.
        Assert.True(AllAnswered())
    End Sub

    ''' <summary>Opens the menu from imgMenu, as a click does, and clicks one of its buttons.</summary>
    Private Sub XClickMenu(ByVal frm As TelriLio.frmParent, ByVal sButton As String)
        ' Control.OnClick is protected, so reflection raises imgMenu's Click as a user would,
        ' opening the menu whose visible buttons ClickButton then searches.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.imgMenu, New Object() {EventArgs.Empty})
        ClickButton(frm, sButton)
        Assert.True(AllAnswered())
    End Sub

    ''' <summary>
    ''' Like Scalar but on any connection; it reads row 0 without checking, so an empty result
    ''' throws.
    ''' </summary>
    Private Function XScalar(ByVal db As clsDatabase, ByVal sql As String) As Object
        Dim ds As DataSet = Nothing
        Assert.True(db.FillData(ds, sql))
        Return ds.Tables(0).Rows(0)(0)
    End Function
End Class
