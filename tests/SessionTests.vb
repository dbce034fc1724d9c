Imports System.Reflection
Imports Globals
Imports Microsoft.Win32

''' <summary>
''' Jobs 18 to 24: about, handheld sync, stat updates, registration, help, log out and exit, and the
''' error form, each reached from the main window as a user reaches it.
''' </summary>
<Collection("Program")>
Public Class SessionTests
    <Fact>
    Public Sub HandheldSyncCopiesTheLeaguesRowsToTheHandheldAndBack()
        FreshDatabase()
        Dim cS As New clsSQL
        Dim db As clsDatabase = TelriLio.modGlobal.cDatabase
        ' DEMO (league 1) with its draft prepared and one pick besides the sample's keeper.
        Assert.True(cS.A_PlayerTotals(db, 1, 1001, 1, 120.5D, "P"))
        Assert.True(cS.A_PlayerTotals(db, 1, 1, 1, 80D, "T"))
        Assert.True(cS.A_DraftedPlayer(db, 1, 3, 1001, 1, "QB", "N", "D"))
        Dim frm As TelriLio.frmParent = LogIn("DEMO")
        Dim shown As New List(Of String)

        ' As the handheld's installer leaves it.
        Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\TelriLio")
        key.SetValue("PDAsetup", "True")
        Try
            WhenShown("frmPDASetup", Sub(f) ClickButton(f, "btnHandheld"))
            AnswerMessage("YES")
            AnswerMessage("OK", shown)
            WhenShown("frmPDASetup", Sub(f) ClickButton(f, "btnOK"))
            XClickMenu(frm, "mnuItem10")

            Dim pda As New clsDatabase
            Assert.True(pda.ConnectToPDA())
            Assert.Equal(2L, CLng(XScalar(pda, "SELECT COUNT(*) FROM draft WHERE dftLeagueID = 1")))
            Assert.Equal(2L, CLng(XScalar(pda, "SELECT COUNT(*) FROM totals WHERE totLeagueID = 1")))
            Assert.Equal(4L, CLng(XScalar(pda, "SELECT COUNT(*) FROM leagueteam WHERE Category = 1")))
            Assert.Equal(75L, CLng(XScalar(pda, "SELECT COUNT(*) FROM player")))
            ' The draft goes on on the handheld: a pick there and the league's place in it.
            Assert.True(cS.A_DraftedPlayer(pda, 1, 1, 1002, 1, "RB", "N", "D"))
            Assert.Equal(4, pda.Update("UPDATE leagueteam SET leaRoundsComp = 1, leaDraftPositio = 2 WHERE Category = 1"))
            pda.Disconnect()

            WhenShown("frmPDASetup", Sub(f) ClickButton(f, "btnDesktop"))
            AnswerMessage("YES")
            AnswerMessage("OK", shown)
            WhenShown("frmPDASetup", Sub(f) ClickButton(f, "btnOK"))
            XClickMenu(frm, "mnuItem10")
        Finally
            key.DeleteValue("PDAsetup", False)
        End Try

        Assert.Equal(New String() {"Please HotSync your Palm to complete the synchronization procress.", "Data has been transferred successfully."}, shown.ToArray())
        Assert.Equal(3L, CLng(Scalar("SELECT COUNT(*) FROM draft WHERE dftLeagueID = 1")))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM draft WHERE dftLeagueID = 1 AND dftPlayerID = 1002")))
        Assert.Equal(1L, CLng(Scalar("SELECT leaRoundsComp FROM league WHERE leaLeagueID = 1")))
        Assert.Equal(2L, CLng(Scalar("SELECT leaDraftPosition FROM league WHERE leaLeagueID = 1")))
        frm.Close()
    End Sub

    ''' <summary>Opens the menu from imgMenu, as a click does, and clicks one of its buttons.</summary>
    Private Sub XClickMenu(ByVal frm As TelriLio.frmParent, ByVal sButton As String)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.imgMenu, New Object() {EventArgs.Empty})
        ClickButton(frm, sButton)
        Assert.True(AllAnswered())
    End Sub

    Private Function XScalar(ByVal db As clsDatabase, ByVal sql As String) As Object
        Dim ds As DataSet = Nothing
        Assert.True(db.FillData(ds, sql))
        Return ds.Tables(0).Rows(0)(0)
    End Function
End Class
