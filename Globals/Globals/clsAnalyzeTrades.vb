' Checks a proposed trade of players between two teams in one league, using two DataGrid controls
' in which column 0 of each row is the selection flag, column 3 the position code and column 5 the
' identifier placed in the SQL lists. DoCheckSelection confirms that each side chose someone.
' DoTotalPlayerCheck loads the league's roster limits and starter counts and tests the roster
' after the trade against them. DoTotalPointsPercentCheck weighs the points given against the
' points received, and DoTotalPointsForNewTeam compares current starter points with the points of
' the roster after the trade. The roster after the trade is always the team grid's unselected rows
' plus the compare grid's selected rows, and cStarters is filled only by DoTotalPlayerCheck, so
' that call must come first on the same instance.
Option Explicit On
Imports System.Data.SqlClient
Imports OleDb
Imports System.Windows.Forms
Imports Globals.clsStructures
Namespace Globals
Public Class clsAnalyzeTrades
    ''' <summary>
    ''' Fraction of the team side's summed points allowed as slack before DoTotalPointsPercentCheck
    ''' calls the totals uneven; with a team total of 200 the slack is 10.
    ''' </summary>
    Private Const DIFFERENCE_IN_TOTAL_POINTS As Double = 0.05
    ''' <summary>
    ''' Fraction of the team side's single highest score used as slack for the top-player test; with
    ''' a top score of 50 the slack is 10.
    ''' </summary>
    Private Const DIFFERENCE_TOP_PLAYER_IN_TRADE As Double = 0.2

    ''' <summary>
    ''' Marks positions already scored by DoTotalPointsForNewTeam; they are set there and never
    ''' cleared in this class, so the marks carry over between calls on the same instance.
    ''' </summary>
    Private cStartersFlag As New clsStructures.clsStartPlayerFlag
    ''' <summary>
    ''' Starters required per position, loaded from the league row in DoTotalPlayerCheck; StartDEF
    ''' becomes 1 only when the league's team defense flag is Y.
    ''' </summary>
    Private cStarters As New clsStructures.clsStartPlayer
    ''' <summary>
    ''' League limits per position plus the overall roster limit; a limit of zero makes
    ''' DoTotalPlayerCheck skip that position.
    ''' </summary>
    Private cLeagueTotal As New clsStructures.clsPlayer
    ''' <summary>
    ''' Position counts for the roster after the trade, rebuilt by XTotalPositionPlayers on every
    ''' DoTotalPlayerCheck.
    ''' </summary>
    Private cTradeTotal As New clsStructures.clsPlayer
    Private cSQL As New clsSQL
    Private lLeagueID As Integer
    ''' <summary>
    ''' Number of team grid rows every loop reads; the grid must hold at least this many rows.
    ''' </summary>
    Private mlTeamRows As Long
    ''' <summary>
    ''' Number of compare grid rows every loop reads; the grid must hold at least this many rows.
    ''' </summary>
    Private mlCompareRows As Long
    Private cDatabase As clsDatabase

    ' Class constructor
    Public Sub New(ByRef cDB As clsDatabase, ByVal lLeague As Integer, _
                   ByVal lTeamRows As Long, ByVal lCompareRows As Long)
        cDatabase = cDB
        ' Per-position trade counts start at zero before any check runs.
        XClearTotals()
        lLeagueID = lLeague
        mlTeamRows = lTeamRows
        mlCompareRows = lCompareRows
    End Sub
    ''' <summary>
    ''' Returns True only when at least one row is checked in each grid; each loop stops at the
    ''' first checked row, and a row count of zero leaves that side unselected, so the result is
    ''' False.
    ''' </summary>
    Public Function DoCheckSelection(ByRef dgTeam As DataGrid, _
                                     ByRef dgCompare As DataGrid) As Boolean
        Dim bSelected As Boolean
        Dim bTeam As Boolean
        Dim bCompare As Boolean
        Dim lLoop As Integer
        Dim sPlayer As String
        Dim iLoop As Short

        ' See if at least one player is selected for each team
        For iLoop = 0 To (mlTeamRows - 1)
            ' Column 0 holds the selection flag, converted with CBool.
            bSelected = CBool(dgTeam.Item(iLoop, 0))
            If bSelected = True Then
                ' Need at least one player selected to trade
                bTeam = True
                Exit For
            End If
        Next
        For iLoop = 0 To (mlCompareRows - 1)
            bSelected = CBool(dgCompare.Item(iLoop, 0))
            If bSelected = True Then
                ' Need at least one player selected to trade
                bCompare = True
                Exit For
            End If
        Next

        If bTeam = False Or bCompare = False Then
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Returns the first position code, checked in the order QB, RB, WR, TE, PK, DEF, DL, LB, DB
    ''' and then TOTAL, whose count after the trade exceeds a nonzero league limit. The codes
    ''' returned are the league's group names, not the grid codes, so a surplus of CB or S rows
    ''' comes back as DB. When nothing is exceeded, or the league query fails or has no rows, the
    ''' String function value is never assigned and the caller receives Nothing.
    ''' </summary>
    Public Function DoTotalPlayerCheck(ByRef dgTeam As DataGrid, _
                                       ByRef dgCompare As DataGrid) As String
        Dim myDr As OleDbDataReader
        Dim lLoop As Integer
        Dim sPlayer As String
        Dim iLoop As Short

        ' Total players by position
        If Me.cSQL.R_League(Me.cDatabase, myDr, "*", Me.lLeagueID, "", "") = True Then
            If myDr.HasRows = True Then
                ' Get the totals for this league
                If myDr("leaTotalOffFlag") = "T" Then
                    Me.cLeagueTotal.OffTotal = CInt(myDr("leaOffTotal"))
                End If

                If myDr("leaTotalDefFlag") = "T" Then
                    Me.cLeagueTotal.DefTotal = CInt(myDr("leaDefTotal"))
                End If

                ' Provisional overall limit; it is replaced below when the team defense starter
                ' also has to count.
                Me.cLeagueTotal.Total = Me.cLeagueTotal.DefTotal + Me.cLeagueTotal.OffTotal
                Me.cLeagueTotal.TotalQB = CInt(myDr("leaTotalQB"))
                Me.cLeagueTotal.TotalRB = CInt(myDr("leaTotalRB"))
                Me.cLeagueTotal.TotalWR = CInt(myDr("leaTotalWR"))
                Me.cLeagueTotal.TotalTE = CInt(myDr("leaTotalTE"))
                Me.cLeagueTotal.TotalPK = CInt(myDr("leaTotalPK"))
                Me.cLeagueTotal.TotalDEF = CInt(myDr("leaTotalDEF"))
                Me.cLeagueTotal.TotalDL = CInt(myDr("leaTotalDL"))
                Me.cLeagueTotal.TotalLB = CInt(myDr("leaTotalLB"))
                Me.cLeagueTotal.TotalDB = CInt(myDr("leaTotalDB"))

                ' The raw flags are kept alongside the totals for callers that read cLeagueTotal.
                Me.cLeagueTotal.TotalOffFlag = CStr(myDr("leaTotalOffFlag"))
                Me.cLeagueTotal.TotalDefFlag = CStr(myDr("leaTotalDefFlag"))

                Me.cStarters.StartQB = CInt(myDr("leaStartQB"))
                Me.cStarters.StartRB = CInt(myDr("leaStartRB"))
                Me.cStarters.StartWR = CInt(myDr("leaStartWR"))
                Me.cStarters.StartTE = CInt(myDr("leaStartTE"))
                Me.cStarters.StartPK = CInt(myDr("leaStartPK"))
                ' A team defense counts as one starter only when the league flag is Y; otherwise
                ' StartDEF keeps its earlier value.
                If myDr("leaTeamDefFlag") = "Y" Then
                    Me.cStarters.StartDEF = 1
                End If
                Me.cStarters.StartDL = CInt(myDr("leaStartDL"))
                Me.cStarters.StartLB = CInt(myDr("leaStartLB"))
                Me.cStarters.StartDB = CInt(myDr("leaStartDB"))

                ' Example: offensive total 20, defensive total 5 and team defense on gives an
                ' overall limit of 26; when both totals are zero the overall limit stays 0 and the
                ' TOTAL test is skipped.
                If Me.cLeagueTotal.DefTotal > 0 Or Me.cLeagueTotal.OffTotal > 0 Then
                    Me.cLeagueTotal.Total = Me.cLeagueTotal.DefTotal + Me.cLeagueTotal.OffTotal + _
                                            Me.cStarters.StartDEF
                End If

                ' Now check to see how many players are going to each team
                XTotalPositionPlayers(dgTeam, dgCompare)

                ' Only the first exceeded limit is reported. Example: a WR limit of 6 with 7
                ' receivers after the trade returns WR even when the overall limit is also
                ' exceeded.
                If Me.cLeagueTotal.TotalQB <> 0 And _
                    Me.cTradeTotal.TotalQB > Me.cLeagueTotal.TotalQB Then
                    DoTotalPlayerCheck = "QB"
                ElseIf Me.cLeagueTotal.TotalRB <> 0 And _
                    Me.cTradeTotal.TotalRB > Me.cLeagueTotal.TotalRB Then
                    DoTotalPlayerCheck = "RB"
                ElseIf Me.cLeagueTotal.TotalWR <> 0 And _
                    Me.cTradeTotal.TotalWR > Me.cLeagueTotal.TotalWR Then
                    DoTotalPlayerCheck = "WR"
                ElseIf Me.cLeagueTotal.TotalTE <> 0 And _
                    Me.cTradeTotal.TotalTE > Me.cLeagueTotal.TotalTE Then
                    DoTotalPlayerCheck = "TE"
                ElseIf Me.cLeagueTotal.TotalPK <> 0 And _
                    Me.cTradeTotal.TotalPK > Me.cLeagueTotal.TotalPK Then
                    DoTotalPlayerCheck = "PK"
                ElseIf Me.cLeagueTotal.TotalDEF <> 0 And _
                    Me.cTradeTotal.TotalDEF > Me.cLeagueTotal.TotalDEF Then
                    DoTotalPlayerCheck = "DEF"
                ElseIf Me.cLeagueTotal.TotalDL <> 0 And _
                    Me.cTradeTotal.TotalDL > Me.cLeagueTotal.TotalDL Then
                    DoTotalPlayerCheck = "DL"
                ElseIf Me.cLeagueTotal.TotalLB <> 0 And _
                    Me.cTradeTotal.TotalLB > Me.cLeagueTotal.TotalLB Then
                    DoTotalPlayerCheck = "LB"
                ElseIf Me.cLeagueTotal.TotalDB <> 0 And _
                    Me.cTradeTotal.TotalDB > Me.cLeagueTotal.TotalDB Then
                    DoTotalPlayerCheck = "DB"
                ElseIf Me.cLeagueTotal.Total <> 0 And _
                    Me.cTradeTotal.Total > Me.cLeagueTotal.Total Then
                    DoTotalPlayerCheck = "TOTAL"
                End If
            End If
        End If

        ' The reader is closed whether or not the query succeeded, as long as one was returned.
        If myDr Is Nothing Then
        Else
            If myDr.IsClosed = False Then
                myDr.Close()
            End If
        End If
        myDr = Nothing
    End Function
    ''' <summary>
    ''' Returns 0 when the trade is balanced, -1 when the team side's points exceed the compare
    ''' side's by more than the slack, and -2 for the reverse. Only when the totals are within the
    ''' slack does it test the single best scorer, returning -3 when the team side's best is far
    ''' higher and -4 when the compare side's is. Both slacks are computed from the team side's
    ''' values, whichever side is larger.
    ''' </summary>
    Public Function DoTotalPointsPercentCheck(ByRef dgTeam As DataGrid, _
                                              ByRef dgCompare As DataGrid) As Short
        Dim bSelected As Boolean
        Dim lLoop As Integer
        Dim sPlayer As String
        Dim iLoop As Integer
        Dim sTeamPlayers As String
        Dim sTeamDefense As String
        Dim sComparePlayers As String
        Dim sCompareDefense As String
        Dim dDifference As Decimal
        Dim myDr As OleDbDataReader
        Dim dTeamTotalPoints As Decimal
        Dim dTeamTopPlayer As Decimal
        Dim dCompareTotalPoints As Decimal
        Dim dCompareTopPlayer As Decimal

        ' Selected identifiers are split into player and defense lists because each list goes
        ' through a different points query.
        sTeamPlayers = ""
        sTeamDefense = ""
        sComparePlayers = ""
        sCompareDefense = ""
        For iLoop = 0 To (mlTeamRows - 1)
            bSelected = CBool(dgTeam.Item(iLoop, 0))
            If bSelected = True Then
                ' Column 3 holds the position code; DEF rows are team defenses and go to the
                ' separate defense list.
                If dgTeam.Item(iLoop, 3) <> "DEF" Then
                    sTeamPlayers = sTeamPlayers & "," & dgTeam.Item(iLoop, 5)
                Else
                    sTeamDefense = sTeamDefense & "," & dgTeam.Item(iLoop, 5)
                End If
            End If
        Next
        ' Substring(1) drops the leading comma, so ",12,40" becomes "(12,40)"; an empty list stays
        ' empty and its query is skipped.
        If sTeamPlayers <> "" Then
            sTeamPlayers = "(" & sTeamPlayers.Substring(1) & ")"
        End If
        If sTeamDefense <> "" Then
            sTeamDefense = "(" & sTeamDefense.Substring(1) & ")"
        End If

        For iLoop = 0 To (mlCompareRows - 1)
            bSelected = CBool(dgCompare.Item(iLoop, 0))
            If bSelected = True Then
                If dgCompare.Item(iLoop, 3) <> "DEF" Then
                    sComparePlayers = sComparePlayers & "," & dgCompare.Item(iLoop, 5)
                Else
                    sCompareDefense = sCompareDefense & "," & dgCompare.Item(iLoop, 5)
                End If
            End If
        Next
        If sComparePlayers <> "" Then
            sComparePlayers = "(" & sComparePlayers.Substring(1) & ")"
        End If
        If sCompareDefense <> "" Then
            sCompareDefense = "(" & sCompareDefense.Substring(1) & ")"
        End If

        If sTeamPlayers <> "" Then
            ' Each row adds to the side's sum and may raise its best score; players and defenses
            ' share one running maximum, so a side's best may come from either query.
            If cSQL.R_TotalPointsForSelectedPlayers(Me.cDatabase, myDr, Me.lLeagueID, sTeamPlayers, 0) Then
                ' The first row is read before Read is called, so the helper is expected to return
                ' the reader already on a row.
                If myDr.HasRows Then
                    Do
                        If dTeamTopPlayer < myDr("TOTAL_POINTS") Then
                            dTeamTopPlayer = CDec(myDr("TOTAL_POINTS"))
                        End If
                        dTeamTotalPoints = dTeamTotalPoints + myDr("TOTAL_POINTS")
                    Loop While myDr.Read()
                End If
            End If
            ' The reader is closed before the variable is reused for the next query, so no earlier
            ' reader stays open.
            If myDr Is Nothing Then
            Else
                If myDr.IsClosed = False Then
                    myDr.Close()
                End If
            End If
        End If
        If sTeamDefense <> "" Then
            If cSQL.R_TotalPointsForSelectedTeams(Me.cDatabase, myDr, Me.lLeagueID, sTeamDefense) Then
                If myDr.HasRows Then
                    Do
                        If dTeamTopPlayer < myDr("TOTAL_POINTS") Then
                            dTeamTopPlayer = CDec(myDr("TOTAL_POINTS"))
                        End If
                        dTeamTotalPoints = dTeamTotalPoints + myDr("TOTAL_POINTS")
                    Loop While myDr.Read()
                End If
            End If
            If myDr Is Nothing Then
            Else
                If myDr.IsClosed = False Then
                    myDr.Close()
                End If
            End If
        End If

        ' The compare side is summed the same way into its own total and best score.
        If sComparePlayers <> "" Then
            If cSQL.R_TotalPointsForSelectedPlayers(Me.cDatabase, myDr, Me.lLeagueID, sComparePlayers, 0) Then
                If myDr.HasRows Then
                    Do
                        If dCompareTopPlayer < myDr("TOTAL_POINTS") Then
                            dCompareTopPlayer = CDec(myDr("TOTAL_POINTS"))
                        End If
                        dCompareTotalPoints = dCompareTotalPoints + myDr("TOTAL_POINTS")
                    Loop While myDr.Read()
                End If
            End If
            If myDr Is Nothing Then
            Else
                If myDr.IsClosed = False Then
                    myDr.Close()
                End If
            End If
        End If
        ' This reader is not closed inside the block; the shared check at the end of the function
        ' closes it.
        If sCompareDefense <> "" Then
            If cSQL.R_TotalPointsForSelectedTeams(Me.cDatabase, myDr, Me.lLeagueID, sCompareDefense) Then
                If myDr.HasRows Then
                    Do
                        If dCompareTopPlayer < myDr("TOTAL_POINTS") Then
                            dCompareTopPlayer = CDec(myDr("TOTAL_POINTS"))
                        End If
                        dCompareTotalPoints = dCompareTotalPoints + myDr("TOTAL_POINTS")
                    Loop While myDr.Read()
                End If
            End If
        End If

        ' Now compare the two trades
        dDifference = CDec(dTeamTotalPoints * DIFFERENCE_IN_TOTAL_POINTS)
        ' Example: team total 200 gives a slack of 10. Compare 185 makes 190 > 185, so -1; compare
        ' 195 makes 190 not greater, so 0; compare 215 makes 205 > 200, so -2. Equal totals give
        ' 0.
        If dTeamTotalPoints > dCompareTotalPoints Then
            If (dTeamTotalPoints - dDifference) > dCompareTotalPoints Then
                DoTotalPointsPercentCheck = -1
            Else
                DoTotalPointsPercentCheck = 0
            End If
        ElseIf dCompareTotalPoints > dTeamTotalPoints Then
            If (dCompareTotalPoints - dDifference) > dTeamTotalPoints Then
                DoTotalPointsPercentCheck = -2
            Else
                DoTotalPointsPercentCheck = 0
            End If
        Else
            DoTotalPointsPercentCheck = 0
        End If

        ' Now check to see if there is a big difference just in the top players
        If DoTotalPointsPercentCheck = 0 Then
            ' Example: a team best of 50 gives a slack of 10. A compare best of 39 makes 40 > 39,
            ' so -3; a compare best of 65 makes 55 > 50, so -4; a compare best of 45 gives 0.
            dDifference = CDec(dTeamTopPlayer * DIFFERENCE_TOP_PLAYER_IN_TRADE)
            If dTeamTopPlayer > dCompareTopPlayer Then
                If (dTeamTopPlayer - dDifference) > dCompareTopPlayer Then
                    DoTotalPointsPercentCheck = -3
                Else
                    DoTotalPointsPercentCheck = 0
                End If
            ElseIf dCompareTopPlayer > dTeamTopPlayer Then
                If (dCompareTopPlayer - dDifference) > dTeamTopPlayer Then
                    DoTotalPointsPercentCheck = -4
                Else
                    DoTotalPointsPercentCheck = 0
                End If
            Else
                DoTotalPointsPercentCheck = 0
            End If
        End If

        ' Final close covers the last reader opened, including the compare defense query.
        If myDr Is Nothing Then
        Else
            If myDr.IsClosed = False Then
                myDr.Close()
            End If
        End If
        myDr = Nothing
    End Function
    ''' <summary>
    ''' Adds current starter points for each position into cTotalPoints and the points of the roster
    ''' after the trade into cNewTotal, then returns True only when the new total is larger.
    ''' Otherwise the Boolean function value is never assigned and stays False. It uses the starter
    ''' counts loaded by DoTotalPlayerCheck and the per-position marks in cStartersFlag, which
    ''' decide which helper scores each position.
    ''' </summary>
    Public Function DoTotalPointsForNewTeam(ByRef dgTeam As DataGrid, _
                                            ByRef dgCompare As DataGrid, _
                                            ByVal lTeamID As Integer) As Boolean
        Dim bSelected As Boolean
        Dim lLoop As Integer
        Dim sPlayer As String
        Dim iLoop As Short
        Dim cNewTotal As Decimal
        Dim cTotalPoints As Decimal

        ' First pass: the first selected team row of each position scores that position once, and
        ' its mark stops later selected rows of the same position from scoring it again.
        For iLoop = 0 To (mlTeamRows - 1)
            bSelected = CBool(dgTeam.Item(iLoop, 0))
            ' Position codes matched by no Case are ignored, so those rows add nothing to either
            ' total.
            Select Case dgTeam.Item(iLoop, 3)
                Case "QB"
                    If bSelected = True And cStartersFlag.StartQB = False Then
                        XStartPointsByPosition(dgTeam, dgCompare, cTotalPoints, _
                                            cNewTotal, cStarters.StartQB, _
                                            lTeamID, "QB")
                        cStartersFlag.StartQB = True
                    End If
                Case "RB"
                    If bSelected = True And cStartersFlag.StartRB = False Then
                        XStartPointsByPosition(dgTeam, dgCompare, cTotalPoints, _
                                            cNewTotal, cStarters.StartRB, _
                                            lTeamID, "RB")
                        cStartersFlag.StartRB = True
                    End If
                Case "WR"
                    If bSelected = True And cStartersFlag.StartWR = False Then
                        XStartPointsByPosition(dgTeam, dgCompare, cTotalPoints, _
                                            cNewTotal, cStarters.StartWR, _
                                            lTeamID, "WR")
                        cStartersFlag.StartWR = True
                    End If
                Case "TE"
                    If bSelected = True And cStartersFlag.StartTE = False Then
                        XStartPointsByPosition(dgTeam, dgCompare, cTotalPoints, _
                                            cNewTotal, cStarters.StartTE, _
                                            lTeamID, "TE")
                        cStartersFlag.StartTE = True
                    End If
                ' The grid code for kickers is K, but its starter count and mark are the PK
                ' fields.
                Case "K"
                    If bSelected = True And cStartersFlag.StartPK = False Then
                        XStartPointsByPosition(dgTeam, dgCompare, cTotalPoints, _
                                            cNewTotal, cStarters.StartPK, _
                                            lTeamID, "K")
                        cStartersFlag.StartPK = True
                    End If
                Case "DEF"
                    If bSelected = True And cStartersFlag.StartDEF = False Then
                        XStartPointsByPosition(dgTeam, dgCompare, cTotalPoints, _
                                            cNewTotal, cStarters.StartDEF, _
                                            lTeamID, "DEF")
                        cStartersFlag.StartDEF = True
                    End If
                ' DE and DT share one mark and one starter count; the combined string is split
                ' back into both codes by XIsPosition.
                Case "DE", "DT"
                    If bSelected = True And cStartersFlag.StartDL = False Then
                        XStartPointsByPosition(dgTeam, dgCompare, cTotalPoints, _
                                            cNewTotal, cStarters.StartDL, _
                                            lTeamID, "DE, DT")
                        cStartersFlag.StartDL = True
                    End If
                Case "LB"
                    If bSelected = True And cStartersFlag.StartLB = False Then
                        XStartPointsByPosition(dgTeam, dgCompare, cTotalPoints, _
                                            cNewTotal, cStarters.StartLB, _
                                            lTeamID, "LB")
                        cStartersFlag.StartLB = True
                    End If
                ' CB and S are scored together the same way as the line positions.
                Case "CB", "S"
                    If bSelected = True And cStartersFlag.StartDB = False Then
                        XStartPointsByPosition(dgTeam, dgCompare, cTotalPoints, _
                                            cNewTotal, cStarters.StartDB, _
                                            lTeamID, "CB, S")
                        cStartersFlag.StartDB = True
                    End If
            End Select
        Next

        ' Now get the starters for the players not in the trade
        If cStartersFlag.StartQB = False Then
            ' Second pass: positions with no selected team player are scored from every team row
            ' of that position plus the selected compare rows, so each position's current starters
            ' are counted once across both passes.
            XStartPointsByPositionNotPartOfTrade(dgTeam, dgCompare, cTotalPoints, _
                                                    cNewTotal, cStarters.StartQB, _
                                                    lTeamID, "QB")
        End If
        If cStartersFlag.StartRB = False Then
            XStartPointsByPositionNotPartOfTrade(dgTeam, dgCompare, cTotalPoints, _
                                                    cNewTotal, cStarters.StartRB, _
                                                    lTeamID, "RB")
        End If
        If cStartersFlag.StartWR = False Then
            XStartPointsByPositionNotPartOfTrade(dgTeam, dgCompare, cTotalPoints, _
                                                    cNewTotal, cStarters.StartWR, _
                                                    lTeamID, "WR")
        End If
        If cStartersFlag.StartTE = False Then
            XStartPointsByPositionNotPartOfTrade(dgTeam, dgCompare, cTotalPoints, _
                                                    cNewTotal, cStarters.StartTE, _
                                                    lTeamID, "TE")
        End If
        If cStartersFlag.StartPK = False Then
            XStartPointsByPositionNotPartOfTrade(dgTeam, dgCompare, cTotalPoints, _
                                                    cNewTotal, cStarters.StartPK, _
                                                    lTeamID, "K")
        End If
        If cStartersFlag.StartDEF = False Then
            XStartPointsByPositionNotPartOfTrade(dgTeam, dgCompare, cTotalPoints, _
                                                    cNewTotal, cStarters.StartDEF, _
                                                    lTeamID, "DEF")
        End If
        If cStartersFlag.StartDL = False Then
            XStartPointsByPositionNotPartOfTrade(dgTeam, dgCompare, cTotalPoints, _
                                                    cNewTotal, cStarters.StartDL, _
                                                    lTeamID, "DE, DT")
        End If
        If cStartersFlag.StartLB = False Then
            XStartPointsByPositionNotPartOfTrade(dgTeam, dgCompare, cTotalPoints, _
                                                    cNewTotal, cStarters.StartLB, _
                                                    lTeamID, "LB")
        End If
        If cStartersFlag.StartDB = False Then
            XStartPointsByPositionNotPartOfTrade(dgTeam, dgCompare, cTotalPoints, _
                                                    cNewTotal, cStarters.StartDB, _
                                                    lTeamID, "CB, S")
        End If

        ' Equal totals, or totals that fall, leave the result False.
        If cTotalPoints < cNewTotal Then
            Return True
        End If

    End Function
    ''' <summary>
    ''' Adds the team's current starter points at sPosition to cTotalPoints, then builds a list of
    ''' team rows at that position left unselected plus compare rows selected, which are the players
    ''' there after the trade, and adds their points to cNewTotal. Both totals are ByRef
    ''' accumulators shared across every position scored in DoTotalPointsForNewTeam.
    ''' </summary>
    Private Sub XStartPointsByPosition(ByRef dgTeam As DataGrid, _
                                        ByRef dgCompare As DataGrid, _
                                        ByRef cTotalPoints As Decimal, _
                                        ByRef cNewTotal As Decimal, _
                                        ByVal lStarters As Integer, _
                                        ByVal lTeamID As Integer, _
                                        ByVal sPosition As String)
        Dim bSelected As Boolean
        Dim myDr As OleDbDataReader
        Dim sPlayers As String
        Dim iLoop As Short

        ' First add up the starting players for this position
        If cSQL.R_GetStarterPoints(Me.cDatabase, myDr, Me.lLeagueID, lTeamID, sPosition, lStarters) Then
            If myDr.HasRows Then
                Do
                    cTotalPoints = cTotalPoints + myDr("TOTAL_POINTS")
                Loop While myDr.Read()
            End If
        End If

        sPlayers = ""
        For iLoop = 0 To (mlTeamRows - 1)
            bSelected = CBool(dgTeam.Item(iLoop, 0))
            ' XIsPosition lets a grouped position such as "DE, DT" match either grid code.
            If bSelected = False And XIsPosition(dgTeam.Item(iLoop, 3), sPosition) Then
                sPlayers = sPlayers & ", " & dgTeam.Item(iLoop, 5)
            End If
        Next
        For iLoop = 0 To (mlCompareRows - 1)
            bSelected = CBool(dgCompare.Item(iLoop, 0))
            If bSelected = True And XIsPosition(dgCompare.Item(iLoop, 3), sPosition) Then
                sPlayers = sPlayers & ", " & dgCompare.Item(iLoop, 5)
            End If
        Next
        ' Substring(2) drops the leading ", ", so ", 12, 40" becomes "(12, 40)". When no player
        ' qualifies the list stays empty and is still passed on.
        If sPlayers <> "" Then
            sPlayers = "(" & sPlayers.Substring(2) & ")"
        End If
        ' The starter reader is closed before myDr is reused for the candidate query.
        If myDr Is Nothing Then
        Else
            If myDr.IsClosed = False Then
                myDr.Close()
            End If
        End If

        ' The defense query adds only the row the reader starts on, while the player query sums
        ' every row it returns and also receives the starter count.
        If sPosition = "DEF" Then
            If cSQL.R_TotalPointsForSelectedTeams(Me.cDatabase, myDr, Me.lLeagueID, sPlayers) Then
                If myDr.HasRows Then
                    cNewTotal = cNewTotal + myDr("TOTAL_POINTS")
                End If
            End If
        Else
            If cSQL.R_TotalPointsForSelectedPlayers(Me.cDatabase, myDr, Me.lLeagueID, sPlayers, lStarters) Then
                If myDr.HasRows Then
                    Do
                        cNewTotal = cNewTotal + myDr("TOTAL_POINTS")
                    Loop While myDr.Read()
                End If
            End If
        End If
        If myDr Is Nothing Then
        Else
            If myDr.IsClosed = False Then
                myDr.Close()
            End If
        End If
        myDr = Nothing
    End Sub
    ''' <summary>
    ''' Same scoring as XStartPointsByPosition for positions where the team gave nobody away, so
    ''' every team row at the position is a candidate along with the selected compare rows. Defenses
    ''' go through R_TotalPointsForSelectedDefenses instead of the team query.
    ''' </summary>
    Private Sub XStartPointsByPositionNotPartOfTrade(ByRef dgTeam As DataGrid, _
                                        ByRef dgCompare As DataGrid, _
                                        ByRef cTotalPoints As Decimal, _
                                        ByRef cNewTotal As Decimal, _
                                        ByVal lStarters As Integer, _
                                        ByVal lTeamID As Integer, _
                                        ByVal sPosition As String)
        Dim bSelected As Boolean
        Dim myDr As OleDbDataReader
        Dim sPlayers As String
        Dim iLoop As Short

        If cSQL.R_GetStarterPoints(Me.cDatabase, myDr, Me.lLeagueID, lTeamID, sPosition, lStarters) Then
            If myDr.HasRows Then
                Do
                    cTotalPoints = cTotalPoints + myDr("TOTAL_POINTS")
                Loop While myDr.Read()
            End If
        End If

        sPlayers = ""
        For iLoop = 0 To (mlTeamRows - 1)
            ' There is no selection test here: when this helper runs, no team row at this position
            ' is selected, unless marks were left set by an earlier call.
            If XIsPosition(dgTeam.Item(iLoop, 3), sPosition) Then
                sPlayers = sPlayers & ", " & dgTeam.Item(iLoop, 5)
            End If
        Next
        For iLoop = 0 To (mlCompareRows - 1)
            bSelected = CBool(dgCompare.Item(iLoop, 0))
            If bSelected = True And XIsPosition(dgCompare.Item(iLoop, 3), sPosition) Then
                sPlayers = sPlayers & ", " & dgCompare.Item(iLoop, 5)
            End If
        Next
        If sPlayers <> "" Then
            sPlayers = "(" & sPlayers.Substring(2) & ")"
        End If
        If myDr Is Nothing Then
        Else
            If myDr.IsClosed = False Then
                myDr.Close()
            End If
        End If

        ' As in the traded case, only one defense row is added, while players sum every returned
        ' row.
        If sPosition = "DEF" Then
            If cSQL.R_TotalPointsForSelectedDefenses(Me.cDatabase, myDr, Me.lLeagueID, sPlayers, 0) Then
                If myDr.HasRows Then
                    cNewTotal = cNewTotal + myDr("TOTAL_POINTS")
                End If
            End If
        Else
            If cSQL.R_TotalPointsForSelectedPlayers(Me.cDatabase, myDr, Me.lLeagueID, sPlayers, lStarters) Then
                If myDr.HasRows Then
                    Do
                        cNewTotal = cNewTotal + myDr("TOTAL_POINTS")
                    Loop While myDr.Read()
                End If
            End If
        End If
        If myDr Is Nothing Then
        Else
            If myDr.IsClosed = False Then
                myDr.Close()
            End If
        End If
        myDr = Nothing
    End Sub
    ''' <summary>
    ''' Counts the roster after the trade: unselected team rows and selected compare rows, per
    ''' position and overall. Example: a team grid of 15 rows with 2 selected and 3 selected compare
    ''' rows gives an overall count of 16.
    ''' </summary>
    Private Sub XTotalPositionPlayers(ByRef dgTeam As datagrid, _
                                      ByRef dgCompare As datagrid)
        Dim iLoop As Short
        Dim bSelected As Boolean
        Dim lTotal As Integer

        ' Per-position counts are reset before counting; the overall count is assigned at the end
        ' rather than accumulated.
        XClearTotals()
        For iLoop = 0 To (mlTeamRows - 1)
            bSelected = CBool(dgTeam.Item(iLoop, 0))
            Select Case dgTeam.Item(iLoop, 3)
                Case "QB"
                    If bSelected = False Then
                        Me.cTradeTotal.TotalQB = Me.cTradeTotal.TotalQB + 1
                    End If
                Case "RB"
                    If bSelected = False Then
                        Me.cTradeTotal.TotalRB = Me.cTradeTotal.TotalRB + 1
                    End If
                Case "WR"
                    If bSelected = False Then
                        Me.cTradeTotal.TotalWR = Me.cTradeTotal.TotalWR + 1
                    End If
                Case "TE"
                    If bSelected = False Then
                        Me.cTradeTotal.TotalTE = Me.cTradeTotal.TotalTE + 1
                    End If
                Case "K"
                    If bSelected = False Then
                        Me.cTradeTotal.TotalPK = Me.cTradeTotal.TotalPK + 1
                    End If
                Case "DEF"
                    If bSelected = False Then
                        Me.cTradeTotal.TotalDEF = Me.cTradeTotal.TotalDEF + 1
                    End If
                Case "DE", "DT"
                    If bSelected = False Then
                        Me.cTradeTotal.TotalDL = Me.cTradeTotal.TotalDL + 1
                    End If
                Case "LB"
                    If bSelected = False Then
                        Me.cTradeTotal.TotalLB = Me.cTradeTotal.TotalLB + 1
                    End If
                Case "CB", "S"
                    If bSelected = False Then
                        Me.cTradeTotal.TotalDB = Me.cTradeTotal.TotalDB + 1
                    End If
            End Select
            ' Every unselected team row adds to the overall count, including rows whose code
            ' matches no Case.
            If bSelected = False Then
                lTotal = lTotal + 1
            End If
        Next

        For iLoop = 0 To (mlCompareRows - 1)
            bSelected = CBool(dgCompare.Item(iLoop, 0))
            ' Only selected compare rows count, since those are the players arriving in the trade.
            If bSelected = True Then
                Select Case dgCompare.Item(iLoop, 3)
                    Case "QB"
                        Me.cTradeTotal.TotalQB = Me.cTradeTotal.TotalQB + 1
                    Case "RB"
                        Me.cTradeTotal.TotalRB = Me.cTradeTotal.TotalRB + 1
                    Case "WR"
                        Me.cTradeTotal.TotalWR = Me.cTradeTotal.TotalWR + 1
                    Case "TE"
                        Me.cTradeTotal.TotalTE = Me.cTradeTotal.TotalTE + 1
                    Case "K"
                        Me.cTradeTotal.TotalPK = Me.cTradeTotal.TotalPK + 1
                    Case "DEF"
                        Me.cTradeTotal.TotalDEF = Me.cTradeTotal.TotalDEF + 1
                    Case "DE", "DT"
                        Me.cTradeTotal.TotalDL = Me.cTradeTotal.TotalDL + 1
                    Case "LB"
                        Me.cTradeTotal.TotalLB = Me.cTradeTotal.TotalLB + 1
                    Case "CB", "S"
                        Me.cTradeTotal.TotalDB = Me.cTradeTotal.TotalDB + 1
                End Select
                lTotal = lTotal + 1
            End If
        Next
        ' Assigning the overall count replaces any earlier value, which is why XClearTotals does
        ' not reset it.
        Me.cTradeTotal.Total = lTotal

    End Sub
    ''' <summary>
    ''' Resets the nine per-position trade counts; the overall count and the league limits are left
    ''' unchanged.
    ''' </summary>
    Private Sub XClearTotals()
        Me.cTradeTotal.TotalQB = 0
        Me.cTradeTotal.TotalRB = 0
        Me.cTradeTotal.TotalWR = 0
        Me.cTradeTotal.TotalTE = 0
        Me.cTradeTotal.TotalPK = 0
        Me.cTradeTotal.TotalDEF = 0
        Me.cTradeTotal.TotalDL = 0
        Me.cTradeTotal.TotalLB = 0
        Me.cTradeTotal.TotalDB = 0
    End Sub
    ''' <summary>
    ''' True when the grid's position code is one of the codes in sPosition, such as "CB" in "CB, S".
    ''' </summary>
    Private Function XIsPosition(ByVal sCode As String, ByVal sPosition As String) As Boolean
        ' Example: "DE" against "DE, DT" splits into DE and DT and matches; "Q" against "QB"
        ' splits into QB alone and does not match, so codes must match exactly.
        Return Array.IndexOf(Split(sPosition, ", "), sCode) >= 0
    End Function
End Class
End Namespace
