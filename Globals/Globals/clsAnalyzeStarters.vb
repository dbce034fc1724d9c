' Decides which of two fantasy players to start in the coming game week by scoring four
' head-to-head criteria and weighting them. AnalyzeStarters stores both players' IDs, teams and
' positions in fields, then XCheckGames finds the next season and week and each team's game. If
' both teams have a game, the four criterion functions run in a fixed order, and each records a
' winner or a draw in its own field. The read-only properties then turn those four results into
' weighted scores and an overall pick, so they are only meaningful after AnalyzeStarters has run.
Namespace Globals
Public Class clsAnalyzeStarters
	
	''' <summary>
	''' Outcome of one criterion or of the whole comparison; sarDraw is the first member and so the
	''' default value of each result field before any analysis runs.
	''' </summary>
	Public Enum StarterAnalysisResult
		sarDraw
		sarPlayer1
		sarPlayer2
	End Enum
	
	''' <summary>
	''' Weights for each criterion won, added by Player1Score and Player2Score; they total 100, so a
	''' player who wins all four scores 100. Last3Weeks alone (48) can be outscored by the other
	''' three combined (31 + 18 + 3 = 52).
	''' </summary>
	Private Const PTS_Last3Weeks As Short = 48
	Private Const PTS_AgainstOpponent As Short = 31
	Private Const PTS_OpposingTeamRank As Short = 18
	Private Const PTS_TeamRecord As Short = 3

	''' <summary>
	''' Stat codes passed to R_ScoreStat together with the league ID, which returns the league's
	''' STAT_SCORE for a summed stat; each position group has its own set of codes.
	''' </summary>
	Private Const SCT_QBPassYards As String = "QBPAY"
	Private Const SCT_QBPassTDs As String = "QBPATD"
	Private Const SCT_QBRushYards As String = "QBRUY"
	Private Const SCT_QBRushTDs As String = "QBRUTD"
	Private Const SCT_QBInterceptions As String = "QBINT"
	
	Private Const SCT_RBRushYards As String = "RBRUY"
	Private Const SCT_RBRushTDs As String = "RBRUTD"
	Private Const SCT_RBRecYards As String = "RBREY"
	Private Const SCT_RBRecTDs As String = "RBRETD"
	Private Const SCT_RBFumbles As String = "RBFUM"
	
	Private Const SCT_WRRushYards As String = "WRRUY"
	Private Const SCT_WRRushTDs As String = "WRRUTD"
	Private Const SCT_WRRecYards As String = "WRREY"
	Private Const SCT_WRRecTDs As String = "WRRETD"
	Private Const SCT_WRFumbles As String = "WRFUM"

	Private Const SCT_TERushYards As String = "TERUY"
	Private Const SCT_TERushTDs As String = "TERUTD"
	Private Const SCT_TERecYards As String = "TEREY"
	Private Const SCT_TERecTDs As String = "TERETD"
	Private Const SCT_TEFumbles As String = "TEFUM"
	
	Private Const SCT_KickerFG As String = "PKFG"
	Private Const SCT_KickerPAT As String = "PKPAT"

	Private Const SCT_DefPointsAgainst As String = "DEFPA"
	Private Const SCT_DefTDs As String = "DEFTD"
	Private Const SCT_DefSacks As String = "DEFSACK"
	Private Const SCT_DefInterceptions As String = "DEFINT"
	Private Const SCT_DefFumbles As String = "DEFFFUM"
	
	''' <summary>
	''' Database handle borrowed from the caller for one AnalyzeStarters call and used by every
	''' query helper; it is cleared only on the successful path.
	''' </summary>
	Private mcDB As clsDatabase
	
	Private mlLeagueID As Integer
	
	''' <summary>
	''' Identity of the first candidate; the team ID selects the game, the opponent and the team
	''' record, while the player ID selects the stat history, except for "DEF", which uses the team
	''' ID.
	''' </summary>
	Private mlPlayer1TeamID As Integer
	Private mlPlayer1ID As Integer
	Private msPlayer1Position As String

	Private mlPlayer2TeamID As Integer
	Private mlPlayer2ID As Integer
	Private msPlayer2Position As String
	
	''' <summary>
	''' Season and week of the next game, set by XCheckGames and reused by the game lookups, the
	''' rank queries and the record queries.
	''' </summary>
	Private mnSeason As Short
	Private myGameWeek As Byte
	
	''' <summary>
	''' Each team's game in the coming week, filled by XCheckGames; later criteria read OPP_TEAM_ID
	''' from row 0, so they depend on the bye-week check having found a row in both.
	''' </summary>
	Private mRsPlayer1Game As DataSet
	Private mRsPlayer2Game As DataSet
	
	''' <summary>
	''' True when at least one team has no game this week; in that case the four results are settled
	''' by XCheckGames and no criterion query runs.
	''' </summary>
	Private mbGotByeWeek As Boolean
	
	''' <summary>
	''' Per-criterion winners read by the score properties; each defaults to sarDraw until its
	''' criterion function sets it.
	''' </summary>
	Private meLast3Weeks As StarterAnalysisResult
	Private meAgainstOpponent As StarterAnalysisResult
	Private meOpposingTeamRank As StarterAnalysisResult
	Private meTeamRecord As StarterAnalysisResult

	''' <summary>
	''' Returns True only when every step succeeds. On any failure it returns False, and the results
	''' set before the failure stay in place while later ones remain sarDraw. The bye-week path also
	''' returns True.
	''' </summary>
	Public Function AnalyzeStarters(ByRef cDB As clsDatabase, ByVal lLeagueID As Integer, ByVal lPlayer1TeamID As Integer, ByVal lPlayer1ID As Integer, ByVal sPlayer1Position As String, ByVal lPlayer2TeamID As Integer, ByVal lPlayer2ID As Integer, ByVal sPlayer2Position As String) As Boolean
		mcDB = cDB
		
		mlLeagueID = lLeagueID
		
		mlPlayer1TeamID = lPlayer1TeamID
		mlPlayer1ID = lPlayer1ID
		msPlayer1Position = sPlayer1Position

		mlPlayer2TeamID = lPlayer2TeamID
		mlPlayer2ID = lPlayer2ID
		msPlayer2Position = sPlayer2Position
		
		' Resetting all four results lets one instance be reused for several comparisons without
		' the previous pair's winners leaking into the new scores.
		meLast3Weeks = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
		meAgainstOpponent = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
		meOpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
		meTeamRecord = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
		
		' Cleared here because XCheckGames only sets it to True in its bye branches before any
		' failure can occur after them.
		mbGotByeWeek = False
		
		' Fails when there is no next game week or a game lookup fails; nothing after this can run
		' without a season, week and both game sets.
		If Not (XCheckGames()) Then Exit Function
		
		' The criterion order matters: XLast3Weeks rejects unknown positions before
		' XOpposingTeamRank, which would otherwise classify them as offense through XIsOffense's
		' default.
		If Not (mbGotByeWeek) Then
			If Not (XLast3Weeks()) Then Exit Function
			If Not (XAgainstOpponent()) Then Exit Function
			If Not (XOpposingTeamRank()) Then Exit Function
			If Not (XTeamRecord()) Then Exit Function
		End If
		
		' mcDB is released only here, so after a failed call the instance still holds the caller's
		' database handle.
		AnalyzeStarters = True
		mcDB = Nothing
	End Function
	
	''' <summary>
	''' Loads the next season and week, then each team's game for that week, and resolves bye weeks.
	''' For example, if player 1's team has no game and player 2's does, all four results become
	''' sarPlayer2, so Player2Score is 100 and Player1Score is 0.
	''' </summary>
	Private Function XCheckGames() As Boolean
		Dim cSQL As clsSQL
		Dim rs As OleDb.OleDbDataReader
		
		cSQL = New clsSQL
		' R_NextGameWeek fills rs with a data reader; an empty result means there is no upcoming
		' week to analyze, and the function returns False.
		If Not cSQL.R_NextGameWeek(mcDB, rs) Then GoTo EXIT_FUNCTION
		If Not rs.HasRows Then
			If Not rs.IsClosed Then rs.Close()
			GoTo EXIT_FUNCTION
		End If
		
		' Reads the current row's values; the reader is closed before the game queries so it does
		' not hold the connection while F_Game runs.
		mnSeason = rs.Item("SEASON")
		myGameWeek = rs.Item("GAME_WEEK")
		If Not rs.IsClosed Then rs.Close()
		
		' Both teams are queried with the same season and week, so the two game sets describe the
		' same round of games.
		If Not (cSQL.F_Game(mcDB, mRsPlayer1Game, mlPlayer1TeamID, mnSeason, myGameWeek)) Then GoTo EXIT_FUNCTION
		If Not (cSQL.F_Game(mcDB, mRsPlayer2Game, mlPlayer2TeamID, mnSeason, myGameWeek)) Then GoTo EXIT_FUNCTION
		
		' With no game for either team, nothing favours either player, so every criterion is a
		' draw and Starter returns sarDraw.
		If mRsPlayer1Game.Tables(0).Rows.Count < 1 And mRsPlayer2Game.Tables(0).Rows.Count < 1 Then
			
			meLast3Weeks = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
			meAgainstOpponent = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
			meOpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
			meTeamRecord = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
			mbGotByeWeek = True
		ElseIf mRsPlayer1Game.Tables(0).Rows.Count < 1 Then
			
			meLast3Weeks = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2
			meAgainstOpponent = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2
			meOpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2
			meTeamRecord = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2
			mbGotByeWeek = True
		ElseIf mRsPlayer2Game.Tables(0).Rows.Count < 1 Then
			
			meLast3Weeks = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1
			meAgainstOpponent = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1
			meOpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1
			meTeamRecord = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1
			mbGotByeWeek = True
		Else
			mbGotByeWeek = False
		End If
		
		XCheckGames = True
		
