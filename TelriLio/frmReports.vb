' Builds football league reports (depth charts, draft results, player lists, a cheat sheet and
' team schedules) as HTML files and shows them in the embedded web browser control wb. Each report
' button disables Save and Print, reads rows through Globals.clsSQL into a data reader or
' DataSets, and writes table markup through Globals.clsHTMLReport into a file opened under the
' startup path. It then stores that file's path in msFileName and navigates wb to it. The
' browser's NavigateComplete2 event turns Save and Print back on. The load handler sets
' bTeamDefOnly from the league, and several reports use it to choose between team defenses and
' individual defensive players.
Option Strict Off
Option Explicit On
Imports SolmeRex
Friend Class frmReports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lazily created default instance, handed out by DefInstance and registered by the
    ''' constructor.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmReports
    ''' <summary>
    ''' True only while DefInstance is constructing a new form, so that the constructor knows the
    ''' instance it is building is the default one.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' Path of the most recently generated report file. It is empty until a report is built, and
    ''' btnSave_Click copies from it.
    ''' </summary>
    Private msFileName As String
    ''' <summary>
    ''' Set in frmReports_Load from the league's leaTeamDefFlag ("Y" means True). When True, the
    ''' reports list whole teams as defenses instead of individual defensive players.
    ''' </summary>
    Private bTeamDefOnly As Boolean

    Public Sub New()
        MyBase.New()
        ' Only the first qualifying instance becomes the default; later instances leave the shared
        ' field alone while it is set.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' GetExecutingAssembly().EntryPoint is Nothing when the assembly has no entry
                ' point, so the empty Catch swallows that case and the instance is simply not
                ' registered.
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    Public Shared Property DefInstance() As frmReports
        Get
            ' A disposed form cannot be shown again, so a closed default instance is replaced by a
            ' fresh one instead of being returned.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is raised around the constructor call so New registers this instance as
                ' the default, then it is lowered so other constructions are unaffected.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmReports()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmReports)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes one table per team, with a header row (team and bye week) and then one row per
    ''' position listing players in reader order. The reader rows must be grouped by team and,
    ''' within a team, by position, because the loops detect a group's end by a change in the "name"
    ''' or "player_position" value.
    ''' </summary>
    Private Sub btnDepthChart_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnDepthChart.Click

        Dim lnSpot As Short
        Dim oRead As OleDb.OleDbDataReader

        Dim HTML As New Globals.clsHTMLReport
        Dim Server As New Globals.clsSQL

        Dim sPosition As String
        Dim sTeam As String
        Dim sNextTeam As String

        ' Both buttons stay off until wb finishes navigating to the new report, so they never act
        ' on a half-written file.
        btnSave.Enabled = False
        btnPrint.Enabled = False

        ' The reader comes back already positioned on its first row, since Item is read below
        ' before any Read call.
        If Server.R_DepthChartForReport(cDatabase, oRead, bTeamDefOnly) = False Then
            GoTo cleanup
        End If

        ' An empty result jumps straight to cleanup, so no file is opened and the previous page
        ' stays in wb.
        If Not oRead.HasRows Then GoTo cleanup

        With HTML
            .OpenFile(PPZApplication.StartupPath)
            ' The path is stored before anything is written so that Save can copy this file later.
            msFileName = .FileName

            .HTMLHeader()

            .WritePicture(PPZApplication.ReportHeaderImage)

            Do
                .StartTable("1", "1")

                .WriteNewRow()
                .WriteNewColumn(oRead.Item("city") & " " & oRead.Item("name"), "middle", "100%", 4, True)
                .WriteNewColumn("Bye Week:  " & oRead.Item("game_week"), "middle", "100%", 4, True)
                sTeam = oRead.Item("name")
                .WriteEndRow()

                .WriteNewRow()
                .WriteNewColumn("POSITION", "middle", "40%", 3, True)
                .WriteNewColumn("1st", "middle", "40%", 3, True)
                .WriteNewColumn("2nd", "middle", "40%", 3, True)
                .WriteNewColumn("3rd", "middle", "40%", 3, True)
                .WriteNewColumn("4th", "middle", "40%", 3, True)
                .WriteEndRow()

                ' The team loop keeps going while the current row still belongs to sTeam. Each
                ' pass consumes one position's rows and writes them as one table row.
                Do While sTeam = oRead.Item("name")
                    .WriteNewRow()
                    .WriteNewColumn(oRead.Item("player_position"), "middle", "40%", 3, True)
                    sPosition = oRead.Item("player_position")
                    ' Players with the same position are written as extra cells on the same row.
                    ' Read returning False at end of data leaves this loop through Exit Do.
                    Do While sPosition = oRead.Item("player_position")
                        .WriteNewColumn(oRead.Item("first_name") & " " & oRead.Item("last_name"), "middle", "40%", 2)
                        lnSpot = lnSpot + 1
                        If oRead.Read = False Then Exit Do
                    Loop
                    ' Pads the row to four player cells. For example, two players leave lnSpot =
                    ' 2, so the For writes "N/A" for 2 and 3; four players give For 4 To 3, which
                    ' writes nothing.
                    If lnSpot < 5 Then
                        For lnSpot = lnSpot To 3
                            .WriteNewColumn("N/A", "middle", "40%", 2)
                        Next lnSpot
                    End If
                    ' The counter must be reset here because it carries the player count into the
                    ' padding loop and would otherwise accumulate across positions.
                    lnSpot = 0
                    .WriteEndRow()
                    ' Once the reader is exhausted, reading Item throws. The Catch is what leaves
                    ' the team loop at end of data, with sNextTeam still holding the name read on
                    ' an earlier pass.
                    Try
                        sNextTeam = oRead.Item("name")
                    Catch err As Exception
                        Exit Do
                    End Try
                Loop
                .CloseTable()
                .WriteEnter()
                .WriteEnter()
            Loop Until sNextTeam = sTeam

            .HTMLFooter()

            ' Displays the generated file. The resulting NavigateComplete2 re-enables Save and
            ' Print.
            wb.Navigate2(.FileName)
        End With

