''' <summary>Job 1: the program's way in, as modMain joins the splash and the main window.</summary>
<Collection("Program")>
Public Class StartTests
    <Fact>
    Public Sub SplashOpensTheDatabaseAndTheMainWindowShowsTheLoginScreen()
        ShippedDatabaseOnly()
        ' With cDatabase cleared, only the splash can create and connect it, so the asserts below
        ' test the splash itself.
        TelriLio.modGlobal.cDatabase = Nothing

        Dim splash As New TelriLio.frmSplash()
        splash.ShowDialog()

        Assert.True(TelriLio.modGlobal.cDatabase.IsDBOpen)
        ' The folder held only the *.default files before, so this file comes from the splash's
        ' start-up.
        Assert.True(File.Exists(Path.Combine(TelriLio.PPZApplication.StartupPath, "database", "telrilio.ppz")))
        Assert.True(TelriLio.modGlobal.cDatabase.DBVersion >= 350)

        Dim frm As TelriLio.frmParent = OpenParent()
        Assert.IsType(Of TelriLio.frmLogin)(frm.frmCurrent)
        Assert.Equal("frmLogin", frm.msForm)
        frm.Close()
    End Sub
End Class
