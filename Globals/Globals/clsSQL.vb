Imports System.Data.OleDb

Namespace Globals
''' <summary>
''' Every public method builds one SQL statement in Access syntax by joining strings, passes it to
''' the clsDatabase it is given (Read into an OleDbDataReader, FillData into a DataSet, or Update,
''' Insert or Delete), and returns True only when cDB.ErrorCount() is zero afterwards. String values
''' go through cDB.Tick, but numbers and caller-built fragments (column lists, WHERE text, ORDER BY
''' text, IN lists) are inserted exactly as given, so callers must pass valid SQL text. The PR_, PD_
''' and PA_ groups copy tables between two databases, each using whichever database its cDB
''' addresses.
''' </summary>
Public Class clsSQL

    'RETRIEVAL
    Public Function R_ScoreStat(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lLeagueID As Integer, _
                                ByVal sScoreTypeCode As String, ByVal uStatValue As Decimal) As Boolean

        'looks at the score type and stat value to find the score

        Dim sSQL As String

        ' Builds one candidate score per scoring rule and keeps the largest. A flat row scores
        ' (stat / per) * points, and a per below 1 counts as 1. A tier row scores its points only
        ' when the stat lies between start and end, both ends included, and 0 otherwise. Example:
        ' a stat of 250 with a flat rule of 1 point per 25 scores 10, and tiers of 100-199 = 3 and
        ' 200-299 = 6 score 0 and 6. MAX takes the highest of all these rows. A code with no rules
        ' gives NULL, which the outer IIf turns into 0.
        sSQL = "SELECT IIf(MAX(SCORE) IS NULL, 0, MAX(SCORE)) AS STAT_SCORE" & vbCrLf & _
               " FROM (" & vbCrLf & _
               "SELECT  'FLAT' AS TYPE, scfPoints AS POINTS, scfPer AS PER_YARDS, 0 AS START_RANGE, 0 AS END_RANGE, " & _
               " ((" & uStatValue & " / IIf(scfPer < 1, 1, scfPer)) * scfPoints) AS SCORE" & _
               " FROM ScoreFlat" & _
               " WHERE scfLeagueID = " & lLeagueID & "  AND scfCode = " & cDB.Tick(sScoreTypeCode) & vbCrLf & _
               " UNION " & vbCrLf & _
               "SELECT  'TIER' AS TYPE, sctPoints AS POINTS, 0 AS PER_YARDS, sctStart AS START_RANGE, sctEnd AS END_RANGE, " & _
               " (IIf(" & uStatValue & " >= sctStart AND " & uStatValue & " <= sctEnd, sctPoints, 0)) AS SCORE" & _
               " FROM ScoreTier" & _
               " WHERE sctLeagueID = " & lLeagueID & "  AND sctCode = " & cDB.Tick(sScoreTypeCode) & _
               " ORDER BY TYPE, START_RANGE, END_RANGE" & vbCrLf & _
               ")"

        ' The reader gets exactly one STAT_SCORE row, because the outer SELECT aggregates with no
        ' GROUP BY. The ORDER BY inside the derived table has no effect on the MAX.
        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount = 0)

    End Function

    ''' <summary>
    ''' Finds the earliest season and week, within the newest season of the season table, that still
    ''' has a game_team row with NULL points. DISTINCT collapses the rows the join repeats, and TOP
    ''' 1 with ascending order picks the lowest week. When every game of that season has points, the
    ''' reader gets no row.
    ''' </summary>
    Public Function R_NextGameWeek(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader) As Boolean

        'determines the next incomplete game week

        Dim sSQL As String

        sSQL = "SELECT TOP 1 SEASON, GAME_WEEK" & vbCrLf & _
               " FROM (" & vbCrLf & _
               "SELECT   DISTINCT g.season AS SEASON, g.game_week AS GAME_WEEK " & _
               " FROM game AS g " & _
               "  INNER JOIN game_team AS gt " & _
               "   ON g.game_code = gt.game_code " & _
               " WHERE g.season = (SELECT MAX(season) FROM season) " & _
               "  AND gt.points IS NULL" & vbCrLf & _
               ")" & vbCrLf & _
               "ORDER BY SEASON, GAME_WEEK"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount = 0)

    End Function

    ''' <summary>
    ''' Average yards per game: SUM(rush_yards + pass_yards) divided by the number of
    ''' team_log_offense rows for that team and season. Example: three rows of 300, 350 and 400
    ''' yards give TOT_YARD 1050, GAMES_PLAYED 3 and TEAM_RANK 350. A team with no rows gives
    ''' GAMES_PLAYED 0 and NULL sums.
    ''' </summary>
    Public Function R_TeamRank_Offense(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lTeamID As Integer, ByVal nSeason As Short) As Boolean

        'calculates the average of rush_yards + pass_yards for
        'a given team, over the entire season

        Dim sSQL As String

        sSQL = "SELECT   SUM(rush_yards + pass_yards) AS TOT_YARD, COUNT('x') AS GAMES_PLAYED, " & _
               "  (SUM(rush_yards + pass_yards) / COUNT('x')) AS TEAM_RANK" & _
               " FROM team_log_offense" & _
               " WHERE season = " & nSeason & _
               "   AND team_id = " & lTeamID

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount = 0)

    End Function

    ''' <summary>
    ''' Same average as R_TeamRank_Offense, but over the yards the opponents gained. Each game is
    ''' joined twice to game_team: gt ties the given team to the game, and gto takes the other
    ''' team's row. That opponent's team_log_offense row supplies the yards. Example: opponents
    ''' gaining 280 and 320 yards in two games give TOT_YARD 600 and TEAM_RANK 300.
    ''' </summary>
    Public Function R_TeamRank_Defense(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lTeamID As Integer, ByVal nSeason As Short) As Boolean

        'calculates the average of rush_yards + pass_yards allowed to opponent

        Dim sSQL As String

        sSQL = "SELECT   SUM(olo.rush_yards + olo.pass_yards) AS TOT_YARD, COUNT('x') AS GAMES_PLAYED, " & _
               "  (SUM(olo.rush_yards + olo.pass_yards) / COUNT('x')) AS TEAM_RANK " & _
               "FROM (((game AS g " & _
               "  INNER JOIN game_team AS gt " & _
               "  ON g.game_code = gt.game_code) " & _
               "  INNER JOIN game_team AS gto " & _
               "  ON g.game_code = gto.game_code) " & _
               "  INNER JOIN team_log_offense AS olo " & _
               "  ON gto.game_code = olo.game_code AND gto.team_id = olo.team_id) WHERE g.season = " & nSeason & _
               "   AND gt.team_id = " & lTeamID & _
               "   AND gto.team_id <> " & lTeamID

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount = 0)

    End Function

    ''' <summary>
    ''' Counts decided games from the team's side by pairing its game_team row (gt) with the
    ''' opponent's row (gto). Games where either side's points are still NULL are left out. The
    ''' inner IIf returns NULL for games that don't match, and COUNT skips NULLs, so each of the
    ''' win, loss and draw totals counts only its own games. The outer IIf swaps a zero game count
    ''' for 1, so the percentages come out as 0 instead of dividing by zero. Example: 10 games with
    ''' 7 wins and 3 losses give WIN_PERCENT 70 and LOSE_PERCENT 30.
    ''' </summary>
    Public Function R_TeamRecord(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lTeamID As Integer, ByVal nSeason As Short) As Boolean

        'provides record-related info for a given team
        'in a given season

        Dim sSQL As String

        sSQL = "SELECT   GAME_TOTAL, WIN_TOTAL, LOSE_TOTAL, DRAW_TOTAL, " & _
               "  ((100 * WIN_TOTAL) / IIf(GAME_TOTAL = 0, 1, GAME_TOTAL)) AS WIN_PERCENT, " & _
               "  ((100 * LOSE_TOTAL) / IIf(GAME_TOTAL = 0, 1, GAME_TOTAL)) AS LOSE_PERCENT " & _
               "FROM ( " & _
               "  SELECT " & _
               "    COUNT('x') AS GAME_TOTAL, " & _
               "    COUNT(IIf(gt.points > gto.points, 'x', NULL)) AS WIN_TOTAL, " & _
               "    COUNT(IIf(gt.points < gto.points, 'x', NULL)) AS LOSE_TOTAL, " & _
               "    COUNT(IIf(gt.points = gto.points, 'x', NULL)) AS DRAW_TOTAL " & _
               "  FROM ((game AS g " & _
               "    INNER JOIN game_team AS gt " & _
               "    ON g.game_code = gt.game_code) " & _
               "    INNER JOIN game_team AS gto " & _
               "    ON g.game_code = gto.game_code) " & _
               "  WHERE g.season = " & nSeason & _
               "     AND gt.team_id = " & lTeamID & _
               "     AND gt.points IS NOT NULL " & _
               "    AND gto.team_id <> " & lTeamID & _
               "     AND gto.points IS NOT NULL " & _
               ")"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount = 0)

    End Function

    ''' <summary>
    ''' Lists the other teams of a league by ID and name, leaving out lTeamID.
    ''' </summary>
    Public Function R_TeamsExceptMe(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lLeagueID As Integer, ByVal lTeamID As Integer) As Boolean


        Dim sSQL As String

        sSQL = "SELECT teaID, teaName FROM leagueteam WHERE teaLeagueID = " & lLeagueID & " AND teaID <> " & lTeamID

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount = 0)

    End Function

    ''' <summary>
    ''' Returns totOverall for the given players' 'P' totals rows in a league, highest first.
    ''' sPlayers is appended right after IN with no space, so it must carry its own parentheses, for
    ''' example (12, 40, 77). With lTop 3 the statement starts SELECT TOP 3. With 0 or less, every
    ''' match is returned.
    ''' </summary>
    Public Function R_TotalPointsForSelectedPlayers(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByRef lLeagueID As Integer, ByVal sPlayers As String, Optional ByVal lTop As Integer = 0) As Boolean

        Dim sSQL As String = "SELECT " & IIf(lTop > 0, "TOP " & lTop, "") & " totOverall as TOTAL_POINTS FROM totals WHERE totPlayerID IN" & sPlayers & " AND totLeagueID = " & lLeagueID & " AND totType = 'P'  ORDER BY totOverall desc"
        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount = 0)

    End Function

    ''' <summary>
    ''' Same as R_TotalPointsForSelectedPlayers but limited to totType 'T', the type used for team
    ''' defense totals; the queries in this class that list defenses join totals on team_id =
    ''' totPlayerID.
    ''' </summary>
    Public Function R_TotalPointsForSelectedDefenses(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByRef lLeagueID As Integer, ByVal sPlayers As String, Optional ByVal lTop As Integer = 0) As Boolean

        Dim sSQL As String = "SELECT " & IIf(lTop > 0, "TOP " & lTop, "") & " totOverall as TOTAL_POINTS FROM totals WHERE totPlayerID IN" & sPlayers & " AND totLeagueID = " & lLeagueID & " AND totType = 'T'  ORDER BY totOverall desc"
        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount = 0)

    End Function

    ''' <summary>
    ''' Returns totOverall for rows whose totTeamID is in sTeams, which must be a parenthesised list
    ''' as in the two methods above. There is no totType filter, so player rows and defense rows
    ''' both count.
    ''' </summary>
    Public Function R_TotalPointsForSelectedTeams(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lLeagueID As Integer, ByVal sTeams As String) As Boolean

        Dim sSQL As String = "SELECT totOverall as TOTAL_POINTS FROM totals WHERE totTeamID IN" & sTeams & " AND totLeagueID = " & lLeagueID & " ORDER BY totOverall desc"
        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount = 0)

    End Function

    ''' <summary>
    ''' Returns the lStarters highest totals among one team's non-mock picks in a league, highest
    ''' first. Both the totals and the draft rows are pinned to the same league, so totals from
    ''' another league never mix in.
    ''' </summary>
    Public Function R_GetStarterPoints(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lLeagueID As Integer, ByVal lTeamID As Integer, ByVal sPosition As String, ByVal lStarters As Integer) As Boolean


        Dim sSQL As String

        ' 'DEF' takes its own branch because defenses are draft type 'T' rows, which are joined to
        ' totals only, without the roster_player position filter.
        If sPosition <> "DEF" Then

            ' sPosition may hold several codes separated by a comma and a space. cDB.Tick quotes
            ' the whole string, and replacing each ", " with "', '" splits it into separate quoted
            ' items, so QB, RB becomes 'QB', 'RB'. A list joined with a bare comma stays one item.
            sSQL = "SELECT TOP " & lStarters & " t.totOverall as TOTAL_POINTS " & _
                    "FROM ((totals as t " & _
                    "INNER JOIN roster_player as rp " & _
                    "ON t.totPlayerID = rp.player_ID) " & _
                    "INNER JOIN draft as d " & _
                    "ON t.totPlayerID = d.dftPlayerID) " & _
                    "WHERE  d.dftType = 'P' AND d.dftMock = 'N' AND d.dftTeamID = " & lTeamID & " AND rp.player_Position IN (" & Replace(cDB.Tick(sPosition), ", ", "', '") & ") AND t.totLeagueID = " & lLeagueID & " AND d.dftLeagueID = " & lLeagueID & " " & _
                    "ORDER BY t.totOverall desc"

        Else

            sSQL = "SELECT TOP " & lStarters & " t.totOverall as TOTAL_POINTS " & _
                    "FROM (totals as t " & _
                    "INNER JOIN draft as d " & _
                    "ON t.totPlayerID = d.dftPlayerID) " & _
                    "WHERE  d.dftType = 'T' AND d.dftMock = 'N' AND d.dftTeamID = " & lTeamID & " AND t.totLeagueID = " & lLeagueID & " AND d.dftLeagueID = " & lLeagueID & " " & _
                    "ORDER BY t.totOverall desc"

        End If

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount = 0)

    End Function

    ''' <summary>
    ''' Latest 100 news rows, newest first and then by player name, each with its team alias. An
    ''' lPlayerID of 0 or less drops the WHERE, so all players are covered. The INNER JOINs leave
    ''' out news whose team or player row is missing.
    ''' </summary>
    Public Function R_Last100PlayerNews(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, Optional ByVal lPlayerID As Long = 0) As Boolean

        Dim sSQL As String

        sSQL = "SELECT TOP 100 team.alias AS team_alias, first_name, last_name, news_date, news, player_news.advise AS news_advise " & _
               "FROM ((player_news INNER JOIN team ON team.team_id = player_news.team_id) INNER JOIN player ON player.player_id = player_news.player_id)" & _
               IIf(lPlayerID > 0, " WHERE player.player_id = " & lPlayerID, "") & _
               " ORDER BY news_date DESC, last_name, first_name"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Same shape as R_Last100PlayerNews, over player_trans and sorted by trans_date.
    ''' </summary>
    Public Function R_Last100PlayerTransactions(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, Optional ByVal lPlayerID As Long = 0) As Boolean

        Dim sSQL As String

        sSQL = "SELECT TOP 100 team.alias AS team_alias, first_name, last_name, trans_date, trans_type, trans_desc " & _
               "FROM ((player_trans INNER JOIN team ON team.team_id = player_trans.team_id) INNER JOIN player ON player.player_id = player_trans.player_id)" & _
               IIf(lPlayerID > 0, " WHERE player.player_id = " & lPlayerID, "") & _
               " ORDER BY trans_date DESC, last_name, first_name"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Same shape again, over player_injury. game_for_status_date and game_for_status_week are
    ''' copied straight from the injury row.
    ''' </summary>
    Public Function R_Last100PlayerInjuries(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, Optional ByVal lPlayerID As Long = 0) As Boolean

        Dim sSQL As String

        sSQL = "SELECT TOP 100 team.alias AS team_alias, first_name, last_name, injury_date, injury_info, player_injury.status AS injury_status, " & _
               "game_for_status_date, game_for_status_week " & _
               "FROM ((player_injury INNER JOIN team ON team.team_id = player_injury.team_id) INNER JOIN player ON player.player_id = player_injury.player_id)" & _
               IIf(lPlayerID > 0, " WHERE player.player_id = " & lPlayerID, "") & _
               " ORDER BY injury_date DESC, last_name, first_name"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Builds the WHERE from whichever optional filters are set. Each IIf checks whether sWhere
    ''' already has text, to choose between starting the clause and extending it. The ID condition
    ''' always starts the clause, and code and name are then joined with OR. So ID 5 plus code ABC
    ''' gives WHERE leaLeagueID = 5 OR leaCode = 'ABC', which matches either one. With no filters,
    ''' every league is returned.
    ''' </summary>
    Public Function R_League(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal sCols As String, Optional ByVal lLeagueID As Long = 0, Optional ByVal sLeagueCode As String = "", Optional ByVal sLeagueName As String = "") As Boolean

        Dim sSQL As String = ""
        Dim sWhere As String = ""

        sSQL = "SELECT " & sCols & " FROM league "

        If lLeagueID > 0 Then sWhere &= IIf(sWhere.Length > 0, " AND leaLeagueID = " & lLeagueID, " WHERE leaLeagueID = " & lLeagueID)
        If sLeagueCode.Length > 0 Then sWhere &= IIf(sWhere.Length > 0, " OR leaCode = " & cDB.Tick(sLeagueCode), " WHERE leaCode = " & cDB.Tick(sLeagueCode))
        If sLeagueName.Length > 0 Then sWhere &= IIf(sWhere.Length > 0, " OR leaName = " & cDB.Tick(sLeagueName), " WHERE leaName = " & cDB.Tick(sLeagueName))

        sSQL &= sWhere

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Like R_League but over leagueteam, and both optional filters are joined with AND. League 3
    ''' plus name Team A gives WHERE teaLeagueID = 3 AND teaName = 'Team A'.
    ''' </summary>
    Public Function R_Teams(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal sCols As String, Optional ByVal lLeagueID As Long = 0, Optional ByVal sTeamName As String = "") As Boolean

        Dim sSQL As String = ""
        Dim sWhere As String = ""

        sSQL = "SELECT " & sCols & " FROM leagueteam "

        If lLeagueID > 0 Then sWhere &= IIf(sWhere.Length > 0, " AND teaLeagueID = " & lLeagueID, " WHERE teaLeagueID = " & lLeagueID)
        If sTeamName.Length > 0 Then sWhere &= IIf(sWhere.Length > 0, " AND teaName = " & cDB.Tick(sTeamName), " WHERE teaName = " & cDB.Tick(sTeamName))

        sSQL &= sWhere

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Teams with their league's columns beside them; the LEFT JOIN keeps a team even when no
    ''' league row matches. An lLeagueID of 0 returns the teams of every league.
    ''' </summary>
    Public Function R_TeamANDLeague(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal sCols As String, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""
        Dim sWhere As String = ""

        sSQL = "SELECT " & sCols & " FROM leagueteam as t LEFT JOIN league ON league.leaLeagueID = t.teaLeagueID"

        If lLeagueID > 0 Then sWhere = " WHERE teaLeagueID = " & lLeagueID

        sSQL &= sWhere

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Next free league ID: MAX(leaLeagueID) + 1, where an empty table counts as 0, so the first ID
    ''' is 1. Example: IDs 1, 2 and 7 give 8. A_NewLeague inserts whatever ID it is given, so this
    ''' is where a new value can come from.
    ''' </summary>
    Public Function R_NextLeagueID(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT IIF(MAX(leaLeagueID) IS NULL, 0, MAX(leaLeagueID))+1 AS NEXT_ID FROM League"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' The reader gets a row only if player_stats_overall already holds rows for the newest season
    ''' in the season table, so an empty reader means no stats for that season yet. TOP 1 keeps the
    ''' result to one row however many stat rows exist.
    ''' </summary>
    Public Function R_IsInSeason(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT TOP 1 season FROM player_stats_overall WHERE season = (SELECT MAX(season) FROM season) ORDER BY season DESC"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Flat scoring rules of a league, optionally narrowed to one code. The league condition is
    ''' always present, so the WHERE is never empty.
    ''' </summary>
    Public Function R_ScoreFlat(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal sCols As String, ByVal lLeagueID As Long, Optional ByVal sScoreCode As String = "") As Boolean

        Dim sSQL As String = ""
        Dim sWhere As String = ""

        sWhere = "scfLeagueID = " & lLeagueID
        If sScoreCode.Length > 0 Then sWhere &= " AND scfCode = " & cDB.Tick(sScoreCode)

        sSQL = "SELECT " & sCols & " FROM scoreflat WHERE " & sWhere

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Reads the definition rows for one scoring code; sCols is inserted as given.
    ''' </summary>
    Public Function R_ScoreDefine(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal sCols As String, ByVal sScoreCode As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT " & sCols & " FROM scoredefine WHERE scdCode = " & cDB.Tick(sScoreCode)

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Each optional filter is added only when it is nonzero or non-empty, so 0 doubles as "not
    ''' given". A tier starting at 0 can't be singled out by lStart, and with every optional left at
    ''' its default, all tiers of the league come back. Example: code PASSYD with lStart 300 adds
    ''' AND sctCode = 'PASSYD' AND sctStart = 300.
    ''' </summary>
    Public Function R_ScoreTier(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal sCols As String, ByVal lLeagueID As Long, Optional ByVal sScoreCode As String = "", Optional ByVal lStart As Long = 0, Optional ByVal lEnd As Long = 0, Optional ByVal lPoints As Long = 0) As Boolean

        Dim sSQL As String = ""
        Dim sWhere As String = "sctLeagueId = " & lLeagueID

        If sScoreCode.Length > 0 Then sWhere &= " AND sctCode = " & cDB.Tick(sScoreCode)
        If lStart > 0 Then sWhere &= " AND sctStart = " & lStart
        If lEnd > 0 Then sWhere &= " AND sctEnd = " & lEnd
        If lPoints > 0 Then sWhere &= " AND sctPoints = " & lPoints

        sSQL = "SELECT " & sCols & " FROM scoretier WHERE " & sWhere

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Default scoring table in a fixed order: by position, then category, then type.
    ''' </summary>
    Public Function R_ScoreDefault(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal sCols As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT " & sCols & " FROM scoredefault" & " ORDER BY scrPosition, scrCategory, scrType"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Player list for reports, limited to the newest season and to 'P' totals. sWhere goes after
    ''' an AND and is followed directly by the AND of the position test, so a non-empty sWhere must
    ''' end with a space. C, G, T and P are always left out, and bTeamDefOnly also leaves out DE,
    ''' DT, LB, S and CB. sGroupBy and sOrderBy replace the default clauses, so they must include
    ''' their own keywords and leading space.
    ''' </summary>
    Public Function R_NFLPlayersForReport(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal bTeamDefOnly As Boolean, _
                                          ByVal sWhere As String, Optional ByVal sGroupBy As String = "", Optional ByVal sOrderBy As String = "", _
                                          Optional ByVal oValues() As Object = Nothing) As Boolean

        Dim sSQL As String = ""


        ' totals is LEFT JOINed, but the WHERE test on tot.totType = 'P' keeps only players that
        ' have such a row. The totals join has no league filter, so a player with totals in
        ' several leagues appears once per league unless sWhere narrows it. The default GROUP BY
        ' merges only rows that are identical in every grouped column.
        sSQL = "SELECT " & _
                 "bw.game_week, " & _
                 "p.player_ID as player_ID, " & _
                 "p.first_name as first_name, " & _
                 "r.player_position as player_position, " & _
                 "p.last_name as last_name, " & _
                 "t.city as TEAMCITY, " & _
                 "t.name as TEAMNAME " & _
                 "FROM ((((roster_player AS r " & _
                 "INNER JOIN player AS p ON r.player_id = p.player_id) " & _
                 "INNER JOIN team AS t ON r.team_id = t.team_id) " & _
                 "LEFT JOIN totals as tot ON tot.totplayerid = r.player_id) " & _
               "LEFT JOIN bye_week as bw ON bw.team_id = r.team_id AND bw.season = r.season) " & _
               "WHERE r.season = (SELECT Max(s.season) AS season FROM season AS s) AND tot.totType = 'P' " & _
                 IIf(sWhere <> "", " AND " & sWhere, "") & _
                 "AND r.player_position NOT IN ('C','G','T', 'P' " & _
                 IIf(bTeamDefOnly, ",'DE','DT','LB','S','CB')", ")") & _
                 IIf(sGroupBy = "", " GROUP BY r.player_position, tot.totOverall, p.last_name, p.first_name, p.player_id, t.city, t.name, bw.game_week ", sGroupBy) & _
                 IIf(sOrderBy = "", " ORDER BY r.player_position, tot.totOverall desc, bw.game_week", sOrderBy)


        cDB.Read(reader, sSQL, "", oValues)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Team defenses with their 'T' totals and bye week. sOrderBy is appended after the trailing
    ''' space of the WHERE, so it must contain the ORDER BY keyword itself, for example ORDER BY
    ''' tot.totOverall DESC. The WHERE tests on bw.season and tot.totType drop teams that have no
    ''' matching bye_week or totals row, despite the LEFT JOINs.
    ''' </summary>
    Public Function R_NFLTeamsForReport(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal sOrderBy As String, _
                                        Optional ByVal oValues() As Object = Nothing) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT " & _
               "bw.game_week, " & _
               "t.city as city, " & _
               "t.name as name, " & _
               "t.alias as alias, " & _
               "tot.totOverall " & _
               "FROM ((team AS t " & _
               "LEFT JOIN totals as tot ON tot.totplayerid = t.team_id) " & _
               "LEFT JOIN bye_week as bw ON bw.team_id = t.team_id) " & _
               "WHERE bw.season = (SELECT Max(s.season) AS season FROM season AS s) AND tot.totType = 'T' " & _
               sOrderBy


        cDB.Read(reader, sSQL, "", oValues)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' All teams, ordered by city and then name; sCols chooses the columns.
    ''' </summary>
    Public Function R_NFLTeams(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal sCols As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT " & sCols & " FROM team" & " ORDER BY city, name"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Draft board for a league: a player half and a defense half joined by UNION, ordered by team
    ''' name and then round across both. The defense half fills the same column slots with city as
    ''' first_name, name as last_name and the literal 'DEF' as player_position, so the halves line
    ''' up. The player half also needs a roster_player row for the newest season. Both halves test
    ''' d.dftLeagueID in the WHERE, so only rows with a matching draft row come back.
    ''' </summary>
    Public Function R_PlayerDraft(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT d.dftRound as round, lt.teaName as team_name, t.alias, p.first_name as first_name, r.player_position as player_position, p.last_name as last_name " & _
               "FROM ((((roster_player AS r " & _
               "INNER JOIN player AS p ON r.player_id = p.player_id) " & _
               "INNER JOIN team AS t ON r.team_id = t.team_id) " & _
               "LEFT JOIN draft as d ON r.player_ID = d.dftplayerID) " & _
               "LEFT JOIN leagueteam as lt ON d.dftTeamID = lt.teaID) " & _
               "WHERE r.season = (SELECT Max(s.season) AS season FROM season AS s) AND d.dftLeagueID = " & lLeagueID & _
               " UNION " & _
               "SELECT d.dftRound as round, lt.teaName as team_name, t.alias, t.city as first_name, 'DEF' as player_position, t.name as last_name " & _
               "FROM ((team as t " & _
               "LEFT JOIN draft as d ON t.team_ID = d.dftplayerID) " & _
               "LEFT JOIN leagueteam as lt ON d.dftTeamID = lt.teaID) " & _
               "WHERE d.dftLeagueID = " & lLeagueID & _
               " ORDER BY team_name, round"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function
    ''' <summary>
    ''' Depth chart for every team that has a bye_week row in the newest season, without the line,
    ''' punting, long-snap and return slots. bTeamDefOnly also removes the individual defensive
    ''' depth positions listed. Rows are ordered by team city, team name, position and depth.
    ''' </summary>
    Public Function R_DepthChartForReport(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal bTeamDefOnly As Boolean) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT " & _
               "game_week, " & _
               "first_name, " & _
               "last_name, " & _
               "player_position, " & _
               "depth, " & _
               "city, " & _
               "name " & _
               "FROM (((player as p " & _
               "INNER JOIN depth_chart_player d " & _
               "ON p.player_ID = d.player_ID) " & _
               "INNER JOIN team t " & _
               "ON t.team_ID = d.team_id) " & _
               "LEFT JOIN bye_week as bw ON bw.team_id = t.team_id) " & _
               "WHERE bw.season = (SELECT Max(s.season) AS season FROM season AS s) AND player_position NOT IN ('C','G','T', 'P', 'LS', 'ROG', 'LOG', 'ROT', 'LOT', 'ST', 'KR', 'PR') " & _
               IIf(bTeamDefOnly, " AND player_position NOT IN ('LDE', 'RDE', 'LDT', 'RDT', 'MLB', 'LILB', 'RILB', 'ROLB', 'LOLB', 'SLB', 'WLB', 'LCB', 'RCB', 'FS', 'SS', 'NT')", "") & _
               "ORDER BY t.city, t.name, player_position, depth"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Bye week of one team in the newest season; no row comes back when none is recorded.
    ''' </summary>
    Public Function R_ByeWeek(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lTeamID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT game_week FROM bye_week WHERE team_id = " & lTeamID & " AND season = (SELECT Max(s.season) AS season FROM season AS s)"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Returns one row per draft record of that player, league and draft type. The column named
    ''' PlayerCount holds the player ID, not a count, so an empty reader means the player is not
    ''' drafted under that type.
    ''' </summary>
    Public Function R_IsPlayerDrafted(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lLeagueID As Long, ByVal lPlayerID As Long, ByVal sDraftType As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT dftPlayerID as PlayerCount FROM draft WHERE dftPlayerID = " & lPlayerID & " AND dftLeagueID = " & lLeagueID & " AND dftType = " & cDB.Tick(sDraftType)

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Finds other picks a team has already made in the given round and draft type. lPlayerID is
    ''' excluded, so the player's own draft row doesn't count against it. An empty reader means the
    ''' round is free.
    ''' </summary>
    Public Function R_TeamHasDraftedRound(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lLeagueID As Long, _
                                          ByVal lTeamID As Long, ByVal lPlayerID As Long, _
                                          ByVal lRound As Long, ByVal sDraftType As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT dftPlayerID FROM draft WHERE dftLeagueID = " & lLeagueID & " AND dftTeamID = " & lTeamID & " AND dftPlayerID <> " & lPlayerID & " AND dftRound = " & lRound & " AND dftType = " & cDB.Tick(sDraftType)

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' One team's picks in a league, sorted by round. Players ('P') are joined to player and
    ''' roster_player, and defenses ('T') are joined to team with 'DEF' in the position slot. An
    ''' lRound of 0 returns every round; otherwise both halves are limited to that round. Mock picks
    ''' are not filtered out here. UNION removes identical rows, so repeated roster_player rows with
    ''' the same position collapse into one.
    ''' </summary>
    Public Function R_DraftedPlayersForTeam(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lLeagueID As Long, ByVal lTeamID As Long, Optional ByVal lRound As Long = 0) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT p.player_ID as PID, p.first_name as first_name, p.last_name as last_name, r.player_position as player_position, d.dftRound as DFTROUND " & _
               "FROM (((draft as d " & _
               "LEFT JOIN player as p ON d.dftPlayerID = p.player_id) " & _
               "LEFT JOIN roster_player as r ON d.dftPlayerID = r.player_id) " & _
               "LEFT JOIN team as t ON t.team_ID = d.dftTeamID) " & _
               "WHERE d.dftTeamID = " & lTeamID & " AND d.dftLeagueID = " & lLeagueID & " AND d.dftType = 'P'" & IIf(lRound > 0, " AND dftRound = " & lRound, "") & _
               " UNION " & _
               "SELECT t.team_ID as PID, t.city as first_name, t.name as last_name, 'DEF' as player_position, d.dftRound as DFTROUND " & _
               "FROM (draft as d " & _
               "LEFT JOIN team as t ON d.dftPlayerID = t.team_id) " & _
               "WHERE d.dftTeamID = " & lTeamID & " AND d.dftLeagueID = " & lLeagueID & " AND d.dftType = 'T'" & IIf(lRound > 0, " AND dftRound = " & lRound, "") & _
               " ORDER BY DFTROUND"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Counts each team's non-mock picks by position, with every defense pick counted under 'DEF'.
    ''' Example: a team with two RBs and one defense yields the rows (team, RB, 2) and (team, DEF,
    ''' 1). The final ORDER BY sorts the combined result by team.
    ''' </summary>
    Public Function R_PositionTotalsForTeam(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""


        sSQL = "SELECT dftTeamID, player_position, COUNT(player_position) as player_count " & _
               "FROM roster_player as rp " & _
               "INNER JOIN draft ON draft.dftplayerid = rp.player_id " & _
               "WHERE dftLeagueID = " & lLeagueID & " AND dftType = 'P' AND dftMock = 'N' " & _
               "GROUP by dftTeamID, player_position " & _
               " UNION " & _
               "SELECT dftTeamID, 'DEF' as player_position, COUNT(dftPlayerID) as player_count " & _
               "FROM draft WHERE dftLeagueID = " & lLeagueID & " AND dftType = 'T' AND dftMock = 'N' " & _
               "GROUP by dftTeamID " & _
               "ORDER BY dftTeamID"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Mock draft order ('M' rows) for a league, with each team's mockType from mockdraft. Both
    ''' tables are filtered by the league, so teams are matched within it.
    ''' </summary>
    Public Function R_MockDraftOrder(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT d.dftTeamID, d.dftOrder, m.mockType " & _
               "FROM draftorder as d INNER JOIN mockdraft as m ON " & _
               "m.mockteamid = d.dftTeamID " & _
               "WHERE d.dftType = 'M' AND d.dftLeagueID = " & lLeagueID & " AND m.mockLeagueID = " & lLeagueID & " ORDER by d.dftOrder"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' COUNT always yields exactly one row. It is 0 when the player has no totals row of that type
    ''' in the league, and above 1 if such rows are repeated.
    ''' </summary>
    Public Function R_PlayerExistsInTotals(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lLeagueID As Long, ByVal lPlayerID As Long, ByVal sType As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT COUNT(totPlayerID) as PlayerCount FROM totals WHERE totLeagueID = " & lLeagueID & " AND totPlayerID = " & lPlayerID & " AND totType = " & cDB.Tick(sType)

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Physical and background details of a player, from roster_player and player; there is one row
    ''' per roster_player row of that player.
    ''' </summary>
    Public Function R_PlayerVitals(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lPlayerID As Long) As Boolean

        Dim sSQL As String = "SELECT height_inches as HEIGHT, weight_pounds as WEIGHT, experience_years AS EXP_YEARS, birth_date AS B_DATE, birth_city AS B_CITY, birth_state AS B_STATE, school as COLLEGE FROM roster_player as r INNER JOIN player as p ON p.player_ID = r.player_ID WHERE r.player_ID = " & lPlayerID

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Full text of one news item by news_id, the key F_PlayerNews returns with each of its rows.
    ''' </summary>
    Public Function R_PlayerNewsText(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lNewsID As Long) As Boolean

        Dim sSQL As String

        sSQL = "SELECT news from player_news WHERE news_id = " & lNewsID

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Counts the totals rows of a league at a given totRankOrder, across all types. There is
    ''' always one row, holding 0 when no row has that rank.
    ''' </summary>
    Public Function R_RankCount(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader, ByVal lLeagueID As Long, ByVal lRank As Long) As Boolean

        Dim sSQL As String

        sSQL = "SELECT Count(*) as MyCount FROM totals WHERE totLeagueID = " & lLeagueID & " AND totRankOrder = " & lRank

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Reads every regCode row in pcreg. U_RegCode rewrites all rows, and A_RegCode adds one.
    ''' </summary>
    Public Function R_RegCode(ByRef cDB As clsDatabase, ByRef reader As OleDb.OleDbDataReader) As Boolean

        Dim sSQL As String

        sSQL = "SELECT regCode FROM pcreg"

        cDB.Read(reader, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function
    'FILLING
    Public Function F_League(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal sCols As String, Optional ByVal lLeagueID As Long = 0, Optional ByVal sLeagueCode As String = "", Optional ByVal sLeagueName As String = "") As Boolean

        ' DataSet version of R_League, but here code and name are joined with AND, so every given
        ' filter must match. Example: ID 5 and code ABC give WHERE leaLeagueID = 5 AND leaCode =
        ' 'ABC'.
        Dim sSQL As String = ""
        Dim sWhere As String = ""

        sSQL = "SELECT " & sCols & " FROM league "

        If lLeagueID > 0 Then sWhere &= IIf(sWhere.Length > 0, " AND leaLeagueID = " & lLeagueID, " WHERE leaLeagueID = " & lLeagueID)
        If sLeagueCode.Length > 0 Then sWhere &= IIf(sWhere.Length > 0, " AND leaCode = " & cDB.Tick(sLeagueCode), " WHERE leaCode = " & cDB.Tick(sLeagueCode))
        If sLeagueName.Length > 0 Then sWhere &= IIf(sWhere.Length > 0, " AND leaName = " & cDB.Tick(sLeagueName), " WHERE leaName = " & cDB.Tick(sLeagueName))

        sSQL &= sWhere

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' DataSet version of R_TeamANDLeague, with the same optional league filter.
    ''' </summary>
    Public Function F_TeamANDLeague(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal sCols As String, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""
        Dim sWhere As String = ""

        sSQL = "SELECT " & sCols & " FROM leagueteam as t LEFT JOIN league ON league.leaLeagueID = t.teaLeagueID"

        If lLeagueID > 0 Then sWhere = " WHERE teaLeagueID = " & lLeagueID

        sSQL &= sWhere

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' All tiers of one scoring code in a league; both filters are required.
    ''' </summary>
    Public Function F_ScoreTier(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal sCols As String, ByVal lLeagueID As Long, ByVal sScoreCode As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT " & sCols & " FROM scoretier WHERE sctLeagueID = " & lLeagueID & _
               " AND sctCode = " & cDB.Tick(sScoreCode)

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' With bUseTotals, lists only defenses still available. A team must have a 'T' totals row in
    ''' the league and no 'T' entry in team_player_draft (the table A_TeamPlayerDraft fills). These
    ''' rows are sorted by rank order, and sOrderBy is ignored. Otherwise every team is returned,
    ''' ordered by sOrderBy when given. sOrderBy is a bare column list, because the code adds ORDER
    ''' BY itself.
    ''' </summary>
    Public Function F_NFLTeams(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal sCols As String, ByVal lLeagueID As Long, Optional ByVal sOrderBy As String = "", Optional ByVal bUseTotals As Boolean = False) As Boolean

        Dim sSQL As String = ""

        If bUseTotals Then
            sSQL = "SELECT " & sCols & " FROM (team AS t INNER JOIN totals as tot ON t.team_id = tot.totPlayerID) WHERE t.team_ID NOT IN (SELECT tpdID FROM team_player_draft WHERE tpdType = 'T') AND tot.totType = 'T' AND tot.totLeagueID = " & lLeagueID & " ORDER BY tot.totRankOrder"
        Else
            sSQL = "SELECT " & sCols & " FROM team "
            If sOrderBy.Length > 0 Then sSQL &= "ORDER BY " & sOrderBy
        End If

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' One team's schedule for the newest season: every game where it is home or away, ordered by
    ''' week. Two joins to team supply both sides' names and IDs.
    ''' </summary>
    Public Function F_NFLSchedule(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lTeamID As Long) As Boolean

        Dim sSQL As String = ""


        sSQL = "SELECT homet.city as home_city, homet.name as home_name, homet.team_id as homeID, " & _
               "awayt.team_id as awayID,awayt.City as away_city, awayt.name as away_name, " & _
               "g.game_week, g.game_time " & _
               "FROM ((game as g INNER JOIN team homet ON homet.team_id = g.home_team_id) " & _
               "INNER JOIN team awayt on awayt.team_id = g.away_team_id) " & _
               "WHERE g.season = (SELECT MAX(season) FROM season) AND (g.home_team_id = " & lTeamID & " OR g.away_team_id = " & lTeamID & ")" & _
               " ORDER BY g.game_week "


        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Highest-ranked players of a league, up to 51 rows. sPosition is an already-quoted list
    ''' placed inside IN ( ), for example 'QB','RB'. With a position, the rows carry totRankOrder
    ''' and are sorted by it; without one, they are sorted by totOverall descending. The WHERE on
    ''' t.totLeagueID keeps only players with totals in the league. GROUP BY over every selected
    ''' column acts like DISTINCT for rows the joins repeat.
    ''' </summary>
    Public Function F_Top50Players(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long, Optional ByVal sPosition As String = "") As Boolean

        Dim sSQL As String = ""
        Dim sPos As String = ""

        If sPosition <> "" Then
            sPos = " AND r.player_position IN (" & sPosition & ") "
            sSQL = "SELECT TOP 51 t.totRankOrder, t.totOverall, bw.game_week, p.last_name as last_name, p.first_name as first_name " & _
                    "FROM (((roster_player AS r INNER JOIN player AS p ON r.player_id = p.player_id) " & _
                    "LEFT JOIN totals t ON p.player_id = t.totPlayerID) " & _
                    "LEFT JOIN bye_week bw ON bw.team_id = r.team_id AND r.season = bw.season) " & _
                    "WHERE t.totLeagueID = " & lLeagueID & sPos & _
                    " GROUP BY t.totRankOrder, t.totOverall, p.last_name, p.first_name, bw.game_week ORDER BY t.totRankOrder"
        Else
            sSQL = "SELECT TOP 51 t.totOverall, bw.game_week, p.last_name as last_name, p.first_name as first_name " & _
                    "FROM (((roster_player AS r INNER JOIN player AS p ON r.player_id = p.player_id) " & _
                    "LEFT JOIN totals t ON p.player_id = t.totPlayerID) " & _
                    "LEFT JOIN bye_week bw ON bw.team_id = r.team_id AND r.season = bw.season) " & _
                    "WHERE t.totLeagueID = " & lLeagueID & sPos & _
                    " GROUP BY t.totOverall, p.last_name, p.first_name, bw.game_week ORDER BY t.totOverall DESC"
        End If

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Undrafted players for selection: the NOT IN against team_player_draft 'P' rows removes
    ''' anyone already taken. sButtonCol adds one extra select expression, and sPosition is a quoted
    ''' list as in F_Top50Players. With bUseTotals, the FROM gains one more opening parenthesis and
    ''' an INNER JOIN to totals, limiting rows to the league's 'P' totals sorted by rank. Without
    ''' it, rows are sorted by last and first name, and lLeagueID is not used.
    ''' </summary>
    Public Function F_NFLPlayers(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long, ByVal sButtonCol As String, Optional ByVal sPosition As String = "", Optional ByVal bUseTotals As Boolean = False) As Boolean

        Dim sSQL As String = ""
        Dim sPos As String = ""

        If sPosition <> "" Then sPos = "AND r.player_position IN (" & sPosition & ") "

        sSQL = "SELECT p.player_ID as player_ID, p.first_name as first_name, r.player_position as player_position, p.last_name as last_name, t.alias as alias " & _
                    IIf(sButtonCol.Length > 0, ", " & sButtonCol, "") & _
                    " FROM " & IIf(bUseTotals, "(", "") & _
                    "((roster_player AS r INNER JOIN player AS p ON r.player_id = p.player_id) " & _
                    "INNER JOIN team AS t ON r.team_id = t.team_id) " & _
                    IIf(bUseTotals, "INNER JOIN totals as tot ON r.player_id = tot.totPlayerID) ", " ") & _
                    "WHERE r.player_ID NOT IN (SELECT tpdID FROM team_player_draft WHERE tpdType = 'P') " & _
                    IIf(bUseTotals, " AND tot.totLeagueID = " & lLeagueID, " ") & _
                    IIf(bUseTotals, " AND tot.totType = 'P' ", " ") & _
                    sPos & IIf(bUseTotals, "ORDER BY tot.totRankOrder", "ORDER BY p.last_name, p.first_name")

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Keeper picks (dftDrafted 'K') of one team in a league, sorted by round. Players come from
    ''' player and roster_player, and defenses from team with 'DEF' as position. For defense rows,
    ''' player_id carries the team ID, as draft stores them. btnUpdate and btnDelete hold the same
    ''' constant text on every row.
    ''' </summary>
    Public Function F_KeeperPlayers(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long, ByVal lTeamID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT p.first_name as first_name, p.last_name as last_name, l.teaName, r.player_position as player_position, l.teaID, p.player_id as player_id, d.dftType, d.dftRound, 'UPDATE' as btnUpdate, 'DELETE' as btnDelete " & _
                "FROM (((draft as d INNER JOIN leagueteam as l ON l.teaID = d.dftTeamID) INNER JOIN player as p ON p.player_ID = d.dftPlayerID) INNER JOIN roster_player as r ON d.dftPlayerID = r.player_id) " & _
                "WHERE d.dftDrafted = 'K' AND d.dftType = 'P' AND d.dftLeagueID = " & lLeagueID & " AND d.dftTeamID = " & lTeamID & _
                " UNION SELECT t.city as first_name, t.name as last_name, l.teaName, 'DEF' as player_position, l.teaID, t.team_id as player_id, d.dftType, d.dftRound, 'UPDATE' as btnUpdate, 'DELETE' as btnDelete " & _
                "FROM ((draft as d INNER JOIN leagueteam as l ON l.teaID = d.dftTeamID) INNER JOIN team as t ON t.team_ID = d.dftPlayerID) " & _
                "WHERE d.dftDrafted = 'K' and d.dftType = 'T' AND d.dftLeagueID = " & lLeagueID & " AND d.dftTeamID = " & lTeamID & " ORDER by d.dftRound"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Highest-ranked defenses of a league by totRankOrder, up to 51 rows. Rows are limited to the
    ''' newest season's bye_week entries, so each team carries its current bye week.
    ''' </summary>
    Public Function F_Top50Defenses(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT TOP 51 tot.totRankOrder, tot.totOverall, bw.game_week, t.city as city, t.name as name " & _
                 "FROM ((team AS t LEFT JOIN totals tot ON t.team_id = tot.totPlayerID) " & _
                 "LEFT JOIN bye_week bw ON bw.team_id = t.team_id) " & _
                 "WHERE bw.season = (SELECT Max(s.season) AS season FROM season AS s) AND tot.totLeagueID = " & lLeagueID & _
                 " AND tot.totType = 'T' " & _
                 " GROUP BY tot.totRankOrder, tot.totOverall, t.city, t.name, bw.game_week ORDER BY tot.totRankOrder"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Depth chart rows of one team for a single exact position code, shallowest depth first.
    ''' </summary>
    Public Function F_DepthChartByPosition(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lTeamID As Long, ByVal sPosition As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT first_name, last_name, player_position, depth FROM (player as p INNER JOIN depth_chart_player d ON p.player_ID = d.player_ID) WHERE team_id = " & lTeamID & " AND player_position = " & cDB.Tick(sPosition) & " ORDER BY player_position, depth "

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' In season, the draft order is left out and all teams of the league are returned. Otherwise
    ''' draftorder is LEFT JOINed and the rows are sorted by dftOrder. When sDraftType is given, the
    ''' WHERE on d.dftType drops teams without an order row of that type.
    ''' </summary>
    Public Function F_DraftTeamTreeSetup(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long, ByVal bInSeason As Boolean, Optional ByVal sDraftType As String = "") As Boolean

        Dim sSQL As String = ""

        If bInSeason Then
            sSQL = "SELECT * FROM leagueteam as t WHERE t.teaLeagueID = " & lLeagueID
        Else
            'with draft order option
            sSQL = "SELECT * FROM leagueteam as t LEFT JOIN draftorder as d " & _
                   "ON d.dftTeamID = t.teaID WHERE t.teaLeagueID = " & lLeagueID & _
                   IIf(sDraftType.Length > 0, " AND d.dftType = " & cDB.Tick(sDraftType), "") & _
                   " ORDER BY d.dftOrder"
        End If

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Searches current-season roster players, with an optional UNION of teams as defenses. The
    ''' player half always leaves out C, G, T, P and KR, and bTeamDefOnly also leaves out the
    ''' individual defensive positions. sPlayerWhere and sTeamWhere are raw conditions. When
    ''' sTeamWhere is empty, the player half gets its own ORDER BY. Otherwise that ORDER BY is held
    ''' back, because only the last SELECT of a UNION may carry one, and the team half's ORDER BY
    ''' sorts the combined rows.
    ''' </summary>
    Public Function F_SearchPlayers(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal bTeamDefOnly As Boolean, _
                                    ByVal sPlayerWhere As String, ByVal sTeamWhere As String) As Boolean

        Dim sSQL As String = ""


        sSQL = "SELECT p.player_ID as player_ID, p.first_name as first_name, r.player_position as player_position, " & _
               "p.last_name as last_name, t.alias as alias, 'SCOUT' as btnScout, 'DRAFT' as btnDraft " & _
               "FROM ((roster_player AS r INNER JOIN player AS p ON r.player_id = p.player_id) " & _
               "INNER JOIN team AS t ON r.team_id = t.team_id) " & _
               "WHERE r.season = (SELECT Max(s.season) AS season FROM season AS s) AND r.player_position NOT IN ('C','G','T','P','KR') " & _
               IIf(bTeamDefOnly, "AND r.player_position NOT IN ('DE','DT','LB','S','CB') ", " ") & _
               IIf(sPlayerWhere <> "", " AND " & sPlayerWhere, "") & _
               IIf(sTeamWhere.Length > 0, " ", " ORDER BY p.last_name, p.first_name ")

        ' The team half reuses the player column names so the UNION lines up: team_ID becomes
        ' player_ID, city becomes first_name and 'DEF' fills the position.
        If sTeamWhere.Length > 0 Then
            sSQL &= "UNION SELECT t.team_ID as player_ID, t.city as first_name,  'DEF' as player_position, " & _
                    "t.name as last_name, t.alias as alias, 'SCOUT' as btnScout, 'DRAFT' as btnDraft FROM team AS t " & _
                    "WHERE " & sTeamWhere & " ORDER BY last_name, first_name"
        End If

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Mock draft entries of one kind in a league: bCPU selects mockType CPU, otherwise USER. The
    ''' LEFT JOIN keeps entries whose team row is missing, with a NULL teaName.
    ''' </summary>
    Public Function F_MockDraftList(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long, _
                                    ByVal bCPU As Boolean) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT m.mockTeamID, m.mockType, t.teaName, m.mockLeagueID, 'DELETE' as btnDelete FROM mockdraft m LEFT JOIN leagueteam t ON m.mockTeamID = t.teaID AND m.mockLeagueID = t.teaLeagueID " & _
               "WHERE m.mockLeagueID = " & lLeagueID & _
               " AND m.MockType = " & IIf(bCPU, cDB.Tick("CPU"), cDB.Tick("USER"))

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Draft order rows of one type in a league, with team names, in pick order; btnDelete is
    ''' constant text.
    ''' </summary>
    Public Function F_DraftOrder(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long, ByVal sType As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT d.dftTeamID, d.dftLeagueID, d.dftOrder, t.teaName, 'DELETE' as btnDelete " & _
               "FROM draftorder d LEFT JOIN leagueteam t ON d.dftTeamID = t.teaID AND d.dftLeagueID = t.teaLeagueID " & _
               "WHERE d.dftLeagueID = " & lLeagueID & " AND dftType = " & cDB.Tick(sType) & " ORDER BY dftOrder"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Picks the single best player by a position-weighted score. sWhere is required and supplies
    ''' every filter, league and availability included. The ORDER BY weights (QB 0.9, RB 1.9, WR
    ''' 1.6, TE 0.5, K 0.1, others 1) differ from those in Overall_Points (QB 1.1, RB 1.8, WR 1.8).
    ''' Example: a QB with 300 and an RB with 150 sort at 270 and 285, so the RB is returned, while
    ''' Overall_Points shows 330 for the QB and 270 for the RB.
    ''' </summary>
    Public Function F_NextBestPlayer(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal sWhere As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT TOP 1 p.player_ID as player_ID, p.first_name as first_name, " & _
               "r.player_position as player_position, p.last_name as last_name, " & _
               "t.alias as alias, tot.totOverall, tot.totType, iif(r.player_position = ""QB"", tot.totOverall * 1.1, iif(r.player_position = ""RB"", tot.totOverall * 1.8, iif(r.player_position = ""WR"", tot.totOverall * 1.8, iif(r.player_position = ""TE"", tot.totOverall * 0.5, iif(r.player_position = ""K"" , tot.totOverall * .1, tot.totOverall))))) as Overall_Points " & _
               "FROM (((roster_player AS r INNER JOIN player AS p ON r.player_id = p.player_id) " & _
               "INNER JOIN team AS t ON r.team_id = t.team_id) " & _
               "INNER JOIN totals as tot ON r.player_id = tot.totPlayerID) " & _
               "WHERE " & sWhere & _
               " ORDER BY iif(r.player_position = ""QB"", tot.totOverall * .9, iif(r.player_position = ""RB"", tot.totOverall * 1.9, iif(r.player_position = ""WR"", tot.totOverall * 1.6, iif(r.player_position = ""TE"", tot.totOverall * 0.5, iif(r.player_position = ""K"" , tot.totOverall * .1, tot.totOverall))))) desc"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Best remaining defense of a league: the highest 'T' total among teams that have no type 'T'
    ''' entry in team_player_draft.
    ''' </summary>
    Public Function F_NextBestDefense(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT TOP 1 t.team_ID as player_ID, t.city as first_name, " & _
               "'DEF' as player_position, t.name as last_name, " & _
               "t.alias as alias, tot.totOverall, tot.totType " & _
               "FROM (team AS t INNER JOIN totals as tot ON t.team_id = tot.totPlayerID) " & _
               "WHERE t.team_ID NOT IN (SELECT tpdID FROM team_player_draft WHERE tpdType = 'T') AND tot.totType = 'T' AND tot.totLeagueID = " & lLeagueID & _
               " ORDER BY tot.totOverall desc"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' sExceptPlayer has the form position:ID, for example RB:1234 or DEF:7. A non-empty value must
    ''' contain a colon followed by a number, or the Split index or CLng fails.
    ''' </summary>
    Public Function F_DraftedPlayersByTeam(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long, ByVal lTeamID As Long, Optional ByVal sExceptPlayer As String = "") As Boolean

        Dim asParts() As String
        Dim lID As Long
        Dim sPos As String

        ' When sExceptPlayer is empty, sPos stays Nothing and lID stays 0. Nothing compares
        ' unequal to DEF, so the player half gets AND d.dftPlayerID <> 0, which excludes only ID
        ' 0.
        If sExceptPlayer.Length > 0 Then
            asParts = Split(sExceptPlayer, ":")
            sPos = asParts(0)
            lID = CLng(asParts(1))
        End If

        Dim sSQL As String = ""

        ' Player and defense halves of one team's non-mock picks. The exclusion goes into the half
        ' that matches sPos: RB:1234 adds dftPlayerID <> 1234 to the player half, and DEF:7 adds
        ' dftPlayerID <> 7 to the defense half. chkState is the constant text False on every row.
        sSQL = "SELECT d.dftRound as round, lt.teaName as team_name, t.team_id as team_ID, t.alias, p.first_name as first_name, r.player_position as player_position, " & _
                "p.last_name as last_name, p.player_id as ID, 'False' as chkState " & _
                "FROM ((((roster_player AS r " & _
                "INNER JOIN player AS p ON r.player_id = p.player_id) " & _
                "INNER JOIN team AS t ON r.team_id = t.team_id) " & _
                "LEFT JOIN draft as d ON r.player_ID = d.dftplayerID) " & _
                "LEFT JOIN leagueteam as lt ON d.dftTeamID = lt.teaID) " & _
                "WHERE r.season = (SELECT Max(s.season) AS season FROM season AS s) AND d.dftLeagueID = " & lLeagueID & _
                " AND d.dftTeamID = " & lTeamID & " AND d.dftMock = 'N'" & _
                IIf(sPos <> "DEF", " AND d.dftPlayerID <> " & lID, "") & _
                " UNION " & _
                "SELECT d.dftRound as round, lt.teaName as team_name, t.team_id as team_ID, t.alias, t.city as first_name, 'DEF' as player_position, " & _
                "t.name as last_name, t.team_id as ID, 'False' as chkState " & _
                "FROM ((team as t LEFT JOIN draft as d ON t.team_ID = d.dftplayerID) LEFT JOIN leagueteam as lt ON d.dftTeamID = lt.teaID) " & _
                "WHERE d.dftLeagueID = " & lLeagueID & " AND d.dftTeamID = " & lTeamID & " AND d.dftMock = 'N'" & _
                IIf(sPos = "DEF", " AND d.dftPlayerID <> " & lID, "") & _
                " ORDER BY team_name, round"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' A player's last three games by season and week, newest first. FUMBLES adds rushing and
    ''' receiving fumbles lost; a NULL in either makes the sum NULL.
    ''' </summary>
    Public Function F_Last3WkAnalysis_Offense(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lPlayerID As Integer) As Boolean

        Dim sSQL As String = "SELECT TOP 3 " & _
                             "  pl.season AS SEASON, g.game_week AS GAME_WEEK, g.game_code AS GAME_CODE, " & _
                             "  pl.pass_yards AS PASS_YARDS, pl.pass_td AS PASS_TD, " & _
                             "  pl.interceptions AS INTERCEPTIONS, " & _
                             "  pl.rush_yards AS RUSH_YARDS, pl.rush_td AS RUSH_TD, " & _
                             "  pl.rec_yards AS REC_YARDS, pl.rec_td AS REC_TD, " & _
                             "  pl.rush_fumbles_lost + pl.rec_fumbles_lost AS FUMBLES " & _
                             "FROM player_log_offense AS pl " & _
                             "  INNER JOIN game AS g " & _
                             "  ON pl.game_code = g.game_code " & _
                             "WHERE pl.player_id = " & lPlayerID & _
                             " ORDER BY pl.season DESC, g.game_week DESC"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' A kicker's last three games. FIELD_GOALS_MADE adds the five distance buckets, for example 1
    ''' + 2 + 0 + 1 + 0 = 4.
    ''' </summary>
    Public Function F_Last3WkAnalysis_Kicker(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lPlayerID As Integer) As Boolean

        Dim sSQL As String = "SELECT TOP 3 " & _
                             "  pl.season AS SEASON, g.game_week AS GAME_WEEK, g.game_code AS GAME_CODE, " & _
                             "  pl.fg_made_0_19 + pl.fg_made_20_29 + pl.fg_made_30_39 + pl.fg_made_40_49 + pl.fg_made_50_plus AS FIELD_GOALS_MADE, " & _
                             "  pl.ex_pts_made AS EXTRA_POINTS_MADE " & _
                             "FROM player_log_kicking AS pl " & _
                             "  INNER JOIN game AS g " & _
                             "  ON pl.game_code = g.game_code " & _
                             "WHERE pl.player_id = " & lPlayerID & _
                             " ORDER BY pl.season DESC, g.game_week DESC"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' An individual defender's last three games. The opponent is the game_team row of the same
    ''' game with a different team_id (gto). That team's team_log_offense row gives TD_ALLOWED as
    ''' passing plus rushing touchdowns, and its points give POINTS_AGAINST.
    ''' </summary>
    Public Function F_Last3WkAnalysis_Defense(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lPlayerID As Integer) As Boolean

        Dim sSQL As String = "SELECT TOP 3 " & _
                             "  pl.season AS SEASON, g.game_week AS GAME_WEEK, g.game_code AS GAME_CODE, " & _
                             "  ol.pass_td + ol.rush_td AS TD_ALLOWED, " & _
                             "  gto.points AS POINTS_AGAINST, " & _
                             "  pl.touchdowns AS DEF_TD, pl.sacks AS SACKS, " & _
                             "  pl.interceptions AS INTERCEPTIONS, pl.fumbles_forced AS FUMBLES " & _
                             "FROM (((player_log_defense AS pl " & _
                             "  INNER JOIN game AS g " & _
                             "  ON pl.game_code = g.game_code) " & _
                             "  INNER JOIN game_team AS gto " & _
                             "  ON g.game_code = gto.game_code AND pl.team_id <> gto.team_id) " & _
                             "  INNER JOIN team_log_offense ol " & _
                             "  ON gto.game_code = ol.game_code AND gto.team_id = ol.team_id) " & _
                             "WHERE pl.player_id = " & lPlayerID & _
                             " ORDER BY pl.season DESC, g.game_week DESC"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Same as F_Last3WkAnalysis_Defense, but from the whole team's defensive log, keyed by team
    ''' ID.
    ''' </summary>
    Public Function F_Last3WkAnalysis_TeamDefense(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lTeamID As Integer) As Boolean

        Dim sSQL As String = "SELECT TOP 3 " & _
                             "  tl.season AS SEASON, g.game_week AS GAME_WEEK, g.game_code AS GAME_CODE, " & _
                             "  ol.pass_td + ol.rush_td AS TD_ALLOWED, " & _
                             "  gto.points AS POINTS_AGAINST, " & _
                             "  tl.touchdowns AS DEF_TD, tl.sacks AS SACKS, " & _
                             "  tl.interceptions AS INTERCEPTIONS, tl.fumbles_forced AS FUMBLES " & _
                             "FROM (((team_log_defense AS tl " & _
                             "  INNER JOIN game AS g " & _
                             "  ON tl.game_code = g.game_code) " & _
                             "  INNER JOIN game_team AS gto " & _
                             "  ON g.game_code = gto.game_code AND tl.team_id <> gto.team_id) " & _
                             "  INNER JOIN team_log_offense ol " & _
                             "  ON gto.game_code = ol.game_code AND gto.team_id = ol.team_id) " & _
                             "WHERE tl.team_id = " & lTeamID & _
                             " ORDER BY tl.season DESC, g.game_week DESC"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Joining game_team twice and requiring gto.team_id &lt;&gt; lTeamID leaves only the other
    ''' team's row, so OPP_TEAM_ID is the opponent.
    ''' </summary>
    Public Function F_Game(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lTeamID As Integer, ByVal nSeason As Short, ByVal yGameWeek As Byte) As Boolean

        'returns a single row (or no rows) containing game info
        'for the selected team in given season-game_week

        Dim sSQL As String = "SELECT " & _
                             " g.season AS SEASON, g.game_week AS GAME_WEEK, " & _
                             " g.game_code AS GAME_CODE, g.game_time AS GAME_TIME, " & _
                             " gt.team_id AS TEAM_ID, gt.is_home_team AS IS_HOME_TEAM, " & _
                             " gto.team_id AS OPP_TEAM_ID " & _
                             "FROM ((game AS g " & _
                             " INNER JOIN game_team AS gt " & _
                             "  ON g.game_code = gt.game_code) " & _
                             " INNER JOIN game_team AS gto " & _
                             "  ON g.game_code = gto.game_code) " & _
                             "WHERE g.season = " & nSeason & _
                             " AND g.game_week = " & yGameWeek & _
                             "  AND gt.team_id = " & lTeamID & _
                             " AND gto.team_id <> " & lTeamID

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Every game in which the player faced lOppTeamID, newest first. The opponent is the game_team
    ''' row of the same game whose team differs from the player's team in that game (pl.team_id).
    ''' </summary>
    Public Function F_AgainstOppAnalysis_Offense(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lPlayerID As Integer, ByVal lOppTeamID As Integer) As Boolean


        Dim sSQL As String = "SELECT " & _
                             "  pl.season AS SEASON, g.game_week AS GAME_WEEK, g.game_code AS GAME_CODE, " & _
                             "  pl.pass_yards AS PASS_YARDS, pl.pass_td AS PASS_TD, " & _
                             "  pl.interceptions AS INTERCEPTIONS, " & _
                             "  pl.rush_yards AS RUSH_YARDS, pl.rush_td AS RUSH_TD, " & _
                             "  pl.rec_yards AS REC_YARDS, pl.rec_td AS REC_TD, " & _
                             "  pl.rush_fumbles_lost + pl.rec_fumbles_lost AS FUMBLES " & _
                             "FROM ((player_log_offense AS pl " & _
                             "  INNER JOIN game AS g " & _
                             "  ON pl.game_code = g.game_code) " & _
                             "  INNER JOIN game_team AS gto " & _
                             "  ON g.game_code = gto.game_code AND pl.team_id <> gto.team_id) " & _
                             "WHERE pl.player_id = " & lPlayerID & _
                             "   AND gto.team_id = " & lOppTeamID & _
                             " ORDER BY pl.season DESC, g.game_week DESC"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Team defense against one opponent. TD_ALLOWED and POINTS_AGAINST are derived as in the
    ''' last-three-games version, but without TOP.
    ''' </summary>
    Public Function F_AgainstOppAnalysis_TeamDefense(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lTeamID As Integer, ByVal lOppTeamID As Integer) As Boolean

        Dim sSQL As String = "SELECT " & _
                             "  tl.season AS SEASON, g.game_week AS GAME_WEEK, g.game_code AS GAME_CODE, " & _
                             "  ol.pass_td + ol.rush_td AS TD_ALLOWED, " & _
                             "  gto.points AS POINTS_AGAINST, " & _
                             "  tl.touchdowns AS DEF_TD, tl.sacks AS SACKS, " & _
                             "  tl.interceptions AS INTERCEPTIONS, tl.fumbles_forced AS FUMBLES " & _
                             "FROM (((team_log_defense AS tl " & _
                             "  INNER JOIN game AS g " & _
                             "  ON tl.game_code = g.game_code) " & _
                             "  INNER JOIN game_team AS gto " & _
                             "  ON g.game_code = gto.game_code AND tl.team_id <> gto.team_id) " & _
                             "  INNER JOIN team_log_offense AS ol " & _
                             "  ON gto.game_code = ol.game_code AND gto.team_id = ol.team_id) " & _
                             "WHERE tl.team_id = " & lTeamID & _
                             "   AND gto.team_id = " & lOppTeamID & _
                             " ORDER BY tl.season DESC, g.game_week DESC"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' A kicker's games against one opponent, with made field goals summed across the distance
    ''' buckets.
    ''' </summary>
    Public Function F_AgainstOppAnalysis_Kicker(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lPlayerID As Integer, ByVal lOppTeamID As Integer) As Boolean

        Dim sSQL As String = "SELECT " & _
                             "  pl.season AS SEASON, g.game_week AS GAME_WEEK, g.game_code AS GAME_CODE, " & _
                             "  pl.fg_made_0_19 + pl.fg_made_20_29 + pl.fg_made_30_39 + pl.fg_made_40_49 + pl.fg_made_50_plus AS FIELD_GOALS_MADE, " & _
                             "  pl.ex_pts_made AS EXTRA_POINTS_MADE " & _
                             "FROM ((player_log_kicking AS pl " & _
                             "  INNER JOIN game AS g " & _
                             "  ON pl.game_code = g.game_code) " & _
                             "  INNER JOIN game_team AS gto " & _
                             "  ON g.game_code = gto.game_code AND pl.team_id <> gto.team_id) " & _
                             "WHERE pl.player_id = " & lPlayerID & _
                             "   AND gto.team_id = " & lOppTeamID & _
                             " ORDER BY pl.season DESC, g.game_week DESC"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' A defender's games against one opponent, with the same columns as F_Last3WkAnalysis_Defense
    ''' but no three-row limit.
    ''' </summary>
    Public Function F_AgainstOppAnalysis_Defense(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lPlayerID As Integer, ByVal lOppTeamID As Integer) As Boolean

        Dim sSQL As String = "SELECT " & _
                             "  pl.season AS SEASON, g.game_week AS GAME_WEEK, g.game_code AS GAME_CODE, " & _
                             "  ol.pass_td + ol.rush_td AS TD_ALLOWED, " & _
                             "  gto.points AS POINTS_AGAINST, " & _
                             "  pl.touchdowns AS DEF_TD, pl.sacks AS SACKS, " & _
                             "  pl.interceptions AS INTERCEPTIONS, pl.fumbles_forced AS FUMBLES " & _
                             "FROM (((player_log_defense AS pl " & _
                             "  INNER JOIN game AS g " & _
                             "  ON pl.game_code = g.game_code) " & _
                             "  INNER JOIN game_team AS gto " & _
                             "  ON g.game_code = gto.game_code AND pl.team_id <> gto.team_id) " & _
                             "  INNER JOIN team_log_offense AS ol " & _
                             "  ON gto.game_code = ol.game_code AND gto.team_id = ol.team_id) " & _
                             "WHERE pl.player_id = " & lPlayerID & _
                             "   AND gto.team_id = " & lOppTeamID & _
                             " ORDER BY pl.season DESC, g.game_week DESC"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Projected stats of a player for the newest season. The position picks the table: offense for
    ''' QB, RB, WR and TE, kicking for K, and defense for DT, S, CB, DE, LB and NT. Any other code
    ''' leaves sTable Nothing, and the FROM clause then names no table. The projected_player_percent
    ''' join must match on both player and season.
    ''' </summary>
    Public Function F_ProjectedStatsPlayer(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lPlayerID As Long, ByVal sPosition As String) As Boolean


        Dim sSQL As String
        Dim sTable As String

        Select Case sPosition
            Case "QB", "RB", "WR", "TE"
                sTable = "projected_player_stats_offense as proj "
            Case "K"
                sTable = "projected_player_stats_kicking as proj "
            Case "DT", "S", "CB", "DE", "LB", "NT"
                sTable = "projected_player_stats_defense as proj "
        End Select

        sSQL = "SELECT * FROM ((" & sTable & "INNER JOIN roster_player as rp on proj.player_ID = rp.player_ID) " & _
               "INNER JOIN projected_player_percent as ppp on proj.player_ID = ppp.player_ID and proj.season = ppp.season) " & _
               "WHERE proj.player_id = " & lPlayerID & " AND proj.season = (SELECT MAX(season) FROM season)"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Uses the same table choice as F_ProjectedStatsPlayer, but returns only the projected table's
    ''' own columns, without the roster and percent joins.
    ''' </summary>
    Public Function F_ProjectedStatsPlayerForView(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lPlayerID As Long, ByVal sPosition As String) As Boolean

        Dim sSQL As String
        Dim sTable As String

        Select Case sPosition
            Case "QB", "RB", "WR", "TE"
                sTable = "projected_player_stats_offense "
            Case "K"
                sTable = "projected_player_stats_kicking "
            Case "DT", "S", "CB", "DE", "LB", "NT"
                sTable = "projected_player_stats_defense "
        End Select

        sSQL = "SELECT * FROM " & sTable & "WHERE player_id = " & lPlayerID & " AND season = (SELECT MAX(season) FROM season)"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function
    ''' <summary>
    ''' Projected defense of one team for the newest season, with the team's own columns attached by
    ''' the inner join.
    ''' </summary>
    Public Function F_ProjectedStatsDefense(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lTeamID As Long) As Boolean

        Dim sSQL As String = "SELECT * " & _
                             " FROM projected_team_stats_defense as proj INNER JOIN team as t ON t.team_ID = proj.team_ID " & _
                             " WHERE proj.team_id = " & lTeamID & " AND season = (SELECT MAX(season) FROM season)"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Projected defense columns only, without the team join.
    ''' </summary>
    Public Function F_ProjectedStatsDefenseForView(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lTeamID As Long) As Boolean

        Dim sSQL As String = "SELECT * " & _
                             " FROM projected_team_stats_defense " & _
                             " WHERE team_id = " & lTeamID & " AND season = (SELECT MAX(season) FROM season)"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function


    ''' <summary>
    ''' Flat scoring rules of a league that apply to one position. The defensive codes DT, DE, NT,
    ''' LB, CB and S are all looked up under the identifier DEF; any other code is used as given.
    ''' The WHERE on scoredefault.scrIdentifier keeps only rules that have a matching default row,
    ''' despite the LEFT JOIN.
    ''' </summary>
    Public Function F_ScoreFlatValues(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long, ByVal sPosition As String) As Boolean

        Dim sSQL As String
        Dim sNewPos As String

        If sPosition = "DT" Or sPosition = "DE" Or sPosition = "NT" Or sPosition = "LB" Or sPosition = "CB" Or sPosition = "S" Then
            sNewPos = "DEF"
        Else

            sNewPos = sPosition

        End If
        sSQL = "SELECT * FROM ((scoreflat LEFT JOIN scoredefault ON scoreflat.scfCode = scoredefault.scrCode) " & _
               "LEFT JOIN scoretypes ON scoreflat.scfCode = scoretypes.styCode) " & _
               "WHERE scoreflat.scfLeagueID = " & lLeagueID & " AND scoredefault.scrIdentifier = " & cDB.Tick(sNewPos)


        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Tier scoring rules of a league for one position, with the same DEF mapping as
    ''' F_ScoreFlatValues. Every selected column is in the GROUP BY, so it acts as DISTINCT over
    ''' rows the scoredefault join may repeat. Ordering by code and then start keeps each code's
    ''' tiers in rising range order.
    ''' </summary>
    Public Function F_ScoreTierValues(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long, ByVal sPosition As String) As Boolean

        Dim sSQL As String
        Dim sNewPos As String

        If sPosition = "DT" Or sPosition = "DE" Or sPosition = "NT" Or sPosition = "LB" Or sPosition = "CB" Or sPosition = "S" Then
            sNewPos = "DEF"
        Else

            sNewPos = sPosition

        End If


        sSQL = "SELECT scoretier.sctCode, scoretier.sctStart, scoretier.sctEnd, scoretier.sctPoints, scoretier.sctLeagueID, scoredefine.scdType, scoretypes.styFieldName FROM (((scoretier " & _
                "INNER JOIN scoretypes ON scoretier.sctCode = scoretypes.styCode) " & _
                "INNER JOIN scoredefine ON scoredefine.scdCode = scoretypes.styCode) " & _
                "INNER JOIN scoredefault ON scoredefault.scrCode = scoretier.sctCode) " & _
                "WHERE scoretier.sctLeagueID = " & lLeagueID & " AND scoredefault.scrIdentifier = " & cDB.Tick(sNewPos) & _
                " GROUP BY scoretier.sctCode, scoretier.sctStart, scoretier.sctEnd, scoretier.sctPoints, scoretier.sctLeagueID, scoredefine.scdType, scoretypes.styFieldName ORDER BY scoretier.sctCode, scoretier.sctStart, scoretier.sctEnd, scoretier.sctPoints, scoretier.sctLeagueID, scoredefine.scdType, scoretypes.styFieldName"


        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' sFieldName is the raw column list read from player_score. One row comes back per game of
    ''' that season with the given score type.
    ''' </summary>
    Public Function F_PlayerSeasonTierScoreValues(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal sFieldName As String, ByVal lPlayerID As Long, ByVal lSeason As Long, ByVal lScoreType As Long) As Boolean

        'Get single player's stats for a season
        'in terms of those "thrown over" from a league setting
        'to be applied against its corresponding tier(s)

        Dim sSQL As String


        sSQL = "SELECT " & sFieldName & " FROM player_score as ps INNER JOIN game as g ON ps.game_code = g.game_code " & _
               "WHERE ps.player_ID = " & lPlayerID & " AND g.season = " & lSeason & _
               " And ps.score_type_id = " & lScoreType

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' sCode picks the opponent figure: DEFPA takes the opponent's points, DEFPAY its passing yards
    ''' and DEFRUY its rushing yards. One row comes back per game of the season, found by pairing
    ''' the team's game_team row with the other team's row (op) and its offense log (oplo). Any
    ''' other code leaves sDefValue Nothing and the SELECT list empty.
    ''' </summary>
    Public Function F_TeamSeasonTierScoreValues(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lTeamID As Long, ByVal lSeason As Long, ByVal sCode As String) As Boolean

        'Would be the same as:
        'Get team's def stats for a season,
        'but it's sorted by the opponents for this team
        'A team's def stats totally result in OFF stats and points
        'given up by the opponents

        Dim sDefValue As String, sSQL As String

        Select Case sCode

            Case "DEFPA"
                sDefValue = "op.points as DEF_VALUE"

            Case "DEFPAY"
                sDefValue = "oplo.pass_yards as DEF_VALUE"

            Case "DEFRUY"
                sDefValue = "oplo.rush_yards as DEF_VALUE"

        End Select

        sSQL = "SELECT " & sDefValue & _
                   " FROM ((game_team AS t INNER JOIN game AS g " & _
                   "ON t.game_code = g.game_code) " & _
                   "INNER JOIN game_team AS op ON g.game_code = op.game_code AND t.team_id <> op.team_id) " & _
                   "INNER JOIN team_log_offense AS oplo on g.game_code = oplo.game_code AND op.team_id = oplo.team_id " & _
                   "WHERE g.season = " & lSeason & " AND t.team_id = " & lTeamID

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Up to three seasons from the season table, newest first. In season, the upper bound is the
    ''' newest season; out of season, it is the one before. Example: if the newest is N, in season
    ''' gives N, N-1 and N-2, and out of season gives N-1, N-2 and N-3. Only seasons present in the
    ''' table are returned.
    ''' </summary>
    Public Function F_Last3Seasons(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal bInSeason As Boolean) As Boolean

        'GO BACK 2 YEARS ON DB...
        'GET CURRENT SEASON...
        'GET PREVIOUS YEAR...
        'GET LAST TO YEAR...

        Dim sSQL As String, sSeason As String

        If bInSeason Then
            sSeason = " (SELECT Max(s.season) AS season FROM season AS s) "
        Else
            ' Subtracting one inside the subquery moves the whole three-season window back by one
            ' season.
            sSeason = " (SELECT Max(s.season) - 1 AS season FROM season AS s) "
        End If

        sSQL = "SELECT TOP 3 season FROM season WHERE season <= " & sSeason & "ORDER BY season desc"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function
    ''' <summary>
    ''' DEF rows come from team alone, with city and name in the first and last name slots. Other
    ''' players are joined through roster, roster_player, player, team_player and team, with
    ''' team_player matched to the roster's season. A player found on several seasons' rosters
    ''' yields one row per matching season.
    ''' </summary>
    Public Function F_PlayerInfo(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lID As Long, ByVal sPosition As String) As Boolean

        Dim sSQL As String

        If sPosition = "DEF" Then

            sSQL = "SELECT t.city as first_name, t.name as last_name, 'DEF' as player_position FROM team AS t WHERE t.team_id= " & lID

        Else

            sSQL = "SELECT first_name, player_position, last_name, experience_years, city, name, rp.team_id as TEAMID FROM ((roster AS r INNER JOIN roster_player AS rp ON r.roster_id = rp.roster_id) " & _
            "INNER JOIN player AS p ON rp.player_id = p.player_id) INNER JOIN (team INNER JOIN team_player " & _
            "ON team.team_id = team_player.team_id) ON (team_player.player_id = p.player_id) AND (r.season = team_player.season) " & _
            "WHERE (((p.player_id)= " & lID & " ))"
        End If

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function
    Public Function F_PlayerNews(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lPlayerID As Long) As Boolean

        'get top 5 player_news items, most recent first

        Dim sSQL As String

        ' news_id is returned so that a row can be passed to R_PlayerNewsText to fetch its full
        ' text.
        sSQL = "SELECT TOP 5 news, news_date, news_id FROM player_news as r WHERE r.player_ID = " & lPlayerID & " ORDER BY news_date desc"
        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Totals of a league with a position on each row, sorted by position and then highest total.
    ''' The first half takes any totals row whose totPlayerID has a roster_player row. The second
    ''' half adds the 'T' rows, labelled DEF.
    ''' </summary>
    Public Function F_RankByPosition(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String

        sSQL = "SELECT totPlayerID, totTeamID, totType as draft_type, totOverall, player_position FROM totals INNER JOIN roster_player as rp ON rp.player_ID = totals.totPlayerID WHERE totLeagueID = " & lLeagueID & _
                " UNION SELECT totPlayerID, totTeamID, totType as draft_type, totOverall, 'DEF' as player_position FROM totals WHERE totLeagueID = " & lLeagueID & _
                " AND totType = 'T' " & _
                " ORDER BY player_position, totOverall desc"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Ranked list of one position in a league. For players, sPosition is inserted without quoting,
    ''' so it must already be quoted, for example 'QB'. OLDRANK is a second copy of totRankOrder as
    ''' read, the kind of value U_RankTotalsOthers takes as lOldRank. The DEF list shows 'T' totals
    ''' joined to team and has no OLDRANK column.
    ''' </summary>
    Public Function F_RankPlayerList(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long, ByVal sPosition As String) As Boolean

        Dim sSQL As String

        If sPosition <> "DEF" Then

            sSQL = "SELECT first_name, last_name, alias, totPlayerID, totTeamID, totType, totRankOrder, totRankOrder as OLDRANK, 'UPDATE' as btnUpdate FROM (((totals INNER JOIN roster_player as rp ON rp.player_ID = totals.totPlayerID) INNER JOIN player as p ON totals.totPlayerID = p.player_ID) INNER JOIN team as t ON t.team_ID = rp.team_ID) WHERE totLeagueID = " & lLeagueID & " AND totType = 'P' AND player_position = " & sPosition & " ORDER BY totRankOrder, last_name "

        Else

            sSQL = "SELECT city as first_name, name as last_name, alias, totPlayerID, totTeamID, totType, totRankOrder, 'UPDATE' as btnUpdate FROM totals INNER JOIN team as t ON t.team_ID = totals.totPlayerID WHERE totLeagueID = " & lLeagueID & " AND totType = 'T'  ORDER BY totRankOrder, city "

        End If


        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Season stats of a player for three seasons, newest first, with the same position-to-table
    ''' choice as F_ProjectedStatsPlayer. The three years are inserted as text into IN( ), so each
    ''' must be a bare number.
    ''' </summary>
    Public Function F_YearlyStatsPlayer(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lPlayerID As Long, ByVal sPosition As String, _
                                ByVal sYear1 As String, ByVal sYear2 As String, ByVal sYear3 As String) As Boolean

        Dim sSQL As String
        Dim sTable As String

        Select Case sPosition
            Case "QB", "RB", "WR", "TE"
                sTable = "season_player_stats_offense "
            Case "K"
                sTable = "season_player_stats_kicking "
            Case "DT", "S", "CB", "DE", "LB", "NT"
                sTable = "season_player_stats_defense "
        End Select

        sSQL = "SELECT * FROM " & sTable & "WHERE player_id = " & lPlayerID & " AND season IN(" & sYear1 & "," & sYear2 & "," & sYear3 & ") ORDER BY season desc"



        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function
    ''' <summary>
    ''' Season defense stats of a team for three seasons, with the team's kicking stats for the same
    ''' season attached when a row exists.
    ''' </summary>
    Public Function F_YearlyStatsDefense(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lTeamID As Long, _
                                         ByVal sYear1 As String, ByVal sYear2 As String, ByVal sYear3 As String) As Boolean


        Dim sSQL As String


        sSQL = "SELECT * FROM season_team_stats_defense as def LEFT JOIN season_team_stats_kicking as kick ON def.team_ID = kick.team_ID AND def.season = kick.season WHERE def.team_id = " & lTeamID & " AND def.season IN(" & sYear1 & "," & sYear2 & "," & sYear3 & ") ORDER BY def.season desc"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function
    ''' <summary>
    ''' Weekly log of a player or defense for one season; the statement comes from XWeeklyStatQuery.
    ''' </summary>
    Public Function F_WeeklyStatsPlayer(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lID As Long, ByVal sPosition As String, ByVal sYear As String) As Boolean

        Dim sSQL As String

        sSQL = XWeeklyStatQuery(sPosition, lID, sYear)

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Returns the weekly-stats statement for a position. Each log table is first filtered to the
    ''' season through Access's [SELECT ...]. AS alias derived-table form, then joined. OPPONENT is
    ''' worked out per game: when the player's team is the home team, the away team's alias is
    ''' looked up, otherwise the home team's, and the result is upper-cased. A position not listed,
    ''' NT for instance, leaves sSQL Nothing.
    ''' </summary>
    Private Function XWeeklyStatQuery(ByVal sPosition As String, ByVal ID As Long, ByVal sYear As String) As String

        Dim sSQL As String

        Select Case sPosition
            Case "QB"
                ' Quarterback columns. Fumbles come from a LEFT JOIN, so games without a fumble
                ' row show 0. The bye_week join attaches the team's bye week, so BYEWEEK repeats
                ' on every row.
                sSQL = "SELECT b.game_week as BYEWEEK, g.game_week AS WEEK, UCASE(IIF(plo.team_id = g.home_team_id, (SELECT alias FROM team WHERE team_id = g.away_team_id), (SELECT alias FROM team WHERE team_id = g.home_team_id))) AS OPPONENT, " & _
                    "plo.pass_completions AS PASSCOMP, plo.pass_attempts AS PASSATT, plo.pass_yards AS PASSYDS, plo.pass_td AS PASSTD, " & _
                    "plo.interceptions AS INTERCEPTION, IIF(ISNULL(plf.fumbles_lost), 0, plf.fumbles_lost) AS FUMBLE, " & _
                    "plo.rush_attempts AS RUSHATT, " & _
                    "plo.rush_yards AS RUSHYDS, plo.rush_td AS RUSHTD " & _
                    "FROM ((((player AS p INNER JOIN [Select * FROM player_log_offense WHERE season= " & sYear & "]. AS plo " & _
                    "ON p.player_id = plo.player_id) LEFT JOIN [Select * FROM player_log_fumbles WHERE season= " & sYear & "]. AS plf " & _
                    "ON (plo.game_code = plf.game_code) AND (plo.player_id = plf.player_id)) INNER JOIN game AS g " & _
                    "ON plo.game_code = g.game_code) INNER JOIN [Select * FROM bye_week WHERE season= " & sYear & "]. AS b " & _
                    "ON b.team_id = plo.team_id) WHERE (((p.player_id) = " & ID & " )) ORDER BY g.game_week"
            Case "RB"

                ' Running back: rushing columns first, then receiving, with the same joins and
                ' fumble default as the QB branch.
                sSQL = "SELECT b.game_week as BYEWEEK, g.game_week AS WEEK, UCASE(IIF(plo.team_id = g.home_team_id, (SELECT alias FROM team WHERE team_id = g.away_team_id), (SELECT alias FROM team WHERE team_id = g.home_team_id))) AS OPPONENT, " & _
                    "plo.rush_attempts as RUSHATT, plo.rush_yards as RUSHYDS, plo.rush_td as RUSHTD, " & _
                    "IIF(ISNULL(plf.fumbles_lost), 0, plf.fumbles_lost) as FUMBLE, " & _
                    "plo.receptions as RECEPTION, plo.rec_yards as RECYDS, plo.rec_td as RECTD " & _
                    "FROM ((((player as p INNER JOIN [Select * FROM player_log_offense WHERE season= " & sYear & "]. AS plo " & _
                    "ON p.player_id = plo.player_id) LEFT JOIN [Select * FROM player_log_fumbles WHERE season= " & sYear & "]. AS plf " & _
                    "ON (plo.game_code = plf.game_code) AND (plo.player_id = plf.player_id)) INNER JOIN game AS g " & _
                    "ON plo.game_code = g.game_code) INNER JOIN [Select * FROM bye_week WHERE season= " & sYear & "]. AS b " & _
                    "ON b.team_id = plo.team_id) WHERE (((p.player_id) = " & ID & " )) ORDER BY g.game_week"
            Case "WR"
                ' Wide receiver: receiving columns first, then rushing.
                sSQL = "SELECT b.game_week as BYEWEEK, g.game_week AS WEEK, UCASE(IIF(plo.team_id = g.home_team_id, (SELECT alias FROM team WHERE team_id = g.away_team_id), (SELECT alias FROM team WHERE team_id = g.home_team_id))) AS OPPONENT, " & _
                    "plo.receptions as RECEPTION, plo.rec_yards as RECYDS, plo.rec_td as RECTD, " & _
                    "IIF(ISNULL(plf.fumbles_lost), 0, plf.fumbles_lost) as FUMBLE, " & _
                    "plo.rush_attempts as RUSHATT, plo.rush_yards as RUSHYDS, plo.rush_td as RUSHTD " & _
                    "FROM ((((player as p INNER JOIN [Select * FROM player_log_offense WHERE season= " & sYear & "]. AS plo " & _
                    "ON p.player_id = plo.player_id) LEFT JOIN [Select * FROM player_log_fumbles WHERE season= " & sYear & "]. AS plf " & _
                    "ON (plo.game_code = plf.game_code) AND (plo.player_id = plf.player_id)) INNER JOIN game AS g " & _
                    "ON plo.game_code = g.game_code) INNER JOIN [Select * FROM bye_week WHERE season= " & sYear & "]. AS b " & _
                    "ON b.team_id = plo.team_id) WHERE (((p.player_id) = " & ID & " )) ORDER BY g.game_week"
            Case "TE"
                ' Tight end uses the same columns and order as WR.
                sSQL = "SELECT b.game_week as BYEWEEK, g.game_week AS WEEK, UCASE(IIF(plo.team_id = g.home_team_id, (SELECT alias FROM team WHERE team_id = g.away_team_id), (SELECT alias FROM team WHERE team_id = g.home_team_id))) AS OPPONENT, " & _
                    "plo.receptions as RECEPTION, plo.rec_yards as RECYDS, plo.rec_td as RECTD, " & _
                    "IIF(ISNULL(plf.fumbles_lost), 0, plf.fumbles_lost) as FUMBLE, " & _
                    "plo.rush_attempts as RUSHATT, plo.rush_yards as RUSHYDS, plo.rush_td as RUSHTD " & _
                    "FROM ((((player as p INNER JOIN [Select * FROM player_log_offense WHERE season= " & sYear & "]. AS plo " & _
                    "ON p.player_id = plo.player_id) LEFT JOIN [Select * FROM player_log_fumbles WHERE season= " & sYear & "]. AS plf " & _
                    "ON (plo.game_code = plf.game_code) AND (plo.player_id = plf.player_id)) INNER JOIN game AS g " & _
                    "ON plo.game_code = g.game_code) INNER JOIN [Select * FROM bye_week WHERE season= " & sYear & "]. AS b " & _
                    "ON b.team_id = plo.team_id) WHERE (((p.player_id) = " & ID & " )) ORDER BY g.game_week"
            Case "K"
                ' Kicker: field goal and extra point attempts and makes per game, from the kicking
                ' log, with no fumble join.
                sSQL = "SELECT b.game_week as BYEWEEK, g.game_week AS WEEK, UCASE(IIF(plk.team_id = g.home_team_id, (SELECT alias FROM team WHERE team_id = g.away_team_id), (SELECT alias FROM team WHERE team_id = g.home_team_id))) AS OPPONENT, " & _
                    "plk.fg_att as FGATT, plk.fg_made as FGMADE, plk.fg_percent as FGPERCENT, plk.ex_pts_att as PATATT, plk.ex_pts_made as PATMADE " & _
                    "FROM (((player as p INNER JOIN [Select * FROM player_log_kicking WHERE season= " & sYear & "]. AS plk " & _
                    "ON p.player_id = plk.player_id) INNER JOIN game AS g " & _
                    "ON plk.game_code = g.game_code) INNER JOIN [Select * FROM bye_week WHERE season= " & sYear & "]. AS b " & _
                    "ON b.team_id = plk.team_id) WHERE (((p.player_id) = " & ID & " )) ORDER BY g.game_week"
            Case "DEF"
                ' Team defense: joins the team's defense, offense and return logs for each of its
                ' games. The fumbles subquery is filtered to the team ID inside its brackets,
                ' because its ON clause matches on game_code only. Missing fumble rows show 0.
                ' This branch has no ORDER BY.
                sSQL = "SELECT b.game_week as BYEWEEK, g.game_week as WEEK, gt.points as PTSALL, (tlo.pass_yards + tlo.rush_yards) as TOTYDS, " & _
                     "tlo.rush_yards as RUSHYDS, tlo.pass_yards as PASSYDS, tld.touchdowns as DEFTOUCH, tld.total_tackles as TACKLES, " & _
                     "tld.sacks as SACKS, tld.safeties as SAFETIES, tld.interceptions as INTERCEPTION, " & _
                     "IIF(ISNULL(tlf.fumbles), 0, tlf.fumbles) as FORFUM, IIF(ISNULL(tlf.fumbles_lost), 0, tlf.fumbles_lost) as RECFUM, " & _
                     "tlr.pr_yards as PUNTYDS,  tlr.kr_yards as KOYDS, (tlr.kr_touchdowns + tlr.pr_touchdowns) as STTD, " & _
                     "UCASE(IIF(tld.team_id = g.home_team_id, (SELECT alias FROM team WHERE team_id = g.away_team_id), (SELECT alias FROM team WHERE team_id = g.home_team_id))) AS OPPONENT " & _
                    "FROM (((((((team as t INNER JOIN game_team AS gt " & _
                    "ON t.team_id = gt.team_id) INNER JOIN game as g " & _
                    "ON gt.game_code = g.game_code) INNER JOIN [Select * FROM team_log_defense WHERE season= " & sYear & "]. AS tld " & _
                    "ON t.team_id = tld.team_id AND gt.game_code = tld.game_code) INNER JOIN [Select * FROM team_log_offense WHERE season= " & sYear & "]. AS tlo " & _
                    "ON t.team_id = tlo.team_id AND gt.game_code = tlo.game_code) INNER JOIN [Select * FROM team_log_returns WHERE season= " & sYear & "]. AS tlr " & _
                    "ON t.team_id = tlr.team_id AND gt.game_code = tlr.game_code) LEFT JOIN [Select * FROM team_log_fumbles WHERE season= " & sYear & " AND team_id = " & ID & "]. AS tlf " & _
                    "ON gt.game_code = tlf.game_code)INNER JOIN [Select * FROM bye_week WHERE season= " & sYear & "]. AS b " & _
                    "ON b.team_id = t.team_id) WHERE (((t.team_id) = " & ID & "))"
            Case "DT", "DE", "LB", "S", "CB"
                ' Individual defenders: DEFTOUCH adds interception and fumble return touchdowns.
                ' The return and fumble logs are LEFT JOINed, and RECFUM shows 0 when no fumble
                ' row exists. This branch also returns TEAMID.
                sSQL = "SELECT b.game_week as BYEWEEK, g.game_week as WEEK, (pld.int_td + plf.fumble_ret_td) as DEFTOUCH, pld.total_tackles as TACKLES, " & _
                     "pld.sacks as SACKS, pld.safeties as SAFETIES, pld.interceptions as INTERCEPTION, " & _
                     "pld.fumbles_forced as FORFUM, IIF(ISNULL(plf.fumble_returns), 0, plf.fumble_returns) as RECFUM, " & _
                     "plr.pr_yards as PUNTYDS, plr.kr_yards as KOYDS, (plr.pr_touchdowns + plr.kr_touchdowns) as STTD, " & _
                     "pld.team_id as TEAMID, " & _
                     "UCASE(IIF(pld.team_id = g.home_team_id, (SELECT alias FROM team WHERE team_id = g.away_team_id), (SELECT alias FROM team WHERE team_id = g.home_team_id))) AS OPPONENT " & _
                    "FROM (((((player as p INNER JOIN [Select * FROM player_log_defense WHERE season= " & sYear & "]. AS pld " & _
                    "ON p.player_id = pld.player_id) LEFT JOIN [Select * FROM player_log_returns WHERE season= " & sYear & "]. AS plr " & _
                    "ON (pld.game_code = plr.game_code) AND (pld.player_id = plr.player_id)) LEFT JOIN [Select * FROM player_log_fumbles WHERE season= " & sYear & "]. AS plf " & _
                    "ON (pld.game_code = plf.game_code) AND (pld.player_id = plf.player_id)) INNER JOIN game AS g " & _
                    "ON pld.game_code = g.game_code) INNER JOIN [Select * FROM bye_week WHERE season= " & sYear & "]. AS b " & _
                    "ON b.team_id = pld.team_id) WHERE (((p.player_id) = " & ID & " )) ORDER BY g.game_week"
        End Select

        Return sSQL
    End Function

    ''' <summary>
    ''' sSetStrings is a complete SET list, for example leaName = 'X', leaRounds = 15, and is
    ''' inserted as given.
    ''' </summary>
    Public Function U_League(ByRef cDB As clsDatabase, ByVal sSetStrings As String, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String

        sSQL = "UPDATE league SET " & sSetStrings & " WHERE leaLeagueID = " & lLeagueID

        cDB.Update(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Overwrites every listed column of one team, matched on both league and team ID; the fee
    ''' amounts are inserted as plain numbers.
    ''' </summary>
    Public Function U_Team(ByRef cDB As clsDatabase, ByVal lTeamID As Long, ByVal lLeagueID As Long, ByVal sTeamName As String, _
                           ByVal sTeamOwner As String, ByVal sTeamPhone As String, _
                           ByVal sTeamEmail As String, ByVal dFeePaid As Decimal, ByVal dStillOwe As Decimal) As Boolean

        Dim sSQL As String

        sSQL = "UPDATE leagueteam" & _
                " SET teaName = " & cDB.Tick(sTeamName) & _
                ", teaOwner = " & cDB.Tick(sTeamOwner) & _
                ", teaPhone = " & cDB.Tick(sTeamPhone) & _
                ", teaEmail = " & cDB.Tick(sTeamEmail) & _
                ", teaFeePaid = " & dFeePaid & _
                ", teaStillOwe = " & dStillOwe & _
                " WHERE teaLeagueID = " & lLeagueID & _
                " AND teaID = " & lTeamID

        cDB.Update(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Replaces the points and per value of one flat rule. The per value becomes R_ScoreStat's
    ''' divisor, where anything below 1 counts as 1.
    ''' </summary>
    Public Function U_ScoreFlat(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal sScoreCode As String, ByVal lPoints As Long, ByVal lPer As Long) As Boolean

        Dim sSQL As String

        sSQL = "UPDATE scoreflat SET scfPoints = " & lPoints & ", scfPer = " & lPer & _
                " WHERE scfLeagueID = " & lLeagueID & _
                " AND scfCode = " & cDB.Tick(sScoreCode)

        cDB.Update(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' A tier is identified by league, code and its current start and end, so the old bounds find
    ''' the row and the new ones replace them. Example: old 100-199, new 100-149 and 4 points
    ''' rewrite that tier as 100-149 worth 4.
    ''' </summary>
    Public Function U_ScoreTier(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal sScoreCode As String, _
                                ByVal lStart_OLD As Long, ByVal lEnd_OLD As Long, _
                                ByVal lStart_NEW As Long, ByVal lEnd_NEW As Long, ByVal lPoints As Long) As Boolean

        Dim sSQL As String

        sSQL = "UPDATE scoretier SET sctPoints = " & lPoints & _
                ",  sctStart = " & lStart_NEW & _
                ",  sctEnd = " & lEnd_NEW & _
                " WHERE sctLeagueID = " & lLeagueID & _
                " AND sctCode = " & cDB.Tick(sScoreCode) & _
                " AND sctStart = " & lStart_OLD & _
                " AND sctEnd = " & lEnd_OLD

        cDB.Update(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Changes the round of one draft row, matched on league, player, team, type and drafted
    ''' marker.
    ''' </summary>
    Public Function U_KeeperPlayerRound(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal lPlayerID As Long, _
                                        ByVal lTeamID As Long, ByVal sDraftType As String, ByVal sDrafted As String, _
                                        ByVal lRound As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "UPDATE draft SET dftRound = " & lRound & _
                " WHERE dftLeagueID = " & lLeagueID & " and dftplayerid = " & lPlayerID & _
                " and dftTeamID =  " & lTeamID & " and dftType =  " & cDB.Tick(sDraftType) & _
                " and dftDrafted =  " & cDB.Tick(sDrafted)

        cDB.Update(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Sets mockIsCommitted to Y or N for every mock entry in the league at once.
    ''' D_MockDraftTeamNotCommitted removes the rows left at N.
    ''' </summary>
    Public Function U_MockDraftTeam(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal bCommitted As Boolean) As Boolean

        Dim sSQL As String = ""

        sSQL = "UPDATE mockDraft" & _
                " SET mockIsCommitted = " & IIf(bCommitted, cDB.Tick("Y"), cDB.Tick("N")) & _
                " WHERE mockLeagueID = " & lLeagueID

        cDB.Update(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Moves one team to a new dftOrder within a draft type; the other teams' positions are not
    ''' shifted.
    ''' </summary>
    Public Function U_DraftOrderPosition(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal lTeamID As Long, ByVal sType As String, ByVal lPosition As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "UPDATE draftOrder" & _
                " SET dftOrder = " & lPosition & _
                " WHERE dftLeagueID = " & lLeagueID & _
                " AND dftTeamID = " & lTeamID & _
                " AND dftType = " & cDB.Tick(sType)

        cDB.Update(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Sets the commit flag on every order row of one type in the league.
    ''' D_DraftOrderTeamNotCommitted deletes the rows still at N.
    ''' </summary>
    Public Function U_DraftOrder(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal sType As String, ByVal bCommitted As Boolean) As Boolean

        Dim sSQL As String = ""

        sSQL = "UPDATE draftorder" & _
                " SET dftIsCommitted = " & IIf(bCommitted, cDB.Tick("Y"), cDB.Tick("N")) & _
                " WHERE dftLeagueID = " & lLeagueID & _
                " AND dftType = " & cDB.Tick(sType)

        cDB.Update(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Sets the rank of one totals row, identified by league, type, player and team.
    ''' </summary>
    Public Function U_RankTotals(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal lPlayerID As Long, _
                                 ByVal lTeamID As Long, ByVal sType As String, ByVal lRank As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "UPDATE totals SET totRankOrder = " & lRank & _
               " WHERE totLeagueID = " & lLeagueID & _
               " AND totType = " & cDB.Tick(sType) & _
               " AND totPlayerID = " & lPlayerID & _
               " AND totTeamID = " & lTeamID

        cDB.Update(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Makes room for a rank: every other row of the type at or after lRank moves down one place.
    ''' With bInclude False, the shift stops before lOldRank. Example: moving a player from 10 to 3
    ''' shifts ranks 3..9 to 4..10, and U_RankTotals then sets the player to 3. Moving from 3 to 10
    ''' with bInclude False matches no rows (rank &gt;= 10 and &lt; 3). bInclude True shifts every
    ''' row from lRank on. Rows are skipped by player ID only.
    ''' </summary>
    Public Function U_RankTotalsOthers(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal lRank As Long, _
                                       ByVal lPlayerID As Long, ByVal sType As String, ByVal lOldRank As Long, _
                                       ByVal bInclude As Boolean) As Boolean

        Dim sSQL As String = ""

        sSQL = "UPDATE totals SET totRankOrder = totRankOrder + 1" & _
               " WHERE totLeagueID = " & lLeagueID & _
               " AND totRankOrder >= " & lRank & _
               " AND totPlayerID <> " & lPlayerID & _
               " AND totType = " & cDB.Tick(sType) & _
               IIf(Not bInclude, " AND totRankOrder < " & lOldRank, "")

        cDB.Update(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Writes the code into every pcreg row, since there is no WHERE; with an empty table, no row
    ''' changes.
    ''' </summary>
    Public Function U_RegCode(ByRef cDB As clsDatabase, ByVal sRegCode As String) As Boolean

        Dim sSQL As String

        sSQL = "UPDATE PCReg SET regCode = " & cDB.Tick(sRegCode)

        cDB.Update(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Inserts a league under an ID chosen by the caller; R_NextLeagueID supplies the next free
    ''' value.
    ''' </summary>
    Public Function A_NewLeague(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal sLeagueName As String, ByVal sLeagueCode As String) As Boolean

        Dim sSQL As String

        sSQL = "INSERT INTO league(leaLeagueID, leaName, leaCode) " & _
               "VALUES(" & lLeagueID & ", " & _
                            cDB.Tick(sLeagueName) & ", " & _
                            cDB.Tick(sLeagueCode) & ")"

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Adds a team. teaID is not in the column list, so the table must supply it.
    ''' </summary>
    Public Function A_NewTeam(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal sTeamName As String, _
                              ByVal sTeamOwner As String, ByVal sTeamPhone As String, ByVal sTeamEmail As String, _
                              ByVal dFeePaid As Decimal, ByVal dStillOwe As Decimal) As Boolean

        Dim sSQL As String

        sSQL = "INSERT INTO leagueteam(teaLeagueID, teaName,teaOwner,teaPhone,teaEmail,teaFeePaid,teaStillOwe) " & _
               "VALUES(" & lLeagueID & ", " & _
                            cDB.Tick(sTeamName) & ", " & _
                            cDB.Tick(sTeamOwner) & ", " & _
                            cDB.Tick(sTeamPhone) & ", " & _
                            cDB.Tick(sTeamEmail) & ", " & _
                            dFeePaid & ", " & _
                            dStillOwe & ")"

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Adds one flat rule; see R_ScoreStat for how points and per combine into a score.
    ''' </summary>
    Public Function A_ScoreFlat(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, _
                                ByVal sScoreCode As String, ByVal lPoints As Long, ByVal lPer As Long) As Boolean

        Dim sSQL As String

        sSQL = "INSERT INTO scoreflat(scfLeagueID, scfCode, scfPoints, scfPer) " & _
               "VALUES(" & lLeagueID & ", " & _
                            cDB.Tick(sScoreCode) & ", " & _
                            lPoints & ", " & _
                            lPer & ")"
        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Adds one tier. R_ScoreStat treats both start and end as included when it matches a stat.
    ''' </summary>
    Public Function A_ScoreTier(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, _
                                ByVal sScoreCode As String, ByVal lPoints As Long, _
                                ByVal lStart As Long, ByVal lEnd As Long) As Boolean

        Dim sSQL As String

        sSQL = "INSERT INTO scoretier(sctLeagueID, sctCode, sctPoints, sctStart, sctEnd) " & _
               "VALUES(" & lLeagueID & ", " & _
                            cDB.Tick(sScoreCode) & ", " & _
                            lPoints & ", " & _
                            lStart & ", " & _
                            lEnd & ")"
        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Records a pick. Position DEF stores type 'T' and anything else stores 'P', the split every
    ''' draft query in this class relies on. sMock goes into dftMock and sDraftedBy into dftDrafted;
    ''' elsewhere 'Y' and 'N' mark mock picks and 'K' marks keepers.
    ''' </summary>
    Public Function A_DraftedPlayer(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal lTeamID As Long, _
                                    ByVal lPlayerID As Long, ByVal lRound As Long, ByVal sPosition As String, _
                                    ByVal sMock As String, ByVal sDraftedBy As String) As Boolean

        Dim sSQL As String = "INSERT INTO draft(dftLeagueID, dftTeamID, dftPlayerID, dftRound, dftType, dftMock, dftDrafted) " & _
                             "VALUES(" & lLeagueID & ", " & _
                             lTeamID & ", " & _
                             lPlayerID & ", " & _
                             lRound & ", " & _
                             IIf(sPosition = "DEF", "'T'", "'P'") & "," & _
                             cDB.Tick(sMock) & "," & _
                             cDB.Tick(sDraftedBy) & ")"

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Copies every draft row of the league, mock or not, into team_player_draft as ID and type.
    ''' F_NFLPlayers, F_NFLTeams and F_NextBestDefense use that table to leave out taken players and
    ''' defenses. No league is stored with the copied rows.
    ''' </summary>
    Public Function A_TeamPlayerDraft(ByRef cDB As clsDatabase, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = "INSERT INTO team_player_draft(tpdID, tpdType) SELECT dftPlayerID, dftType FROM draft WHERE dftLeagueID = " & lLeagueID

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function


    ''' <summary>
    ''' Marks one player, or for position DEF one team, as taken.
    ''' </summary>
    Public Function A_TeamPlayerDraft(ByRef cDB As clsDatabase, ByVal lPlayerID As Long, ByVal sPosition As String) As Boolean

        Dim sSQL As String = "INSERT INTO team_player_draft(tpdID, tpdType) VALUES( " & _
                lPlayerID & ", " & _
                IIf(sPosition = "DEF", cDB.Tick("T"), cDB.Tick("P")) & _
                ")"

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Adds one mock entry with its type and a Y/N commit flag.
    ''' </summary>
    Public Function A_MockDraftTeam(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal lTeamID As Long, ByVal sType As String, ByVal bCommit As Boolean) As Boolean

        Dim sSQL As String = "INSERT INTO mockdraft (mockLeagueID, mockTeamID, mockType, mockIsCommitted)" & _
                " VALUES( " & lLeagueID & ", " & _
                lTeamID & ", " & _
                cDB.Tick(sType) & ", " & _
                IIf(bCommit, cDB.Tick("Y"), cDB.Tick("N")) & ")"

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Adds one team's pick slot for a draft type, with a Y/N commit flag.
    ''' </summary>
    Public Function A_DraftOrder(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal lTeamID As Long, _
                                 ByVal lOrder As Long, ByVal sType As String, ByVal bCommit As Boolean) As Boolean

        Dim sSQL As String = "INSERT INTO draftorder (dftLeagueID, dftTeamID, dftOrder, dftType, dftIsCommitted)" & _
                " VALUES( " & lLeagueID & ", " & _
                lTeamID & ", " & _
                lOrder & ", " & _
                cDB.Tick(sType) & ", " & _
                IIf(bCommit, cDB.Tick("Y"), cDB.Tick("N")) & ")"

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Adds a totals row. totRankOrder is not set here; U_RankTotals sets it.
    ''' </summary>
    Public Function A_PlayerTotals(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal lPlayerID As Long, _
                                   ByVal lTeamID As Long, ByVal cTotal As Decimal, ByVal sType As String) As Boolean

        Dim sSQL As String

        sSQL = "INSERT INTO totals(totLeagueID, totPlayerID, totTeamID, totOverall, totType) VALUES( " & _
            lLeagueID & ", " & lPlayerID & ", " & _
            lTeamID & ", " & cTotal & ", " & _
            cDB.Tick(sType) & ")"

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Adds a registration code row.
    ''' </summary>
    Public Function A_RegCode(ByRef cDB As clsDatabase, ByVal sRegCode As String) As Boolean

        Dim sSQL As String

        sSQL = "INSERT INTO pcreg (regCode) VALUES(" & cDB.Tick(sRegCode) & ")"

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Deletes a team by ID alone, in whatever league it is; its draft and order rows are not
    ''' touched here.
    ''' </summary>
    Public Function D_Team(ByRef cDB As clsDatabase, ByVal lTeamID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM leagueteam WHERE teaID = " & lTeamID
        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Removes one flat rule.
    ''' </summary>
    Public Function D_ScoreFlat(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal sScoreCode As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM scoreflat WHERE scfLeagueID = " & lLeagueID & _
                " AND scfCode = " & cDB.Tick(sScoreCode)

        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Uses the same zero-means-unset filters as R_ScoreTier. With only league and code, every tier
    ''' of that code is deleted; adding start, end or points narrows it to matching tiers.
    ''' </summary>
    Public Function D_ScoreTier(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal sScoreCode As String, Optional ByVal lStart As Long = 0, Optional ByVal lEnd As Long = 0, Optional ByVal lPoints As Long = 0) As Boolean

        Dim sSQL As String = ""
        Dim sWhere As String = ""

        sWhere = "sctLeagueID = " & lLeagueID
        sWhere &= " AND sctCode = " & cDB.Tick(sScoreCode)

        If lStart > 0 Then sWhere &= " AND sctStart = " & lStart
        If lEnd > 0 Then sWhere &= " AND sctEnd = " & lEnd
        If lPoints > 0 Then sWhere &= " AND sctPoints = " & lPoints

        sSQL = "DELETE FROM scoretier WHERE " & sWhere
        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Removes the pick of that player or defense ID and type in the league, whichever team holds
    ''' it.
    ''' </summary>
    Public Function D_DraftPlayer(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal lID As Long, ByVal sType As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM draft WHERE dftPlayerID = " & lID & _
                " AND dftLeagueID = " & lLeagueID & _
                " AND dftType = " & cDB.Tick(sType)

        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Removes a single pick matched on league, player, team, type and drafted marker.
    ''' </summary>
    Public Function D_KeeperPlayer(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal lPlayerID As Long, ByVal lTeamID As Long, _
                                   ByVal sDraftType As String, ByVal sDrafted As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM draft WHERE dftLeagueID = " & lLeagueID & " and dftplayerid = " & lPlayerID & " and dftTeamID =  " & lTeamID & " and dftType =  " & cDB.Tick(sDraftType) & _
                " and dftDrafted =  " & cDB.Tick(sDrafted)
        cDB.Delete(sSQL)

        Return cDB.ErrorCount = 0

    End Function

    ''' <summary>
    ''' Both filters are optional: ID only, type only, both joined with AND, or neither. Neither
    ''' deletes every row of team_player_draft. Example: ID 7 and type T give WHERE tpdID = 7 AND
    ''' tpdType = 'T'.
    ''' </summary>
    Public Function D_TeamPlayerDraft(ByRef cDB As clsDatabase, Optional ByVal lID As Long = 0, Optional ByVal sType As String = "") As Boolean

        Dim sSQL As String = ""
        Dim sWhere As String = ""

        If lID > 0 Then sWhere = "tpdID = " & lID
        If sType.Length > 0 Then sWhere += IIf(sWhere.Length > 0, " AND ", "") & " tpdType = " & cDB.Tick(sType)
        If sWhere.Length > 0 Then sWhere = " WHERE " & sWhere

        sSQL = "DELETE FROM team_player_draft" & sWhere
        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Clears a league's draft results but keeps rows with round 0 and keeper rows ('K'). Example:
    ''' a round 4 pick made in the draft is removed, while a round 4 keeper stays.
    ''' </summary>
    Public Function D_PlayerDraft(ByRef cDB As clsDatabase, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM draft WHERE dftLeagueID = " & lLeagueID & " AND (dftRound <> 0 AND dftDrafted <> 'K')"

        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Without sType, every order row of the league is removed.
    ''' </summary>
    Public Function D_DraftOrder(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, Optional ByVal sType As String = "") As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM draftorder WHERE dftLeagueID = " & lLeagueID & _
               IIf(sType.Length > 0, " AND dftType = " & cDB.Tick(sType), "")

        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Removes one team's mock entry of a given type.
    ''' </summary>
    Public Function D_MockDraftTeam(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal lTeamID As Long, ByVal sType As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM mockdraft WHERE mockLeagueID = " & lLeagueID & " AND mockTeamID = " & lTeamID & " AND mockType = " & cDB.Tick(sType)

        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Removes the mock entries whose commit flag is still N.
    ''' </summary>
    Public Function D_MockDraftTeamNotCommitted(ByRef cDB As clsDatabase, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM mockdraft WHERE mockLeagueID = " & lLeagueID & " AND mockIsCommitted = 'N'"

        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Removes only mock picks (dftMock 'Y') and leaves the real picks.
    ''' </summary>
    Public Function D_DraftForMock(ByRef cDB As clsDatabase, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM draft WHERE dftLeagueID = " & lLeagueID & " AND dftMock = 'Y'"

        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Removes one team's order slot of a type; the other teams keep their positions.
    ''' </summary>
    Public Function D_DraftOrderTeam(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal lTeamID As Long, ByVal sType As String) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM draftorder WHERE dftLeagueID = " & lLeagueID & " AND dftTeamID = " & lTeamID & " AND dftType = " & cDB.Tick(sType)

        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Removes the order rows that are still uncommitted.
    ''' </summary>
    Public Function D_DraftOrderTeamNotCommitted(ByRef cDB As clsDatabase, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM draftorder WHERE dftLeagueID = " & lLeagueID & " AND dftIsCommitted = 'N'"

        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Clears every totals row of a league; the statement is the same as PD_PDATotals.
    ''' </summary>
    Public Function D_RankTotals(ByRef cDB As clsDatabase, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM totals WHERE totLeagueID = " & lLeagueID

        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    'PDA TABLE FUNCTIONS

    Public Function PR_PDAPlayers(ByRef cDB As clsDatabase, ByRef data As DataSet) As Boolean

        Dim sSQL As String = ""

        ' Builds the player rows for the PDA copy. Category codes the position: QB 0, RB 1, WR 2,
        ' TE 3, K 4 and every other listed position 5, the code team rows also get. Each projected
        ' stats table is LEFT JOINed and NULL becomes 0, so a QB without kicking projections shows
        ' FGATT 0. The projected tables are joined without a season filter. PA_PDAPlayers copies
        ' values by position, so the column order must stay in step with it.
        sSQL = "SELECT p.player_id AS UniqueID, " & _
               "IIf(r.player_position='QB',0," & _
               "IIf(r.player_position='RB',1," & _
               "IIf(r.player_position='WR',2," & _
               "IIf(r.player_position='TE',3," & _
               "IIf(r.player_position='K',4,5))))) AS Category, " & _
               "UCase(p.last_name) as search_name, p.last_name, p.first_name, r.player_position, " & _
               "alias, " & _
               "IIf(o.PASSATT Is Null,0,o.PASSATT) AS PASSATT, " & _
               "IIf(o.PASSCOMP Is Null,0,o.PASSCOMP) AS PASSCOMP, " & _
               "IIf(o.PASSYDS Is Null,0,o.PASSYDS) AS PASSYDS, " & _
               "IIf(o.PASSTD Is Null,0,o.PASSTD) AS PASSTD, " & _
               "IIf(o.RUSHATT Is Null,0,o.RUSHATT) AS RUSHATT, " & _
               "IIf(o.RUSHYDS Is Null,0,o.RUSHYDS) AS RUSHYDS, " & _
               "IIf(o.RUSHTD Is Null,0,o.RUSHTD) AS RUSHTD, " & _
               "IIf(o.RECEPTION Is Null,0,o.RECEPTION) AS RECEPTION, " & _
               "IIf(o.RECYDS Is Null,0,o.RECYDS) AS RECYDS, " & _
               "IIf(o.RECTD Is Null,0,o.RECTD) AS RECTD, " & _
               "IIf(o.FUMBLE Is Null,0,o.FUMBLE) AS FUMBLE, " & _
               "IIf(o.INTERCEPTION Is Null,0,o.INTERCEPTION) AS INTERCEPTION_O, " & _
               "IIf(o.TWOPTPASS Is Null,0,o.TWOPTPASS) AS TWOPTPASS, " & _
               "IIf(o.TWOPTCONV Is Null,0,o.TWOPTCONV) AS TWOPTCONV, " & _
               "IIf(k.FGATT Is Null,0,k.FGATT) AS FGATT, " & _
               "IIf(k.FGMADE Is Null,0,k.FGMADE) AS FGMADE, " & _
               "IIf(k.PATATT Is Null,0,k.PATATT) AS PATATT, " & _
               "IIf(k.PATMADE Is Null,0,k.PATMADE) AS PATMADE, " & _
               "IIf(d.DEFTOUCH Is Null,0,d.DEFTOUCH) AS DEFTOUCH, " & _
               "IIf(d.TACKLES Is Null,0,d.TACKLES) AS TACKLES, " & _
               "IIf(d.SACKS Is Null,0,d.SACKS) AS SACKS, " & _
               "IIf(d.SAFETIES Is Null,0,d.SAFETIES) AS SAFETIES, " & _
               "IIf(d.INTERCEPTION Is Null,0,d.INTERCEPTION) AS INTERCEPTION_D, " & _
               "IIf(d.FORFUM Is Null,0,d.FORFUM) AS FORFUM, " & _
               "IIf(d.RECFUM Is Null,0,d.RECFUM) AS RECFUM, " & _
               "IIf(d.PUNTYDS Is Null,0,d.PUNTYDS) AS PUNTYDS, " & _
               "IIf(d.KOYDS Is Null,0,d.KOYDS) AS KOYDS, " & _
               "IIf(d.STTD Is Null,0,d.STTD) AS STTD, " & _
               "IIf(d.ASSISTS Is Null,0,d.ASSISTS) AS ASSISTS " & _
               "FROM ((((player AS p " & _
               "INNER JOIN roster_player AS r ON p.player_id=r.player_id) " & _
               "INNER JOIN team AS t ON t.team_id=r.team_id) " & _
               "LEFT JOIN projected_player_stats_offense AS o ON p.player_id=o.player_id) " & _
               "LEFT JOIN projected_player_stats_kicking AS k ON p.player_id=k.player_id) " & _
               "LEFT JOIN projected_player_stats_defense AS d ON p.player_id=d.player_id " & _
               "WHERE r.player_position In ('QB','RB','WR','TE','K','DE','CB','LB','S','DT')"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Empties the player table of whichever database cDB addresses, with no filter.
    ''' </summary>
    Public Function PD_PDAPlayers(ByRef cDB As clsDatabase) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM player"

        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Copies row lRow of data.Tables(0) into player. Status, Dirty and Secret get the fixed values
    ''' 0, -1 and 0. The remaining values follow the DataSet's column order, which must match the
    ''' listed columns one for one, as PR_PDAPlayers produces them.
    ''' </summary>
    Public Function PA_PDAPlayers(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lRow As Long) As Boolean

        'this isn't calculated from table BECAUSE the columns are not the same

        Dim lCol As Integer
        Dim sSQL As String = "INSERT INTO player(status,Dirty, Secret, UniqueID, Category, search_name, last_name, first_name, " & _
                             "player_position, alias, PASSATT, PASSCOMP, PASSYDS, " & _
                             "PASSTD, RUSHATT, RUSHYDS, RUSHTD, RECEPTION, RECYDS, " & _
                             "RECTD, FUMBLE, INTERCEPTION_O, TWOPTPASS, TWOPTCONV, " & _
                             "FGATT, FGMADE, PATATT, PATMADE, DEFTOUCH, TACKLES, " & _
                             "SACKS, SAFETIES, INTERCEPTION_D, FORFUM, RECFUM, PUNTYDS, " & _
                             "KOYDS, STTD, ASSISTS " & _
                             ") VALUES( 0,-1,0, "

        Dim sValues As String = ""

        For lCol = 0 To data.Tables(0).Columns.Count - 1

            If sValues.Length > 0 Then sValues &= ", "

            ' String columns are quoted through cDB.Tick, with DBNull replaced by an empty string.
            ' All other columns are appended in their default text form, without quotes.
            If data.Tables(0).Columns(lCol).DataType.Name = "String" Then
                sValues &= cDB.Tick(IIf(IsDBNull(data.Tables(0).Rows(lRow)(lCol)), "", data.Tables(0).Rows(lRow)(lCol)))
            Else

                sValues &= data.Tables(0).Rows(lRow)(lCol)

            End If

        Next

        sSQL &= sValues & ")"

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Team defense rows with projections, in the column order PA_PDATeams expects. The INNER JOIN
    ''' leaves out teams that have no projected row.
    ''' </summary>
    Public Function PR_PDATeams(ByRef cDB As clsDatabase, ByRef data As DataSet) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT t.team_id AS UniqueID, t.alias, t.name, t.city, d.PTSALL, d.TOTYDS, " & _
               "d.RUSHYDS, d.PASSYDS, d.DEFTOUCH, d.TACKLES, d.SACKS, d.SAFETIES, " & _
               "d.INTERCEPTION, d.FORFUM, d.RECFUM, d.PUNTYDS, d.KOYDS, d.STTD, d.ASSISTS " & _
               "FROM team AS t INNER JOIN projected_team_stats_defense AS d ON t.team_id=d.team_id"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Empties the team table, with no filter.
    ''' </summary>
    Public Function PD_PDATeams(ByRef cDB As clsDatabase) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM team"
        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Same copy loop as PA_PDAPlayers. The fixed prefix 0, -1, 0, 5 fills Status, Dirty, Secret
    ''' and Category, so every team row gets category 5.
    ''' </summary>
    Public Function PA_PDATeams(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lRow As Long) As Boolean

        Dim lCol As Integer
        Dim sSQL As String = "INSERT INTO team (Status, Dirty, Secret, Category, UniqueID, alias, name, city, " & _
                                "PTSALL, TOTYDS, RUSHYDS, " & _
                                "PASSYDS, DEFTOUCH, TACKLES, SACKS, SAFETIES, INTERCEPTION, " & _
                                "FORFUM, RECFUM, PUNTYDS, KOYDS, STTD, ASSISTS) VALUES( 0,-1,0,5, "

        Dim sValues As String = ""

        For lCol = 0 To data.Tables(0).Columns.Count - 1

            If sValues.Length > 0 Then sValues &= ", "
            If data.Tables(0).Columns(lCol).DataType.Name = "String" Then
                sValues &= cDB.Tick(IIf(IsDBNull(data.Tables(0).Rows(lRow)(lCol)), "", data.Tables(0).Rows(lRow)(lCol)))
            Else

                sValues &= data.Tables(0).Rows(lRow)(lCol)

            End If

        Next

        sSQL &= sValues & ")"

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Totals of a league with a Category code: players by roster position as in PR_PDAPlayers, and
    ''' defenses fixed at 5. The first half joins roster_player, so 'P' rows without a roster row
    ''' are left out. A player with roster rows under positions of different categories appears once
    ''' per category.
    ''' </summary>
    Public Function PR_PDATotals(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT IIf(r.player_position='QB',0," & _
               "IIf(r.player_position='RB',1," & _
               "IIf(r.player_position='WR',2," & _
               "IIf(r.player_position='TE',3," & _
               "IIf(r.player_position='K',4,5))))) AS Category, " & _
               "totLeagueID, totPlayerID, totTeamID, totOverall, totType, totRankOrder" & _
               " FROM totals INNER JOIN roster_player as r ON r.player_id = totals.totPlayerID" & _
               " WHERE totType = 'P'" & _
               " AND totLeagueID = " & lLeagueID & _
               " UNION" & _
               " SELECT 5 AS Category, totLeagueID, totPlayerID, totTeamID, totOverall, totType, totRankOrder" & _
               " FROM totals WHERE totType = 'T'" & _
               " AND totLeagueID = " & lLeagueID

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Clears the league's totals, the rows PA_PDATotals writes.
    ''' </summary>
    Public Function PD_PDATotals(ByRef cDB As clsDatabase, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM totals WHERE totLeagueID = " & lLeagueID
        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' The fixed values 0, 0, -1 and 0 fill Status, UniqueID, Dirty and Secret. The DataSet then
    ''' supplies Category first and the tot columns in PR_PDATotals order.
    ''' </summary>
    Public Function PA_PDATotals(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lRow As Long) As Boolean

        Dim lCol As Integer
        Dim sSQL As String = "INSERT INTO totals (Status, UniqueID, Dirty, Secret, Category, totLeagueID, " & _
                             "totPlayerID, totTeamID, totOverall, totType, totRankOrder " & _
                             ") VALUES( 0,0,-1,0, "

        Dim sValues As String = ""

        For lCol = 0 To data.Tables(0).Columns.Count - 1

            If sValues.Length > 0 Then sValues &= ", "
            If data.Tables(0).Columns(lCol).DataType.Name = "String" Then
                sValues &= cDB.Tick(IIf(IsDBNull(data.Tables(0).Rows(lRow)(lCol)), "", data.Tables(0).Rows(lRow)(lCol)))
            Else

                sValues &= data.Tables(0).Rows(lRow)(lCol)

            End If

        Next

        sSQL &= sValues & ")"

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Non-mock picks of the league, in the column order PA_PDADraft expects.
    ''' </summary>
    Public Function PR_PDADraft(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT dftLeagueID, dftTeamID, dftPlayerID, dftRound, dftType, dftMock, dftDrafted" & _
                " FROM draft" & _
                " WHERE dftLeagueID = " & lLeagueID & " AND dftMock = 'N'"

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Clears every pick of the league, mock or not.
    ''' </summary>
    Public Function PD_PDADraft(ByRef cDB As clsDatabase, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM draft" & _
                " WHERE dftLeagueID = " & lLeagueID
        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' The fixed values 0, 0, 0, -1 and 0 fill Status, UniqueID, Category, Dirty and Secret before
    ''' the seven dft columns.
    ''' </summary>
    Public Function PA_PDADraft(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lRow As Long) As Boolean

        Dim lCol As Integer
        Dim sSQL As String = "INSERT INTO draft (Status, UniqueID, Category, Dirty, Secret, dftLeagueID, " & _
                             "dftTeamID, dftPlayerID, dftRound, dftType, dftMock, dftDrafted" & _
                             ") VALUES( 0,0,0,-1,0, "

        Dim sValues As String = ""

        For lCol = 0 To data.Tables(0).Columns.Count - 1

            If sValues.Length > 0 Then sValues &= ", "
            If data.Tables(0).Columns(lCol).DataType.Name = "String" Then
                sValues &= cDB.Tick(IIf(IsDBNull(data.Tables(0).Rows(lRow)(lCol)), "", data.Tables(0).Rows(lRow)(lCol)))
            Else

                sValues &= data.Tables(0).Rows(lRow)(lCol)

            End If

        Next

        sSQL &= sValues & ")"

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Flattens a league into one row per team and draft order row, with the league settings
    ''' repeated on each. teaID becomes UniqueID and the league ID becomes Category. Teams with no
    ''' draftorder row are left out by the INNER JOIN. PD_PDALeague and PR_PDALeagueToDesktop find
    ''' these rows again through Category.
    ''' </summary>
    Public Function PR_PDALeague(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT  [teaID] AS UniqueID, [leaLeagueID] AS Category, leaCode,leaName,leaInDraft,leaRoundsComp, " & _
               "leaDraftPosition, leaDraftStatus, leaDraftSequence, leaCommissioner, leaNumTeams, " & _
               "leaDraftDay, leaDraftTimeLmt, leaFeesPerTeam, leaRounds, leaStartQB, leaStartRB, leaStartWR, leaStartTE, " & _
               "leaStartPK, leaStartDEF, leaStartDL, leaStartLB, leaStartDB, leaOffTotal, leaDefTotal, leaTotalQB, " & _
               "leaTotalRB, leaTotalWR, leaTotalTE, leaTotalPK, leaTotalDEF, leaTotalDL, leaTotalLB, leaTotalDB, " & _
               "leaTotalOffFlag, leaTotalDefFlag, leaTeamDefFlag, leaSnake, teaLeagueID, teaName, teaOwner, teaPhone, " & _
               "teaEmail, teaFeePaid, teaStillOwe, dftLeagueID, dftTeamID, dftType, dftOrder, dftIsCommitted " & _
               "FROM ((league AS l INNER JOIN leagueteam AS lt " & _
               "ON l.leaLeagueID=lt.teaLeagueID) " & _
               "INNER JOIN draftorder as do on do.dftTeamID = lt.teaID)" & _
               " WHERE l.leaLeagueID = " & lLeagueID

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Deletes the flattened league rows whose Category equals the league ID, as PA_PDALeague
    ''' writes them.
    ''' </summary>
    Public Function PD_PDALeague(ByRef cDB As clsDatabase, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM leagueteam" & _
                " WHERE Category = " & lLeagueID
        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' The fixed values 0, -1 and 0 fill Status, Dirty and Secret, and the rest follows
    ''' PR_PDALeague's select order. Here the target columns are named leaDraftPositio and
    ''' leaDraftSequenc, while the source columns are leaDraftPosition and leaDraftSequence. The
    ''' copy works by position, so only the order matters.
    ''' </summary>
    Public Function PA_PDALeague(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lRow As Long) As Boolean

        Dim lCol As Integer

        Dim sSQL As String = "INSERT INTO leagueteam (Status, Dirty, Secret, UniqueID, Category, " & _
                             "leaCode,leaName,leaInDraft,leaRoundsComp, leaDraftPositio, " & _
                             "leaDraftStatus, leaDraftSequenc, leaCommissioner, leaNumTeams, " & _
                             "leaDraftDay, leaDraftTimeLmt, leaFeesPerTeam, leaRounds, leaStartQB, leaStartRB, " & _
                             "leaStartWR, leaStartTE, leaStartPK, leaStartDEF, leaStartDL, leaStartLB, leaStartDB, " & _
                             "leaOffTotal, leaDefTotal, leaTotalQB, leaTotalRB, leaTotalWR, leaTotalTE, leaTotalPK, " & _
                             "leaTotalDEF, leaTotalDL, leaTotalLB, leaTotalDB, leaTotalOffFlag, leaTotalDefFlag, " & _
                             "leaTeamDefFlag, leaSnake, teaLeagueID, teaName, teaOwner, teaPhone, teaEmail, " & _
                             "teaFeePaid, teaStillOwe, dftLeagueID, dftTeamID, dftType, dftOrder, dftIsCommitted" & _
                             ") VALUES( 0,-1,0, "

        Dim sValues As String = ""

        For lCol = 0 To data.Tables(0).Columns.Count - 1

            If sValues.Length > 0 Then sValues &= ", "
            If data.Tables(0).Columns(lCol).DataType.Name = "String" Then
                sValues &= cDB.Tick(IIf(IsDBNull(data.Tables(0).Rows(lRow)(lCol)), "", data.Tables(0).Rows(lRow)(lCol)))
            Else

                sValues &= data.Tables(0).Rows(lRow)(lCol)

            End If

        Next

        sSQL &= sValues & ")"

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Reads draft progress back from the flattened league rows: one row per team and order entry,
    ''' each carrying the same league values.
    ''' </summary>
    Public Function PR_PDALeagueToDesktop(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""


        sSQL = "SELECT leaRoundsComp, leaDraftSequenc, leaDraftPositio FROM leagueteam WHERE Category = " & lLeagueID
        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Writes rounds completed, draft sequence and draft position onto the league row, under the
    ''' names leaDraftSequence and leaDraftPosition.
    ''' </summary>
    Public Function PA_PDALeagueToDesktop(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long, ByVal lRoundsComp As Long, ByVal sDraftSequence As String, ByVal lDraftPosition As Long) As Boolean

        Dim sSQL As String

        sSQL = "UPDATE league SET leaRoundsComp = " & lRoundsComp & _
                ", leaDraftSequence = " & cDB.Tick(sDraftSequence) & _
                ", leaDraftPosition = " & lDraftPosition & _
                " WHERE leaLeagueID = " & lLeagueID
        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' All picks of the league, mock picks included, in the order PA_PDADraftToDesktop inserts
    ''' them.
    ''' </summary>
    Public Function PR_PDADraftToDesktop(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "SELECT dftLeagueID, dftTeamID, dftPlayerID, dftRound, dftType, dftMock, dftDrafted" & _
                " FROM draft" & _
                " WHERE dftLeagueID = " & lLeagueID

        cDB.FillData(data, sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' Same delete as PD_PDADraft: every pick of the league.
    ''' </summary>
    Public Function PD_PDADraftToDesktop(ByRef cDB As clsDatabase, ByVal lLeagueID As Long) As Boolean

        Dim sSQL As String = ""

        sSQL = "DELETE FROM draft" & _
                " WHERE dftLeagueID = " & lLeagueID
        cDB.Delete(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

    ''' <summary>
    ''' There is no fixed prefix here. The seven dft columns come straight from the DataSet, so
    ''' their count and order must match PR_PDADraftToDesktop.
    ''' </summary>
    Public Function PA_PDADraftToDesktop(ByRef cDB As clsDatabase, ByRef data As DataSet, ByVal lRow As Long) As Boolean

        Dim lCol As Integer
        Dim sSQL As String = "INSERT INTO draft (dftLeagueID, " & _
                             "dftTeamID, dftPlayerID, dftRound, dftType, dftMock, dftDrafted" & _
                             ") VALUES( "

        Dim sValues As String = ""

        For lCol = 0 To data.Tables(0).Columns.Count - 1

            If sValues.Length > 0 Then sValues &= ", "
            If data.Tables(0).Columns(lCol).DataType.Name = "String" Then
                sValues &= cDB.Tick(IIf(IsDBNull(data.Tables(0).Rows(lRow)(lCol)), "", data.Tables(0).Rows(lRow)(lCol)))
            Else

                sValues &= data.Tables(0).Rows(lRow)(lCol)

            End If

        Next

        sSQL &= sValues & ")"

        cDB.Insert(sSQL)

        Return (cDB.ErrorCount() = 0)

    End Function

End Class
End Namespace