cleanup:
        ' Cleanup runs on every path, including early exits through GoTo. It closes the reader
        ' only if the query produced one and it is still open.
        If Not oRead Is Nothing Then
            If Not oRead.IsClosed() Then
                oRead.Close()
            End If
        End If

        oRead = Nothing
        Server = Nothing
    End Sub

    ''' <summary>
    ''' Lists draft picks grouped by team, with one table per team followed by one row per pick.
    ''' Rows must arrive grouped by team_name because a new table starts whenever that value changes
    ''' from the previous row.
    ''' </summary>
    Private Sub btnDraft_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnDraft.Click

        Dim oRead As OleDb.OleDbDataReader
        Dim sTeam As String
        Dim HTML As New Globals.clsHTMLReport
        Dim Server As New Globals.clsSQL

        btnSave.Enabled = False
        btnPrint.Enabled = False

        If Server.R_PlayerDraft(cDatabase, oRead, mlLeagueID) = False Then
            GoTo cleanup
        End If

        ' As in the depth chart, the reader is already on its first row when it is returned, and
        ' an empty result skips the report.
        If Not oRead.HasRows Then GoTo cleanup

        With HTML
            .OpenFile(PPZApplication.StartupPath)
            msFileName = .FileName

            .HTMLHeader()

            .WritePicture(PPZApplication.ReportHeaderImage)

            Do

                ' sTeam starts as Nothing, which VB compares equal to "", so the first row always
                ' opens a table. The check on the next line keeps an empty table from being closed
                ' before the first one.
                If oRead.Item("team_name") <> sTeam Then
                    If sTeam <> "" Then
                        .CloseTable()
                        .WriteEnter()
                    End If
                    .StartTable("1", "1")

                    .WriteNewRow()
                    .WriteNewColumn(oRead("team_name"), "middle", "100%", 4, True)
                    .WriteEndRow()
                    sTeam = oRead.Item("team_name")
                    .WriteNewRow()
                    .WriteNewColumn("PLAYER", "middle", "1", 3, True)
                    .WriteNewColumn("TEAM", "middle", "1", 3, True)
                    .WriteNewColumn("POSITION", "middle", "1", 3, True)
                    .WriteNewColumn("ROUND", "middle", "1", 3, True)
                    .WriteEndRow()
                End If

                .WriteNewRow()
                Call .WriteDetailLine(oRead.Item("first_name") & " " & oRead.Item("last_name"), 1)
                Call .WriteDetailLine(oRead.Item("alias"), 1)
                Call .WriteDetailLine(oRead.Item("player_position"), 1)
                ' A round of 0 is shown as "KEEPER". Any other value is written as the round
                ' number.
                Call .WriteDetailLine(IIf(oRead.Item("round") = 0, "KEEPER", oRead.Item("round")), 1)
                .WriteEndRow()
            Loop Until oRead.Read = False

            .HTMLFooter()

            wb.Navigate2(.FileName)
        End With

cleanup:
        If Not oRead Is Nothing Then
            If Not oRead.IsClosed() Then
                oRead.Close()
            End If
        End If

        oRead = Nothing
        Server = Nothing
    End Sub
    ''' <summary>
    ''' Lists players, team defenses or both, according to the options the user picks in the
    ''' ReportOptions popup. Both parts share one table in the output file.
    ''' </summary>
    Private Sub btnPlayers_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnPlayers.Click

        Dim oRead As OleDb.OleDbDataReader
        Dim HTML As Globals.clsHTMLReport
        Dim Server As New Globals.clsSQL
        Dim bPlayer As Boolean

        Dim sPosition As String
        Dim sTeam As String
        Dim sSelect As String
        Dim sOrder As String
        Dim sLastPosition As String

        btnSave.Enabled = False
        btnPrint.Enabled = False

        ' The dialog's team-defense choice starts from the league setting, and the dialog may
        ' change it through bPlayer.
        bPlayer = bTeamDefOnly

        ' Show fills sSelect, sPosition, sTeam, bPlayer and sOrder from the user's choices. An
        ' empty sSelect means no player section is wanted.
        TelriLio.UI.PopupForms.ReportOptions.Show(sSelect, sPosition, sTeam, bPlayer, sOrder)

        HTML = New Globals.clsHTMLReport

        If sSelect <> "" Then
            ' The league ID is passed as the value of the ? placeholder. sSelect is appended
            ' directly after "AND", so it has to supply the rest of the condition, including its
            ' own leading space.
            If Server.R_NFLPlayersForReport(cDatabase, oRead, bTeamDefOnly, "tot.totLeagueID = ? AND" & sSelect, sPosition, sOrder, New Object() {mlLeagueID}) = False Then
                GoTo cleanup
            End If
            If Not oRead.HasRows Then GoTo cleanup
        End If

        With HTML
            .OpenFile(PPZApplication.StartupPath)
            msFileName = .FileName

            .HTMLHeader()
            .WritePicture(PPZApplication.ReportHeaderImage)

            .StartTable("1", "1")

            ' When sSelect is empty, oRead stays Nothing, which skips this block and the Close
            ' below.
            If sSelect <> "" Then
                .WriteNewColumn("FIRST NAME", "middle", "1", 3, True)
                .WriteNewColumn("LAST NAME", "middle", "1", 3, True)
                .WriteNewColumn("TEAM", "middle", "1", 3, True)
                .WriteNewColumn("POSITION", "middle", "1", 3, True)
                .WriteNewColumn("BYE WEEK", "middle", "1", 3, True)

                Do
                    ' The first row seeds sLastPosition so its header, already written above, is
                    ' not repeated. After that, each change of position writes the column headings
                    ' again.
                    If sLastPosition = "" Then sLastPosition = oRead.Item("player_position")
                    If oRead.Item("player_position") <> sLastPosition Then
                        sLastPosition = oRead.Item("player_position")
                        .WriteNewColumn("FIRST NAME", "middle", "1", 3, True)
                        .WriteNewColumn("LAST NAME", "middle", "1", 3, True)
                        .WriteNewColumn("TEAM", "middle", "1", 3, True)
                        .WriteNewColumn("POSITION", "middle", "1", 3, True)
                        .WriteNewColumn("BYE WEEK", "middle", "1", 3, True)
                    End If

                    .WriteNewRow()
                    .WriteDetailLine(oRead.Item("first_name"), 1)
                    .WriteDetailLine(oRead.Item("last_name"), 1)
                    .WriteDetailLine(oRead.Item("TEAMCITY") & " " & oRead.Item("TEAMNAME"), 1)
                    .WriteDetailLine(oRead.Item("player_position"), 1)
                    .WriteDetailLine(oRead.Item("game_week"), 1)
                    .WriteEndRow()

                Loop While oRead.Read
            End If

            ' The player reader has to be closed before oRead is reused for the team query below.
            If Not oRead Is Nothing Then
                oRead.Close()
            End If


            ' bPlayer holds the dialog's answer here, not necessarily bTeamDefOnly.
            If bPlayer = True Then

                ' sTeam is appended after the league filter, so it must begin with its own
                ' connector, for example " AND …", when it is not empty.
                If Server.R_NFLTeamsForReport(cDatabase, oRead, " AND tot.totLeagueID = ?" & sTeam, New Object() {mlLeagueID}) = False Then
                    GoTo cleanup
                End If

                If Not oRead.HasRows Then GoTo cleanup

                .WriteNewColumn("TEAM CITY", "middle", "1", 3, True)
                .WriteNewColumn("TEAM NAME", "middle", "1", 3, True)
                .WriteNewColumn("ALIAS", "middle", "1", 3, True)
                .WriteNewColumn("POSITION", "middle", "1", 3, True)
                .WriteNewColumn("BYE WEEK", "middle", "1", 3, True)

                Do
                    .WriteNewRow()
                    .WriteDetailLine(oRead.Item("city"), 1)
                    .WriteDetailLine(oRead.Item("name"), 1)
                    .WriteDetailLine(oRead.Item("alias"), 1)
                    ' Team rows have no position field, so "DEF" is written as a literal.
                    .WriteDetailLine("DEF", 1)
                    .WriteDetailLine(oRead.Item("game_week"), 1)
                    .WriteEndRow()


                Loop While oRead.Read
            End If

            .CloseTable()
            .HTMLFooter()

            wb.Navigate2(.FileName)
        End With


cleanup:
        If Not oRead Is Nothing Then
            If Not oRead.IsClosed() Then
                oRead.Close()
            End If
        End If

        oRead = Nothing
        Server = Nothing

    End Sub
    ''' <summary>
    ''' Calls GetForm with the parent form (cast to frmParent) and "frmHome", then closes this form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Call GetForm(CType(ParentForm, frmParent), "frmHome")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds a two-part cheat sheet from seven ranked lists: overall, QB, RB, WR, TE, K and a
    ''' defense list. Each list is a DataSet whose first table is read by row index, and each player
    ''' fills a pair of cells (name, then bye week).
    ''' </summary>
    Private Sub btnCheatSheet_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnCheatSheet.Click

        Dim oOverall As DataSet
        Dim oQBs As DataSet
        Dim oKs As DataSet
        Dim oRBs As DataSet
        Dim oDEF As DataSet
        Dim oWRs As DataSet
        Dim oTEs As DataSet
        Dim lnSpot As Short

        Dim HTML As New Globals.clsHTMLReport
        Dim [Select] As New Globals.clsSQL
        Dim sSQL As String

        btnSave.Enabled = False
        btnPrint.Enabled = False

        sSQL = "SELECT TOP 51 t.totOverall, bw.game_week, p.last_name as last_name, p.first_name as first_name" & _
                    " FROM (((roster_player AS r INNER JOIN player AS p ON r.player_id = p.player_id) LEFT JOIN totals t ON p.player_id = t.totPlayerID) LEFT JOIN bye_week bw ON bw.team_id = r.team_id AND r.season = bw.season)" & _
                    " WHERE t.totLeagueID = " & mlLeagueID & _
                    " GROUP BY t.totOverall, p.last_name, p.first_name, bw.game_week" & _
                    " ORDER BY t.totOverall DESC"


        ' F_Top50Players takes a position filter: "" for all positions, or a quoted list such as
        ' "'QB'". Any failed fetch aborts the whole sheet.
        If [Select].F_Top50Players(cDatabase, oOverall, mlLeagueID, "") = False Then
            GoTo cleanup
        End If

        sSQL = "SELECT TOP 51 t.totOverall, bw.game_week, p.last_name as last_name, p.first_name as first_name" & _
                    " FROM (((roster_player AS r INNER JOIN player AS p ON r.player_id = p.player_id) LEFT JOIN totals t ON p.player_id = t.totPlayerID) LEFT JOIN bye_week bw ON bw.team_id = r.team_id AND r.season = bw.season)" & _
                    " WHERE t.totLeagueID = " & mlLeagueID & " AND r.player_position = 'QB' " & _
                    " GROUP BY t.totOverall, p.last_name, p.first_name, bw.game_week" & _
                    " ORDER BY t.totOverall DESC"

        If [Select].F_Top50Players(cDatabase, oQBs, mlLeagueID, "'QB'") = False Then
            GoTo cleanup
        End If

        sSQL = "SELECT TOP 51 t.totOverall, bw.game_week, p.last_name as last_name, p.first_name as first_name" & _
                    " FROM (((roster_player AS r INNER JOIN player AS p ON r.player_id = p.player_id) LEFT JOIN totals t ON p.player_id = t.totPlayerID) LEFT JOIN bye_week bw ON bw.team_id = r.team_id AND r.season = bw.season)" & _
                    " WHERE t.totLeagueID = " & mlLeagueID & " AND r.player_position = 'RB' " & _
                    " GROUP BY t.totOverall, p.last_name, p.first_name, bw.game_week" & _
                    " ORDER BY t.totOverall DESC"

        If [Select].F_Top50Players(cDatabase, oRBs, mlLeagueID, "'RB'") = False Then
            GoTo cleanup
        End If

        sSQL = "SELECT TOP 51 t.totOverall, bw.game_week, p.last_name as last_name, p.first_name as first_name" & _
                    " FROM (((roster_player AS r INNER JOIN player AS p ON r.player_id = p.player_id) LEFT JOIN totals t ON p.player_id = t.totPlayerID) LEFT JOIN bye_week bw ON bw.team_id = r.team_id AND r.season = bw.season)" & _
                    " WHERE t.totLeagueID = " & mlLeagueID & " AND r.player_position = 'TE' " & _
                    " GROUP BY t.totOverall, p.last_name, p.first_name, bw.game_week" & _
                    " ORDER BY t.totOverall DESC"

        If [Select].F_Top50Players(cDatabase, oTEs, mlLeagueID, "'TE'") = False Then
            GoTo cleanup
        End If

        sSQL = "SELECT TOP 51 t.totOverall, bw.game_week, p.last_name as last_name, p.first_name as first_name" & _
                    " FROM (((roster_player AS r INNER JOIN player AS p ON r.player_id = p.player_id) LEFT JOIN totals t ON p.player_id = t.totPlayerID) LEFT JOIN bye_week bw ON bw.team_id = r.team_id AND r.season = bw.season)" & _
                    " WHERE t.totLeagueID = " & mlLeagueID & " AND r.player_position = 'K' " & _
                    " GROUP BY t.totOverall, p.last_name, p.first_name, bw.game_week" & _
                    " ORDER BY t.totOverall DESC"

        If [Select].F_Top50Players(cDatabase, oKs, mlLeagueID, "'K'") = False Then
            GoTo cleanup
        End If

        sSQL = "SELECT TOP 51 t.totOverall, bw.game_week, p.last_name as last_name, p.first_name as first_name" & _
                    " FROM (((roster_player AS r INNER JOIN player AS p ON r.player_id = p.player_id) LEFT JOIN totals t ON p.player_id = t.totPlayerID) LEFT JOIN bye_week bw ON bw.team_id = r.team_id AND r.season = bw.season)" & _
                    " WHERE t.totLeagueID = " & mlLeagueID & " AND r.player_position = 'WR' " & _
                    " GROUP BY t.totOverall, p.last_name, p.first_name, bw.game_week" & _
                    " ORDER BY t.totOverall DESC"

        If [Select].F_Top50Players(cDatabase, oWRs, mlLeagueID, "'WR'") = False Then
            GoTo cleanup
        End If

        ' The defense list holds team rows (city, name) in team-defense leagues and individual
        ' defensive players otherwise. The output loop below reads different columns for each
        ' case.
        If bTeamDefOnly Then
            sSQL = "SELECT TOP 51 tot.totOverall, bw.game_week, t.city as city, t.name as name" & _
                        " FROM ((team AS t LEFT JOIN totals tot ON t.team_id = tot.totPlayerID) LEFT JOIN bye_week bw ON bw.team_id = t.team_id)" & _
                        " WHERE bw.season = (SELECT Max(s.season) AS season" & _
                            " FROM season AS s)" & _
                        " AND tot.totLeagueID = " & mlLeagueID & " AND tot.totType = 'T' " & _
                        " GROUP BY tot.totOverall, t.city, t.name, bw.game_week" & _
                        " ORDER BY tot.totOverall DESC"

            If [Select].F_Top50Defenses(cDatabase, oDEF, mlLeagueID) = False Then
                GoTo cleanup
            End If
        Else
            sSQL = "SELECT TOP 51 t.totOverall, bw.game_week, p.last_name as last_name, p.first_name as first_name" & _
                    " FROM (((roster_player AS r INNER JOIN player AS p ON r.player_id = p.player_id) LEFT JOIN totals t ON p.player_id = t.totPlayerID) LEFT JOIN bye_week bw ON bw.team_id = r.team_id AND r.season = bw.season)" & _
                    " WHERE t.totLeagueID = " & mlLeagueID & " AND r.player_position IN ('CB', 'LB', 'S', 'DE', 'DT') " & _
                    " GROUP BY t.totOverall, p.last_name, p.first_name, bw.game_week" & _
                    " ORDER BY t.totOverall DESC"

            If [Select].F_Top50Players(cDatabase, oDEF, mlLeagueID, "'CB', 'LB', 'S', 'DE', 'DT'") = False Then
                GoTo cleanup
            End If
        End If

        With HTML
            .OpenFile(PPZApplication.StartupPath)
            msFileName = .FileName

            .HTMLHeader()
            .WritePicture(PPZApplication.ReportHeaderImage)

            .StartTable("1", "1")

            .WriteNewRow()
            .WriteNewColumn("OVERALL", "middle", "2", 3, True)
            .WriteNewColumn("QB", "middle", "2", 3, True)
            .WriteNewColumn("RB", "middle", "2", 3, True)
            .WriteNewColumn("WR", "middle", "2", 3, True)
            .WriteNewColumn("TE", "middle", "2", 3, True)
            .WriteEndRow()

            ' First block: 25 rows (lnSpot 0 to 24), each showing rank lnSpot from the overall,
            ' QB, RB, WR and TE lists.
            lnSpot = 0
            Do
                .WriteNewRow()
                ' Each Rows.Count check skips a list that has run out. A skipped pair shifts the
                ' rest of that row's cells to the left rather than leaving blanks.
                If lnSpot < oOverall.Tables(0).Rows.Count Then
                    .WriteNewColumn(oOverall.Tables(0).Rows(lnSpot).Item("first_name") & " " & oOverall.Tables(0).Rows(lnSpot).Item("last_name"), "middle", "1", 1)
                    .WriteNewColumn(oOverall.Tables(0).Rows(lnSpot).Item("game_week"), "middle", "1", 1)
                End If

                If lnSpot < oQBs.Tables(0).Rows.Count Then
                    .WriteNewColumn(oQBs.Tables(0).Rows(lnSpot).Item("first_name") & " " & oQBs.Tables(0).Rows(lnSpot).Item("last_name"), "middle", "1", 1)
                    .WriteNewColumn(oQBs.Tables(0).Rows(lnSpot).Item("game_week"), "middle", "1", 1)
                End If

                If lnSpot < oRBs.Tables(0).Rows.Count Then
                    .WriteNewColumn(oRBs.Tables(0).Rows(lnSpot).Item("first_name") & " " & oRBs.Tables(0).Rows(lnSpot).Item("last_name"), "middle", "1", 1)
                    .WriteNewColumn(oRBs.Tables(0).Rows(lnSpot).Item("game_week"), "middle", "1", 1)
                End If

                If lnSpot < oWRs.Tables(0).Rows.Count Then
                    .WriteNewColumn(oWRs.Tables(0).Rows(lnSpot).Item("first_name") & " " & oWRs.Tables(0).Rows(lnSpot).Item("last_name"), "middle", "1", 1)
                    .WriteNewColumn(oWRs.Tables(0).Rows(lnSpot).Item("game_week"), "middle", "1", 1)
                End If

                If lnSpot < oTEs.Tables(0).Rows.Count Then
                    .WriteNewColumn(oTEs.Tables(0).Rows(lnSpot).Item("first_name") & " " & oTEs.Tables(0).Rows(lnSpot).Item("last_name"), "middle", "1", 1)
                    .WriteNewColumn(oTEs.Tables(0).Rows(lnSpot).Item("game_week"), "middle", "1", 1)
                End If

                .WriteEndRow()
                lnSpot = lnSpot + 1
            Loop Until lnSpot > 24

            .WriteNewColumn("DEFENSE", "middle", "2", 3, True)

            If lnSpot < oQBs.Tables(0).Rows.Count Then
                .WriteNewColumn(oQBs.Tables(0).Rows(lnSpot).Item("first_name") & " " & oQBs.Tables(0).Rows(lnSpot).Item("last_name"), "middle", "1", 1)
                .WriteNewColumn(oQBs.Tables(0).Rows(lnSpot).Item("game_week"), "middle", "1", 1)
            End If

            If lnSpot < oRBs.Tables(0).Rows.Count Then
                .WriteNewColumn(oRBs.Tables(0).Rows(lnSpot).Item("first_name") & " " & oRBs.Tables(0).Rows(lnSpot).Item("last_name"), "middle", "1", 1)
                .WriteNewColumn(oRBs.Tables(0).Rows(lnSpot).Item("game_week"), "middle", "1", 1)
            End If

            If lnSpot < oWRs.Tables(0).Rows.Count Then
                .WriteNewColumn(oWRs.Tables(0).Rows(lnSpot).Item("first_name") & " " & oWRs.Tables(0).Rows(lnSpot).Item("last_name"), "middle", "1", 1)
                .WriteNewColumn(oWRs.Tables(0).Rows(lnSpot).Item("game_week"), "middle", "1", 1)
            End If

            ' Second block: the defense and kicker lists start again from index 0, while QB, RB
            ' and WR continue their ranking.
            .WriteNewColumn("KICKER", "middle", "2", 3, True)

            ' This reassignment repeats the value the first loop already left. The offset lnSpot -
            ' 25 turns 25..49 into defense and kicker indices 0..24.
            lnSpot = 25
            Do
                .WriteNewRow()

                If (lnSpot - 25) < oDEF.Tables(0).Rows.Count Then
                    If bTeamDefOnly Then
                        .WriteNewColumn(oDEF.Tables(0).Rows(lnSpot - 25).Item("city") & " " & oDEF.Tables(0).Rows(lnSpot - 25).Item("name"), "middle", "1", 1)
                        .WriteNewColumn(oDEF.Tables(0).Rows(lnSpot - 25).Item("game_week"), "middle", "1", 1)
                    Else
                        .WriteNewColumn(oDEF.Tables(0).Rows(lnSpot - 25).Item("first_name") & " " & oDEF.Tables(0).Rows(lnSpot - 25).Item("last_name"), "middle", "1", 1)
                        .WriteNewColumn(oDEF.Tables(0).Rows(lnSpot - 25).Item("game_week"), "middle", "1", 1)
                    End If
                End If


                ' The +1 offset follows on from index 25 above. With lnSpot = 25 this reads index
                ' 26, and with lnSpot = 49 it reads index 50, so each of these lists needs 51 rows
                ' to fill every cell.
                If (lnSpot + 1) < oQBs.Tables(0).Rows.Count Then
                    .WriteNewColumn(oQBs.Tables(0).Rows(lnSpot + 1).Item("first_name") & " " & oQBs.Tables(0).Rows(lnSpot + 1).Item("last_name"), "middle", "1", 1)
                    .WriteNewColumn(oQBs.Tables(0).Rows(lnSpot + 1).Item("game_week"), "middle", "1", 1)
                End If

                If (lnSpot + 1) < oRBs.Tables(0).Rows.Count Then
                    .WriteNewColumn(oRBs.Tables(0).Rows(lnSpot + 1).Item("first_name") & " " & oRBs.Tables(0).Rows(lnSpot + 1).Item("last_name"), "middle", "1", 1)
                    .WriteNewColumn(oRBs.Tables(0).Rows(lnSpot + 1).Item("game_week"), "middle", "1", 1)
                End If

                If (lnSpot + 1) < oWRs.Tables(0).Rows.Count Then
                    .WriteNewColumn(oWRs.Tables(0).Rows(lnSpot + 1).Item("first_name") & " " & oWRs.Tables(0).Rows(lnSpot + 1).Item("last_name"), "middle", "1", 1)
                    .WriteNewColumn(oWRs.Tables(0).Rows(lnSpot + 1).Item("game_week"), "middle", "1", 1)
                End If

                ' Kicker cells use the same 0..24 index as the defense cells, so both lists show
                ' their top 25 next to each other.
                If (lnSpot - 25) < oKs.Tables(0).Rows.Count Then
                    .WriteNewColumn(oKs.Tables(0).Rows(lnSpot - 25).Item("first_name") & " " & oKs.Tables(0).Rows(lnSpot - 25).Item("last_name"), "middle", "1", 1)
                    .WriteNewColumn(oKs.Tables(0).Rows(lnSpot - 25).Item("game_week"), "middle", "1", 1)
                End If

                .WriteEndRow()
                lnSpot = lnSpot + 1
            Loop Until lnSpot > 49

            .CloseTable()
            .HTMLFooter()

            wb.Navigate2(.FileName)
        End With


