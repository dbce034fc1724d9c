' Shows a modal statistics window for one player or team defense, loaded from the database through
' the clsSQL and clsDraft helpers. ShowStats is the only entry point: it stores the database, id,
' position, season flag and league in fields, builds the weekly list columns, works out the three
' seasons shown, fills the name labels and then opens the dialog. Each tab click reads those
' shared fields to fill the projected grids, yearly grid, one season's weekly list or the vitals
' panel, and shows only that panel. The news, transactions and injuries buttons each write an HTML
' report file and load it into the embedded browser.
Option Strict Off
Option Explicit On 

Imports TelriLio
Imports TelriLio.UI.PopupForms.MessageBox

Friend Class frmStats

    ''' <summary>
    ''' Index of the tab last loaded by tsStats_TabClick; ShowStats sets it to -1 so that the first
    ''' tab load always runs.
    ''' </summary>
    Private mlIndex As Integer
    Private mlID As Integer
    Private msPosition As String
    ''' <summary>
    ''' Seasons for the weekly tabs 2, 3 and 4, set by XGetPastYears; sYear1 is the newest.
    ''' </summary>
    Private sYear1 As String
    Private sYear2 As String
    Private sYear3 As String
    ''' <summary>
    ''' Built in ShowStats from the database, league and season flag, and used for the projected,
    ''' yearly and weekly queries.
    ''' </summary>
    Private mcDraft As Globals.clsDraft
    Private mcDB As Globals.clsDatabase
    ''' <summary>
    ''' Passed to both clsDraft and F_Last3Seasons, and decides the fallback seasons in
    ''' XGetPastYears.
    ''' </summary>
    Private bInSeason As Boolean
    Private mlLeague As Long

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Closing is the only action here; the dialog result stays at its default.
    ''' </summary>
    Private Sub btnOK_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The fields must be set before anything else runs, because every loader below reads them
    ''' instead of taking parameters. SetupLV runs first so the weekly columns exist before any rows
    ''' are added, and XGetPastYears runs before any tab load so sYear1 to sYear3 are filled.
    ''' ShowDialog blocks until the window closes.
    ''' </summary>
    Public Sub ShowStats(ByRef cDB As Globals.clsDatabase, ByVal id As Integer, ByVal sPosition As String, ByVal bIsInSeason As Boolean, ByVal lLeagueID As Long)
        mcDB = cDB
        mlID = id
        msPosition = sPosition
        bInSeason = bIsInSeason
        mlLeague = lLeagueID
        mcDraft = New Globals.clsDraft(mcDB, mlLeague, bInSeason)

        SetupLV(msPosition)
        XGetPastYears()
        XPlayerInfo()
        ' Reset to -1 so the tab handler does not skip its first load as a repeat of the current
        ' tab.
        mlIndex = -1
        ' Other positions open on the news report. Team defenses have no news or vitals panels, so
        ' they load whichever tab is selected through the normal tab handler.
        If Not CStr(msPosition) = "DEF" Then
            Call btnNews_Click(Me, Nothing)
            Me.dgYearly.Visible = False
            Me.fraVitals.Visible = False
            Me.fraProjected.Visible = False
            Me.lvWeekly.Visible = False
            Me.fraNews.Visible = True
        Else
            Call tsStats_TabClick(Me, New System.EventArgs)
        End If
        Me.ShowDialog()

    End Sub
    Private Sub XPlayerInfo()
        Dim data As DataSet
        Dim mcSQL As New Globals.clsSQL
        ' Labels are only filled when the query succeeds and returns at least one row; otherwise
        ' they keep their designer text. Only row 0 is read.
        If mcSQL.F_PlayerInfo(mcDB, data, mlID, msPosition) Then
            If data.Tables(0).Rows.Count > 0 Then
                Me.lblName.Text = data.Tables(0).Rows(0).Item("first_name") & " " & data.Tables(0).Rows(0).Item("last_name")
                Me.lblPosition.Text = data.Tables(0).Rows(0).Item("player_position")
                ' For DEF only the name and position labels are set; city and name are read for
                ' other positions.
                If Not CStr(msPosition) = "DEF" Then
                    Me.lblTeam.Text = data.Tables(0).Rows(0).Item("city") & " " & data.Tables(0).Rows(0).Item("name")
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Builds one list row per week from week 1 to 17 and fills gaps with filler rows. Here week is
    ''' the next week to show, and i is the data row being placed. It relies on the rows being
    ''' sorted by ascending WEEK. Example: rows for weeks 1 and 3, with a BYEWEEK of 2 on the week 3
    ''' row, give week 1 stats, then a "BYE WEEK" row for 2, then week 3 stats, then "DID NOT PLAY"
    ''' for weeks 4 to 17.
    ''' </summary>
    Private Sub PopulateWeeklyLV(ByRef data As DataSet, ByVal sPosition As String)
        Dim item As ListViewItem
        Dim i As Integer

        Me.lvWeekly.Items.Clear()
        Dim week As Short

        week = 1

        For i = 0 To data.Tables(0).Rows.Count - 1
            item = New ListViewItem
            ' A data row whose week is ahead of the counter means the counter's week has no stats
            ' row, so a filler row is added for it.
            If week <> data.Tables(0).Rows(i)("WEEK") Then
                ' The bye week is taken from the data row being looked at, which is the next row
                ' the player has. A missing week that is not that bye shows as "DID NOT PLAY".
                If week = data.Tables(0).Rows(i)("BYEWEEK") Then
                    item.Text = CStr(week)
                    ' Filler rows have only three subitems: the OPPT column and the next two
                    ' columns. Any later columns stay empty.
                    item.SubItems.Add("")
                    item.SubItems.Add("BYE")
                    item.SubItems.Add("WEEK")
                    Me.lvWeekly.Items.Add(item)
                Else
                    item.Text = CStr(week)
                    item.SubItems.Add("DID")
                    item.SubItems.Add("NOT")
                    item.SubItems.Add("PLAY")
                    Me.lvWeekly.Items.Add(item)
                End If
                ' Steps i back so that the next pass of the loop looks at the same data row again,
                ' now with the week counter one higher.
                i = i - 1
            Else
                ' Each position writes its subitems in the same order as the columns SetupLV
                ' created for it. For example, QB writes ten subitems after WEEK to match its
                ' eleven columns.
                Select Case sPosition
                    Case "QB"
                        item.Text = data.Tables(0).Rows(i)("WEEK")
                        item.SubItems.Add(data.Tables(0).Rows(i)("OPPONENT"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("PASSATT"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("PASSCOMP"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("PASSYDS"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("PASSTD"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("INTERCEPTION"))
                        ' A null fumble count shows as 0. The other QB columns are added as read.
                        item.SubItems.Add(IIf(IsDBNull(data.Tables(0).Rows(i)("FUMBLE")), 0, data.Tables(0).Rows(i)("FUMBLE")))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RUSHATT"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RUSHYDS"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RUSHTD"))
                        Me.lvWeekly.Items.Add(item)

                    Case "RB"
                        item.Text = data.Tables(0).Rows(i)("WEEK")
                        item.SubItems.Add(data.Tables(0).Rows(i)("OPPONENT"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RUSHATT"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RUSHYDS"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RUSHTD"))
                        item.SubItems.Add(IIf(IsDBNull(data.Tables(0).Rows(i)("FUMBLE")), 0, data.Tables(0).Rows(i)("FUMBLE")))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RECEPTION"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RECYDS"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RECTD"))
                        Me.lvWeekly.Items.Add(item)

                    Case "WR", "TE"
                        item.Text = data.Tables(0).Rows(i)("WEEK")
                        item.SubItems.Add(data.Tables(0).Rows(i)("OPPONENT"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RECEPTION"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RECYDS"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RECTD"))
                        item.SubItems.Add(IIf(IsDBNull(data.Tables(0).Rows(i)("FUMBLE")), 0, data.Tables(0).Rows(i)("FUMBLE")))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RUSHATT"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RUSHYDS"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RUSHTD"))
                        Me.lvWeekly.Items.Add(item)

                    Case "K"
                        item.Text = data.Tables(0).Rows(i)("WEEK")
                        item.SubItems.Add(data.Tables(0).Rows(i)("OPPONENT"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("FGATT"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("FGMADE"))
                        ' The field goal percentage is made divided by attempted times 100, with
                        ' no rounding. For example, 3 of 4 shows "75%" and 2 of 3 shows the full
                        ' fraction, 66.66...%. When there are no attempts it shows "0%".
                        item.SubItems.Add(IIf(data.Tables(0).Rows(i)("FGATT") > 0, (data.Tables(0).Rows(i)("FGMADE") / data.Tables(0).Rows(i)("FGATT")) * 100, "0") & "%")
                        item.SubItems.Add(data.Tables(0).Rows(i)("PATATT"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("PATMADE"))
                        Me.lvWeekly.Items.Add(item)

                    Case "DEF"
                        item.Text = data.Tables(0).Rows(i)("WEEK")
                        item.SubItems.Add(data.Tables(0).Rows(i)("OPPONENT"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("PTSALL"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("TOTYDS"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("RUSHYDS"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("PASSYDS"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("DEFTOUCH"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("TACKLES"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("SACKS"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("SAFETIES"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("INTERCEPTION"))
                        ' For team defense, only forced and recovered fumbles are guarded against
                        ' null.
                        item.SubItems.Add(IIf(IsDBNull(data.Tables(0).Rows(i)("FORFUM")), 0, data.Tables(0).Rows(i)("FORFUM")))
                        item.SubItems.Add(IIf(IsDBNull(data.Tables(0).Rows(i)("RECFUM")), 0, data.Tables(0).Rows(i)("RECFUM")))
                        item.SubItems.Add(data.Tables(0).Rows(i)("PUNTYDS"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("KOYDS"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("STTD"))
                        Me.lvWeekly.Items.Add(item)

                    ' Individual defenders guard more columns against null than team defense does.
                    ' Tackles, sacks, safeties and interceptions are still added as read.
                    Case "CB", "DE", "LB", "S", "DT"
                        item.Text = data.Tables(0).Rows(i)("WEEK")
                        item.SubItems.Add(data.Tables(0).Rows(i)("OPPONENT"))
                        item.SubItems.Add(IIf(IsDBNull(data.Tables(0).Rows(i)("DEFTOUCH")), 0, data.Tables(0).Rows(i)("DEFTOUCH")))
                        item.SubItems.Add(data.Tables(0).Rows(i)("TACKLES"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("SACKS"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("SAFETIES"))
                        item.SubItems.Add(data.Tables(0).Rows(i)("INTERCEPTION"))
                        item.SubItems.Add(IIf(IsDBNull(data.Tables(0).Rows(i)("FORFUM")), 0, data.Tables(0).Rows(i)("FORFUM")))
                        item.SubItems.Add(IIf(IsDBNull(data.Tables(0).Rows(i)("RECFUM")), 0, data.Tables(0).Rows(i)("RECFUM")))
                        item.SubItems.Add(IIf(IsDBNull(data.Tables(0).Rows(i)("PUNTYDS")), 0, data.Tables(0).Rows(i)("PUNTYDS")))
                        item.SubItems.Add(IIf(IsDBNull(data.Tables(0).Rows(i)("KOYDS")), 0, data.Tables(0).Rows(i)("KOYDS")))
                        item.SubItems.Add(IIf(IsDBNull(data.Tables(0).Rows(i)("STTD")), 0, data.Tables(0).Rows(i)("STTD")))
                        Me.lvWeekly.Items.Add(item)
                End Select
            End If
            ' The counter moves on after both a data row and a filler row, so each pass of the
            ' loop fills exactly one week.
            week = week + 1
            Me.lvWeekly.Refresh()
        Next i
        ' Pads the weeks after the last data row up to 17 with "DID NOT PLAY". If week 17 was
        ' already written, the counter is 18 and this loop adds nothing.
        For week = week To 17
            item = New ListViewItem
            item.Text = week
            item.SubItems.Add("DID")
            item.SubItems.Add("NOT")
            item.SubItems.Add("PLAY")
            Me.lvWeekly.Items.Add(item)
        Next week
        ' Runs after every row is added, so the striping matches the final row order.
        AlternateListViewColor(Me.lvWeekly)
    End Sub
    ''' <summary>
    ''' Tabs: 0 is projected, 1 is yearly, 2 to 4 are the weekly lists for sYear1 to sYear3, 5 is
    ''' vitals and 6 is news. Each branch loads its data and then makes only its own panel visible.
    ''' </summary>
    Private Sub tsStats_TabClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsStats.TabClick
        Dim data As DataSet
        Dim j As Short

        ' Clicking the tab that is already loaded does nothing, so its data is not queried again.
        If mlIndex = tsStats.SelectedTabIndex Then Exit Sub
        mlIndex = tsStats.SelectedTabIndex
        If tsStats.SelectedTabIndex = 0 Then
            mcDraft.PopulateProjectedGrids2Rows(Me.dgProjected, Me.dgProjected2, msPosition, mlID)
            fraVitals.Visible = False
            fraProjected.Visible = True
            dgYearly.Visible = False
            lvWeekly.Visible = False
            fraNews.Visible = False
        ElseIf tsStats.SelectedTabIndex = 1 Then
            mcDraft.PopulateYearlyStats(dgYearly, msPosition, mlID, sYear1, sYear2, sYear3)
            dgYearly.Visible = True
            fraVitals.Visible = False
            fraProjected.Visible = False
            lvWeekly.Visible = False
            fraNews.Visible = False
        ElseIf tsStats.SelectedTabIndex = 2 Then
            ' PopulateWeeklyStats fills data for the given season. The list is rebuilt only when
            ' it reports success, but the list is made visible either way.
            If mcDraft.PopulateWeeklyStats(data, msPosition, mlID, sYear1) Then
                PopulateWeeklyLV(data, msPosition)
            End If
            dgYearly.Visible = False
            fraVitals.Visible = False
            fraProjected.Visible = False
            lvWeekly.Visible = True
            fraNews.Visible = False
        ElseIf tsStats.SelectedTabIndex = 3 Then
            If mcDraft.PopulateWeeklyStats(data, msPosition, mlID, sYear2) Then
                PopulateWeeklyLV(data, msPosition)
            End If
            dgYearly.Visible = False
            fraVitals.Visible = False
            fraProjected.Visible = False
            lvWeekly.Visible = True
            fraNews.Visible = False
        ElseIf tsStats.SelectedTabIndex = 4 Then
            If mcDraft.PopulateWeeklyStats(data, msPosition, mlID, sYear3) Then
                PopulateWeeklyLV(data, msPosition)
            End If
            dgYearly.Visible = False
            fraVitals.Visible = False
            fraProjected.Visible = False
            lvWeekly.Visible = True
            fraNews.Visible = False
        ElseIf tsStats.SelectedTabIndex = 5 Then
            ' For DEF, tab 5 exits without changing the visible panel. mlIndex has already been
            ' updated, so clicking the tab again also does nothing.
            If CStr(msPosition) <> "DEF" Then
                GetVitals()
                dgYearly.Visible = False
                fraVitals.Visible = True
                fraProjected.Visible = False
                lvWeekly.Visible = False
                fraNews.Visible = False
            Else
                Exit Sub
            End If
        ElseIf tsStats.SelectedTabIndex = 6 Then
            ' For DEF, tab 6 changes nothing, so the panel from the previous tab stays visible.
            If Not CStr(msPosition) = "DEF" Then
                Call btnNews_Click(Me, Nothing)
                Me.dgYearly.Visible = False
                Me.fraVitals.Visible = False
                Me.fraProjected.Visible = False
                Me.lvWeekly.Visible = False
                Me.fraNews.Visible = True
            End If
        Else
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Fills the vitals labels from the first row of R_PlayerVitals and leaves them unchanged if
    ''' there are no rows. If the query fails, the vitals frame is hidden again after being shown
    ''' above.
    ''' </summary>
    Private Sub GetVitals()
        Dim reader As OleDb.OleDbDataReader
        Dim Feet As Integer
        Dim Inch As Integer
        Dim Inches As Integer

        fraVitals.Visible = True
        fraProjected.Visible = False
        dgYearly.Visible = False
        Dim mcSQL As New Globals.clsSQL

        If mcSQL.R_PlayerVitals(mcDB, reader, CLng(mlID)) Then
            If reader.HasRows Then
                ' Height is stored in inches. Integer division and Mod split it into feet and
                ' inches; for example, 74 becomes 6 and 2 and shows as "6' 2''".
                Inch = reader.Item("HEIGHT")
                Feet = Inch \ 12
                Inches = Inch Mod 12
                Me.lblHeight.Text = Feet & "' " & Inches & "''"
                Me.lblWeight.Text = reader.Item("WEIGHT")
                ' An experience of 0 years shows as "ROOKIE"; any other value shows as the number.
                Me.lblExperience.Text = IIf(reader.Item("EXP_YEARS") = 0, "ROOKIE", reader.Item("EXP_YEARS"))
                Me.lblCollege.Text = reader.Item("COLLEGE")
                Me.lblDOB.Text = reader.Item("B_DATE")
                Me.lblHometown.Text = (reader.Item("B_CITY") & " " & reader.Item("B_STATE"))
                ' The reader is closed here after reading. The check below closes it on the other
                ' paths and skips it if it is already closed.
                If Not reader.IsClosed Then reader.Close()
            End If
        Else
            fraVitals.Visible = False
        End If

        If Not reader Is Nothing Then
            If Not reader.IsClosed Then reader.Close()
        End If
        reader = Nothing
        mcSQL = Nothing

    End Sub
    ''' <summary>
    ''' The query result must have at least three rows, because rows 0, 1 and 2 are read without
    ''' checking. When the query fails, seasons come from the current calendar year Y instead: Y,
    ''' Y-1 and Y-2 during the season, or Y-1, Y-2 and Y-3 outside it.
    ''' </summary>
    Private Sub XGetPastYears()
        'take the last 3 years
        Dim data As DataSet
        Dim mcSQL As New Globals.clsSQL
        If mcSQL.F_Last3Seasons(mcDB, data, bInSeason) Then
            sYear1 = CStr(data.Tables(0).Rows(0).Item("season"))
            sYear2 = CStr(data.Tables(0).Rows(1).Item("season"))
            sYear3 = CStr(data.Tables(0).Rows(2).Item("season"))
        Else
            If bInSeason = True Then
                'if in season, then get current year and previous two
                sYear1 = CStr(Now.Year)
                sYear2 = CStr(Now.AddYears(-1).Year)
                sYear3 = CStr(Now.AddYears(-2).Year)
            Else
                'if not in season, then get last year plus two previous
                sYear1 = CStr(Now.AddYears(-1).Year)
                sYear2 = CStr(Now.AddYears(-2).Year)
                sYear3 = CStr(Now.AddYears(-3).Year)
            End If
        End If
        'replace the tab captions with the values
        tsStats.SetTabPage(2, sYear1 & " WEEKLY", "")
        ' Tab pages 2 to 4 are the weekly tabs, so each caption names the season that its tab
        ' passes to PopulateWeeklyStats, for example "<sYear2> WEEKLY" on tab 3.
        tsStats.SetTabPage(3, sYear2 & " WEEKLY", "")
        tsStats.SetTabPage(4, sYear3 & " WEEKLY", "")
        mcSQL = Nothing

    End Sub
    ''' <summary>
    ''' Adds the weekly columns for a position without clearing any existing ones, so it expects an
    ''' empty column set, as on its single call from ShowStats. A position not listed here gets no
    ''' columns.
    ''' </summary>
    Private Sub SetupLV(ByVal sPosition As String)
        Select Case sPosition
            Case "QB"
                lvWeekly.Columns.Add("WEEK", 50, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("OPPT", 65, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("ATT", 74, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("COMP", 80, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("PASS YDS", 80, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("PASS TD", 80, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("INT", 55, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("FUMBLE", 70, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("RUSH ATT", 70, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("RUSH YDS", 80, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("RUSH TDS", 80, HorizontalAlignment.Center)

            Case "RB"
                lvWeekly.Columns.Add("WEEK", 50, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("OPPT", 65, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("RUSH ATT", 100, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("RUSH YDS", 100, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("RUSH TD", 90, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("FUMBLE", 78, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("RECEPTION", 100, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("REC YDS", 100, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("REC TD", 100, HorizontalAlignment.Center)

            Case "WR", "TE"
                lvWeekly.Columns.Add("WEEK", 50, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("OPPT", 65, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("RECEPTION", 100, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("REC YDS", 100, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("REC TD", 100, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("FUMBLE", 78, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("RUSH ATT", 100, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("RUSH YDS", 100, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("RUSH TD", 90, HorizontalAlignment.Center)

            Case "K"
                lvWeekly.Columns.Add("WEEK", 50, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("OPPT", 65, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("FG ATT", 130, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("FG MADE", 130, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("FG %", 130, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("PAT ATT", 139, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("PAT MADE", 139, HorizontalAlignment.Center)

            ' Team defense has sixteen narrower columns so that they fit the same list width.
            ' Their order matches the DEF branch of PopulateWeeklyLV.
            Case "DEF"
                lvWeekly.Columns.Add("WEEK", 50, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("OPPT", 45, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("PTS", 45, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("TOT YDS", 70, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("RUSH YDS", 70, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("PASS YDS", 70, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("TD", 30, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("TACK", 50, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("SACK", 45, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("SAFE", 50, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("INT", 30, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("FF", 30, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("FUM REC", 65, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("PUNT", 50, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("KO", 40, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("STTD", 43, HorizontalAlignment.Center)

            Case "CB", "DE", "LB", "S", "DT"
                lvWeekly.Columns.Add("WEEK", 50, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("OPPT", 65, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("TD", 50, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("TACKLES", 80, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("SACKS", 60, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("SAFETY", 70, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("INT", 50, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("FORCED FUM", 100, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("FUM REC", 70, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("PUNT YDS", 70, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("KO YDS", 60, HorizontalAlignment.Center)
                lvWeekly.Columns.Add("ST TD", 56, HorizontalAlignment.Center)
        End Select
    End Sub
    ''' <summary>
    ''' Shades the odd-index rows (1, 3, 5, ...) and leaves the even-index rows at their default
    ''' back color.
    ''' </summary>
    Private Sub AlternateListViewColor(ByRef lv As ListView)
        Dim i As Integer

        For i = 0 To lv.Items.Count - 1
            If (i Mod 2) <> 0 Then
                lv.Items(i).BackColor = System.Drawing.SystemColors.InactiveCaptionText
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the player's transactions to an HTML file under the startup path as a table of date,
    ''' team, type and description, and shows it in the wb browser. If the query fails, only a
    ''' message is shown.
    ''' </summary>
    Private Sub btnTransactions_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnTransactions.Click
        Dim mcHTML As Globals.clsHTMLReport
        Dim mcSQL As New Globals.clsSQL
        Dim reader As OleDb.OleDbDataReader

        mcHTML = New Globals.clsHTMLReport
        If Not mcSQL.R_Last100PlayerTransactions(mcDB, reader, CLng(mlID)) Then
            Call PPZMessageBox.Show("There was a problem reading the transaction data.")
        Else
            mcHTML.OpenFile(PPZApplication.StartupPath)
            mcHTML.HTMLHeader()
            mcHTML.WritePicture(PPZApplication.ReportHeaderImage)
            mcHTML.StartTable("5", "1")
            mcHTML.WriteNewColumn("DATE", "middle", "1", "3", True, True, True)
            mcHTML.WriteNewColumn("TEAM", "middle", "1", "3", True, True, True)
            mcHTML.WriteNewColumn("TRANSACTION TYPE", "middle", "1", "3", True, True, True)
            mcHTML.WriteNewColumn("DESCRIPTION", "middle", "1", "3", True, True, True)
            ' The Do...Loop While form writes the current row before it calls Read. This relies on
            ' R_Last100PlayerTransactions returning the reader already positioned on its first
            ' row.
            If reader.HasRows = True Then
                Do
                    mcHTML.WriteNewRow()
                    mcHTML.WriteDetailLine(CStr(reader.Item("trans_date")), "2")
                    mcHTML.WriteDetailLine(CStr(reader.Item("team_alias")), "2")
                    mcHTML.WriteDetailLine(CStr(reader.Item("trans_type")), "2")
                    mcHTML.WriteDetailLine(CStr(reader.Item("trans_desc")), "2")
                    mcHTML.WriteEndRow()
                Loop While reader.Read
            End If
            mcHTML.CloseTable()
            mcHTML.HTMLFooter()
            Call wb.Navigate2(mcHTML.FileName)
        End If
        ' Closes the reader on both paths, because it was declared outside the branch.
        If Not reader Is Nothing Then Call reader.Close()
        reader = Nothing

    End Sub
    ''' <summary>
    ''' Works like the transactions report, with six columns. The game date and game week can be
    ''' null and are written as empty cells.
    ''' </summary>
    Private Sub btnInjuries_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnInjuries.Click
        Dim mcHTML As Globals.clsHTMLReport
        Dim mcSQL As New Globals.clsSQL
        Dim reader As OleDb.OleDbDataReader

        mcHTML = New Globals.clsHTMLReport
        If Not mcSQL.R_Last100PlayerInjuries(mcDB, reader, CLng(mlID)) Then
            Call PPZMessageBox.Show("There was a problem reading the injury data.")
        Else
            mcHTML.OpenFile(PPZApplication.StartupPath)
            mcHTML.HTMLHeader()
            mcHTML.WritePicture(PPZApplication.ReportHeaderImage)
            mcHTML.StartTable("5", "1")
            mcHTML.WriteNewColumn("DATE", "middle", "1", "3", True, True, True)
            mcHTML.WriteNewColumn("TEAM", "middle", "1", "3", True, True, True)
            mcHTML.WriteNewColumn("INJURY INFO", "middle", "1", "3", True, True, True)
            mcHTML.WriteNewColumn("STATUS", "middle", "1", "3", True, True, True)
            mcHTML.WriteNewColumn("FOR GAME DATE", "middle", "1", "3", True, True, True)
            mcHTML.WriteNewColumn("FOR GAME WEEK", "middle", "1", "3", True, True, True)
            ' As in the transactions report, the current row is written before Read moves to the
            ' next one.
            If reader.HasRows = True Then
                Do
                    mcHTML.WriteNewRow()
                    mcHTML.WriteDetailLine(CStr(reader.Item("injury_date")), "2")
                    mcHTML.WriteDetailLine(CStr(reader.Item("team_alias")), "2")
                    mcHTML.WriteDetailLine(CStr(reader.Item("injury_info")), "2")
                    mcHTML.WriteDetailLine(CStr(reader.Item("injury_status")), "2")
                    ' CStr on a DBNull value would fail, so a null game date is written as an
                    ' empty string.
                    If IsDBNull(reader.Item("game_for_status_date")) Then
                        mcHTML.WriteDetailLine("", "2")
                    Else
                        mcHTML.WriteDetailLine(CStr(reader.Item("game_for_status_date")), "2")
                    End If
                    If IsDBNull(reader.Item("game_for_status_week")) Then
                        mcHTML.WriteDetailLine("", "2")
                    Else
                        mcHTML.WriteDetailLine(CStr(reader.Item("game_for_status_week")), "2")
                    End If
                    mcHTML.WriteEndRow()
                Loop While reader.Read
            End If
            mcHTML.CloseTable()
            mcHTML.HTMLFooter()
            Call wb.Navigate2(mcHTML.FileName)
        End If
        If Not reader Is Nothing Then Call reader.Close()
        reader = Nothing

    End Sub
    ''' <summary>
    ''' Works like the transactions report, with date, team, news and advice columns. ShowStats and
    ''' tab 6 also call it directly for positions other than DEF.
    ''' </summary>
    Private Sub btnNews_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnNews.Click
        Dim mcHTML As Globals.clsHTMLReport
        Dim mcSQL As New Globals.clsSQL
        Dim reader As OleDb.OleDbDataReader

        mcHTML = New Globals.clsHTMLReport
        If Not mcSQL.R_Last100PlayerNews(mcDB, reader, CLng(mlID)) Then
            Call PPZMessageBox.Show("There was a problem reading the news data.")
        Else
            mcHTML.OpenFile(PPZApplication.StartupPath)
            mcHTML.HTMLHeader()
            mcHTML.WritePicture(PPZApplication.ReportHeaderImage)
            mcHTML.StartTable("5", "1")
            mcHTML.WriteNewColumn("DATE", "middle", "1", "3", True, True, True)
            mcHTML.WriteNewColumn("TEAM", "middle", "1", "3", True, True, True)
            mcHTML.WriteNewColumn("NEWS", "middle", "1", "3", True, True, True)
            mcHTML.WriteNewColumn("ADVISE", "middle", "1", "3", True, True, True)
            ' As in the other reports, this relies on the reader already sitting on its first row
            ' when R_Last100PlayerNews returns.
            If reader.HasRows = True Then
                Do
                    mcHTML.WriteNewRow()
                    mcHTML.WriteDetailLine(CStr(reader.Item("news_date")), "2")
                    mcHTML.WriteDetailLine(CStr(reader.Item("team_alias")), "2")
                    mcHTML.WriteDetailLine(CStr(reader.Item("news")), "2")
                    mcHTML.WriteDetailLine(CStr(reader.Item("news_advise")), "2")
                    mcHTML.WriteEndRow()
                Loop While reader.Read
            End If
            mcHTML.CloseTable()
            mcHTML.HTMLFooter()
            Call wb.Navigate2(mcHTML.FileName)
        End If
        If Not reader Is Nothing Then Call reader.Close()
        reader = Nothing

    End Sub
End Class
