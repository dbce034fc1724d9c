' Scores a player or a team defense for draft ranking, stores the result per league, and binds
' yearly, weekly and projected stat data sets to Windows Forms DataGrid controls with a column
' layout chosen by position code. RankPlayer and RankTeam share one path: load the season list,
' load the projected row into mtPlayerInfo, add flat rule points, add season-weighted tier points,
' then let InsertTotals write the entry once. dataYear is loaded once per instance; dataFlat and
' dataTier are reused while the position equals msPosition. Grid methods bind first, then build a
' table style whose MappingName copies the grid's DataMember.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Globals
Public Class clsDraft
    ''' <summary>
    ''' Holds the entity currently being ranked. For a team defense, PlayerID and TeamID both carry
    ''' the team id. Points collects the flat points first and then the tier points, in rule units,
    ''' until InsertTotals divides by 100. Percent scales only the tier part of a player's score,
    ''' never a defense's.
    ''' </summary>
    Private Structure typVital
        Dim PlayerID As Integer
        Dim TeamID As Integer
        Dim Position As String
        Dim Points As Decimal
        Dim Percent As Decimal
    End Structure

    ''' <summary>
    ''' The arrays run in parallel: index i is one tier row, with the inclusive range
    ''' StartRange(i)..EndRange(i) and the Points(i) it earns. Code and ScoreType are single values
    ''' taken from the first tier row, so every tier row is assumed to share them.
    ''' </summary>
    Private Structure typTier
        Dim StartRange() As Integer
        Dim EndRange() As Integer
        Dim Code As String
        Dim Points() As Integer
        Dim ScoreType As Integer
    End Structure

    ''' <summary>
    ''' Weights for rows 0, 1 and 2 of dataYear, in that order. They add up to 1.1, so a
    ''' season-independent tier value of 10 in all three rows gives 8 + 2 + 1 = 11, not 10.
    ''' </summary>
    Private Const YEAR1 As Double = 0.8
    Private Const YEAR2 As Double = 0.2
    Private Const YEAR3 As Double = 0.1

    Private sYear1 As String
    Private sYear2 As String
    Private sYear3 As String
    ''' <summary>
    ''' Passed only to F_Last3Seasons, where it selects which season list is loaded into dataYear.
    ''' </summary>
    Private mbInSeason As Boolean

    ''' <summary>
    ''' dataYear is filled once and kept for the life of the instance. dataFlat and dataTier are
    ''' refilled whenever the requested position differs from msPosition.
    ''' </summary>
    Private dataYear As DataSet
    Private dataFlat As DataSet
    Private dataTier As DataSet
    ''' <summary>
    ''' Written by XGetPlayerInfo or XGetTeamInfo and by the Rank methods; XCheckScoreTier reads
    ''' Percent from it, and InsertTotals reads every field. It is never reset between calls, so
    ''' each call overwrites only the fields its loader sets.
    ''' </summary>
    Private mtPlayerInfo As typVital
    ''' <summary>
    ''' Cache key shared by dataFlat and dataTier: when it equals the requested position and the
    ''' table has rows, the stored rules are reused without a query.
    ''' </summary>
    Private msPosition As String

    ''' <summary>
    ''' League id handed to every scoring-rule and totals query, so all rankings from one instance
    ''' belong to this league.
    ''' </summary>
    Private mlLeague As Integer

    Private mcDB As clsDatabase

    ''' <summary>
    ''' lLeagueID is a Long but the field is an Integer, so an id outside the Integer range raises
    ''' OverflowException during the implicit conversion here.
    ''' </summary>
    Public Sub New(ByRef cDB As clsDatabase, ByVal lLeagueID As Long, ByVal bInSeason As Boolean)
        mcDB = cDB
        mlLeague = lLeagueID
        mbInSeason = bInSeason

        ' The empty string never matches a real position code, so the first rule lookup for any
        ' position always queries.
        msPosition = ""

        ' Empty sets rather than Nothing, so the Tables.Count tests in the loaders can run safely
        ' before the first query has filled them.
        dataYear = New DataSet
        dataFlat = New DataSet
        dataTier = New DataSet
    End Sub

    ''' <summary>
    ''' Adds flat and tier points for one player at one position and inserts the total if the player
    ''' has none yet. Calls for the same position in a row reuse the cached rules.
    ''' </summary>
    Public Sub RankPlayer(ByVal lPlayerID As Long, ByVal sPosition As String)
        Dim dataPlayerInfo As DataSet

        ' The season list is needed by the tier step; without it the method leaves before touching
        ' mtPlayerInfo or the totals table.
        If Not XGetLast3Seasons(dataYear) Then
            Exit Sub
        End If

        ' dataPlayerInfo is local and filled by reference. When no projected row is found, scoring
        ' is skipped, but InsertTotals at the end still runs with whatever mtPlayerInfo holds from
        ' the last successful load.
        If XGetPlayerInfo(dataPlayerInfo, lPlayerID, sPosition) Then
            If XGetScoreFlatValues(dataFlat, sPosition) Then
                ' Points is assigned, not added, so the previous entity's total is dropped here;
                ' the Else branch sets 0 for the same reason when the position has no flat rules.
                mtPlayerInfo.Points = XCalculateFlatPoints(dataFlat, dataPlayerInfo)
            Else
                mtPlayerInfo.Points = 0
            End If
            ' Tier points are added on top of the flat points through the ByRef TotalPoints
            ' argument of XCheckScoreTier.
            If XGetScoreTierValues(dataTier, sPosition) Then
                XCheckScoreTier(dataTier, lPlayerID, sPosition, mtPlayerInfo.Points)
            End If

            ' Updated only after both loaders have compared against the old value, so dataFlat and
            ' dataTier always describe the same position when the key next matches.
            msPosition = sPosition
        End If

        InsertTotals()
    End Sub

    ''' <summary>
    ''' Same path as RankPlayer with the position fixed to "DEF"; the team id travels through
    ''' XCheckScoreTier's lPlayerID parameter and is used there as a team id.
    ''' </summary>
    Public Sub RankTeam(ByVal lTeamID As Long)
        Dim data As DataSet

        If Not XGetLast3Seasons(dataYear) Then
            Exit Sub
        End If

        If XGetTeamInfo(data, lTeamID) Then
            If XGetScoreFlatValues(dataFlat, "DEF") Then
                mtPlayerInfo.Points = XCalculateFlatPoints(dataFlat, data)
            Else
                mtPlayerInfo.Points = 0
            End If
            If XGetScoreTierValues(dataTier, "DEF") Then
                XCheckScoreTier(dataTier, lTeamID, "DEF", mtPlayerInfo.Points)
            End If

            msPosition = "DEF"
        End If

        InsertTotals()
    End Sub

    ''' <summary>
    ''' Runs three deletes in order and stops at the first one that reports failure, leaving the
    ''' result at its default False. True is returned only when all three succeed.
    ''' </summary>
    Public Function DeleteTotals() As Boolean
        Dim cSQL As New clsSQL

        If cSQL.D_TeamPlayerDraft(mcDB, 0, "") = False Then Exit Function
        If cSQL.D_PlayerDraft(mcDB, mlLeague) = False Then Exit Function
        If cSQL.D_RankTotals(mcDB, mlLeague) = False Then Exit Function

        DeleteTotals = True

        cSQL = Nothing
    End Function

    ''' <summary>
    ''' The query result is not passed back: a failed update and a successful one look the same to
    ''' the caller.
    ''' </summary>
    Public Sub UpdateTotalRank(ByVal lPlayerID As Long, ByVal lTeamID As Long, ByVal sType As String, ByVal lRank As Long)
        Dim cSQL As New clsSQL

        If cSQL.U_RankTotals(mcDB, mlLeague, lPlayerID, lTeamID, sType, lRank) = False Then Exit Sub

        cSQL = Nothing
    End Sub

    ''' <summary>
    ''' Writes mtPlayerInfo to the totals table, but only when no row for this league, id and type
    ''' exists yet, so ranking the same entity twice keeps the first total.
    ''' </summary>
    Private Sub InsertTotals()
        Dim cSQL As New clsSQL
        Dim drRank As OleDb.OleDbDataReader

        ' The type flag is "T" for Position "DEF" and "P" for anything else, e.g. "QB" gives "P".
        ' The same flag goes to the insert below, so a player and a team that share a numeric id
        ' are counted separately.
        If cSQL.R_PlayerExistsInTotals(mcDB, drRank, mlLeague, mtPlayerInfo.PlayerID, CStr(IIf(mtPlayerInfo.Position = "DEF", "T", "P"))) Then
            If drRank.HasRows Then
                ' A PlayerCount below 1 means no total exists yet for this entry; anything higher
                ' skips the insert.
                If drRank.Item("PlayerCount") < 1 Then
                    ' The reader is closed before the insert, so the insert never runs while the
                    ' existence reader is still open on the database.
                    If drRank.IsClosed = False Then drRank.Close()
                    ' Points are stored divided by 100 as a Decimal: 4150 accumulated points are
                    ' written as 41.5, and 7 as 0.07.
                    cSQL.A_PlayerTotals(mcDB, mlLeague, mtPlayerInfo.PlayerID, mtPlayerInfo.TeamID, (mtPlayerInfo.Points / 100), CStr(IIf(mtPlayerInfo.Position = "DEF", "T", "P")))
                End If
            End If
        End If
        ' Closes the reader on every path, including when the insert was skipped; the Nothing test
        ' covers a query that returned False without producing a reader.
        If drRank IsNot Nothing AndAlso drRank.IsClosed = False Then drRank.Close()
        drRank = Nothing

        cSQL = Nothing
    End Sub

    ''' <summary>
    ''' Returns True when the flat rules for sPosition are in data, either already cached or freshly
    ''' queried. The rows are replaced only on a position change or an empty cache.
    ''' </summary>
    Private Function XGetScoreFlatValues(ByRef data As DataSet, ByVal sPosition As String) As Boolean
        Dim cSQL As clsSQL

        ' A cache hit needs both the same position and at least one row, so a position whose rules
        ' came back empty is queried again on every call.
        If msPosition = sPosition Then
            If data.Tables.Count > 0 Then
                If data.Tables(0).Rows.Count > 0 Then
                    XGetScoreFlatValues = True
                    Exit Function
                End If
            End If
        End If
        ' Old rows are removed before the query, so rules of the previous position cannot remain
        ' in the table; if the query then fails, the table stays empty and the next call queries
        ' again.
        If data.Tables.Count > 0 Then data.Tables(0).Rows.Clear()
        cSQL = New clsSQL
        If cSQL.F_ScoreFlatValues(mcDB, data, mlLeague, sPosition) Then
            ' True only when rules came back; an empty result makes RankPlayer and RankTeam set
            ' Points to 0.
            If data.Tables(0).Rows.Count > 0 Then
                XGetScoreFlatValues = True
            End If
        End If
        cSQL = Nothing

    End Function

    ''' <summary>
    ''' Same caching scheme as XGetScoreFlatValues, applied to the tier rules in dataTier with the
    ''' same msPosition key.
    ''' </summary>
    Private Function XGetScoreTierValues(ByRef data As DataSet, ByVal sPosition As String) As Boolean
        Dim cSQL As clsSQL

        If msPosition = sPosition Then
            If data.Tables.Count > 0 Then
                If data.Tables(0).Rows.Count > 0 Then
                    XGetScoreTierValues = True
                    Exit Function
                End If
            End If
        End If
        cSQL = New clsSQL
        If data.Tables.Count > 0 Then data.Tables(0).Rows.Clear()
        If cSQL.F_ScoreTierValues(mcDB, data, mlLeague, sPosition) Then
            ' XCheckScoreTier sizes its arrays from this row count, so returning True only with
            ' rows keeps those arrays from being built empty.
            If data.Tables(0).Rows.Count > 0 Then XGetScoreTierValues = True
        End If
        cSQL = Nothing
    End Function

    ''' <summary>
    ''' Copies the identity, team, position and projected percent of the first projected row into
    ''' mtPlayerInfo; further rows are ignored. Points is left to the caller. Returns False, with
    ''' mtPlayerInfo unchanged, when no row is found.
    ''' </summary>
    Private Function XGetPlayerInfo(ByRef data As DataSet, ByVal lPlayerID As Long, ByVal sPosition As String) As Boolean
        Dim cSQL As New clsSQL

        If cSQL.F_ProjectedStatsPlayer(mcDB, data, lPlayerID, sPosition) Then
            If data.Tables(0).Rows.Count > 0 Then
                ' The column name is table-qualified, so it must match the qualified name the
                ' projection query returns.
                mtPlayerInfo.PlayerID = data.Tables(0).Rows(0).Item("proj.player_id")
                mtPlayerInfo.TeamID = data.Tables(0).Rows(0).Item("team_id")
                mtPlayerInfo.Position = data.Tables(0).Rows(0).Item("player_position")
                ' Read later by XCheckScoreTier to scale the player's weighted tier points; 0.75
                ' keeps three quarters of them.
                mtPlayerInfo.Percent = data.Tables(0).Rows(0).Item("projected_percent")
                XGetPlayerInfo = True
            End If
        End If

        cSQL = Nothing
    End Function

    ''' <summary>
    ''' Loads a team's projected defense row and marks mtPlayerInfo as a defense. Percent is not
    ''' touched here; the DEF branch of XCheckScoreTier does not use it.
    ''' </summary>
    Private Function XGetTeamInfo(ByRef data As DataSet, ByVal lTeamID As Long) As Boolean
        Dim cSQL As New clsSQL

        If cSQL.F_ProjectedStatsDefense(mcDB, data, lTeamID) Then
            ' The row count is used as a Boolean: any nonzero count is True, so this is the same
            ' test as Count > 0.
            If data.Tables(0).Rows.Count Then
                ' A defense is identified by its team, so the id InsertTotals checks and writes as
                ' PlayerID is the team id.
                mtPlayerInfo.PlayerID = data.Tables(0).Rows(0).Item("proj.team_id")
                mtPlayerInfo.TeamID = data.Tables(0).Rows(0).Item("proj.team_id")
                ' "DEF" is what makes InsertTotals write the "T" type flag for this entry.
                mtPlayerInfo.Position = "DEF"
                XGetTeamInfo = True
            End If
        End If

        cSQL = Nothing
    End Function

    ''' <summary>
    ''' Reads the season list once per instance. Once dataYear holds a table with rows, later calls return
    ''' immediately without querying. Row order matters, because XCheckScoreTier weights row 0 with
    ''' YEAR1. The result is Nothing when the query fails or returns no rows, and the callers' Not
    ''' tests treat that as failure.
    ''' </summary>
    Private Function XGetLast3Seasons(ByRef data As DataSet)
        Dim cSQL As clsSQL

        If data.Tables.Count > 0 AndAlso data.Tables(0).Rows.Count > 0 Then
            XGetLast3Seasons = True
            Exit Function
        End If
        cSQL = New clsSQL
        ' mbInSeason is the only input besides the connection, so the season list depends on that
        ' flag alone.
        If cSQL.F_Last3Seasons(mcDB, data, mbInSeason) = False Then Exit Function
        If data.Tables(0).Rows.Count < 1 Then Exit Function

        XGetLast3Seasons = True
        cSQL = Nothing
    End Function

    ''' <summary>
    ''' Sums one value per flat rule row: the stat named by the rule, divided by its scfPer (0
    ''' treated as 1), times scfPoints, rounded up. Only row 0 of the projected data is read.
    ''' </summary>
    Private Function XCalculateFlatPoints(ByRef dataFlat As DataSet, ByRef dataPlayerInfo As DataSet) As Decimal
        Dim decScore As Decimal
        Dim lFix As Long
        Dim lPoints As Long
        Dim sField As String
        Dim decTotal As Decimal
        Dim i As Integer

        For i = 0 To dataFlat.Tables(0).Rows.Count - 1
            ' styFieldName names a column in the projected row; a name missing from that table
            ' makes the Item lookup below throw ArgumentException.
            sField = dataFlat.Tables(0).Rows(i).Item("styFieldName")
            ' scfPer is the divisor; a 0 is replaced by 1 in the formula, so a rule with per 0
            ' scores points per single unit.
            lFix = dataFlat.Tables(0).Rows(i).Item("scfPer")
            lPoints = dataFlat.Tables(0).Rows(i).Item("scfPoints")
            ' Example: 260 with per 25 and points 4 gives 10.4 × 4 = 41.6, rounded up to 42.
            ' Math.Ceiling rounds toward positive infinity, so -2.5 becomes -2. A null stat cannot
            ' be converted by CDec and raises InvalidCastException.
            decScore = Math.Ceiling(CDbl((CDec(dataPlayerInfo.Tables(0).Rows(0).Item(sField)) / IIf(lFix = 0, 1, lFix)) * lPoints))
            decTotal = decTotal + decScore
        Next

        XCalculateFlatPoints = decTotal
    End Function

    ' going to pass in a player ID and position
    Private Function XCheckScoreTier(ByRef dataTier As DataSet, ByVal lPlayerID As Long, ByVal sPosition As String, ByRef TotalPoints As Decimal) As Boolean
        Dim decValues(3) As Decimal
        Dim tTier As typTier
        Dim decScore As Decimal
        Dim dataStatsYear As DataSet
        Dim lYear As Short
        Dim l As Short
        Dim i As Integer
        Dim cSQL As New clsSQL

        ' The upper bounds are row count minus one, so each array holds exactly one slot per tier
        ' row.
        ReDim tTier.StartRange(dataTier.Tables(0).Rows.Count - 1)
        ReDim tTier.EndRange(dataTier.Tables(0).Rows.Count - 1)
        ReDim tTier.Points(dataTier.Tables(0).Rows.Count - 1)
        ' lYear is still 0 here, so ScoreType and Code come from the first tier row. The player
        ' season queries below take that ScoreType, the team season queries that Code.
        tTier.ScoreType = dataTier.Tables(0).Rows(lYear).Item("scdType")
        tTier.Code = dataTier.Tables(0).Rows(lYear).Item("sctCode")

        ' lYear serves here as the tier row index; the loops below reuse it as the season row
        ' index.
        For lYear = 0 To dataTier.Tables(0).Rows.Count - 1
            tTier.Points(lYear) = dataTier.Tables(0).Rows(lYear).Item("sctPoints")
            tTier.StartRange(lYear) = dataTier.Tables(0).Rows(lYear).Item("sctStart")
            tTier.EndRange(lYear) = dataTier.Tables(0).Rows(lYear).Item("sctEnd")
        Next

        If sPosition <> "DEF" Then
            ' One query per season row; decValues(lYear) collects that season's tier points, so
            ' season row order decides which weight it gets.
            For lYear = 0 To dataYear.Tables(0).Rows.Count - 1
                ' Each season starts from Nothing, so no rows of the previous season are passed
                ' into the next query.
                dataStatsYear = Nothing
                ' The stat name is fixed to "yards" and the ScoreType comes from the first tier
                ' row, so all player tiers are checked against that one value per stats row.
                If cSQL.F_PlayerSeasonTierScoreValues(mcDB, dataStatsYear, "yards", lPlayerID, dataYear.Tables(0).Rows(lYear).Item("season"), tTier.ScoreType) Then
                    For l = 0 To dataStatsYear.Tables(0).Rows.Count - 1
                        ' A null value counts as 0 and then scores in any tier whose range
                        ' includes 0.
                        decScore = IIf(IsDBNull(dataStatsYear.Tables(0).Rows(l).Item("Yards")), 0, dataStatsYear.Tables(0).Rows(l).Item("yards"))
                        For i = 0 To UBound(tTier.StartRange)
                            ' Ranges are inclusive at both ends, and every matching tier adds its
                            ' points. With tiers 0–99 → 0, 100–149 → 2 and 150–999 → 5, a value of
                            ' 120 adds 2 and 150 adds 5; overlapping ranges would add both.
                            If (tTier.StartRange(i) <= decScore) And (tTier.EndRange(i) >= decScore) Then
                                decValues(lYear) = (decValues(lYear) + tTier.Points(i))
                            End If
                        Next
                    Next
                End If
            Next

            ' Example: seasons scoring 5, 2 and 0 give 5 × 0.8 + 2 × 0.2 + 0 × 0.1 = 4.4; with
            ' Percent 0.9 this adds 3.96. Only decValues(0) to (2) enter the sum.
            TotalPoints = TotalPoints + ((((decValues(0) * YEAR1) + (decValues(1) * YEAR2) + (decValues(2) * YEAR3)) * CDbl(mtPlayerInfo.Percent)))

        Else
            ' Defense branch: the team query takes the tier Code from the first tier row instead
            ' of ScoreType and returns its value in DEF_VALUE.
            For lYear = 0 To dataYear.Tables(0).Rows.Count - 1
                dataStatsYear = Nothing
                If cSQL.F_TeamSeasonTierScoreValues(mcDB, dataStatsYear, lPlayerID, dataYear.Tables(0).Rows(lYear).Item("season"), tTier.Code) Then
                    For l = 0 To dataStatsYear.Tables(0).Rows.Count - 1
                        decScore = IIf(IsDBNull(dataStatsYear.Tables(0).Rows(l).Item("DEF_VALUE")), 0, dataStatsYear.Tables(0).Rows(l).Item("DEF_VALUE"))
                        For i = 0 To UBound(tTier.StartRange)
                            If (tTier.StartRange(i) <= decScore) And (tTier.EndRange(i) >= decScore) Then
                                decValues(lYear) = (decValues(lYear) + tTier.Points(i))
                            End If
                        Next
                    Next
                End If
            Next

            ' Same weighting as the player branch but without the Percent factor, so a defense
            ' keeps its full weighted tier value.
            TotalPoints = TotalPoints + (((decValues(0) * YEAR1) + (decValues(1) * YEAR2) + (decValues(2) * YEAR3)))
        End If

        XCheckScoreTier = True
        cSQL = Nothing
    End Function

    ''' <summary>
    ''' Queries the stats for three given seasons and, if the query succeeds, binds them read-only
    ''' to dgYearly and applies the per-position column layout. On failure the grid keeps its
    ''' previous binding.
    ''' </summary>
    Public Sub PopulateYearlyStats(ByRef dgYearly As DataGrid, ByVal sPosition As String, ByVal lID As Long, ByVal sYear1 As String, ByVal sYear2 As String, ByVal sYear3 As String)
        Dim dtStats As DataSet
        Dim bFound As Boolean
        Dim cSQL As New clsSQL

        ' "DEF" selects the team-defense query, every other code the player query with the
        ' position passed through.
        If sPosition <> "DEF" Then
            If cSQL.F_YearlyStatsPlayer(mcDB, dtStats, lID, sPosition, sYear1, sYear2, sYear3) Then
                bFound = True
            End If
        Else
            If cSQL.F_YearlyStatsDefense(mcDB, dtStats, lID, sYear1, sYear2, sYear3) Then
                bFound = True
            End If
        End If
        If bFound Then
            ' Under Mono a grid bound again keeps no columns unless it is unbound first.
            dgYearly.DataSource = Nothing
            ' A DataViewManager can expose several tables, so DataMember picks the one this grid
            ' shows; SetupYearlyGrid later copies it into the table style's MappingName.
            dgYearly.DataMember = dtStats.Tables(0).TableName
            dgYearly.DataSource = dtStats.DefaultViewManager
            dgYearly.ParentRowsVisible = False
            dgYearly.CaptionVisible = False
            dgYearly.ReadOnly = True
            dgYearly.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None
            ' Must follow the binding: the table style takes its MappingName from the DataMember
            ' set above, and a style whose name matches no list is not applied.
            SetupYearlyGrid(dgYearly, sPosition)

            ' hide the scroll bar that occurs 
            Dim ctrlChild As Control
            ' The test uses exact types with Is, so only controls whose type is exactly VScrollBar
            ' or HScrollBar are hidden.
            For Each ctrlChild In dgYearly.Controls
                If ctrlChild.GetType Is GetType(System.Windows.Forms.VScrollBar) Or _
                    ctrlChild.GetType Is GetType(System.Windows.Forms.HScrollBar) Then
                    ctrlChild.Visible = False
                End If
            Next
        End If
        dtStats = Nothing
    End Sub

    ''' <summary>
    ''' Replaces the grid's table style with one column set per position. sPosition must be one of
    ''' the codes in the Select; for any other, cmStatsTableStyle is still Nothing when its colors
    ''' are set after the Select.
    ''' </summary>
    Private Sub SetupYearlyGrid(ByRef dgYearly As DataGrid, ByVal sPosition As String)
        Dim cmStatsTableStyle As DataGridTableStyle
        Dim cmStatsTextBoxColumn As DataGridTextBoxColumn

        ' Cleared first because the collection refuses a second table style with the same
        ' MappingName, which a repeated call would otherwise add.
        dgYearly.TableStyles.Clear()

        Select Case sPosition
            ' In every yearly layout the column widths add up to 744 or 745 pixels (QB: 60 + 100 +
            ' 85 + 90 + 70 + 40 + 60 + 80 + 80 + 80 = 745); keep that total when changing a width
            ' so all positions fill the same width.
            Case "QB"

                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgYearly.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                ' Each MappingName must equal a column name of the bound table for the column to
                ' show its data.
                cmStatsTextBoxColumn.MappingName = "season"
                cmStatsTextBoxColumn.Width = 60
                cmStatsTextBoxColumn.HeaderText = "YEAR"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSCOMP"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "COMPLETIONS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSATT"
                cmStatsTextBoxColumn.Width = 85
                cmStatsTextBoxColumn.HeaderText = "PASS ATT"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSYDS"
                cmStatsTextBoxColumn.Width = 90
                cmStatsTextBoxColumn.HeaderText = "PASS YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSTD"
                cmStatsTextBoxColumn.Width = 70
                cmStatsTextBoxColumn.HeaderText = "PASS TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "INTERCEPTION"
                cmStatsTextBoxColumn.Width = 40
                cmStatsTextBoxColumn.HeaderText = "INT"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FUMBLE"
                cmStatsTextBoxColumn.Width = 60
                cmStatsTextBoxColumn.HeaderText = "FUMBLE"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHATT"
                cmStatsTextBoxColumn.Width = 80
                cmStatsTextBoxColumn.HeaderText = "RUSH ATT"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHYDS"
                cmStatsTextBoxColumn.Width = 80
                cmStatsTextBoxColumn.HeaderText = "RUSH YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHTD"
                cmStatsTextBoxColumn.Width = 80
                cmStatsTextBoxColumn.HeaderText = "RUSH TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            ' Running backs get rushing, fumble and receiving columns: 60 + 100 × 3 + 94 + 100 × 2
            ' + 90 = 744 pixels.
            Case "RB"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgYearly.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "season"
                cmStatsTextBoxColumn.Width = 60
                cmStatsTextBoxColumn.HeaderText = "YEAR"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHATT"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "RUSH ATTEMPTS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHYDS"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "RUSH YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHTD"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "RUSH TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FUMBLE"
                cmStatsTextBoxColumn.Width = 94
                cmStatsTextBoxColumn.HeaderText = "FUMBLE"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECEPTION"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "RECEPTIONS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECYDS"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "REC YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECTD"
                cmStatsTextBoxColumn.Width = 90
                cmStatsTextBoxColumn.HeaderText = "REC TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            ' Receivers and tight ends share one layout, receiving before rushing, 745 pixels in
            ' total.
            Case "WR", "TE"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgYearly.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "season"
                cmStatsTextBoxColumn.Width = 60
                cmStatsTextBoxColumn.HeaderText = "YEAR"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECEPTION"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "RECEPTIONS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECYDS"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "REC YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECTD"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "REC TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FUMBLE"
                cmStatsTextBoxColumn.Width = 85
                cmStatsTextBoxColumn.HeaderText = "FUMBLE"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHATT"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "RUSH ATTEMPTS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHYDS"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "RUSH YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHTD"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "RUSH TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            ' Kickers get four equal columns of 171 after the 60-pixel year: 60 + 4 × 171 = 744.
            Case "K"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgYearly.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "season"
                cmStatsTextBoxColumn.Width = 60
                cmStatsTextBoxColumn.HeaderText = "YEAR"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FGMADE"
                cmStatsTextBoxColumn.Width = 171
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.HeaderText = "FG MADE"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FGATT"
                cmStatsTextBoxColumn.Width = 171
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.HeaderText = "FG ATT"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PATMADE"
                cmStatsTextBoxColumn.Width = 171
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.HeaderText = "PAT MADE"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PATATT"
                cmStatsTextBoxColumn.Width = 171
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.HeaderText = "PAT ATT"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            ' The team defense layout has fourteen columns, from 40 to 65 pixels each, adding up
            ' to 745.
            Case "DEF"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgYearly.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                ' Unlike the other layouts, the year column maps to "def.season", so the defense
                ' yearly query must return that qualified column name.
                cmStatsTextBoxColumn.MappingName = "def.season"
                cmStatsTextBoxColumn.Width = 55
                cmStatsTextBoxColumn.HeaderText = "YEAR"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PTSALL"
                cmStatsTextBoxColumn.Width = 50
                cmStatsTextBoxColumn.HeaderText = "PTS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "TOTYDS"
                cmStatsTextBoxColumn.Width = 60
                cmStatsTextBoxColumn.HeaderText = "TOT YDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHYDS"
                cmStatsTextBoxColumn.Width = 65
                cmStatsTextBoxColumn.HeaderText = "RUSH YDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSYDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.Width = 65
                cmStatsTextBoxColumn.HeaderText = "PASS YDS"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "DEFTOUCH"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.Width = 40
                cmStatsTextBoxColumn.HeaderText = "TD"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "TACKLES"
                cmStatsTextBoxColumn.Width = 60
                cmStatsTextBoxColumn.HeaderText = "TACKLES"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "SACKS"
                cmStatsTextBoxColumn.Width = 55
                cmStatsTextBoxColumn.HeaderText = "SACKS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "SAFETIES"
                cmStatsTextBoxColumn.Width = 40
                cmStatsTextBoxColumn.HeaderText = "SAFE"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "INTERCEPTION"
                cmStatsTextBoxColumn.Width = 40
                cmStatsTextBoxColumn.HeaderText = "INT"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FORFUM"
                cmStatsTextBoxColumn.Width = 60
                cmStatsTextBoxColumn.HeaderText = "FOR FUM"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PUNTYDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.Width = 65
                cmStatsTextBoxColumn.HeaderText = "PUNT YDS"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "KOYDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.Width = 50
                cmStatsTextBoxColumn.HeaderText = "KO YDS"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "STTD"
                cmStatsTextBoxColumn.Width = 40
                cmStatsTextBoxColumn.HeaderText = "ST TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)
            ' The individual defensive positions share one layout: 60 + 45 + 80 + 50 + 60 + 45 +
            ' 105 + 80 + 80 + 90 + 50 = 745 pixels.
            Case "CB", "DE", "LB", "S", "DT"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgYearly.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "season"
                cmStatsTextBoxColumn.Width = 60
                cmStatsTextBoxColumn.HeaderText = "YEAR"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "DEFTOUCH"
                cmStatsTextBoxColumn.Width = 45
                cmStatsTextBoxColumn.HeaderText = "TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "TACKLES"
                cmStatsTextBoxColumn.Width = 80
                cmStatsTextBoxColumn.HeaderText = "TACKLES"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "SACKS"
                cmStatsTextBoxColumn.Width = 50
                cmStatsTextBoxColumn.HeaderText = "SACKS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "SAFETIES"
                cmStatsTextBoxColumn.Width = 60
                cmStatsTextBoxColumn.HeaderText = "SAFETIES"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "INTERCEPTION"
                cmStatsTextBoxColumn.Width = 45
                cmStatsTextBoxColumn.HeaderText = "INT"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FORFUM"
                cmStatsTextBoxColumn.Width = 105
                cmStatsTextBoxColumn.HeaderText = "FORCED FUMBLE"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECFUM"
                cmStatsTextBoxColumn.Width = 80
                cmStatsTextBoxColumn.HeaderText = "FUMBLE REC"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PUNTYDS"
                cmStatsTextBoxColumn.Width = 80
                cmStatsTextBoxColumn.HeaderText = "PUNT YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "KOYDS"
                cmStatsTextBoxColumn.Width = 90
                cmStatsTextBoxColumn.HeaderText = "KICKOFF YDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "STTD"
                cmStatsTextBoxColumn.Width = 50
                cmStatsTextBoxColumn.HeaderText = "ST TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)
        End Select

        ' These colors apply to whichever style the matched case built; the yearly grid sets no
        ' ForeColor, unlike the projected grids.
        cmStatsTableStyle.AlternatingBackColor = SystemColors.InactiveCaptionText
        cmStatsTableStyle.SelectionBackColor = Color.White
        cmStatsTableStyle.SelectionForeColor = Color.Firebrick

        dgYearly.TableStyles.Add(cmStatsTableStyle)
    End Sub

    ''' <summary>
    ''' Only fills dataWeekly by reference and reports whether the query succeeded; no grid is bound
    ''' here, so the caller decides how to show the data.
    ''' </summary>
    Public Function PopulateWeeklyStats(ByRef dataWeekly As DataSet, ByVal sPosition As String, ByVal lID As Long, ByVal sYear As String) As Boolean
        Dim bFound As Boolean
        Dim cSQL As New clsSQL

        If cSQL.F_WeeklyStatsPlayer(mcDB, dataWeekly, lID, sPosition, sYear) Then
            bFound = True
        End If

        PopulateWeeklyStats = bFound
    End Function



    ''' <summary>
    ''' Shows one projection row split across two grids: dgProjected gets the year and the first
    ''' stat columns, dgProjected2 the rest. Both are bound to the same data set, so they show the
    ''' same rows.
    ''' </summary>
    Public Sub PopulateProjectedGrids2Rows(ByRef dgProjected As DataGrid, ByRef dgProjected2 As DataGrid, ByVal sPosition As String, _
    ByVal lID As Long)
        Dim dtStats As DataSet
        Dim bFound As Boolean
        Dim cSQL As New clsSQL

        ' "DEF" selects the team projection query, every other code the player projection query
        ' for that position.
        If sPosition <> "DEF" Then
            If cSQL.F_ProjectedStatsPlayerForView(mcDB, dtStats, lID, sPosition) Then
                bFound = True
            End If
        Else
            If cSQL.F_ProjectedStatsDefenseForView(mcDB, dtStats, lID) Then
                bFound = True
            End If
        End If
        If bFound Then
            ' Under Mono a grid bound again keeps no columns unless it is unbound first.
            dgProjected.DataSource = Nothing
            ' Both grids use the same DataViewManager and table name, so each displays the same
            ' table and only its table style decides which columns appear.
            dgProjected.DataMember = dtStats.Tables(0).TableName
            dgProjected.DataSource = dtStats.DefaultViewManager
            dgProjected.ParentRowsVisible = False
            dgProjected.CaptionVisible = False
            dgProjected.ReadOnly = True
            dgProjected.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None
            ' Under Mono a grid bound again keeps no columns unless it is unbound first.
            dgProjected2.DataSource = Nothing
            dgProjected2.DataMember = dtStats.Tables(0).TableName
            dgProjected2.DataSource = dtStats.DefaultViewManager
            dgProjected2.ParentRowsVisible = False
            dgProjected2.CaptionVisible = False
            dgProjected2.ReadOnly = True
            dgProjected2.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None

            ' Each layout method runs after its grid is bound, because both read the grid's
            ' DataMember for the MappingName.
            SetupProjectedGrid(dgProjected, sPosition)
            SetupProjectedGrid2(dgProjected2, sPosition)

            ' hide the scroll bar that occurs 
            Dim ctrlChild As Control
            ' Hides the scroll bars of the first grid; the same exact-type test is repeated below
            ' for the second grid.
            For Each ctrlChild In dgProjected.Controls
                If ctrlChild.GetType Is GetType(System.Windows.Forms.VScrollBar) Or _
                    ctrlChild.GetType Is GetType(System.Windows.Forms.HScrollBar) Then
                    ctrlChild.Visible = False
                End If
            Next

            ' hide the scroll bar that occurs 
            Dim ctrlChild2 As Control
            For Each ctrlChild2 In dgProjected2.Controls
                If ctrlChild2.GetType Is GetType(System.Windows.Forms.VScrollBar) Or _
                    ctrlChild2.GetType Is GetType(System.Windows.Forms.HScrollBar) Then
                    ctrlChild2.Visible = False
                End If
            Next
        End If
        dtStats = Nothing
    End Sub
    ''' <summary>
    ''' Builds the first-row layout for the split projection view, always starting with the year.
    ''' Widths in each case add up to 652 or 653 pixels, matching SetupProjectedGrid2, so the two
    ''' stacked grids line up.
    ''' </summary>
    Private Sub SetupProjectedGrid(ByRef dgProjected As DataGrid, ByVal sPosition As String)
        Dim cmStatsTableStyle As DataGridTableStyle
        Dim cmStatsTextBoxColumn As DataGridTextBoxColumn

        dgProjected.TableStyles.Clear()

        Select Case sPosition
            ' The quarterback's first row carries the passing columns; interceptions, fumbles and
            ' rushing go to the second grid.
            Case "QB"

                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "season"
                cmStatsTextBoxColumn.Width = 70
                cmStatsTextBoxColumn.HeaderText = "YEAR"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSCOMP"
                cmStatsTextBoxColumn.Width = 129
                cmStatsTextBoxColumn.HeaderText = "COMPLETIONS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSATT"
                cmStatsTextBoxColumn.Width = 120
                cmStatsTextBoxColumn.HeaderText = "ATTEMPTS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSYDS"
                cmStatsTextBoxColumn.Width = 203
                cmStatsTextBoxColumn.HeaderText = "PASS YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSTD"
                cmStatsTextBoxColumn.Width = 130
                cmStatsTextBoxColumn.HeaderText = "PASS TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            ' Running backs show rushing here (70 + 163 + 250 + 170 = 653); fumbles and receiving
            ' are in the second grid.
            Case "RB"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "season"
                cmStatsTextBoxColumn.Width = 70
                cmStatsTextBoxColumn.HeaderText = "YEAR"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHATT"
                cmStatsTextBoxColumn.Width = 163
                cmStatsTextBoxColumn.HeaderText = "RUSH ATTEMPTS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHYDS"
                cmStatsTextBoxColumn.Width = 250
                cmStatsTextBoxColumn.HeaderText = "RUSH YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHTD"
                cmStatsTextBoxColumn.Width = 170
                cmStatsTextBoxColumn.HeaderText = "RUSH TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)
            ' Receivers and tight ends show receiving here, with the same widths as the running
            ' back rushing columns.
            Case "WR", "TE"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "season"
                cmStatsTextBoxColumn.Width = 70
                cmStatsTextBoxColumn.HeaderText = "YEAR"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECEPTION"
                cmStatsTextBoxColumn.Width = 163
                cmStatsTextBoxColumn.HeaderText = "RECEPTIONS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECYDS"
                cmStatsTextBoxColumn.Width = 250
                cmStatsTextBoxColumn.HeaderText = "REC YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECTD"
                cmStatsTextBoxColumn.Width = 170
                cmStatsTextBoxColumn.HeaderText = "REC TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            ' Kickers show field goals here, 70 + 291 + 291 = 652 pixels; the extra points go to
            ' the second grid.
            Case "K"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "season"
                cmStatsTextBoxColumn.Width = 70
                cmStatsTextBoxColumn.HeaderText = "YEAR"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FGMADE"
                cmStatsTextBoxColumn.Width = 291
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.HeaderText = "FG MADE"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FGATT"
                cmStatsTextBoxColumn.Width = 291
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.HeaderText = "FG ATT"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            ' The team defense first row: year, points, yardage, touchdowns, tackles and sacks,
            ' 653 pixels in total.
            Case "DEF"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "season"
                cmStatsTextBoxColumn.Width = 70
                cmStatsTextBoxColumn.HeaderText = "YEAR"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PTSALL"
                cmStatsTextBoxColumn.Width = 80
                cmStatsTextBoxColumn.HeaderText = "POINTS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "TOTYDS"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "TOTAL YDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHYDS"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "RUSH YDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSYDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "PASS YDS"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "DEFTOUCH"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.Width = 60
                cmStatsTextBoxColumn.HeaderText = "TD"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "TACKLES"
                cmStatsTextBoxColumn.Width = 80
                cmStatsTextBoxColumn.HeaderText = "TACKLES"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "SACKS"
                cmStatsTextBoxColumn.Width = 63
                cmStatsTextBoxColumn.HeaderText = "SACKS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)
            ' Individual defenders show the year and five core columns here, adding up to 653
            ' pixels.
            Case "CB", "DE", "LB", "S", "DT"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "season"
                cmStatsTextBoxColumn.Width = 70
                cmStatsTextBoxColumn.HeaderText = "YEAR"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "DEFTOUCH"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "TACKLES"
                cmStatsTextBoxColumn.Width = 123
                cmStatsTextBoxColumn.HeaderText = "TACKLES"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "SACKS"
                cmStatsTextBoxColumn.Width = 120
                cmStatsTextBoxColumn.HeaderText = "SACKS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "SAFETIES"
                cmStatsTextBoxColumn.Width = 120
                cmStatsTextBoxColumn.HeaderText = "SAFETIES"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "INTERCEPTION"
                cmStatsTextBoxColumn.Width = 120
                cmStatsTextBoxColumn.HeaderText = "INT"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

        End Select

        cmStatsTableStyle.AlternatingBackColor = SystemColors.InactiveCaptionText
        cmStatsTableStyle.SelectionBackColor = Color.White
        cmStatsTableStyle.SelectionForeColor = Color.Firebrick
        ' The projected grids also set ForeColor, so their whole text appears in the selection
        ' color.
        cmStatsTableStyle.ForeColor = Color.Firebrick

        dgProjected.TableStyles.Add(cmStatsTableStyle)
    End Sub
    ''' <summary>
    ''' Builds the second-row layout for the split projection view. It has no year column; widths in
    ''' every case add up to 653 pixels to match the first grid.
    ''' </summary>
    Private Sub SetupProjectedGrid2(ByRef dgProjected2 As DataGrid, ByVal sPosition As String)
        Dim cmStatsTableStyle As DataGridTableStyle
        Dim cmStatsTextBoxColumn As DataGridTextBoxColumn

        dgProjected2.TableStyles.Clear()

        Select Case sPosition
            ' Quarterback second row: 130 + 100 + 160 + 160 + 103 = 653 pixels.
            Case "QB"

                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected2.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "INTERCEPTION"
                cmStatsTextBoxColumn.Width = 130
                cmStatsTextBoxColumn.HeaderText = "INTERCEPTION"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FUMBLE"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "FUMBLE"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHATT"
                cmStatsTextBoxColumn.Width = 160
                cmStatsTextBoxColumn.HeaderText = "RUSH ATTEMPTS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHYDS"
                cmStatsTextBoxColumn.Width = 160
                cmStatsTextBoxColumn.HeaderText = "RUSH YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHTD"
                cmStatsTextBoxColumn.Width = 103
                cmStatsTextBoxColumn.HeaderText = "RUSH TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            ' Running back second row: fumbles and the three receiving columns, 653 pixels.
            Case "RB"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected2.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FUMBLE"
                cmStatsTextBoxColumn.Width = 120
                cmStatsTextBoxColumn.HeaderText = "FUMBLE"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECEPTION"
                cmStatsTextBoxColumn.Width = 203
                cmStatsTextBoxColumn.HeaderText = "RECEPTIONS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECYDS"
                cmStatsTextBoxColumn.Width = 200
                cmStatsTextBoxColumn.HeaderText = "REC YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECTD"
                cmStatsTextBoxColumn.Width = 130
                cmStatsTextBoxColumn.HeaderText = "REC TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            ' Receiver and tight end second row: fumbles and the three rushing columns, with the
            ' same widths as the running back case.
            Case "WR", "TE"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected2.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FUMBLE"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.Width = 120
                cmStatsTextBoxColumn.HeaderText = "FUMBLE"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHATT"
                cmStatsTextBoxColumn.Width = 203
                cmStatsTextBoxColumn.HeaderText = "RUSH ATTEMPTS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHYDS"
                cmStatsTextBoxColumn.Width = 200
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.HeaderText = "RUSH YARDS"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHTD"
                cmStatsTextBoxColumn.Width = 130
                cmStatsTextBoxColumn.HeaderText = "RUSH TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            ' Here MappingName is set after the first column has been added; the style reaches the
            ' grid only at the end of the method, so it matches the other cases.
            Case "K"
                cmStatsTableStyle = New DataGridTableStyle

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PATMADE"
                cmStatsTextBoxColumn.Width = 326
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.HeaderText = "PAT MADE"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTableStyle.MappingName = dgProjected2.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PATATT"
                ' 326 + 327 = 653, the same total as the other second-row layouts.
                cmStatsTextBoxColumn.Width = 327
                cmStatsTextBoxColumn.HeaderText = "PAT ATT"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            ' Team defense second row: safeties, interceptions and special teams columns, 653
            ' pixels.
            Case "DEF"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected2.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "SAFETIES"
                cmStatsTextBoxColumn.Width = 50
                cmStatsTextBoxColumn.HeaderText = "SAFE"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "INTERCEPTION"
                cmStatsTextBoxColumn.Width = 203
                cmStatsTextBoxColumn.HeaderText = "INT"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FORFUM"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "FOR FUM"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PUNTYDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "PUNT YDS"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "KOYDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "KO YDS"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "STTD"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "ST TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            ' Individual defender second row: fumble and special teams columns, 148 + 125 + 130 +
            ' 130 + 120 = 653.
            Case "CB", "DE", "LB", "S", "DT"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected2.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FORFUM"
                cmStatsTextBoxColumn.Width = 148
                cmStatsTextBoxColumn.HeaderText = "FORCED FUMBLES"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECFUM"
                cmStatsTextBoxColumn.Width = 125
                cmStatsTextBoxColumn.HeaderText = "FUMBLE REC"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PUNTYDS"
                cmStatsTextBoxColumn.Width = 130
                cmStatsTextBoxColumn.HeaderText = "PUNT YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "KOYDS"
                cmStatsTextBoxColumn.Width = 130
                cmStatsTextBoxColumn.HeaderText = "KICKOFF YDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "STTD"
                cmStatsTextBoxColumn.Width = 120
                cmStatsTextBoxColumn.HeaderText = "ST TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)
        End Select

        cmStatsTableStyle.AlternatingBackColor = SystemColors.InactiveCaptionText
        cmStatsTableStyle.SelectionBackColor = Color.White
        cmStatsTableStyle.SelectionForeColor = Color.Firebrick
        cmStatsTableStyle.ForeColor = Color.Firebrick
        dgProjected2.TableStyles.Add(cmStatsTableStyle)
    End Sub


    ''' <summary>
    ''' Single-grid variant of the projected view: the whole projection row goes into one grid with
    ''' the layout from SetupProjectedGrid1Row. If the query fails, the grid keeps its current
    ''' binding.
    ''' </summary>
    Public Sub PopulateProjectedGrid(ByRef dgProjected As DataGrid, ByVal sPosition As String, _
                                      ByVal lID As Long)
        Dim dtStats As DataSet
        Dim bFound As Boolean
        Dim cSQL As New clsSQL

        If sPosition <> "DEF" Then
            If cSQL.F_ProjectedStatsPlayerForView(mcDB, dtStats, lID, sPosition) Then
                bFound = True
            End If
        Else
            If cSQL.F_ProjectedStatsDefenseForView(mcDB, dtStats, lID) Then
                bFound = True
            End If
        End If
        If bFound Then
            ' The source comes first: Mono's DataGrid drops the DataMember when a bound grid gets a
            ' new DataSource.
            dgProjected.DataSource = dtStats.DefaultViewManager
            dgProjected.DataMember = dtStats.Tables(0).TableName
            dgProjected.ParentRowsVisible = False
            dgProjected.CaptionVisible = False
            dgProjected.ReadOnly = True
            dgProjected.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None

            ' Called after DataMember is set, because the layout copies it into the style's
            ' MappingName.
            SetupProjectedGrid1Row(dgProjected, sPosition)

            ' hide the scroll bar that occurs 
            Dim ctrlChild As Control
            ' Hides the grid's own scroll bars by exact type match, as in the other population
            ' methods.
            For Each ctrlChild In dgProjected.Controls
                If ctrlChild.GetType Is GetType(System.Windows.Forms.VScrollBar) Or _
                    ctrlChild.GetType Is GetType(System.Windows.Forms.HScrollBar) Then
                    ctrlChild.Visible = False
                End If
            Next
        End If
        dtStats = Nothing
    End Sub

    ''' <summary>
    ''' Puts all projected columns of a position into one row without a year column. Widths in every
    ''' case add up to 705 pixels (K: 176 + 176 + 177 + 176), so keep that total when changing a
    ''' column.
    ''' </summary>
    Private Sub SetupProjectedGrid1Row(ByRef dgProjected As DataGrid, ByVal sPosition As String)
        Dim cmStatsTableStyle As DataGridTableStyle
        Dim cmStatsTextBoxColumn As DataGridTextBoxColumn

        dgProjected.TableStyles.Clear()

        Select Case sPosition
            ' Quarterbacks get nine columns in one row, passing then rushing, 705 pixels in total.
            Case "QB"

                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSCOMP"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "COMPLETIONS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSATT"
                cmStatsTextBoxColumn.Width = 80
                cmStatsTextBoxColumn.HeaderText = "ATTEMPTS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSYDS"
                cmStatsTextBoxColumn.Width = 90
                cmStatsTextBoxColumn.HeaderText = "PASS YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSTD"
                cmStatsTextBoxColumn.Width = 75
                cmStatsTextBoxColumn.HeaderText = "PASS TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "INTERCEPTION"
                cmStatsTextBoxColumn.Width = 50
                cmStatsTextBoxColumn.HeaderText = "INT"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FUMBLE"
                cmStatsTextBoxColumn.Width = 80
                cmStatsTextBoxColumn.HeaderText = "FUMBLES"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHATT"
                cmStatsTextBoxColumn.Width = 70
                cmStatsTextBoxColumn.HeaderText = "RUSH ATT"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHYDS"
                cmStatsTextBoxColumn.Width = 90
                cmStatsTextBoxColumn.HeaderText = "RUSH YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHTD"
                cmStatsTextBoxColumn.Width = 70
                cmStatsTextBoxColumn.HeaderText = "RUSH TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)


            ' Running back row: four columns of 100, then 105, 100 and 100, giving 705.
            Case "RB"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHATT"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "RUSH ATT"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHYDS"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "RUSH YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHTD"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "RUSH TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FUMBLE"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "FUMBLES"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECEPTION"
                cmStatsTextBoxColumn.Width = 105
                cmStatsTextBoxColumn.HeaderText = "RECEPTIONS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECYDS"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "REC YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECTD"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "REC TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            ' Receiver and tight end row: receptions at 105 and six more columns of 100 each, 705
            ' in total.
            Case "WR", "TE"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECEPTION"
                cmStatsTextBoxColumn.Width = 105
                cmStatsTextBoxColumn.HeaderText = "RECEPTIONS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECYDS"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "REC YARDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECTD"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "REC TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FUMBLE"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "FUMBLES"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHATT"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "RUSH ATTEMPTS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHYDS"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.HeaderText = "RUSH YARDS"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHTD"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "RUSH TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            Case "K"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FGMADE"
                cmStatsTextBoxColumn.Width = 176
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.HeaderText = "FG MADE"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FGATT"
                cmStatsTextBoxColumn.Width = 176
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.HeaderText = "FG ATT"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PATMADE"
                cmStatsTextBoxColumn.Width = 177
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.HeaderText = "PAT MADE"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PATATT"
                cmStatsTextBoxColumn.Width = 176
                cmStatsTextBoxColumn.HeaderText = "PAT ATT"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

            ' Team defense single row: thirteen columns, from 30 to 76 pixels each, adding up to
            ' 705.
            Case "DEF"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PTSALL"
                cmStatsTextBoxColumn.Width = 40
                cmStatsTextBoxColumn.HeaderText = "PTS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "TOTYDS"
                cmStatsTextBoxColumn.Width = 76
                cmStatsTextBoxColumn.HeaderText = "TOTAL YDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RUSHYDS"
                cmStatsTextBoxColumn.Width = 70
                cmStatsTextBoxColumn.HeaderText = "RUSH YDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PASSYDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.Width = 70
                cmStatsTextBoxColumn.HeaderText = "PASS YDS"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "DEFTOUCH"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.Width = 30
                cmStatsTextBoxColumn.HeaderText = "TD"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "TACKLES"
                cmStatsTextBoxColumn.Width = 65
                cmStatsTextBoxColumn.HeaderText = "TACKLES"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "SACKS"
                cmStatsTextBoxColumn.Width = 49
                cmStatsTextBoxColumn.HeaderText = "SACKS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "SAFETIES"
                cmStatsTextBoxColumn.Width = 40
                cmStatsTextBoxColumn.HeaderText = "SAFE"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "INTERCEPTION"
                cmStatsTextBoxColumn.Width = 30
                cmStatsTextBoxColumn.HeaderText = "INT"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FORFUM"
                cmStatsTextBoxColumn.Width = 65
                cmStatsTextBoxColumn.HeaderText = "FOR FUM"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PUNTYDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.Width = 70
                cmStatsTextBoxColumn.HeaderText = "PUNT YDS"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "KOYDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTextBoxColumn.Width = 55
                cmStatsTextBoxColumn.HeaderText = "KO YDS"
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "STTD"
                cmStatsTextBoxColumn.Width = 45
                cmStatsTextBoxColumn.HeaderText = "ST TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)
            ' Individual defender single row: ten columns adding up to 705 pixels.
            Case "CB", "DE", "LB", "S", "DT"
                cmStatsTableStyle = New DataGridTableStyle
                cmStatsTableStyle.MappingName = dgProjected.DataMember

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "DEFTOUCH"
                cmStatsTextBoxColumn.Width = 30
                cmStatsTextBoxColumn.HeaderText = "TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "TACKLES"
                cmStatsTextBoxColumn.Width = 70
                cmStatsTextBoxColumn.HeaderText = "TACKLES"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "SACKS"
                cmStatsTextBoxColumn.Width = 55
                cmStatsTextBoxColumn.HeaderText = "SACKS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "SAFETIES"
                cmStatsTextBoxColumn.Width = 80
                cmStatsTextBoxColumn.HeaderText = "SAFETIES"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "INTERCEPTION"
                cmStatsTextBoxColumn.Width = 40
                cmStatsTextBoxColumn.HeaderText = "INT"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "FORFUM"
                cmStatsTextBoxColumn.Width = 100
                cmStatsTextBoxColumn.HeaderText = "FORCED FUMBLE"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "RECFUM"
                cmStatsTextBoxColumn.Width = 90
                cmStatsTextBoxColumn.HeaderText = "FUMBLE REC"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "PUNTYDS"
                cmStatsTextBoxColumn.Width = 80
                cmStatsTextBoxColumn.HeaderText = "PUNT YDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "KOYDS"
                cmStatsTextBoxColumn.Width = 90
                cmStatsTextBoxColumn.HeaderText = "KICKOFF YDS"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)

                cmStatsTextBoxColumn = New DataGridTextBoxColumn
                cmStatsTextBoxColumn.MappingName = "STTD"
                cmStatsTextBoxColumn.Width = 70
                cmStatsTextBoxColumn.HeaderText = "ST TD"
                cmStatsTextBoxColumn.Alignment = HorizontalAlignment.Center
                cmStatsTableStyle.GridColumnStyles.Add(cmStatsTextBoxColumn)
        End Select

        ' As in the other projected layouts, the colors require one of the listed position codes,
        ' since only those cases create the style.
        cmStatsTableStyle.AlternatingBackColor = SystemColors.InactiveCaptionText
        cmStatsTableStyle.SelectionBackColor = Color.White
        cmStatsTableStyle.SelectionForeColor = Color.Firebrick
        cmStatsTableStyle.ForeColor = Color.Firebrick
        dgProjected.TableStyles.Add(cmStatsTableStyle)
    End Sub

End Class
End Namespace