' Releases the DataSets and the query object. This path is also the target of every failed fetch,
' which then leaves the earlier page in wb.
cleanup:
        oOverall = Nothing
        oQBs = Nothing
        oRBs = Nothing
        oWRs = Nothing
        oTEs = Nothing
        oKs = Nothing
        oDEF = Nothing
        [Select] = Nothing

    End Sub

    Private Sub btnPrint_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        ' Runs the browser's print command with the print dialog shown, on whatever page wb
        ' currently displays.
        wb.ExecWB(SHDocVw.OLECMDID.OLECMDID_PRINT, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_PROMPTUSER)

    End Sub

    Private Sub btnSave_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click

        sd.Title = "Save TelriLio Report"
        sd.FileName = msFileName
        sd.Filter = "Html Files (*.html)|*.html"
        ' Copies only when a report has been built and the user chose a different path. Copying a
        ' file onto itself would fail, and an empty msFileName means wb is still on the default
        ' page, even though its navigation also enabled Save.
        If sd.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso msFileName <> "" AndAlso sd.FileName <> msFileName Then
            ' The True argument lets an existing file at the chosen path be overwritten without
            ' asking.
            System.IO.File.Copy(msFileName, sd.FileName, True)
        End If

    End Sub

    ''' <summary>
    ''' Writes a schedule table for each team, sorted by city and then name, listing week, date and
    ''' opponent. Weeks with no game are filled in as bye rows.
    ''' </summary>
    Private Sub btnSchedule_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnSchedule.Click
        Dim oTeams As DataSet
        Dim oSchedule As DataSet
        Dim lnSpot As Long
        Dim lnWeek As Short
        Dim lnLastWeek As Short
        Dim lnTeamSpot As Long

        btnSave.Enabled = False
        btnPrint.Enabled = False

        Dim [Select] As New Globals.clsSQL
        Dim HTML As New Globals.clsHTMLReport

        If [Select].F_NFLTeams(cDatabase, oTeams, "team_id, city, name", mlLeagueID, "city, name") = False Then
            GoTo cleanup
        End If

        ' With no teams, no file is opened and the earlier page stays in wb.
        If oTeams.Tables(0).Rows.Count < 1 Then GoTo cleanup

        With HTML
            .OpenFile(PPZApplication.StartupPath)
            msFileName = .FileName

            .HTMLHeader()
            .WritePicture(PPZApplication.ReportHeaderImage)
            For lnTeamSpot = 0 To oTeams.Tables(0).Rows.Count - 1
                ' A team whose schedule fetch fails is left out, and the report goes on with the
                ' next team.
                If [Select].F_NFLSchedule(cDatabase, oSchedule, oTeams.Tables(0).Rows(lnTeamSpot).Item("team_id")) = True Then
                    .StartTable("1", "1")
                    .WriteNewRow()
                    .WriteNewColumn(oTeams.Tables(0).Rows(lnTeamSpot).Item("city") & " " & oTeams.Tables(0).Rows(lnTeamSpot).Item("name"), "middle", "100%", 4, True)

                    .WriteNewRow()
                    .WriteNewColumn("WEEK", "middle", "33%", 2, True)
                    .WriteNewColumn("DATE", "middle", "33%", 2, True)
                    .WriteNewColumn("OPPONENT", "middle", "33%", 2, True)
                    .WriteEndRow()
                    For lnSpot = 0 To oSchedule.Tables(0).Rows.Count - 1
                        .WriteNewRow()
                        lnWeek = oSchedule.Tables(0).Rows(lnSpot).Item("game_week")
                        ' lnLastWeek starts at 0, so a schedule is expected to start at week 1.
                        ' This branch writes a real game only when its week directly follows the
                        ' last week written.
                        If lnWeek = lnLastWeek + 1 Then
                            .WriteNewColumn(oSchedule.Tables(0).Rows(lnSpot).Item("game_week"), "middle", "33%", 2, True)
                            .WriteNewColumn(oSchedule.Tables(0).Rows(lnSpot).Item("game_time"), "middle", "33%", 2, True)
                            ' The opponent is the away team (in capitals) when this team is at
                            ' home, and otherwise the home team with an "@" prefix.
                            If oSchedule.Tables(0).Rows(lnSpot).Item("homeID") = oTeams.Tables(0).Rows(lnTeamSpot).Item("team_id") Then
                                .WriteNewColumn(UCase(oSchedule.Tables(0).Rows(lnSpot).Item("away_city") & " " & oSchedule.Tables(0).Rows(lnSpot).Item("away_name")), "middle", "33%", 2, True)
                            Else
                                .WriteNewColumn("@" & oSchedule.Tables(0).Rows(lnSpot).Item("home_city") & " " & oSchedule.Tables(0).Rows(lnSpot).Item("home_name"), "middle", "33%", 2, True)
                            End If
                            .WriteEndRow()
                            lnLastWeek = lnWeek
                        Else
                            .WriteNewColumn(lnLastWeek + 1, "middle", "33%", 2, True)
                            .WriteNewColumn("BYE", "middle", "33%", 2, True)
                            .WriteNewColumn("WEEK", "middle", "33%", 2, True)
                            .WriteEndRow()
                            lnLastWeek = lnLastWeek + 1
                            ' Stepping lnSpot back makes the For's Next revisit the same row,
                            ' which now matches lnLastWeek + 1. For this to move forward, the rows
                            ' must be in ascending week order with no repeats.
                            lnSpot = lnSpot - 1
                        End If
                    Next lnSpot
                    ' The DataSet is emptied before the next team's fetch, so rows from different
                    ' teams never mix.
                    oSchedule.Clear()
                    .CloseTable()
                    .WriteEnter()
                    .WriteEnter()
                    ' The week counters are reset so each team's bye detection starts again from
                    ' week 1.
                    lnWeek = 0
                    lnLastWeek = 0
                End If
            Next lnTeamSpot
            .HTMLFooter()

            wb.Navigate2(.FileName)
        End With