EXIT_FUNCTION: 
		cSQL = Nothing
	End Function
	
	''' <summary>
	''' Picks a winner by drawing two integers from 1 to 100 and comparing them. Each player wins
	''' with probability 99/200 and a draw has probability 1/100. For example, I = 57 and J = 12
	''' gives sarPlayer1.
	''' </summary>
	Private Function XMyRand() As StarterAnalysisResult
		Dim I As Short
		Dim J As Short
		
		' Randomize reseeds from the system timer on every call, so two calls in quick succession
		' can produce the same pair of draws.
		Randomize()
		' Rnd returns a value in [0, 1), so 100 * Rnd() + 1 truncated by Int lies in 1..100. For
		' example, Rnd = 0.4237 gives Int(43.37) = 43.
		I = CShort(Int((100 * Rnd()) + 1))
		J = CShort(Int((100 * Rnd()) + 1))
		
		If I > J Then
			XMyRand = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1
		ElseIf I < J Then 
			XMyRand = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2
		Else
			XMyRand = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
		End If
	End Function
	
	''' <summary>
	''' Totals one column over every row of the first table. An empty table returns 0, so a player
	''' with no games in the window scores whatever the league gives for a zero stat.
	''' </summary>
	Private Function XSumColumn(ByRef data As DataSet, ByVal sCol As String) As Decimal
		Dim I As Integer
		Dim ldSum As Decimal
		
		ldSum = 0
		If data.Tables(0).Rows.Count <> 0 Then
			For I = 0 To data.Tables(0).Rows.Count - 1
				' The cell is an Object added to a Decimal through late binding; for example,
				' PASS_YARDS rows of 250, 310 and 180 give 740.
				ldSum = ldSum + data.Tables(0).Rows(I)(sCol)
			Next 
		End If
		XSumColumn = ldSum
	End Function
	
	''' <summary>
	''' Compares the two players' league fantasy points over their recent games. It fetches each
	''' player's stat rows with a query chosen by position group, sums each stat column, converts
	''' each total to points through R_ScoreStat, and adds or subtracts those points. It returns
	''' False for an unknown position, a failed query or a stat code the league has no score row
	''' for.
	''' </summary>
	Private Function XLast3Weeks() As Boolean
		
		Dim X As Short
		Dim lPlayerTeamID As Integer
		Dim lPlayerID As Integer
		Dim sPosition As String
		
		Dim rs As DataSet
		Dim rs2 As OleDb.OleDbDataReader
		
		Dim cSQL As clsSQL
		
		Dim ldPlayerScore As Decimal
		Dim ldPlayer1Score As Decimal
		Dim ldPlayer2Score As Decimal
		
		cSQL = New clsSQL
		
		ldPlayer1Score = 0
		ldPlayer2Score = 0
		
		' Pass 1 scores player 1 and pass 2 scores player 2; the totals are kept apart and
		' compared only after both passes succeed.
		For X = 1 To 2
			
			' Reset for each player so the second total does not start from the first; FillData adds
			' to a DataSet it is handed, so each player's games also get a new one.
			ldPlayerScore = 0
			rs = Nothing
			
			If X = 1 Then
				lPlayerTeamID = mlPlayer1TeamID
				lPlayerID = mlPlayer1ID
				sPosition = msPlayer1Position
			Else
				lPlayerTeamID = mlPlayer2TeamID
				lPlayerID = mlPlayer2ID
				sPosition = msPlayer2Position
			End If
			
			' Position codes must match these literals exactly; anything else reaches Case Else
			' and makes the whole analysis fail.
			Select Case sPosition
				
				Case "QB"
					
					' The offensive positions QB, RB, WR and TE share this query and the same
					' column names, and differ only in which stat codes they score.
					If Not (cSQL.F_Last3WkAnalysis_Offense(mcDB, rs, lPlayerID)) Then GoTo EXIT_FUNCTION

					' Each stat follows the same three steps: sum the column over the recent
					' games, look up the league score for that total, then close the reader before
					' it is reused for the next stat.
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_QBPassYards, XSumColumn(rs, "PASS_YARDS"))) Then GoTo EXIT_FUNCTION
					' A stat code with no score row in this league ends the analysis with False
					' rather than counting as zero.
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_QBPassTDs, XSumColumn(rs, "PASS_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()

					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_QBRushYards, XSumColumn(rs, "RUSH_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_QBRushTDs, XSumColumn(rs, "RUSH_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_QBInterceptions, XSumColumn(rs, "INTERCEPTIONS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					' Interceptions thrown count against the quarterback, so their score is
					' subtracted; with 30 points from other stats and an interception score of 4,
					' the total is 26.
					ldPlayerScore = ldPlayerScore - rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
				Case "RB"
					
					If Not (cSQL.F_Last3WkAnalysis_Offense(mcDB, rs, lPlayerID)) Then GoTo EXIT_FUNCTION
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_RBRushYards, XSumColumn(rs, "RUSH_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_RBRushTDs, XSumColumn(rs, "RUSH_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_RBRecYards, XSumColumn(rs, "REC_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_RBRecTDs, XSumColumn(rs, "REC_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_RBFumbles, XSumColumn(rs, "FUMBLES"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					' Fumbles reduce the total for every offensive position group, while the
					' defensive groups below add their fumble score instead.
					ldPlayerScore = ldPlayerScore - rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
				Case "WR"
					
					If Not (cSQL.F_Last3WkAnalysis_Offense(mcDB, rs, lPlayerID)) Then GoTo EXIT_FUNCTION
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_WRRushYards, XSumColumn(rs, "RUSH_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_WRRushTDs, XSumColumn(rs, "RUSH_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_WRRecYards, XSumColumn(rs, "REC_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_WRRecTDs, XSumColumn(rs, "REC_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_WRFumbles, XSumColumn(rs, "FUMBLES"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore - rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
				Case "TE"
					
					If Not (cSQL.F_Last3WkAnalysis_Offense(mcDB, rs, lPlayerID)) Then GoTo EXIT_FUNCTION
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_TERushYards, XSumColumn(rs, "RUSH_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_TERushTDs, XSumColumn(rs, "RUSH_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_TERecYards, XSumColumn(rs, "REC_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_TERecTDs, XSumColumn(rs, "REC_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, "TEFUM", XSumColumn(rs, "FUMBLES"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore - rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
				Case "K"
					
					' Kickers have their own stat query and score only field goals and extra
					' points made; nothing is subtracted.
					If Not (cSQL.F_Last3WkAnalysis_Kicker(mcDB, rs, lPlayerID)) Then GoTo EXIT_FUNCTION

					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_KickerFG, XSumColumn(rs, "FIELD_GOALS_MADE"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_KickerPAT, XSumColumn(rs, "EXTRA_POINTS_MADE"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
				' Individual defensive players are looked up by player ID and scored with the same
				' five defensive stat codes as a team defense.
				Case "DE", "CB", "LB", "S", "DT"
					
					If Not (cSQL.F_Last3WkAnalysis_Defense(mcDB, rs, lPlayerID)) Then GoTo EXIT_FUNCTION

					' Points allowed are subtracted, so a defender whose games allowed more points
					' ends up with a lower total.
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefPointsAgainst, XSumColumn(rs, "POINTS_AGAINST"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore - rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefTDs, XSumColumn(rs, "DEF_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefSacks, XSumColumn(rs, "SACKS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefInterceptions, XSumColumn(rs, "INTERCEPTIONS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefFumbles, XSumColumn(rs, "FUMBLES"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
				Case "DEF"
					
					' A team defense has no player record of its own, so its query is keyed by the
					' team ID instead.
					If Not (cSQL.F_Last3WkAnalysis_TeamDefense(mcDB, rs, lPlayerTeamID)) Then GoTo EXIT_FUNCTION

					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefPointsAgainst, XSumColumn(rs, "POINTS_AGAINST"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore - rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefTDs, XSumColumn(rs, "DEF_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefSacks, XSumColumn(rs, "SACKS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefInterceptions, XSumColumn(rs, "INTERCEPTIONS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefFumbles, XSumColumn(rs, "FUMBLES"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()

				' An unrecognised position fails the criterion and, through AnalyzeStarters, the
				' whole analysis.
				Case Else
					GoTo EXIT_FUNCTION
			End Select
			
			If X = 1 Then
				ldPlayer1Score = ldPlayerScore
			Else
				ldPlayer2Score = ldPlayerScore
			End If
		Next 
		
		' For example, totals of 22.5 against 18 give sarPlayer1, while equal totals, including
		' both zero, give a draw.
		If ldPlayer1Score > ldPlayer2Score Then
			meLast3Weeks = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1
		ElseIf ldPlayer1Score < ldPlayer2Score Then 
			meLast3Weeks = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2
		Else
			meLast3Weeks = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
		End If
		
		XLast3Weeks = True
		
' Shared exit for success and failure; it closes any reader still open after an early GoTo. rs2 is
' Nothing only if no stat lookup ran.
EXIT_FUNCTION: 
		If Not (rs2 Is Nothing) Then
			If Not (rs2.IsClosed) Then rs2.Close()
		End If
		rs2 = Nothing
		cSQL = Nothing
	End Function
	
	''' <summary>
	''' Same scoring as XLast3Weeks, but the stat rows come from queries restricted to games against
	''' the opponent each player's team faces this week. Only the history against that opponent
	''' counts, so a player who has never faced it sums to zero in every column.
	''' </summary>
	Private Function XAgainstOpponent() As Boolean
		
		Dim X As Short
		Dim lPlayerTeamID As Integer
		Dim lPlayerID As Integer
		Dim lOppTeamID As Integer
		Dim sPosition As String
		
		Dim rs As DataSet
		Dim rs2 As OleDb.OleDbDataReader
		
		Dim cSQL As clsSQL
		
		Dim ldPlayerScore As Decimal
		Dim ldPlayer1Score As Decimal
		Dim ldPlayer2Score As Decimal
		
		cSQL = New clsSQL

		ldPlayer1Score = 0
		ldPlayer2Score = 0
		
		For X = 1 To 2
			
			ldPlayerScore = 0
			rs = Nothing
			
			If X = 1 Then
				lPlayerTeamID = mlPlayer1TeamID
				lPlayerID = mlPlayer1ID
				sPosition = msPlayer1Position
				' Row 0 of the coming game supplies the opponent; this is safe only because a bye
				' week never reaches this function.
				lOppTeamID = mRsPlayer1Game.Tables(0).Rows(0)("OPP_TEAM_ID")
			Else
				lPlayerTeamID = mlPlayer2TeamID
				lPlayerID = mlPlayer2ID
				sPosition = msPlayer2Position
				lOppTeamID = mRsPlayer2Game.Tables(0).Rows(0)("OPP_TEAM_ID")
			End If
			
			' The position groups, query-per-group choice, stat codes and signs are identical to
			' XLast3Weeks; only the query functions take the extra opponent ID.
			Select Case sPosition
				Case "QB"
					If Not (cSQL.F_AgainstOppAnalysis_Offense(mcDB, rs, lPlayerID, lOppTeamID)) Then GoTo EXIT_FUNCTION

					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_QBPassYards, XSumColumn(rs, "PASS_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_QBPassTDs, XSumColumn(rs, "PASS_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()

					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_QBRushYards, XSumColumn(rs, "RUSH_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_QBRushTDs, XSumColumn(rs, "RUSH_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_QBInterceptions, XSumColumn(rs, "INTERCEPTIONS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore - rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
				Case "RB"
					If Not (cSQL.F_AgainstOppAnalysis_Offense(mcDB, rs, lPlayerID, lOppTeamID)) Then GoTo EXIT_FUNCTION
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_RBRushYards, XSumColumn(rs, "RUSH_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_RBRushTDs, XSumColumn(rs, "RUSH_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_RBRecYards, XSumColumn(rs, "REC_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_RBRecTDs, XSumColumn(rs, "REC_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_RBFumbles, XSumColumn(rs, "FUMBLES"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore - rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
				Case "WR"
					
					If Not (cSQL.F_AgainstOppAnalysis_Offense(mcDB, rs, lPlayerID, lOppTeamID)) Then GoTo EXIT_FUNCTION
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_WRRushYards, XSumColumn(rs, "RUSH_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_WRRushTDs, XSumColumn(rs, "RUSH_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_WRRecYards, XSumColumn(rs, "REC_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_WRRecTDs, XSumColumn(rs, "REC_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_WRFumbles, XSumColumn(rs, "FUMBLES"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore - rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
				Case "TE"
					If Not (cSQL.F_AgainstOppAnalysis_Offense(mcDB, rs, lPlayerID, lOppTeamID)) Then GoTo EXIT_FUNCTION
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_TERushYards, XSumColumn(rs, "RUSH_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_TERushTDs, XSumColumn(rs, "RUSH_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_TERecYards, XSumColumn(rs, "REC_YARDS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_TERecTDs, XSumColumn(rs, "REC_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, "TEFUM", XSumColumn(rs, "FUMBLES"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore - rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
				Case "K"
					If Not (cSQL.F_AgainstOppAnalysis_Kicker(mcDB, rs, lPlayerID, lOppTeamID)) Then GoTo EXIT_FUNCTION
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_KickerFG, XSumColumn(rs, "FIELD_GOALS_MADE"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_KickerPAT, XSumColumn(rs, "EXTRA_POINTS_MADE"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
				Case "DE", "CB", "LB", "S", "DT"
					If Not (cSQL.F_AgainstOppAnalysis_Defense(mcDB, rs, lPlayerID, lOppTeamID)) Then GoTo EXIT_FUNCTION
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefPointsAgainst, XSumColumn(rs, "POINTS_AGAINST"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore - rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefTDs, XSumColumn(rs, "DEF_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefSacks, XSumColumn(rs, "SACKS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefInterceptions, XSumColumn(rs, "INTERCEPTIONS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefFumbles, XSumColumn(rs, "FUMBLES"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()

				Case "DEF"
					' The team defense's history against the opponent is keyed by its team ID and
					' the opponent's team ID.
					If Not (cSQL.F_AgainstOppAnalysis_TeamDefense(mcDB, rs, lPlayerTeamID, lOppTeamID)) Then GoTo EXIT_FUNCTION

					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefPointsAgainst, XSumColumn(rs, "POINTS_AGAINST"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore - rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefTDs, XSumColumn(rs, "DEF_TD"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefSacks, XSumColumn(rs, "SACKS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefInterceptions, XSumColumn(rs, "INTERCEPTIONS"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()
					
					If Not (cSQL.R_ScoreStat(mcDB, rs2, mlLeagueID, SCT_DefFumbles, XSumColumn(rs, "FUMBLES"))) Then GoTo EXIT_FUNCTION
					If Not (rs2.HasRows) Then GoTo EXIT_FUNCTION
					ldPlayerScore = ldPlayerScore + rs2.Item("STAT_SCORE")
					If Not (rs2.IsClosed) Then rs2.Close()

				Case Else
					GoTo EXIT_FUNCTION
			End Select
			
			If X = 1 Then
				ldPlayer1Score = ldPlayerScore
			Else
				ldPlayer2Score = ldPlayerScore
			End If
		Next 
		
		' Ties, including two empty histories, leave this criterion as a draw, so it adds no
		' points to either side.
		If ldPlayer1Score > ldPlayer2Score Then
			meAgainstOpponent = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1
		ElseIf ldPlayer1Score < ldPlayer2Score Then 
			meAgainstOpponent = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2
		Else
			meAgainstOpponent = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
		End If
		
		XAgainstOpponent = True
		
EXIT_FUNCTION: 
		If Not (rs2 Is Nothing) Then
			If Not (rs2.IsClosed) Then rs2.Close()
		End If
		rs2 = Nothing
		cSQL = Nothing
	End Function
	
	''' <summary>
	''' Compares the season ranks of the two opponents: opponent defense ranks for two offensive
	''' players, opponent offense ranks for two defensive players. A mixed pair, one offensive and
	''' one defensive, returns False without setting a result, which makes AnalyzeStarters return
	''' False.
	''' </summary>
	Private Function XOpposingTeamRank() As Boolean
		
		Dim cSQL As clsSQL
		Dim rs As OleDb.OleDbDataReader
		
		Dim ldPlayer1OpposingTeamRank As Decimal
		Dim ldPlayer2OpposingTeamRank As Decimal
		
		Dim lPlayer1OppTeamID As Integer
		Dim lPlayer2OppTeamID As Integer
		
		cSQL = New clsSQL

		' Both opponents come from row 0 of this week's games, which the bye-week check has
		' already guaranteed.
		lPlayer1OppTeamID = mRsPlayer1Game.Tables(0).Rows(0)("OPP_TEAM_ID")
		lPlayer2OppTeamID = mRsPlayer2Game.Tables(0).Rows(0)("OPP_TEAM_ID")
		
		' Kickers count as offense through XIsOffense, so a kicker compared with a QB takes this
		' branch.
		If XIsOffense(msPlayer1Position) And XIsOffense(msPlayer2Position) Then
			If Not (cSQL.R_TeamRank_Defense(mcDB, rs, lPlayer1OppTeamID, mnSeason)) Then GoTo EXIT_FUNCTION
			If Not (rs.HasRows) Then GoTo EXIT_FUNCTION
			' An opponent that has played no games this season is given rank 0 instead of its
			' TEAM_RANK value.
			If rs.Item("GAMES_PLAYED") = 0 Then
				ldPlayer1OpposingTeamRank = 0
			Else
				ldPlayer1OpposingTeamRank = CDec(rs.Item("TEAM_RANK"))
			End If
			If Not (rs.IsClosed) Then rs.Close()
			
			If Not (cSQL.R_TeamRank_Defense(mcDB, rs, lPlayer2OppTeamID, mnSeason)) Then GoTo EXIT_FUNCTION
			If rs.Item("GAMES_PLAYED") = 0 Then
				ldPlayer2OpposingTeamRank = 0
			Else
				ldPlayer2OpposingTeamRank = CDec(rs.Item("TEAM_RANK"))
			End If
			
			' For offensive players the larger TEAM_RANK wins. For example, opponent ranks of 25
			' and 4 give sarPlayer1, and an opponent with no games (rank 0) always loses this
			' comparison unless both are 0.
			If ldPlayer1OpposingTeamRank > ldPlayer2OpposingTeamRank Then
				meOpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1
			ElseIf ldPlayer1OpposingTeamRank < ldPlayer2OpposingTeamRank Then 
				meOpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2
			Else
				meOpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
			End If
		ElseIf Not (XIsOffense(msPlayer1Position)) And Not (XIsOffense(msPlayer2Position)) Then 
			If Not (cSQL.R_TeamRank_Offense(mcDB, rs, lPlayer1OppTeamID, mnSeason)) Then GoTo EXIT_FUNCTION
			If rs.Item("GAMES_PLAYED") = 0 Then
				ldPlayer1OpposingTeamRank = 0
			Else
				ldPlayer1OpposingTeamRank = CDec(rs.Item("TEAM_RANK"))
			End If
			If Not (rs.IsClosed) Then rs.Close()
			
			If Not (cSQL.R_TeamRank_Offense(mcDB, rs, lPlayer2OppTeamID, mnSeason)) Then GoTo EXIT_FUNCTION
			If rs.Item("GAMES_PLAYED") = 0 Then
				ldPlayer2OpposingTeamRank = 0
			Else
				ldPlayer2OpposingTeamRank = CDec(rs.Item("TEAM_RANK"))
			End If
			
			' For defensive players the comparison is reversed and the smaller TEAM_RANK wins. For
			' example, ranks 3 and 17 give sarPlayer1, so a rank of 0 for an opponent without
			' games wins here.
			If ldPlayer1OpposingTeamRank < ldPlayer2OpposingTeamRank Then
				meOpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1
			ElseIf ldPlayer1OpposingTeamRank > ldPlayer2OpposingTeamRank Then 
				meOpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2
			Else
				meOpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
			End If
		Else
			GoTo EXIT_FUNCTION
		End If
		
		XOpposingTeamRank = True
		
EXIT_FUNCTION: 
		If Not (rs Is Nothing) Then
			If Not (rs.IsClosed) Then rs.Close()
		End If
		rs = Nothing
		cSQL = Nothing
	End Function
	
	''' <summary>
	''' Compares the season winning percentage of each player's own team, not the opponent's. The
	''' higher WIN_PERCENT wins, for example 0.625 against 0.5 gives sarPlayer1, and equal
	''' percentages draw.
	''' </summary>
	Private Function XTeamRecord() As Boolean
		
		Dim cSQL As clsSQL
		Dim rs As OleDb.OleDbDataReader
		
		Dim ldPlayer1_Win_Percent As Decimal
		Dim ldPlayer2_Win_Percent As Decimal
		
		cSQL = New clsSQL
		
		' The first reader is closed before the second query reuses the same variable; the second
		' is closed at the exit label.
		If Not (cSQL.R_TeamRecord(mcDB, rs, mlPlayer1TeamID, mnSeason)) Then GoTo EXIT_FUNCTION
		ldPlayer1_Win_Percent = CDec(rs.Item("WIN_PERCENT"))
		If Not (rs.IsClosed) Then rs.Close()
		
		If Not (cSQL.R_TeamRecord(mcDB, rs, mlPlayer2TeamID, mnSeason)) Then GoTo EXIT_FUNCTION
		ldPlayer2_Win_Percent = CDec(rs.Item("WIN_PERCENT"))
		
		If ldPlayer1_Win_Percent > ldPlayer2_Win_Percent Then
			meTeamRecord = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1
		ElseIf ldPlayer1_Win_Percent < ldPlayer2_Win_Percent Then 
			meTeamRecord = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2
		Else
			meTeamRecord = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
		End If
		
		XTeamRecord = True
		
EXIT_FUNCTION: 
		If Not (rs Is Nothing) Then
			If Not (rs.IsClosed) Then rs.Close()
		End If
		rs = Nothing
		cSQL = Nothing
	End Function
	
	
	''' <summary>
	''' Classifies a position code as offensive or defensive for the rank comparison. The five
	''' offensive codes and six defensive codes are listed explicitly.
	''' </summary>
	Private Function XIsOffense(ByVal sPosition As String) As Boolean
		Select Case sPosition
			Case "QB", "RB", "WR", "TE", "K"
				XIsOffense = True
				Exit Function
			Case "DE", "CB", "LB", "S", "DT", "DEF"
				XIsOffense = False
				Exit Function
		End Select
		' Any code not listed, including an empty string, falls through to True and is treated as
		' offense.
		XIsOffense = True
	End Function
	
	
	''' <summary>
	''' Overall recommendation from the weighted criterion scores. For example, player 1 winning
	''' Last3Weeks and TeamRecord (48 + 3 = 51) beats player 2 winning AgainstOpponent and
	''' OpposingTeamRank (31 + 18 = 49), giving sarPlayer1.
	''' </summary>
	Public ReadOnly Property Starter() As StarterAnalysisResult
		Get
			Dim ldPlayer1Score As Decimal
			Dim ldPlayer2Score As Decimal
			
			ldPlayer1Score = Player1Score
			ldPlayer2Score = Player2Score
			
			If ldPlayer1Score > ldPlayer2Score Then
				Starter = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1
			ElseIf ldPlayer1Score < ldPlayer2Score Then 
				Starter = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2
			Else
				Starter = clsAnalyzeStarters.StarterAnalysisResult.sarDraw
			End If
		End Get
	End Property
	
	''' <summary>
	''' Adds the weight of each criterion player 1 won; draws add nothing to either side, so four
	''' draws give 0 for both players.
	''' </summary>
	Public ReadOnly Property Player1Score() As Double
		Get
			Dim lScore As Double
			
			lScore = 0
			
			If meLast3Weeks = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1 Then
				lScore = lScore + PTS_Last3Weeks
			End If
			If meAgainstOpponent = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1 Then
				lScore = lScore + PTS_AgainstOpponent
			End If
			If meOpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1 Then
				lScore = lScore + PTS_OpposingTeamRank
			End If
			If meTeamRecord = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1 Then
				lScore = lScore + PTS_TeamRecord
			End If
			
			Player1Score = lScore
		End Get
	End Property
	
	''' <summary>
	''' Mirror of Player1Score for sarPlayer2 results; the two totals sum to at most 100, and less
	''' when any criterion is a draw.
	''' </summary>
	Public ReadOnly Property Player2Score() As Decimal
		Get
			Dim lScore As Decimal
			
			lScore = 0
			
			If meLast3Weeks = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2 Then
				lScore = lScore + PTS_Last3Weeks
			End If
			If meAgainstOpponent = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2 Then
				lScore = lScore + PTS_AgainstOpponent
			End If
			If meOpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2 Then
				lScore = lScore + PTS_OpposingTeamRank
			End If
			If meTeamRecord = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2 Then
				lScore = lScore + PTS_TeamRecord
			End If
			
			Player2Score = lScore
		End Get
	End Property
	
	''' <summary>
	''' Each result property returns one stored criterion outcome; before AnalyzeStarters runs, or
	''' for criteria skipped after a failure, the value is sarDraw.
	''' </summary>
	Public ReadOnly Property Last3Weeks() As StarterAnalysisResult
		Get
			Last3Weeks = meLast3Weeks
		End Get
	End Property
	
	Public ReadOnly Property AgainstOpponent() As StarterAnalysisResult
		Get
			AgainstOpponent = meAgainstOpponent
		End Get
	End Property
	
	Public ReadOnly Property OpposingTeamRank() As StarterAnalysisResult
		Get
			OpposingTeamRank = meOpposingTeamRank
		End Get
	End Property
	
	Public ReadOnly Property TeamRecord() As StarterAnalysisResult
		Get
			TeamRecord = meTeamRecord
		End Get
	End Property
	
	''' <summary>
	''' Reports whether XCheckGames settled the results without running the criteria; in that case
	''' each criterion property shows the forced outcome rather than a computed one.
	''' </summary>
	Public ReadOnly Property GotByeWeek() As Boolean
		Get
			GotByeWeek = mbGotByeWeek
		End Get
	End Property
	
	''' <summary>
	''' No setup is done here; all working state is assigned by AnalyzeStarters.
	''' </summary>
	Public Sub New()
		MyBase.New()
	End Sub
End Class
End Namespace
