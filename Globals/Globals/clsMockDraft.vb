' Prepares and runs the picks of an automated mock draft for one league. The constructor stores
' the database, league ID, starting lineup counts and number of rounds, and every method reads
' them. ValidateMockDraft returns 0 or a negative code, and FillMockArray loads the draft order
' into a caller array. TeamHasPlayerInRound reports a team's pick in a round. GetNextBestPlayer
' counts a team's drafted players by position, asks XBuildNextBestWhere for a filter on the
' positions still open, and chooses between the best such player and the best available defense.
' All data comes from clsSQL readers and datasets.
Option Strict Off
Option Explicit On

Namespace Globals
Public Class clsMockDraft
    Private Structure typMock
        Dim TeamID As Integer
        Dim Order As Integer
        Dim Type As String
    End Structure
    '
    Private clsStarter As clsStructures.clsStartPlayer
    Private mlLeague As Long
    Private mlNumRounds As Long
    '
    Private cDB As clsDatabase
    '
    '
    Public Sub New(ByRef cDatabase As clsDatabase, ByVal lLeagueID As Long, ByRef typStart As clsStructures.clsStartPlayer, ByVal lRounds As Long)
        mlLeague = lLeagueID
        cDB = cDatabase
        clsStarter = typStart
        mlNumRounds = lRounds
    End Sub
    '
    Public Function ValidateMockDraft() As Short
        Dim rsData As OleDb.OleDbDataReader
        Dim clsSQL As clsSQL
        '
        ' Verfy that there is at least one round
        If mlNumRounds < 1 Then
            ' Codes: -1 means no rounds, -2 means an empty lineup, -3 means no teams found, and 0
            ' means valid.
            ValidateMockDraft = -1
            Exit Function
        End If
        ' Verify that the lineup is actually defined
        If clsStarter.StartDB = 0 And clsStarter.StartDEF = 0 And clsStarter.StartDL = 0 And clsStarter.StartLB = 0 And clsStarter.StartPK = 0 And clsStarter.StartQB = 0 And clsStarter.StartRB = 0 And clsStarter.StartTE = 0 And clsStarter.StartWR = 0 Then
            ValidateMockDraft = -2
            Exit Function
        End If
        ' Verify that the teams are all defined
        clsSQL = New clsSQL
        ' If the count query itself returns False, the team check is skipped and the result falls
        ' through to 0.
        If clsSQL.R_TeamANDLeague(cDB, rsData, "COUNT(*) as MyCount", mlLeague) Then
            If Not rsData.HasRows Then
                ValidateMockDraft = -3
                GoTo Done
            Else
                If rsData.Item("MyCount") < 1 Then
                    ValidateMockDraft = -3
                    GoTo Done
                End If
            End If
        End If
        ValidateMockDraft = 0
Done:
        ' Both the early exits and the success path pass through here, so the reader is closed on
        ' every path.
        If Not rsData Is Nothing Then If Not rsData.IsClosed Then rsData.Close()
        rsData = Nothing
        clsSQL = Nothing
    End Function
    Public Function FillMockArray(ByRef arrMock() As clsStructures.clsMock) As Boolean
        ' ------------------------------------------------------------------------------
        ' This sub fills the mock draft array from the league parameters table
        ' The lineup is filled line by line in the arrMock array
        ' -----------------------------------------------------------------------------
        Dim clsSQL As New clsSQL
        Dim rsData As OleDb.OleDbDataReader
        Dim X As Integer
        '
        Try
            ' If the query fails or returns no rows, the code jumps past the Try to the cleanup
            ' and returns False with arrMock unchanged.
            If clsSQL.R_MockDraftOrder(cDB, rsData, mlLeague) = False Then GoTo Error_Renamed
            If rsData.HasRows = False Then GoTo Error_Renamed
            ' The row is read before Read is called, so this relies on R_MockDraftOrder returning
            ' the reader already on its first row. The array grows by one per row, so 3 rows give
            ' indices 0 to 2.
            Do
                ReDim Preserve arrMock(X)
                arrMock(X) = New clsStructures.clsMock
                arrMock(X).TeamID = rsData.Item("dftTeamID")
                arrMock(X).Order = rsData.Item("dftOrder")
                arrMock(X).Type = rsData.Item("mockType")
                ' Increase the array size
                X = X + 1
            Loop While rsData.Read
            FillMockArray = True
        Catch ex As Exception
            ' An exception can occur after some rows are copied, so arrMock may already be partly
            ' filled when False is returned.
            FillMockArray = False
        End Try
        '
