Imports Globals

''' <summary>
''' The database under every job: clsDatabase and clsSQL on the shipped file, through the OleDb
''' stand-in, as the program calls them.
''' </summary>
<Collection("Program")>
Public Class DatabaseTests
    ''' <summary>
    ''' Reads modGlobal.cDatabase on every use instead of keeping it, so when a test puts a new
    ''' clsDatabase there, later calls reach the new instance.
    ''' </summary>
    Private ReadOnly Property Db As clsDatabase
        Get
            Return TelriLio.modGlobal.cDatabase
        End Get
    End Property

    <Fact>
    Public Sub TopReturnsTheFirstRowsInOrder()
        FreshDatabase()
        Dim rs As OleDb.OleDbDataReader = Nothing
        ' The test reads rs("SEASON") without calling Read, so R_NextGameWeek leaves the reader on
        ' its first row. The Read that follows is False, so that one row is all the result holds.
        Assert.True(New clsSQL().R_NextGameWeek(Db, rs))
        ' The same join, run in full and ordered by season then week; its row 0 is the row the
        ' limited query must return.
        Dim expected As DataRow = XRows("SELECT g.season, g.game_week FROM game g INNER JOIN game_team gt ON g.game_code = gt.game_code " &
                                        "WHERE gt.points IS NULL AND g.season = (SELECT MAX(season) FROM season) ORDER BY 1, 2").Rows(0)
        ' CInt is used on both sides because the reader gives INTEGER columns as Long. The
        ' upper-case names still match because Item ignores case.
        Assert.Equal(CInt(expected(0)), CInt(rs("SEASON")))
        Assert.Equal(CInt(expected(1)), CInt(rs("GAME_WEEK")))
        Assert.False(rs.Read())
        rs.Close()
    End Sub

    <Fact>
    Public Sub FillDataInsertUpdateDeleteGiveRowsAndCounts()
        FreshDatabase()
        Dim ds As DataSet = Nothing
        ' The third argument names the DataTable, so it can be looked up as Tables("league").
        Assert.True(Db.FillData(ds, "SELECT leaLeagueID, leaCode FROM league ORDER BY leaLeagueID", "league"))
        Dim nLeagues As Integer = ds.Tables("league").Rows.Count
        Assert.True(nLeagues > 0)

        Assert.Equal(1, Db.Insert("INSERT INTO reptables (rtName) VALUES ('scratch')"))
        Assert.Equal(1, Db.Update("UPDATE reptables SET rtName = 'scratch2' WHERE rtName = 'scratch'"))
        Assert.Equal(1, Db.Delete("DELETE FROM reptables WHERE rtName = 'scratch2'"))
        Assert.Equal(0, Db.ErrorCount)
    End Sub

    <Fact>
    Public Sub BadSqlGivesMinusOneAndAnErrorCount()
        FreshDatabase()
        ' A bad statement comes back as -1 with a non-zero ErrorCount; no exception reaches the
        ' test.
        Assert.Equal(-1, Db.Insert("INSERT INTO no_such_table (x) VALUES (1)"))
        Assert.True(Db.ErrorCount > 0)
        Assert.Equal(-1, Db.Update("UPDATE league SET no_such_column = 1"))
        Assert.True(Db.ErrorCount > 0)
        Assert.Equal(-1, Db.Delete("DELETE FROM"))
        Dim ds As DataSet = Nothing
        Assert.False(Db.FillData(ds, "SELECT * FROM no_such_table"))
        Assert.True(Db.ErrorCount > 0)
        ' The next good call resets the count.
        Assert.True(Db.FillData(ds, "SELECT * FROM league"))
        Assert.Equal(0, Db.ErrorCount)
    End Sub

    <Fact>
    Public Sub ANewerShippedFileKeepsTheUsersOwnRows()
        FreshDatabase()
        ' Counted before the user's own league is added, so the final count must be exactly one
        ' more.
        Dim lLeagues As Integer = CInt(Scalar("SELECT COUNT(*) FROM league"))
        Assert.Equal(1, Db.Insert("INSERT INTO league (leaCode, leaName) VALUES ('MINE', 'My Own League')"))
        Db.Disconnect()

        ' The shipped default gets a newer version, as an installed update would bring.
        Dim sDefault As String = Path.Combine(TelriLio.PPZApplication.StartupPath, "database", "telrilio.ppz.default")
        Dim conn As New OleDb.OleDbConnection
        ' The trailing semicolon leaves an empty part, which XDataSource skips because it holds no
        ' '='.
        conn.ConnectionString = "Data Source=" & sDefault & ";"
        conn.Open()
        Dim cmd As New OleDb.OleDbCommand
        cmd.Connection = conn
        cmd.CommandText = "UPDATE dbversion SET version = version + 1"
        cmd.ExecuteNonQuery()
        conn.Close()

        ' Db reads this new instance, so the Connect below starts from a clsDatabase with no prior
        ' state.
        TelriLio.modGlobal.cDatabase = New clsDatabase
        Assert.True(Db.Connect())
        Assert.Equal(351, Db.DBVersion)
        Assert.Equal(lLeagues + 1, CInt(Scalar("SELECT COUNT(*) FROM league")))
        Assert.Equal("My Own League", Scalar("SELECT leaName FROM league WHERE leaCode = 'MINE'"))
    End Sub

    <Fact>
    Public Sub ScoringDividesAsJetDoes()
        FreshDatabase()
        Dim cS As New clsSQL
        Dim rs As OleDb.OleDbDataReader = Nothing
        ' One point per 10 yards: 57 yards give 5.7 points, not 5.
        Db.Delete("DELETE FROM ScoreFlat WHERE scfLeagueID = 1 AND scfCode = 'RBRUY'")
        Assert.True(cS.A_ScoreFlat(Db, 1, "RBRUY", 1, 10))
        Assert.True(cS.R_ScoreStat(Db, rs, 1, "RBRUY", 57))
        ' Precision 6 compares after rounding to six decimals, so floating error in 57 / 10 cannot
        ' fail the test.
        Assert.Equal(5.7, CDbl(rs("STAT_SCORE")), 6)
        rs.Close()
    End Sub

    ''' <summary>
    ''' Asserts the query succeeded, so a bad SQL string fails the calling test at once.
    ''' </summary>
    Private Function XRows(ByVal sql As String) As DataTable
        Dim ds As DataSet = Nothing
        Assert.True(Db.FillData(ds, sql))
        Return ds.Tables(0)
    End Function
End Class
