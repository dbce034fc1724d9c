' Lets the user assign keeper players (roster players when mbInSeason is set) to the teams of the
' current league, using three grids: dgTeam lists the league's teams, dgAvail lists the selected
' team's keepers with an editable round and UPDATE/DELETE buttons, and dgPlayer lists the player
' pool for the chosen position tab. Load reads the league's team-defense flag to pick which tab
' strip shows, then fills dgTeam, which in turn fills dgAvail for its current row. Ticking pool
' players and pressing ADD inserts them one round after the last listed keeper. Edits and deletes
' come from the row buttons, the context menu or the all-rows menu items. Each change re-queries
' dgAvail through PopulateAvailGrid, which also resets NumRows, and cells are read by their
' position in each grid's table style, so the Setup methods' column order must match the indexes
' used elsewhere.
Imports Globals
Friend Class frmKeeper
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Index of the last position tab whose players were loaded. Both tab strips share it. Load
    ''' sets it to -1 so that the first tab click always loads.
    ''' </summary>
    Private mlIndex As Integer
    ''' <summary>
    ''' Row count of dgAvail as of the last successful PopulateAvailGrid. It bounds every loop over
    ''' that grid and must be refreshed whenever the grid is rebound.
    ''' </summary>
    Private NumRows As Long
    ''' <summary>
    ''' Row count of dgPlayer as of the last PopulatePlayerGrid. It bounds the tick scan in
    ''' btnADD_Click.
    ''' </summary>
    Private NumPlayers As Long
    ''' <summary>
    ''' Set after Delete removes a row, and cleared only by a click in dgAvail's column 8 (DELETE).
    ''' While it is set, every Delete call, including the context-menu one, returns at once.
    ''' </summary>
    Private mbAlreadyDeleted As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    '===================================================
    'Name: btnADD_Click
    'Intent: Add players to drafted round
    '===================================================
    Private Sub btnADD_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnADD.Click
        Dim cSQL As clsSQL
        Dim rs As OleDb.OleDbDataReader
        Dim intRow As Integer
        Dim intCol As Integer
        Dim lRound As Long
        lRound = 0
        cSQL = New clsSQL

        ' Commits any pending edit in the current cell so that a checkbox just ticked is written
        ' to the bound row before the loop reads column 0.
        If dgPlayer.Visible And dgPlayer.VisibleColumnCount > 0 Then
            Dim col As DataGridColumnStyle = dgPlayer.TableStyles(0).GridColumnStyles(dgPlayer.CurrentCell.ColumnNumber)
            dgPlayer.EndEdit(col, dgPlayer.CurrentCell.RowNumber, False)
        End If

        ' Columns come from SetupPlayerGrid's order: 0 is the tick, 1 and 2 are the names, 4 is
        ' the position and 5 is the hidden player id.
        For intRow = 0 To NumPlayers - 1
            If CBool(dgPlayer.Item(intRow, 0)) Then 'checked boolean checkbox has been switched on
                ' Teams listed under the D/ST tab carry the position DEF, so they are looked up as
                ' type "T" and all others as "P". Only when this call succeeds is the reader
                ' checked.
                If cSQL.R_IsPlayerDrafted(cDatabase, rs, mlLeagueID, CType(dgPlayer.Item(intRow, 5), Long), CType(IIf(dgPlayer.Item(intRow, 4) = "DEF", "T", "P"), String)) Then
                    If rs.HasRows = False Then 'Player is not drafted
                        ' Leaves lRound holding the round of the last row in dgAvail. For example,
                        ' rows with rounds 1, 2 and 5 give 5, so the new player gets round 6. With
                        ' an empty grid the loop does not run and lRound keeps its earlier value:
                        ' 0 on the first player gives round 1, otherwise it is one more than the
                        ' previous pick.
                        For intCol = 0 To NumRows - 1
                            lRound = CType(dgAvail.Item(intCol, 3), Long)  'find drafted round of this player
                        Next
                        lRound = lRound + 1
                        ' Closes the reader before the insert, so that the same connection is not
                        ' used while a reader is still open on it.
                        rs.Close()
                        If Not cSQL.A_DraftedPlayer(cDatabase, mlLeagueID, CType(dgTeam.Item(dgTeam.CurrentRowIndex, 2), Long), CType(dgPlayer.Item(intRow, 5), Long), lRound, CType(dgPlayer.Item(intRow, 4), String), "N", "K") Then
                            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error adding player " & dgPlayer.Item(intRow, 1) & " " & dgPlayer.Item(intRow, 2))
                        End If
                        ' Rebinding here, inside the loop, updates NumRows and the last row's
                        ' round, so the next ticked player lands one round after the one just
                        ' added.
                        PopulateAvailGrid(CType(dgTeam.Item(dgTeam.CurrentRowIndex, 2), Long))
                        dgPlayer.Item(intRow, 0) = "False" ' Mono's DataGridBoolColumn takes its FalseValue, not a Boolean.
                    End If
                End If
            End If
        Next
        ' rs stays Nothing when no box was ticked, hence the check before closing.
        If rs IsNot Nothing Then
            If rs.IsClosed = False Then
                rs.Close()
            End If
        End If
        rs = Nothing
        cSQL = Nothing
    End Sub

    Private Sub btnClose_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        GetForm(CType(Me.ParentForm, frmParent), "frmHome")
        Me.Close()
    End Sub

    Private Sub mnuDelete_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        ' Goes through the same guard as the DELETE button, so it does nothing while
        ' mbAlreadyDeleted is set.
        Call Delete(dgAvail.CurrentRowIndex)
    End Sub

    '===================================================
    'Name: mnuUpdate_Click
    'Intent: Update the drafted round of the selected player
    '===================================================
    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        Call UpdateAvail(dgAvail.CurrentRowIndex)
    End Sub

    '===================================================
    'Name: mnuUpdateAll_Click
    'Intent: Update the drafted rounds of all listed players
    '===================================================
    Private Sub mnuUpdateAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdateAll.Click
        Dim cSQL As clsSQL
        Dim rs As OleDb.OleDbDataReader
        Dim l As Int32
        Try
            cSQL = New clsSQL


            ' Commits an edited ROUND cell to the bound row before the loop reads column 3.
            If dgAvail.Visible And dgAvail.VisibleColumnCount > 0 Then
                Dim col As DataGridColumnStyle = dgAvail.TableStyles(0).GridColumnStyles(dgAvail.CurrentCell.ColumnNumber)
                dgAvail.EndEdit(col, dgAvail.CurrentCell.RowNumber, False)
            End If

            ' dgAvail is rebound only after the loop, so the row indexes stay valid throughout.
            ' Columns: 3 is the round, 5 the type, 6 the player id, and dgTeam's column 2 the team
            ' id.
            For l = 0 To NumRows - 1
                If (cSQL.R_TeamHasDraftedRound(cDatabase, rs, mlLeagueID, CType(dgTeam.Item(dgTeam.CurrentRowIndex, 2), Long), CType(dgAvail.Item(l, 6), Long), CType(dgAvail.Item(l, 3), Long), CType(dgAvail.Item(l, 5), String))) Then
                    ' A row is written when the lookup returns no rows or its round is 0. A round
                    ' of 0 is therefore always written, while a non-zero round is written only if
                    ' the lookup finds nothing.
                    If rs.HasRows = False Or dgAvail.Item(l, 3) = 0 Then
                        If Not rs.IsClosed Then rs.Close()
                        If Not cSQL.U_KeeperPlayerRound(cDatabase, mlLeagueID, CType(dgAvail.Item(l, 6), Long), CType(dgTeam.Item(dgTeam.CurrentRowIndex, 2), Long), CType(dgAvail.Item(l, 5), String), "K", CType(dgAvail.Item(l, 3), Long)) Then
                            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error updating draft round for player " & dgAvail.Item(l, 0) & " " & dgAvail.Item(l, 1))
                        End If
                    End If
                End If
                ' Any exception, including one raised here, ends the loop, skips the refresh and
                ' is swallowed by the empty Catch.
                If Not rs.IsClosed Then rs.Close()
            Next
            PopulateAvailGrid(CType(dgTeam.Item(dgTeam.CurrentRowIndex, 2), Long))
        Catch ex As Exception
        End Try
        If rs IsNot Nothing Then
            If rs.IsClosed = False Then
                rs.Close()
            End If
        End If
        rs = Nothing
        cSQL = Nothing
    End Sub

    '===================================================
    'Name: mnuDeleteAll_Click
    'Intent: Delete all listed players
    '===================================================
    Private Sub mnuDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteAll.Click
        Dim cSQL As clsSQL
        Dim l As Int32
        Try
            cSQL = New clsSQL

            If dgAvail.Visible And dgAvail.VisibleColumnCount > 0 Then
                Dim col As DataGridColumnStyle = dgAvail.TableStyles(0).GridColumnStyles(dgAvail.CurrentCell.ColumnNumber)
                dgAvail.EndEdit(col, dgAvail.CurrentCell.RowNumber, False)
            End If
            ' Deletes every listed row as type "K". The grid is refreshed once, after all the
            ' deletes, so NumRows and the row indexes stay fixed during the loop.
            For l = 0 To NumRows - 1
                If Not (cSQL.D_KeeperPlayer(cDatabase, mlLeagueID, CType(dgAvail.Item(l, 6), Long), CType(dgTeam.Item(dgTeam.CurrentRowIndex, 2), Long), CType(dgAvail.Item(l, 5), String), "K")) Then
                    TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error deleting player " & dgAvail.Item(l, 0) & " " & dgAvail.Item(l, 1))
                End If
            Next
            PopulateAvailGrid(CType(dgTeam.Item(dgTeam.CurrentRowIndex, 2), Long))
        Catch ex As Exception
        End Try
        cSQL = Nothing
    End Sub

    '===================================================
    'Name: frmKeeper_Load
    'Intent: Perform initialization tasks
    '===================================================
    Private Sub frmKeeper_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim cSQL As clsSQL
        Dim rs As OleDb.OleDbDataReader

        cSQL = New clsSQL
        ' Of the columns read, only leaTeamDefFlag is used. It decides whether defense is picked
        ' by NFL team (tsTeam) or by individual defenders (tsIndividual). If no league row is
        ' found, neither strip's visibility is changed.
        If cSQL.R_League(cDatabase, rs, "leaRounds, leaOffTotal, leaDefTotal, leaTotalOffFlag, leaTotalDefFlag, " & _
                    "leaTeamDefFlag, leaTotalDL, leaTotalLB, leaTotalDB, leaTotalQB, leaTotalRB, leaTotalWR, " & _
                    "leaTotalTE, leaTotalPK, leaTotalDEF", mlLeagueID, "", "") Then
            If rs.HasRows Then
                If rs.Item("leaTeamDefFlag") = "Y" Then
                    tsTeam.Visible = True
                    tsIndividual.Visible = False
                Else
                    tsTeam.Visible = False
                    tsIndividual.Visible = True
                End If
            End If
            If rs.IsClosed = False Then
                rs.Close()
            End If
        End If

        ' Fills dgTeam, and through it dgAvail, before the labels are set.
        SetupTeams()
        If mbInSeason Then
            lblKeeper.Text = "ROSTER'S"
            btnADD.Caption = "ADD ROSTER PLAYERS"
        Else
            lblKeeper.Text = "TEAM KEEPER'S"
            btnADD.Caption = "ADD KEEPER PLAYERS"
        End If
        ' -1 matches no tab index, so the first tab click always loads players.
        mlIndex = -1
    End Sub
    '===================================================
    'Name: tsTeam_TabClick
    'Intent: Retrieve players based on the selected tab
    '===================================================
    Private Sub tsTeam_TabClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTeam.TabClick
        ' Clicking the tab that is already loaded does nothing, which avoids re-querying and
        ' clearing any ticks.
        If mlIndex = tsTeam.SelectedTabIndex Then
            Exit Sub
        End If
        mlIndex = tsTeam.SelectedTabIndex
        Call GetPlayers(tsTeam.SelectedTabIndex)
    End Sub
    '===================================================
    'Name: tsIndividual_TabClick
    'Intent: Retrieve players based on the selected tab
    '===================================================
    Private Sub tsIndividual_TabClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsIndividual.TabClick
        ' Same rule as tsTeam_TabClick, using the shared mlIndex.
        If mlIndex = tsIndividual.SelectedTabIndex Then
            Exit Sub
        End If
        mlIndex = tsIndividual.SelectedTabIndex
        Call GetPlayers(tsIndividual.SelectedTabIndex)
    End Sub
    '===================================================
    'Name: GetPlayers
    'Intent: Retrieve players based on the selected tab
    '===================================================
    Private Sub GetPlayers(ByVal Index As Integer)
        Dim sPosition As String
        ' Turns the tab index into a quoted list of position codes for the player query. Indexes
        ' outside 0 to 7 leave sPosition as Nothing.
        Select Case Index
            Case 0
                sPosition = "'QB'"
            Case 1
                sPosition = "'RB'"
            Case 2
                sPosition = "'WR'"
            Case 3
                sPosition = "'TE'"
            Case 4
                sPosition = "'K'"
            Case 5
                ' Unquoted "D/ST" is a marker that PopulatePlayerGrid checks to load NFL teams
                ' instead of players, and it is used only while the team-defense tab strip is
                ' shown.
                If tsTeam.Visible = True Then
                    sPosition = "D/ST"
                Else
                    sPosition = "'DE', 'DT'"
                End If
            Case 6
                sPosition = "'LB'"
            Case 7
                sPosition = "'S', 'CB'"
        End Select

        ' With no open database nothing is loaded and the grid keeps its previous rows.
        If cDatabase.IsDBOpen = True Then
            PopulatePlayerGrid(sPosition)
        End If
    End Sub
    '===================================================
    'Name: PopulatePlayerGrid
    'Intent:Populate grid with players that match sPosition
    '===================================================
    Private Sub PopulatePlayerGrid(ByVal sPosition As String)
        Dim cSQL As clsSQL
        Dim rs As DataSet
        cSQL = New clsSQL
        If sPosition = "D/ST" Then
            ' Teams are selected under the player column names, with the position set to 'DEF', so
            ' the same table style and btnADD's column indexes work for teams and players alike.
            Dim dftColumns As String = "team_ID as player_ID, city as first_name, 'DEF' as player_position, name as last_name, alias as alias, 'False' as chkState"
            ' On a failed query both branches return before the grid is touched, leaving the
            ' previous rows and NumPlayers in place.
            If Not cSQL.F_NFLTeams(cDatabase, rs, dftColumns, mlLeagueID, "city,name", False) Then Exit Sub
        Else
            If Not cSQL.F_NFLPlayers(cDatabase, rs, mlLeagueID, "'False' as chkState ", sPosition, False) Then Exit Sub
        End If

        ' Under Mono a grid bound again keeps no columns unless it is unbound first.
        If dgPlayer.CurrentRowIndex >= 0 Then For i As Integer = 0 To dgPlayer.BindingContext(dgPlayer.DataSource, dgPlayer.DataMember).Count - 1 : dgPlayer.UnSelect(i) : Next ' Mono keeps selected rows through the binding.
        dgPlayer.DataSource = Nothing
        ' DataMember is set before SetupPlayerGrid, which copies it into the table style's
        ' MappingName. A mismatch would leave the grid showing no styled columns.
        dgPlayer.DataMember = rs.Tables(0).TableName
        ' Counted before the chkState swap, which changes only the columns and not the rows.
        NumPlayers = rs.Tables(0).Rows.Count
        ' Mono's DataGridBoolColumn reads a ticked box back only from a Boolean column, so the
        ' query's text column is replaced by a Boolean one; the rows already read get False too.
        Dim cChkState As New DataColumn("chkState", GetType(Boolean))
        cChkState.DefaultValue = False
        ' Removing and re-adding moves chkState to the end of the DataTable, but the grid still
        ' shows it first because the table style sets the display order.
        rs.Tables(0).Columns.Remove("chkState")
        rs.Tables(0).Columns.Add(cChkState)
        dgPlayer.DataSource = rs.DefaultViewManager
        dgPlayer.ParentRowsVisible = False
        dgPlayer.ReadOnly = False
        dgPlayer.CaptionVisible = False
        dgPlayer.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None
        SetupPlayerGrid()
        ' Disables the grid's hosted text box so that the read-only name cells cannot be typed
        ' into.
        For Each c As Control In dgPlayer.Controls
            Dim dgtextbox As New DataGridTextBox
            Dim dgBoolColumn As New DataGridBoolColumn
            If c.GetType Is dgtextbox.GetType Then
                c.Enabled = False
            End If
            If c.GetType Is dgBoolColumn.GetType Then
                c.Enabled = True
            End If
        Next
        ' Highlights the current row only when there is one to highlight.
        If rs.Tables(0).Rows.Count > 0 Then
            dgPlayer.Select(dgPlayer.CurrentRowIndex)
        End If

        rs = Nothing
        cSQL = Nothing
    End Sub
    '===================================================
    'Name: SetupPlayerGrid
    'Intent: Set up the player grid columns
    '===================================================
    Private Sub SetupPlayerGrid()
        Dim ts As New DataGridTableStyle()
        Dim gcPlayer As DataGridTextBoxColumn
        Dim gcBoolean As DataGridBoolColumn

        ' Clears the old style first, since a grid holds one table style per mapping name.
        dgPlayer.TableStyles.Clear()
        ts.MappingName = dgPlayer.DataMember

        ' The tick column must stay first: btnADD reads and resets it as column 0. Its FalseValue
        ' "False" matches the string btnADD writes back.
        gcBoolean = New DataGridBoolColumn()
        gcBoolean.MappingName = "chkState"
        gcBoolean.Width = 24
        gcBoolean.FalseValue = "False"
        gcBoolean.ReadOnly = False
        gcBoolean.TrueValue = "True"
        gcBoolean.AllowNull = False
        gcBoolean.HeaderText = ""

        ts.GridColumnStyles.Add(gcBoolean)

        ts.MappingName = dgPlayer.DataMember
        gcPlayer = New DataGridTextBoxColumn
        gcPlayer.MappingName = "first_name"
        gcPlayer.Width = 95
        gcPlayer.ReadOnly = True
        gcPlayer.HeaderText = "FIRST NAME"
        ts.GridColumnStyles.Add(gcPlayer)

        gcPlayer = New DataGridTextBoxColumn
        gcPlayer.MappingName = "last_name"
        gcPlayer.Width = 115
        gcPlayer.ReadOnly = True
        gcPlayer.HeaderText = "LAST NAME"
        ts.GridColumnStyles.Add(gcPlayer)

        gcPlayer = New DataGridTextBoxColumn
        gcPlayer.MappingName = "alias"
        gcPlayer.Width = 45
        gcPlayer.ReadOnly = True
        gcPlayer.HeaderText = "TEAM"
        ts.GridColumnStyles.Add(gcPlayer)

        gcPlayer = New DataGridTextBoxColumn
        gcPlayer.MappingName = "player_position"
        gcPlayer.Width = 65
        gcPlayer.ReadOnly = True
        gcPlayer.HeaderText = "POSITION"
        ts.GridColumnStyles.Add(gcPlayer)

        ' Width 0 hides the id while keeping it at index 5, where btnADD reads it.
        gcPlayer = New DataGridTextBoxColumn
        gcPlayer.MappingName = "player_id"
        gcPlayer.Width = 0
        gcPlayer.ReadOnly = True
        gcPlayer.HeaderText = "ID"
        ts.GridColumnStyles.Add(gcPlayer)

        ts.AlternatingBackColor = SystemColors.InactiveCaptionText
        ts.SelectionBackColor = System.Drawing.ColorTranslator.FromOle(RGB(120, 255, 156))
        ts.SelectionForeColor = Color.Black
        dgPlayer.TableStyles.Add(ts)


    End Sub

    '===================================================
    'Name: PopulateAvailGrid
    'Intent: Create listing for available Players
    '===================================================
    Private Sub PopulateAvailGrid(ByVal lTeamID As Long)
        Dim cSQL As clsSQL
        Dim rs As DataSet

        cSQL = New clsSQL

        ' On failure the grid and NumRows keep their previous values.
        If Not cSQL.F_KeeperPlayers(cDatabase, rs, mlLeagueID, lTeamID) Then
            Exit Sub
        End If
        ' Under Mono a grid bound again keeps no columns unless it is unbound first.
        If dgAvail.CurrentRowIndex >= 0 Then For i As Integer = 0 To dgAvail.BindingContext(dgAvail.DataSource, dgAvail.DataMember).Count - 1 : dgAvail.UnSelect(i) : Next ' Mono keeps selected rows through the binding.
        dgAvail.DataSource = Nothing
        dgAvail.DataMember = rs.Tables(0).TableName
        ' NumRows is refreshed here on every rebind, so later loops over dgAvail match the rows
        ' now shown.
        NumRows = rs.Tables(0).Rows.Count
        dgAvail.DataSource = rs.DefaultViewManager
        dgAvail.ParentRowsVisible = False
        dgAvail.CaptionVisible = False
        dgAvail.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None
        Call SetupAvailGrid()
        If rs.Tables(0).Rows.Count > 0 Then
            dgAvail.Select(dgAvail.CurrentRowIndex)
        End If
        cSQL = Nothing
    End Sub
    '===================================================
    'Name: SetupAvailGrid
    'Intent: Create and populate grid representing
    '       available Players
    '===================================================
    Private Sub SetupAvailGrid()
        Dim ts As New DataGridTableStyle()
        Dim gcPlayer As DataGridTextBoxColumn
        Dim gcButton As DataGridButton.DataGridButtonColumn

        ' The old button columns' mouse handlers are removed with their columns, so that a click
        ' runs only the new columns' buttons.
        For Each oldTs As DataGridTableStyle In dgAvail.TableStyles
            For Each oldCol As DataGridColumnStyle In oldTs.GridColumnStyles
                If TypeOf oldCol Is DataGridButton.DataGridButtonColumn Then
                    RemoveHandler dgAvail.MouseDown, AddressOf CType(oldCol, DataGridButton.DataGridButtonColumn).HandleMouseDown
                    RemoveHandler dgAvail.MouseUp, AddressOf CType(oldCol, DataGridButton.DataGridButtonColumn).HandleMouseUp
                End If
            Next
        Next
        dgAvail.TableStyles.Clear()
        ts.MappingName = dgAvail.DataMember

        ' The order of the columns below fixes the indexes used elsewhere: 0 first name, 1 last
        ' name, 3 round, 5 type, 6 player id, 7 UPDATE, 8 DELETE.
        gcPlayer = New DataGridTextBoxColumn
        gcPlayer.MappingName = "first_name"
        gcPlayer.Width = 95
        gcPlayer.NullText = ""
        gcPlayer.HeaderText = "FIRST NAME"
        gcPlayer.ReadOnly = True
        ts.GridColumnStyles.Add(gcPlayer)

        gcPlayer = New DataGridTextBoxColumn
        gcPlayer.MappingName = "last_name"
        gcPlayer.Width = 115
        gcPlayer.NullText = ""
        gcPlayer.HeaderText = "LAST NAME"
        gcPlayer.ReadOnly = True
        ts.GridColumnStyles.Add(gcPlayer)

        gcPlayer = New DataGridTextBoxColumn
        gcPlayer.MappingName = "player_position"
        gcPlayer.Width = 38
        gcPlayer.NullText = ""
        gcPlayer.HeaderText = "POS"
        gcPlayer.ReadOnly = True
        ts.GridColumnStyles.Add(gcPlayer)

        ' The only editable column. The round typed here is what UpdateAvail and mnuUpdateAll
        ' write back, and a null round is shown as 0.
        gcPlayer = New DataGridTextBoxColumn
        gcPlayer.MappingName = "dftRound"
        gcPlayer.Width = 50
        gcPlayer.NullText = 0
        gcPlayer.HeaderText = "ROUND"
        gcPlayer.ReadOnly = False
        ts.GridColumnStyles.Add(gcPlayer)

        gcPlayer = New DataGridTextBoxColumn
        gcPlayer.MappingName = "teaID"
        gcPlayer.Width = 0
        gcPlayer.HeaderText = "ID"
        gcPlayer.ReadOnly = True
        ts.GridColumnStyles.Add(gcPlayer)

        gcPlayer = New DataGridTextBoxColumn
        gcPlayer.MappingName = "dftType"
        gcPlayer.Width = 0
        gcPlayer.ReadOnly = True
        gcPlayer.HeaderText = "TYPE"
        ts.GridColumnStyles.Add(gcPlayer)


        gcPlayer = New DataGridTextBoxColumn
        gcPlayer.MappingName = "player_id"
        gcPlayer.Width = 0
        gcPlayer.ReadOnly = True
        gcPlayer.HeaderText = "PID"
        ts.GridColumnStyles.Add(gcPlayer)

        ' The button columns render in the grid, get its mouse events through the handlers added
        ' below, and raise CellButtonClicked, which carries the row index to UpdateButtonClick.
        gcButton = New DataGridButton.DataGridButtonColumn(7)
        gcButton.HeaderText = "UPDATE"
        gcButton.MappingName = "btnUpdate"
        gcButton.NullText = "UPDATE"
        AddHandler gcButton.CellButtonClicked, AddressOf UpdateButtonClick
        AddHandler dgAvail.MouseDown, AddressOf gcButton.HandleMouseDown
        AddHandler dgAvail.MouseUp, AddressOf gcButton.HandleMouseUp

        ts.GridColumnStyles.Add(gcButton)
        ' This DELETE column sits at grid position 8, which is the column number dgAvail_Click
        ' checks before clearing mbAlreadyDeleted.
        gcButton = New DataGridButton.DataGridButtonColumn(8)
        gcButton.HeaderText = "DELETE"
        gcButton.MappingName = "btnDelete"
        gcButton.NullText = "DELETE"
        AddHandler gcButton.CellButtonClicked, AddressOf DeleteButtonClick
        AddHandler dgAvail.MouseDown, AddressOf gcButton.HandleMouseDown
        AddHandler dgAvail.MouseUp, AddressOf gcButton.HandleMouseUp
        ts.GridColumnStyles.Add(gcButton)

        ts.AlternatingBackColor = SystemColors.InactiveCaptionText
        ts.SelectionBackColor = System.Drawing.ColorTranslator.FromOle(RGB(120, 255, 156))
        ts.SelectionForeColor = Color.Black
        dgAvail.TableStyles.Add(ts)

    End Sub

    '===================================================
    'Name: SetupTeamGrid
    'Intent: Create and populate team grid
    '===================================================
    Private Sub SetupTeamGrid()
        Dim ts As New DataGridTableStyle()
        Dim gc As DataGridTextBoxColumn

        dgTeam.TableStyles.Clear()
        ts.MappingName = dgTeam.DataMember

        gc = New DataGridTextBoxColumn
        gc.MappingName = "teaName"
        gc.Width = 176
        gc.HeaderText = "NAME"
        ts.GridColumnStyles.Add(gc)

        gc = New DataGridTextBoxColumn
        gc.MappingName = "teaOwner"
        gc.Width = 161
        gc.HeaderText = "OWNER"
        ts.GridColumnStyles.Add(gc)

        ' teaID sits at index 2, hidden by width 0. Every dgTeam.Item(row, 2) call in this form
        ' reads the team id from here.
        gc = New DataGridTextBoxColumn
        gc.MappingName = "teaID"
        gc.Width = 0
        gc.HeaderText = "ID"
        ts.GridColumnStyles.Add(gc)

        ts.AlternatingBackColor = SystemColors.InactiveCaptionText
        ts.SelectionBackColor = System.Drawing.ColorTranslator.FromOle(RGB(120, 255, 156))
        ts.SelectionForeColor = Color.Black
        dgTeam.TableStyles.Add(ts)

    End Sub

    Private Sub SetupTeams()
        Dim cSQL As clsSQL
        Dim rs As DataSet
        cSQL = New clsSQL
        ' Fills dgTeam with the league's teams, then loads the keepers of its current row. If the
        ' query fails, the ADD button is disabled.
        If cSQL.F_TeamANDLeague(cDatabase, rs, "teaID, teaName, teaOwner", mlLeagueID) Then
            dgTeam.DataMember = rs.Tables(0).TableName
            dgTeam.DataSource = rs.DefaultViewManager
            dgTeam.ParentRowsVisible = False
            dgTeam.CaptionVisible = False
            dgTeam.ReadOnly = True
            dgTeam.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None
            SetupTeamGrid()
            For Each c As Control In dgPlayer.Controls
                Dim dgtextbox As New DataGridTextBox
                If c.GetType Is dgtextbox.GetType Then
                    c.Enabled = False
                End If
            Next
            PopulateAvailGrid(CType(dgTeam.Item(dgTeam.CurrentRowIndex, 2), Long))
        Else
            btnADD.Enabled = False
        End If
        ' Highlights the current team only when the grid has at least one row.
        If rs.Tables(0).Rows.Count > 0 Then
            dgTeam.Select(dgTeam.CurrentRowIndex)
        End If
        rs = Nothing
        cSQL = Nothing
    End Sub

    Private Sub dgTeam_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgTeam.CurrentCellChanged
        ' Runs whenever the selected team changes. It reloads that team's keepers and keeps the
        ' whole row highlighted.
        If dgTeam.CurrentRowIndex < 0 Then Exit Sub    ' if no rows in grid then exit
        Call PopulateAvailGrid(CType(dgTeam.Item(dgTeam.CurrentRowIndex, 2), Long))
        dgTeam.Select(dgTeam.CurrentRowIndex)
    End Sub

    Private Sub dgAvail_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgAvail.MouseDown

        ' A right-click on a data row selects it and opens the current column's editor on that
        ' row, which prepares the row for the context menu's Update and Delete.
        If e.Button = System.Windows.Forms.MouseButtons.Right And dgAvail.HitTest(e.X, e.Y).Row >= 0 Then
            ' if a row is clicked, then select the row
            dgAvail.Select(dgAvail.HitTest(e.X, e.Y).Row)
            Dim col As DataGridColumnStyle = dgAvail.TableStyles(0).GridColumnStyles(dgAvail.CurrentCell.ColumnNumber)
            dgAvail.BeginEdit(col, dgAvail.HitTest(e.X, e.Y).Row)

        End If
    End Sub

    Private Sub UpdateButtonClick(ByVal sender As Object, ByVal e As DataGridButton.DataGridCellButtonClickEventArgs)
        ' Row index comes from the button column's event, not from the current cell.
        UpdateAvail(e.RowIndex)

    End Sub


    Private Sub DeleteButtonClick(ByVal sender As Object, ByVal e As DataGridButton.DataGridCellButtonClickEventArgs)
        Call Delete(e.RowIndex)
    End Sub

    '===================================================
    'Name: Delete
    'Intent: Delete the player in the given row
    '===================================================
    Private Sub Delete(ByVal lRow As Long)
        Dim cSQL As clsSQL
        ' After one delete this returns at once, until a click in column 8 clears the flag in
        ' dgAvail_Click.
        If mbAlreadyDeleted Then
            Exit Sub
        End If
        Try
            ' Column 5 is the hidden type. A row where it is DBNull is not deleted.
            If IsDBNull(dgAvail.Item(lRow, 5)) Then
                Exit Sub
            End If
            cSQL = New clsSQL

            If dgAvail.Visible And dgAvail.VisibleColumnCount > 0 Then
                Dim col As DataGridColumnStyle = dgAvail.TableStyles(0).GridColumnStyles(dgAvail.CurrentCell.ColumnNumber)
                dgAvail.EndEdit(col, dgAvail.CurrentCell.RowNumber, False)
            End If
            ' Deletes by league, player id (column 6), team id and the row's type, passing "K" as
            ' the last argument as in the other keeper calls.
            If Not (cSQL.D_KeeperPlayer(cDatabase, mlLeagueID, CType(dgAvail.Item(lRow, 6), Long), CType(dgTeam.Item(dgTeam.CurrentRowIndex, 2), Long), CType(dgAvail.Item(lRow, 5), String), "K")) Then
                TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error deleting player " & dgAvail.Item(lRow, 0) & " " & dgAvail.Item(lRow, 1))
            End If
            ' The grid is rebound, so lRow no longer refers to the same player after this line.
            PopulateAvailGrid(CType(dgTeam.Item(dgTeam.CurrentRowIndex, 2), Long))
            ' Set only after a delete that raised no exception. If an exception occurs, the empty
            ' Catch leaves the flag as it was.
            mbAlreadyDeleted = True
        Catch ex As Exception
        End Try
        cSQL = Nothing
    End Sub

    '===================================================
    'Name: UpdateAvail
    'Intent: Update the available grid
    '===================================================
    Private Sub UpdateAvail(ByVal lRow As Long)
        Dim cSQL As clsSQL
        Dim rs As OleDb.OleDbDataReader
        Try
            cSQL = New clsSQL

            If dgAvail.Visible And dgAvail.VisibleColumnCount > 0 Then
                Dim col As DataGridColumnStyle = dgAvail.TableStyles(0).GridColumnStyles(dgAvail.CurrentCell.ColumnNumber)
                dgAvail.EndEdit(col, dgAvail.CurrentCell.RowNumber, False)
            End If

            ' Same rule as mnuUpdateAll for one row: the typed round is written when the lookup
            ' returns no rows or the round is 0. For example, round 0 is always written, while
            ' round 4 is written only if the lookup finds nothing.
            If (cSQL.R_TeamHasDraftedRound(cDatabase, rs, mlLeagueID, CType(dgTeam.Item(dgTeam.CurrentRowIndex, 2), Long), CType(dgAvail.Item(lRow, 6), Long), CType(dgAvail.Item(lRow, 3), Long), CType(dgAvail.Item(lRow, 5), String))) Then
                If rs.HasRows = False Or dgAvail.Item(lRow, 3) = 0 Then
                    If Not rs.IsClosed Then rs.Close()
                    If Not cSQL.U_KeeperPlayerRound(cDatabase, mlLeagueID, CType(dgAvail.Item(lRow, 6), Long), CType(dgTeam.Item(dgTeam.CurrentRowIndex, 2), Long), CType(dgAvail.Item(lRow, 5), String), "K", CType(dgAvail.Item(lRow, 3), Long)) Then
                        TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error updating draft round for player " & dgAvail.Item(lRow, 0) & " " & dgAvail.Item(lRow, 1))
                    End If
                End If

            End If
            If Not rs.IsClosed Then rs.Close()
            ' Rebinding after the write shows the stored round in place of the edited cell's
            ' value.
            PopulateAvailGrid(CType(dgTeam.Item(dgTeam.CurrentRowIndex, 2), Long))
        Catch ex As Exception
        End Try
        If rs IsNot Nothing Then
            If rs.IsClosed = False Then
                rs.Close()
            End If
        End If
        rs = Nothing
        cSQL = Nothing
    End Sub

    '===================================================
    'Name: dgAvail_currentcellchanged
    'Intent: New cell is selected then set its selected
    '       row property to true
    '===================================================
    Private Sub dgAvail_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgAvail.CurrentCellChanged
        If dgAvail.CurrentRowIndex < 0 Then Exit Sub    ' if no rows in grid then exit
        ' Keeps the whole current row highlighted after each cell move.
        dgAvail.Select(dgAvail.CurrentRowIndex)
    End Sub

    Private Sub dgPlayer_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgPlayer.CurrentCellChanged
        If dgPlayer.CurrentRowIndex < 0 Then Exit Sub    ' if no rows in grid then exit
        dgPlayer.Select(dgPlayer.CurrentRowIndex)
    End Sub

    Private Sub dgAvail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgAvail.Click
        ' Column 8 is the DELETE button column. Clicking it re-arms Delete for the next DELETE
        ' press.
        If dgAvail.CurrentCell.ColumnNumber = 8 Then
            mbAlreadyDeleted = False
        End If
    End Sub

End Class