cleanup:
        oTeams = Nothing
        oSchedule = Nothing
        [Select] = Nothing

    End Sub

    ''' <summary>
    ''' Sets up the form. The report buttons are disabled when no database is open, and Save and
    ''' Print start disabled.
    ''' </summary>
    Private Sub frmReports_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim oRead As OleDb.OleDbDataReader

        Dim oLeague As New Globals.clsSQL

        If cDatabase.IsDBOpen = False Then
            btnPlayers.Enabled = False
            btnCheatSheet.Enabled = False
            btnDraft.Enabled = False
            btnDepthChart.Enabled = False
            btnSchedule.Enabled = False
        End If

        btnSave.Enabled = False
        btnPrint.Enabled = False

        ' Reads the league's team-defense flag. A missing row or a failed query leaves
        ' bTeamDefOnly False.
        If oLeague.R_League(cDatabase, oRead, "leaTeamDefFlag", mlLeagueID, "", "") Then
            If oRead.HasRows Then
                bTeamDefOnly = IIf(oRead.Item("leaTeamDefFlag") = "Y", True, False)
            End If
        End If

        'add home page
        wb.Navigate2(PPZApplication.DefaultHTMLPage)

        ' The reader is closed only if R_League produced one and it is still open.
        If Not oRead Is Nothing Then
            If oRead.IsClosed = False Then oRead.Close()
        End If
        oRead = Nothing

        oLeague = Nothing

    End Sub


	''' <summary>
	''' Runs after every navigation, including the default page, and makes Save and Print available
	''' for the page now shown. The report handlers disable both buttons before building so they
	''' stay off until the new file has loaded.
	''' </summary>
	Private Sub wb_NavigateComplete2(ByVal eventSender As System.Object, ByVal eventArgs As AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event) Handles wb.NavigateComplete2
		btnSave.Enabled = True
		btnPrint.Enabled = True

	End Sub
End Class