Error_Renamed:
        '
        If Not rsData Is Nothing Then If Not rsData.IsClosed Then rsData.Close()
        rsData = Nothing
        clsSQL = Nothing
    End Function
    Public Function TeamHasPlayerInRound(ByVal lTeamID As Long, ByVal lRound As Long, ByRef lPlayerID As Long, ByRef sFirstName As String, ByRef sLastName As String, ByRef sPosition As String, ByRef sType As String) As Boolean
        Dim clsSQL As New clsSQL
        Dim rsData As OleDb.OleDbDataReader
        '
        If clsSQL.R_DraftedPlayersForTeam(cDB, rsData, mlLeague, lTeamID, lRound) Then
            ' Only the first returned row is used. When there are no rows, the ByRef outputs keep
            ' their values and the result stays False.
            If rsData.HasRows Then
                lPlayerID = rsData.Item("PID")
                sFirstName = rsData.Item("first_name")
                sLastName = rsData.Item("last_name")
                sPosition = rsData.Item("player_position")
                ' Team defenses get type "T" and all other players "P", matching the totType
                ' values used when picking players.
                If sPosition = "DEF" Then
                    sType = "T"
                Else
                    sType = "P"
                End If
                TeamHasPlayerInRound = True
            End If
        End If
        If Not rsData Is Nothing Then If Not rsData.IsClosed Then rsData.Close()
        rsData = Nothing
        clsSQL = Nothing
    End Function
    Public Function GetNextBestPlayer(ByRef clsStart As clsStructures.clsStartPlayer, ByRef lID As Integer, ByRef sFirstName As String, ByRef sLastName As String, ByRef sPosition As String, ByVal lTeamID As Integer) As String
        ' If somehow we have a team with not enough people on their final roster, then
        ' we will allow the defensive backs to take 2 spots and load the best among all
        ' the positions available...ensuring that the best DEF is also selected for
        ' these vacant spots...this problem will occur AFTER the number of rounds have
        ' been completed...but to avoid any issues, the end result will be that the
        ' previous teams have gotten some players that weren't on their want lists... sorry!
        ' Ultimately a warning will be given up front that not enough rounds will result in
        ' bad picks and teams missing positions
        ' -------------------------------------------------------------------------------
        Dim z As Boolean
        Dim clsSQL As New clsSQL
        Dim rsTeam As DataSet
        Dim rsDef As DataSet
        Dim sType As String
        Dim rsData As OleDb.OleDbDataReader
        Dim clsWork As New clsStructures.clsStartPlayer
        '
        If clsSQL.R_DraftedPlayersForTeam(cDB, rsData, mlLeague, lTeamID, 0) Then
            If rsData.HasRows Then
                Do
                    ' DE and DT count toward DL, CB and S toward DB, and K toward PK. Any other
                    ' position is ignored.
                    Select Case rsData("player_position")
                        Case "QB"
                            clsWork.StartQB = clsWork.StartQB + 1
                        Case "RB"
                            clsWork.StartRB = clsWork.StartRB + 1
                        Case "WR"
                            clsWork.StartWR = clsWork.StartWR + 1
                        Case "TE"
                            clsWork.StartTE = clsWork.StartTE + 1
                        Case "K"
                            clsWork.StartPK = clsWork.StartPK + 1
                        Case "DEF"
                            clsWork.StartDEF = clsWork.StartDEF + 1
                        Case "LB"
                            clsWork.StartLB = clsWork.StartLB + 1
                        Case "DE", "DT"
                            clsWork.StartDL = clsWork.StartDL + 1
                        Case "CB", "S"
                            clsWork.StartDB = clsWork.StartDB + 1
                    End Select
                Loop While rsData.Read
            End If
            '
            ' Check that the team is still needing a DEF
            If clsStart.StartDEF > 0 And clsStart.StartDEF >= clsWork.StartDEF Then
                z = True
            Else
                z = False
            End If
            If Not rsData Is Nothing Then If Not rsData.IsClosed Then rsData.Close()

            ' Get the best AVAILABLE player for the selected team
            clsSQL.F_NextBestPlayer(cDB, rsTeam, XBuildNextBestWhere(clsWork, clsStart))
            '
            ' Get the next best defense player
            clsSQL.F_NextBestDefense(cDB, rsDef, mlLeague)
            '
            If rsDef.Tables(0).Rows.Count > 0 And rsTeam.Tables(0).Rows.Count > 0 Then
                If rsDef.Tables(0).Rows(0).Item("totOverall") > rsTeam.Tables(0).Rows(0).Item("Overall_Points") And z = True Then
                    sFirstName = rsDef.Tables(0).Rows(0).Item("first_name")
                    sLastName = rsDef.Tables(0).Rows(0).Item("last_name")
                    sPosition = rsDef.Tables(0).Rows(0).Item("player_position")
                    lID = rsDef.Tables(0).Rows(0).Item("player_ID")
                    sType = rsDef.Tables(0).Rows(0).Item("totType")
                Else
                    sFirstName = rsTeam.Tables(0).Rows(0).Item("first_name")
                    sLastName = rsTeam.Tables(0).Rows(0).Item("last_name")
                    sPosition = rsTeam.Tables(0).Rows(0).Item("player_position")
                    lID = rsTeam.Tables(0).Rows(0).Item("player_ID")
                    sType = rsTeam.Tables(0).Rows(0).Item("totType")
                End If
            ElseIf rsDef.Tables(0).Rows.Count > 0 And z = True Then
                sFirstName = rsDef.Tables(0).Rows(0).Item("first_name")
                sLastName = rsDef.Tables(0).Rows(0).Item("last_name")
                sPosition = rsDef.Tables(0).Rows(0).Item("player_position")
                lID = rsDef.Tables(0).Rows(0).Item("player_ID")
                sType = rsDef.Tables(0).Rows(0).Item("totType")
            ElseIf rsTeam.Tables(0).Rows.Count > 0 Then
                sFirstName = rsTeam.Tables(0).Rows(0).Item("first_name")
                sLastName = rsTeam.Tables(0).Rows(0).Item("last_name")
                sPosition = rsTeam.Tables(0).Rows(0).Item("player_position")
                lID = rsTeam.Tables(0).Rows(0).Item("player_ID")
                sType = rsTeam.Tables(0).Rows(0).Item("totType")
            End If
        End If
        ' sType is Nothing when no candidate was chosen or the drafted-players query returned
        ' False, so callers get Nothing and unchanged ByRef outputs.
        GetNextBestPlayer = sType
    End Function
    ''' <summary>
    ''' Builds the SQL WHERE text from lineup counts and drafted counts. A position is listed when
    ''' its lineup count is positive and at least the drafted count. For example, with QB=1 and RB=2
    ''' in the lineup and 2 RBs drafted, the result starts r.player_position IN('QB','RB').
    ''' </summary>
    Private Function XBuildNextBestWhere(ByRef typDraft As clsStructures.clsStartPlayer, ByRef clsStart As clsStructures.clsStartPlayer) As String
        Dim sString As String
        '
        sString = ""
        '
        If clsStart.StartQB > 0 And clsStart.StartQB >= typDraft.StartQB Then
            sString = sString & IIf(Len(sString) > 0, ",", "r.player_position IN(") & "'QB'"
        End If
        If clsStart.StartRB > 0 And clsStart.StartRB >= typDraft.StartRB Then
            sString = sString & IIf(Len(sString) > 0, ",", "r.player_position IN(") & "'RB'"
        End If
        If clsStart.StartWR > 0 And clsStart.StartWR >= typDraft.StartWR Then
            sString = sString & IIf(Len(sString) > 0, ",", "r.player_position IN(") & "'WR'"
        End If
        If clsStart.StartTE > 0 And clsStart.StartTE >= typDraft.StartTE Then
            sString = sString & IIf(Len(sString) > 0, ",", "r.player_position IN(") & "'TE'"
        End If
        If clsStart.StartPK > 0 And clsStart.StartPK >= typDraft.StartPK Then
            sString = sString & IIf(Len(sString) > 0, ",", "r.player_position IN(") & "'K'"
        End If
        If clsStart.StartDL > 0 And clsStart.StartDL >= typDraft.StartDL Then
            sString = sString & IIf(Len(sString) > 0, ",", "r.player_position IN(") & "'DE','DT'"
        End If
        If clsStart.StartDB > 0 And clsStart.StartDB >= typDraft.StartDB Then
            sString = sString & IIf(Len(sString) > 0, ",", "r.player_position IN(") & "'CB','S'"
        End If
        If clsStart.StartLB > 0 And clsStart.StartLB >= typDraft.StartLB Then
            sString = sString & IIf(Len(sString) > 0, ",", "r.player_position IN(") & "'LB'"
        End If
        '
        If sString.Length > 0 Then
            ' The closing parenthesis belongs to the IN list, so it is added only when at least
            ' one position opened it.
            sString = sString & ")"
            sString = sString & " AND tot.totLeagueID = " & mlLeague & " AND tot.totType = 'P' AND r.player_ID NOT IN (SELECT tpdID FROM team_player_draft WHERE tpdType = 'P') "
        Else
            ' When no position qualifies, only the league, type and not-yet-drafted conditions
            ' remain, so a player of any position can be returned.
            sString = " tot.totLeagueID = " & mlLeague & " AND tot.totType = 'P' AND r.player_ID NOT IN (SELECT tpdID FROM team_player_draft WHERE tpdType = 'P') "
        End If
        XBuildNextBestWhere = sString
    End Function
End Class
End Namespace
