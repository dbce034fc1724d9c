' Compares players from league rosters in two modes, picked by the Tag of the selected tab page:
' start/bench weighs one dgTeam player against one dgCompare player, and trade analysis weighs the
' ticked players of two teams as a trade. Choosing a team loads its drafted players into dgTeam
' through PopulatePlayerGrid. In start/bench mode, dgCompare is then refilled by
' PopulateCompareGrid; in trade mode, cmbCompare lists the other teams and picking one loads
' dgCompare. btnAnalysis hands the selected rows to clsAnalyzeStarters or clsAnalyzeTrades and
' shows the outcome in lblRecStarter, plus either the dgResults icon table or the txtTrade text.
' The row counts, mlRow and cDraft are shared by these handlers, and every tab switch runs a full
' reset first.
Option Strict Off
Option Explicit On

Imports Globals

Friend Class frmCompare
    Inherits System.Windows.Forms.Form

    'Constants
    Private Const TS_KEY_STARTBENCH As String = "STARTBENCH"
    Private Const TS_KEY_TRADEANALYSIS As String = "TRADEANALYSIS"

    ''' <summary>
    ''' Integers written to the Images column of the start/bench result table, which
    ''' DataGridImageCell draws with imlIcons. In the factor rows of a non-bye result, LEFT marks a
    ''' factor won by the dgTeam player and RIGHT one won by the dgCompare player.
    ''' </summary>
    Const LV_ARROW_LEFT As Integer = 0
    Const LV_ARROW_RIGHT As Integer = 1
    Const LV_DASH As Integer = 2

    ''' <summary>
    ''' Row index last handled by dgTeam_CurrentCellChanged. XResetTeam sets it to -1, so the next
    ''' row change is always processed instead of being skipped as a repeat.
    ''' </summary>
    Private mlRow As Long

    'Trade analysis
    Private cDraft As clsDraft
    Private cSQL As clsSQL
    ''' <summary>
    ''' Row counts from the latest loads of dgTeam and dgCompare. The click handlers ignore row
    ''' indexes at or past these counts, and clsAnalyzeTrades receives them; for example, with 15
    ''' players loaded, index 15 is ignored.
    ''' </summary>
    Private NumTeamRows As Long
    Private NumCompareRows As Long

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The result panel is hidden first so it reappears only when an analysis finishes. If either
    ''' grid has no current row (index -1), nothing runs.
    ''' </summary>
    Private Sub btnAnalysis_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnAnalysis.Click

        pbAnalysis.Visible = False

        'Make sure both grids have a selected player
        If dgTeam.CurrentRowIndex < 0 Or dgCompare.CurrentRowIndex < 0 Then Exit Sub

        ' Any Tag other than STARTBENCH runs the trade analysis.
        If tcCompare.SelectedTab.Tag = TS_KEY_STARTBENCH Then
            XRunStartBenchAnalysis()
        Else
            XRunTradeAnalysis()
        End If

    End Sub

	''' <summary>
	''' Runs four checks in order, each of which can set lblRecStarter and add to txtTrade.
	''' DoCheckSelection must pass or the method ends with a message; then come the per-position
	''' roster limits, the point balance from DoTotalPointsPercentCheck, and finally
	''' DoTotalPointsForNewTeam, which decides PASSED or FAILED. A failure that stops the analysis
	''' jumps to ShowResults, so later checks are skipped and the text and label shown are those of
	''' the failing step.
	''' </summary>
	Private Sub XRunTradeAnalysis()
		
		Dim clsATrade As clsAnalyzeTrades
		Dim sPos As String
		Dim lReturn As Integer
		Dim cColumn As System.Windows.Forms.DataGridColumnStyle
		
		' Built from the row counts of the latest grid loads, so both grids must have been
		' populated for the counts to match what is shown.
		clsATrade = New clsAnalyzeTrades(cDatabase, mlLeagueID, NumTeamRows, NumCompareRows)

		'verify that the teams do not exceed # of players
		txtTrade.Text = ""
		
		'See if we have a cell being edited before we check the # of players.
		If dgTeam.Visible = True And dgTeam.VisibleColumnCount > 0 Then
			cColumn = dgTeam.TableStyles.Item(0).GridColumnStyles(dgTeam.CurrentCell.ColumnNumber)
			dgTeam.EndEdit(cColumn, dgTeam.CurrentCell.RowNumber, False)
		End If
		If dgCompare.Visible = True And dgCompare.VisibleColumnCount > 0 Then
			cColumn = dgCompare.TableStyles.Item(0).GridColumnStyles(dgCompare.CurrentCell.ColumnNumber)
			dgCompare.EndEdit(cColumn, dgCompare.CurrentCell.RowNumber, False)
		End If
		
		'Verify that the player(s) selected from our team meets the totals for all positions.  If not, verify that the user understands that the trade will put their
		'team over/under those positions.
		If Not (clsATrade.DoCheckSelection(dgTeam, dgCompare)) Then
			' When the selection check fails, the method exits before ShowResults, so pbAnalysis
			' stays hidden and lblRecStarter keeps its previous text.
			TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("A trade must have player(s) from both teams.")
			Exit Sub
		Else
			sPos = clsATrade.DoTotalPlayerCheck(dgTeam, dgCompare)
			
			' DoTotalPlayerCheck returns the position code whose limit the trade breaks, or TOTAL
			' for roster size; any other value passes silently. Each known code sets its message
			' and FAILED, then asks the user: No jumps to ShowResults with only that message,
			' while Yes keeps going and later checks append text and may change the label. For
			' example, an RB result answered Yes that passes every later check ends PASSED, with
			' the limit warning above the recommendation.
			Select Case sPos
				Case "QB" : txtTrade.Text = "This trade will exceed the number of quarterbacks your team can have." & vbNewLine & vbNewLine
					lblRecStarter.ForeColor = System.Drawing.Color.Red
					lblRecStarter.Text = "FAILED"
					If Not (XAskTotalQuestion()) Then
						GoTo ShowResults
					End If
				Case "RB" : txtTrade.Text = "This trade will exceed the number of runningbacks your team can have." & vbNewLine & vbNewLine
					lblRecStarter.ForeColor = System.Drawing.Color.Red
					lblRecStarter.Text = "FAILED"
					If Not (XAskTotalQuestion()) Then
						GoTo ShowResults
					End If
				Case "WR" : txtTrade.Text = "This trade will exceed the number of wide receivers your team can have." & vbNewLine & vbNewLine
					lblRecStarter.ForeColor = System.Drawing.Color.Red
					lblRecStarter.Text = "FAILED"
					If Not (XAskTotalQuestion()) Then
						GoTo ShowResults
					End If
				Case "TE" : txtTrade.Text = "This trade will exceed the number of tight ends your team can have." & vbNewLine & vbNewLine
					lblRecStarter.ForeColor = System.Drawing.Color.Red
					lblRecStarter.Text = "FAILED"
					If Not (XAskTotalQuestion()) Then
						GoTo ShowResults
					End If
				Case "PK" : txtTrade.Text = "This trade will exceed the number of place kickers your team can have." & vbNewLine & vbNewLine
					lblRecStarter.ForeColor = System.Drawing.Color.Red
					lblRecStarter.Text = "FAILED"
					If Not (XAskTotalQuestion()) Then
						GoTo ShowResults
					End If
				Case "DEF" : txtTrade.Text = "This trade will exceed the number of defensive teams your team can have." & vbNewLine & vbNewLine
					lblRecStarter.ForeColor = System.Drawing.Color.Red
					lblRecStarter.Text = "FAILED"
					If Not (XAskTotalQuestion()) Then
						GoTo ShowResults
					End If
				Case "DL" : txtTrade.Text = "This trade will exceed the number of defensive lineman your team can have." & vbNewLine & vbNewLine
					lblRecStarter.ForeColor = System.Drawing.Color.Red
					lblRecStarter.Text = "FAILED"
					If Not (XAskTotalQuestion()) Then
						GoTo ShowResults
					End If
				Case "LB" : txtTrade.Text = "This trade will exceed the number of linebackers your team can have." & vbNewLine & vbNewLine
					lblRecStarter.ForeColor = System.Drawing.Color.Red
					lblRecStarter.Text = "FAILED"
					If Not (XAskTotalQuestion()) Then
						GoTo ShowResults
					End If
				Case "DB" : txtTrade.Text = "This trade will exceed the number of defensive backs your team can have." & vbNewLine & vbNewLine
					lblRecStarter.ForeColor = System.Drawing.Color.Red
					lblRecStarter.Text = "FAILED"
					If Not (XAskTotalQuestion()) Then
						GoTo ShowResults
					End If
				Case "TOTAL" : txtTrade.Text = "This trade will exceed the number of players your team can have." & vbNewLine & vbNewLine
					lblRecStarter.ForeColor = System.Drawing.Color.Red
					lblRecStarter.Text = "FAILED"
					If Not (XAskTotalQuestion()) Then
						GoTo ShowResults
					End If
				Case Else
			End Select
		End If
		
		'check that the trade has a players arranged from the same projected 'similar' points
		lReturn = clsATrade.DoTotalPointsPercentCheck(dgTeam, dgCompare)
		'0=GOOD, 1=BAD, <0 GOOD BUT INFORM USER
		Select Case lReturn
			' Return codes: 0 adds nothing. -1 and -3 append a reason, set FAILED and stop. -2 and
			' -4 append a note and set PASSED but still continue to the final check, which can
			' turn the label to FAILED. Any other value falls through unchanged.
			Case 0 : 'NO PROBLEM
			Case -1 : txtTrade.Text = txtTrade.Text & "This trade does not have similar total point values. "
				lblRecStarter.ForeColor = System.Drawing.Color.Red
				lblRecStarter.Text = "FAILED"
				GoTo ShowResults
			Case -2 : txtTrade.Text = txtTrade.Text & "This trade will benefit you, however, the point total is drastically in your favor."
				lblRecStarter.ForeColor = System.Drawing.Color.Lime
				lblRecStarter.Text = "PASSED"
			Case -3 : txtTrade.Text = txtTrade.Text & "There is no player that is equivalent to the top player in this trade."
				lblRecStarter.ForeColor = System.Drawing.Color.Red
				lblRecStarter.Text = "FAILED"
				GoTo ShowResults
			Case -4 : txtTrade.Text = txtTrade.Text & "This trade will benefit you, however, your top player is not equivalent to their top player."
				lblRecStarter.ForeColor = System.Drawing.Color.Lime
				lblRecStarter.Text = "PASSED"
		End Select
		
		'now verify that the top player points of the new team will benefit the starters points
		If clsATrade.DoTotalPointsForNewTeam(dgTeam, dgCompare, CInt(cmbTeam.DBTextSelected)) Then
			'every thing seems fine, so recommend it.
			If txtTrade.Text <> "" Then
				' DoTotalPointsForNewTeam is given the team ID chosen in cmbTeam. Earlier warnings
				' are kept, and a blank line separates them from the recommendation.
				txtTrade.Text = txtTrade.Text & vbNewLine & vbNewLine
				txtTrade.Text = txtTrade.Text & "This trade is recommended by TelriLio."
			Else
				txtTrade.Text = txtTrade.Text & "This trade is recommended by TelriLio."
			End If
			
			lblRecStarter.Text = "PASSED"
			lblRecStarter.ForeColor = System.Drawing.Color.Lime
		Else
			' This branch overrides a PASSED set by code -2 or -4 above.
			txtTrade.Text = txtTrade.Text & "After accepting this trade, the starter point total will decrease."
			lblRecStarter.ForeColor = System.Drawing.Color.Red
			lblRecStarter.Text = "FAILED"
		End If
		
' Every path that reaches here, normally or by GoTo, shows the text box instead of the result
' grid.
ShowResults:
		'set results
		txtTrade.Visible = True
		dgResults.Visible = False
		
		lblTitle.Text = "Trade Analysis"
		
		pbAnalysis.Visible = True
		
	End Sub
	
	''' <summary>
	''' Returns True only when the user answers Yes. On any other answer it keeps its default of
	''' False, which makes the caller jump to ShowResults.
	''' </summary>
	Private Function XAskTotalQuestion() As Boolean
		
		'we are returning true.  that means the user may not want to run the analysis
		'if the user answers no.
		If TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Even though your team will exceed the total limits, do you still wish to continue the trade analysis?", TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle.YesNo) = TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult.Yes Then XAskTotalQuestion = True
		
	End Function
	
	''' <summary>
	''' Compares the current dgTeam row with the current dgCompare row by passing each row's
	''' team_ID, ID and position to clsAnalyzeStarters. It then builds a two-column table of icon
	''' values and captions for dgResults. A bye week yields one row; otherwise there are four
	''' factor rows, a blank spacer row and two score rows, seven in all.
	''' </summary>
	Private Sub XRunStartBenchAnalysis()
		
		Dim clsA As clsAnalyzeStarters
		Dim cdt As DataTable
		Dim cdr As DataRow
		
		' The table name must match the MappingName set in SetupResultGrid, or the grid's column
		' styles are not applied.
		cdt = New DataTable("AnalyzeStarters")
		cdt.Columns.Add(New DataColumn("Images", GetType(Integer)))
		cdt.Columns.Add(New DataColumn("Type"))
		
		'can't change team
		cmbTeam.Enabled = False
		cmbCompare.Enabled = False
		
		'analyze
		clsA = New clsAnalyzeStarters
		' Column indexes follow the styles added by SetupPlayerGrid: 1 first name, 2 last name, 3
		' position, 4 team_ID, 5 ID. On failure the method exits with both lists already disabled
		' and no result shown.
		If Not clsA.AnalyzeStarters(cDatabase, mlLeagueID, CType(dgTeam.Item(dgTeam.CurrentRowIndex, 4), Integer), CType(dgTeam.Item(dgTeam.CurrentRowIndex, 5), Integer), CType(dgTeam.Item(dgTeam.CurrentRowIndex, 3), String), CType(dgCompare.Item(dgCompare.CurrentRowIndex, 4), Integer), CType(dgCompare.Item(dgCompare.CurrentRowIndex, 5), Integer), CType(dgCompare.Item(dgCompare.CurrentRowIndex, 3), String)) Then
			TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("There was a problem running the analysis.", TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle.OKOnly)
			Exit Sub
		End If
		
		If clsA.Starter = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1 Then
			lblRecStarter.Text = lblTeam.Text
		ElseIf clsA.Starter = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2 Then 
			lblRecStarter.Text = lblCompare.Text
		Else
			lblRecStarter.Text = "DRAW"
		End If
		
		' With a bye week, only the opposing-team-rank result is shown, in a single Bye Week row.
		If clsA.GotByeWeek = True Then
			cdr = cdt.NewRow
			If clsA.OpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1 Then
				cdr.Item(0) = LV_ARROW_RIGHT
			ElseIf clsA.OpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2 Then 
				cdr.Item(0) = LV_ARROW_LEFT
			Else
				cdr.Item(0) = LV_DASH
			End If
			cdr.Item(1) = "Bye Week"
			cdt.Rows.Add(cdr)
			
		Else
			cdr = cdt.NewRow
			' Each factor maps sarPlayer1 to the left arrow, sarPlayer2 to the right arrow, and
			' any other result to a dash.
			If clsA.Last3Weeks = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1 Then
				cdr.Item(0) = LV_ARROW_LEFT
			ElseIf clsA.Last3Weeks = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2 Then 
				cdr.Item(0) = LV_ARROW_RIGHT
			Else
				cdr.Item(0) = LV_DASH
			End If
			cdr.Item(1) = "Last 3 Weeks"
			cdt.Rows.Add(cdr)
			
			cdr = cdt.NewRow
			If clsA.AgainstOpponent = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1 Then
				cdr.Item(0) = LV_ARROW_LEFT
			ElseIf clsA.AgainstOpponent = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2 Then 
				cdr.Item(0) = LV_ARROW_RIGHT
			Else
				cdr.Item(0) = LV_DASH
			End If
			cdr.Item(1) = "Against Opponent"
			cdt.Rows.Add(cdr)
			
			cdr = cdt.NewRow
			If clsA.OpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1 Then
				cdr.Item(0) = LV_ARROW_LEFT
			ElseIf clsA.OpposingTeamRank = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2 Then 
				cdr.Item(0) = LV_ARROW_RIGHT
			Else
				cdr.Item(0) = LV_DASH
			End If
			cdr.Item(1) = "Opposing Team Rank"
			cdt.Rows.Add(cdr)
			
			cdr = cdt.NewRow
			If clsA.TeamRecord = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1 Then
				cdr.Item(0) = LV_ARROW_LEFT
			ElseIf clsA.TeamRecord = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2 Then 
				cdr.Item(0) = LV_ARROW_RIGHT
			Else
				cdr.Item(0) = LV_DASH
			End If
			cdr.Item(1) = "Team Record"
			cdt.Rows.Add(cdr)
			
			' Spacer row with empty text between the factor rows and the score rows.
			cdr = cdt.NewRow
			cdr.Item(0) = 3
			cdr.Item(1) = ""
			cdt.Rows.Add(cdr)
			
			' The score rows use fixed arrows, so each player's total sits beside the arrow used
			' for that player in the factor rows above.
			cdr = cdt.NewRow
			cdr.Item(0) = LV_ARROW_LEFT
			cdr.Item(1) = clsA.Player1Score & " Total Points(s)"
			cdt.Rows.Add(cdr)
			
			cdr = cdt.NewRow
			cdr.Item(0) = LV_ARROW_RIGHT
			cdr.Item(1) = clsA.Player2Score & " Total Points(s)"
			cdt.Rows.Add(cdr)
		End If
		
		'results
		txtTrade.Visible = False
		' Start/bench results use the icon grid instead of the trade text box.
		dgResults.Visible = True
		
		lblTitle.Text = "Recommended Starter"
		lblRecStarter.ForeColor = System.Drawing.Color.Black
		' The final label names the recommended player by first and last name from the matching
		' grid's current row. If neither player is chosen, it shows DRAW.
		If clsA.Starter = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer1 Then
			lblRecStarter.Text = dgTeam.Item(dgTeam.CurrentRowIndex, 1) & " " & dgTeam.Item(dgTeam.CurrentRowIndex, 2)
		ElseIf clsA.Starter = clsAnalyzeStarters.StarterAnalysisResult.sarPlayer2 Then 
			lblRecStarter.Text = dgCompare.Item(dgCompare.CurrentRowIndex, 1) & " " & dgCompare.Item(dgCompare.CurrentRowIndex, 2)
		Else
			lblRecStarter.Text = "DRAW"
		End If
		
		pbAnalysis.Visible = True
		SetupResultGrid(cdt)
		
		clsA = Nothing
		
	End Sub
	
	''' <summary>
	''' Builds a table style keyed to AnalyzeStarters with a 28-pixel image column and a 180-pixel
	''' text column, and hides the headers.
	''' </summary>
	Private Sub SetupResultGrid(ByRef dt As DataTable)
		
		Dim colTS As New DataGridTableStyle
		Dim colTxtCol As New DataGridTextBoxColumn
		Dim colImgCol As New DataGridImageCell
		
		With dgResults
			.TableStyles.Clear()
			colTS.MappingName = "AnalyzeStarters"
			'
			' Setup the columns
			'
			colImgCol.MappingName = "Images"
			colImgCol.HeaderText = ""
			colImgCol.theImages = imlIcons
			colImgCol.Width = 28
			colTS.GridColumnStyles.Add(colImgCol)
			
			colTxtCol.MappingName = "Type"
			colTxtCol.HeaderText = ""
			colTxtCol.Width = 180
			colTS.GridColumnStyles.Add(colTxtCol)
			
			colTS.PreferredRowHeight = 14
			.TableStyles.Add(colTS)
			'
			' Setup the grid
			'
			.DataSource = dt
			' AllowNew False on the default view stops the grid from offering a row for new
			' entries, and disabling the grid makes it display-only. The source is cleared and set
			' again after these changes so the grid rebinds with them in place.
			dt.DefaultView.AllowNew = False
			.ColumnHeadersVisible = False
			.Enabled = False
			.DataSource = Nothing
			.DataSource = dt
		End With
	End Sub

	''' <summary>
	''' CType throws if ParentForm is some form other than frmParent; a Nothing parent passes
	''' through as Nothing.
	''' </summary>
	Private Sub btnClose_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
		GetForm(CType(Me.ParentForm, frmParent), "frmHome")
		Me.Close()
	End Sub
	
	
	Private Sub btnReset_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
		
		Dim ds As DataSet
		
		' The team list takes the focus before the grids are emptied or unbound: Mono's DataGrid
		' fails when it loses the focus without its rows.
		cmbTeam.Enabled = True
		cmbTeam.Focus()
		XResetTeam(True) : XResetCompare(True)
		
		' SetupCombos reloads both team lists. ds is never assigned, so both grids are bound to
		' Nothing and show no rows.
		SetupCombos()
		dgTeam.DataSource = ds
		dgCompare.DataSource = ds
		
		cmbCompare.Visible = False
		dgCompare.Visible = False
		pbAnalysis.Visible = False
		dgPlayerTeam.Visible = False
		dgComparePlayer.Visible = False
		
	End Sub
	
	
	''' <summary>
	''' Passing False keeps the current selection, for use from inside the combo's own change
	''' handler. Setting mlRow to -1 makes the next dgTeam row change count as new.
	''' </summary>
	Private Sub XResetTeam(ByVal bResetComboBox As Boolean)
		If bResetComboBox Then cmbTeam.SelectedIndex = -1
		mlRow = -1
		lblTeam.Text = ""
		pbAnalysis.Visible = False
	End Sub
	
	Private Sub XResetCompare(ByVal bResetComboBox As Boolean)
		If bResetComboBox Then cmbCompare.SelectedIndex = -1
		lblCompare.Text = ""
		pbAnalysis.Visible = False
	End Sub
	
    Private Sub cmbCompare_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCompare.SelectedIndexChanged
        ' False avoids setting cmbCompare's index from inside its own SelectedIndexChanged
        ' handler. A cleared selection (-1) stops once the label is reset.
        XResetCompare(False)

        If cmbCompare.SelectedIndex < 0 Then Exit Sub
        PopulatePlayerGrid(CLng(cmbCompare.DBTextSelected), dgCompare)
	End Sub
	
    ''' <summary>
    ''' In start/bench mode, picking a team loads dgTeam and then the compare grid for its current
    ''' row. In trade mode it loads dgTeam, clears cmbCompare, refills it with every other league
    ''' team from R_TeamsExceptMe, and shows cmbCompare and dgCompare. The reader is closed before
    ''' the handler finishes, except on the early exit when no team is selected, where none was
    ''' opened.
    ''' </summary>
    Private Sub cmbTeam_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTeam.SelectedIndexChanged

        Dim cSQL As clsSQL
        cSQL = New clsSQL

        Dim iIndex As Short
        Dim rReader As OleDb.OleDbDataReader


        XResetTeam(False)
        If tcCompare.SelectedTab.Tag = TS_KEY_STARTBENCH Then XResetCompare(False)

        '1. populate the grid
        If cmbTeam.SelectedIndex >= 0 Then
            PopulatePlayerGrid(CLng(cmbTeam.DBTextSelected), dgTeam)
        End If

        '2. populate the 2nd combo box if in trade analysis
        If tcCompare.SelectedTab.Tag = TS_KEY_TRADEANALYSIS Then
            XResetCompare(True)
            cmbCompare.Items.Clear()
            If cmbTeam.SelectedIndex = -1 Then
                Exit Sub
            End If

            If Not cSQL.R_TeamsExceptMe(cDatabase, rReader, mlLeagueID, CInt(cmbTeam.DBTextSelected)) Then
                TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error in reading league teams")
            ElseIf Not rReader.HasRows Then 
                TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("There are currently no league teams setup")
            Else
                ' The first row is read before Read is called, so R_TeamsExceptMe must return the
                ' reader already on its first row. iIndex starts at 0 and gives each team its list
                ' position.
                Do
                    XAddTeamToCombo(cmbCompare, rReader.Item("teaName"), CInt(rReader.Item("teaID")), iIndex)
                    iIndex = iIndex + 1
                Loop While rReader.Read()
                dgCompare.Visible = True
                cmbCompare.Visible = True
                cmbCompare.Enabled = True
                Me.Refresh()
            End If
        Else
            'both
            If cmbTeam.SelectedIndex >= 0 Then PopulateCompareGrid()
        End If

        If Not rReader Is Nothing Then
            If Not rReader.IsClosed Then rReader.Close()
        End If
        rReader = Nothing

        cSQL = Nothing

	End Sub
	
    ''' <summary>
    ''' cDraft is created before tpStart_Click runs the reset, because grid loads started from the
    ''' team lists call cDraft.PopulateProjectedGrid. SetupCombos runs here and again inside that
    ''' reset.
    ''' </summary>
    Private Sub frmCompare_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'populate team combobox
        SetupCombos()

        'trade analysis
        cDraft = New clsDraft(cDatabase, mlLeagueID, mbInSeason)
        cSQL = New clsSQL

        'clear
        dgPlayerTeam.Visible = False
        dgComparePlayer.Visible = False

        'default tab
        tpStart_Click(Me, New System.EventArgs())
    End Sub
	
	''' <summary>
	''' Loads a team's drafted players with an empty filter and records the row count by the grid's
	''' Name. It swaps chkState for a Boolean column and applies SetupPlayerGrid. For a non-empty
	''' roster it selects the current row and shows that player's details through cDraft. If
	''' F_DraftedPlayersByTeam fails, the grid is left as it was.
	''' </summary>
	Private Sub PopulatePlayerGrid(ByVal lTeamID As Long, ByRef dg As DataGrid)
		
		Dim cSQL As clsSQL
		Dim ds As DataSet
		Dim cControl As System.Windows.Forms.Control
		
		cSQL = New clsSQL
        If Not cSQL.F_DraftedPlayersByTeam(cDatabase, ds, mlLeagueID, lTeamID, "") Then
            Exit Sub
        End If

        ' Any grid not named dgTeam is counted as the compare grid.
        If dg.Name = "dgTeam" Then
            NumTeamRows = ds.Tables(0).Rows.Count
        Else
            NumCompareRows = ds.Tables(0).Rows.Count
        End If

		' DataMember must be set before SetupPlayerGrid, which uses it as the table style
		' MappingName, and after DataSource: Mono's DataGrid drops it when a bound grid gets a new
		' DataSource.
		dg.DataSource = ds.DefaultViewManager
		dg.DataMember = ds.Tables(0).TableName
		dg.ParentRowsVisible = False
		dg.CaptionVisible = False
		dg.ReadOnly = False
		' New rows get False rather than null, matching AllowNull = False on the checkbox column.
		' Mono's DataGridBoolColumn reads a ticked box back only from a Boolean column, so the
		' query's text column is replaced by a Boolean one; the rows already read get False too.
		Dim cChkState As New DataColumn("chkState", GetType(Boolean))
		cChkState.DefaultValue = False
		ds.Tables(0).Columns.Remove("chkState")
		ds.Tables(0).Columns.Add(cChkState)
		dg.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None
		
		Call SetupPlayerGrid(dg)
		
        ' A fresh instance is created only to get its type for comparison. Child controls of
        ' DataGridTextBox type are disabled.
        For Each cControl In dg.Controls

            Dim cTextBox As New DataGridTextBox
            Dim cCheckBox As New DataGridBoolColumn

            If cControl.GetType Is cTextBox.GetType Then
                cControl.Enabled = False
            End If
            If cControl.GetType Is cCheckBox.GetType Then
                cControl.Enabled = True
            End If
        Next

        ' An empty roster leaves the grid's visibility and labels unchanged. Otherwise, columns 3
        ' and 5 (position and ID) of the current row choose what cDraft shows, and columns 1 and 2
        ' form the player label.
        If ds.Tables(0).Rows.Count > 0 Then
            dg.Select(dg.CurrentRowIndex)
            dg.Visible = True
            If dg.Name = "dgTeam" Then
                cDraft.PopulateProjectedGrid(dgPlayerTeam, dg.Item(dg.CurrentRowIndex, 3), dg.Item(dg.CurrentRowIndex, 5))
                lblTeam.Text = dgTeam.Item(dgTeam.CurrentRowIndex, 1) & " " & dgTeam.Item(dgTeam.CurrentRowIndex, 2)
            Else
                cDraft.PopulateProjectedGrid(dgComparePlayer, dg.Item(dg.CurrentRowIndex, 3), dg.Item(dg.CurrentRowIndex, 5))
                lblCompare.Text = dg.Item(dg.CurrentRowIndex, 1) & " " & dg.Item(dg.CurrentRowIndex, 2)
            End If
        End If
		
		cSQL = Nothing
	End Sub

	''' <summary>
	''' Styles are keyed to dg.DataMember. In start/bench mode the checkbox column gets width 0 and
	''' the name columns are widened: 0+100+119+38 = 257 pixels, against 24+88+107+38 = 257 in trade
	''' mode, so the visible width is the same. team_ID and ID always have width 0 but stay grid
	''' columns 4 and 5, which other methods read.
	''' </summary>
	Private Sub SetupPlayerGrid(ByRef dg As DataGrid)
		
		Dim colTS As DataGridTableStyle
		Dim colTxtCol As DataGridTextBoxColumn
		Dim colBCol As DataGridBoolColumn
		
		With dg
			.TableStyles.Clear()
			colTS = New DataGridTableStyle
			colTS.MappingName = dg.DataMember
			' *****************************
			' Setup the checkbox columns
			' *****************************
			colBCol = New DataGridBoolColumn()
			colBCol.MappingName = "chkState"
			If tcCompare.SelectedTab.Tag = TS_KEY_STARTBENCH Then
				colBCol.Width = 0
			Else
				colBCol.Width = 24
			End If
			colBCol.FalseValue = "False"
			colBCol.ReadOnly = False
			colBCol.TrueValue = "True"
			colBCol.AllowNull = False
			colBCol.HeaderText = ""
			colTS.GridColumnStyles.Add(colBCol)
			' *****************************
			' Setup the text columns
			' *****************************
			colTxtCol = New DataGridTextBoxColumn
			colTxtCol.MappingName = "first_name"
			If tcCompare.SelectedTab.Tag = TS_KEY_STARTBENCH Then
				colTxtCol.Width = 100
			Else
				colTxtCol.Width = 88
			End If
			colTxtCol.NullText = ""
			colTxtCol.HeaderText = "FIRST NAME"
			colTxtCol.ReadOnly = True
			colTS.GridColumnStyles.Add(colTxtCol)
			
			colTxtCol = New DataGridTextBoxColumn
			colTxtCol.MappingName = "last_name"
			If tcCompare.SelectedTab.Tag = TS_KEY_STARTBENCH Then
				colTxtCol.Width = 119
			Else
				colTxtCol.Width = 107
			End If
			colTxtCol.NullText = ""
			colTxtCol.HeaderText = "LAST NAME"
			colTxtCol.ReadOnly = True
			colTS.GridColumnStyles.Add(colTxtCol)
			
			colTxtCol = New DataGridTextBoxColumn
			colTxtCol.MappingName = "player_position"
			colTxtCol.Width = 38
            colTxtCol.NullText = ""
			colTxtCol.HeaderText = "POS"
			colTxtCol.ReadOnly = True
			colTS.GridColumnStyles.Add(colTxtCol)
			
			colTxtCol = New DataGridTextBoxColumn
			colTxtCol.MappingName = "team_ID"
			colTxtCol.Width = 0
			colTxtCol.HeaderText = "ID"
			colTxtCol.ReadOnly = True
			colTS.GridColumnStyles.Add(colTxtCol)

			colTxtCol = New DataGridTextBoxColumn
			colTxtCol.MappingName = "ID"
			colTxtCol.Width = 0
			colTxtCol.ReadOnly = True
			colTxtCol.HeaderText = "PID"
			colTS.GridColumnStyles.Add(colTxtCol)
			
			colTS.AlternatingBackColor = System.Drawing.SystemColors.InactiveCaptionText
			' RGB returns an OLE color integer, which FromOle turns into a Color for the selection
			' highlight.
			colTS.SelectionBackColor = System.Drawing.ColorTranslator.FromOle(RGB(120, 255, 156))
			colTS.SelectionForeColor = System.Drawing.Color.Black
			.TableStyles.Add(colTS)
		End With
	End Sub
	
    ''' <summary>
    ''' Clears both lists and fills them with the same teams in the same order from R_TeamANDLeague.
    ''' Like the trade-mode loop, it reads the first row before calling Read.
    ''' </summary>
    Private Sub SetupCombos()

        Dim iIndex As Short
        Dim cSQL As clsSQL
        cSQL = New clsSQL

        Dim rReader As OleDb.OleDbDataReader

        cmbTeam.Items.Clear()
        cmbCompare.Items.Clear()
        If Not cSQL.R_TeamANDLeague(cDatabase, rReader, "teaID, teaName", mlLeagueID) Then
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error in reading league teams")
        ElseIf Not rReader.HasRows Then 
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("There are currently no league teams setup")
        Else
            Do
                XAddTeamToCombo(cmbTeam, rReader.Item("teaName"), CInt(rReader.Item("teaID")), iIndex)
                XAddTeamToCombo(cmbCompare, rReader.Item("teaName"), CInt(rReader.Item("teaID")), iIndex)
                iIndex = iIndex + 1
            Loop While rReader.Read()
        End If

        If Not rReader Is Nothing Then
            If Not rReader.IsClosed Then rReader.Close()
        End If
        rReader = Nothing

        cSQL = Nothing

    End Sub
	
	''' <summary>
	''' The team ID is stored as the item's text value and is read back later through DBTextSelected
	''' with CInt or CLng.
	''' </summary>
	Private Sub XAddTeamToCombo(ByRef cmb As SolmeRex.PPZComboBox, ByVal sTeamName As String, ByVal lTeamID As Integer, ByVal Index As Integer)
		cmb.AddItem(Index, sTeamName, CStr(lTeamID))
	End Sub
	
	''' <summary>
	''' Reloads dgCompare from the same team as cmbTeam, passing a position:ID string built from the
	''' current dgTeam row; for example, position WR and ID 57 give WR:57. It exits at once if
	''' dgTeam has no current row, and records the new row count for the click handlers.
	''' </summary>
	Private Sub PopulateCompareGrid()
		
		Dim ds As DataSet
		Dim cSQL As clsSQL
		
		cSQL = New clsSQL
		
		If dgTeam.CurrentRowIndex < 0 Then Exit Sub
        If Not cSQL.F_DraftedPlayersByTeam(cDatabase, ds, mlLeagueID, CLng(cmbTeam.DBTextSelected), dgTeam.Item(dgTeam.CurrentRowIndex, 3) & ":" & dgTeam.Item(dgTeam.CurrentRowIndex, 5)) Then
            Exit Sub
        End If

		dgCompare.DataSource = ds.DefaultViewManager
		dgCompare.DataMember = ds.Tables(0).TableName
		dgCompare.ParentRowsVisible = False
		dgCompare.CaptionVisible = False
		dgCompare.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None
		SetupPlayerGrid(dgCompare)
		NumCompareRows = ds.Tables(0).Rows.Count
		
		If ds.Tables(0).Rows.Count > 0 Then
			dgCompare.Select(dgCompare.CurrentRowIndex)
			dgCompare.Visible = True
			dgComparePlayer.Visible = True
			cDraft.PopulateProjectedGrid(dgComparePlayer, dgCompare.Item(dgCompare.CurrentRowIndex, 3), dgCompare.Item(dgCompare.CurrentRowIndex, 5))
			lblCompare.Text = dgCompare.Item(dgCompare.CurrentRowIndex, 1) & " " & dgCompare.Item(dgCompare.CurrentRowIndex, 2)
		End If
		
		cSQL = Nothing
		
	End Sub

    ''' <summary>
    ''' Handles both tab page clicks and tab changes and always resets first. Trade mode hides the
    ''' player labels and keeps the compare list hidden until a team is picked in cmbTeam.
    ''' </summary>
    Private Sub tpStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpStart.Click, tcCompare.SelectedIndexChanged

        Call btnReset_Click(Me.btnReset, New System.EventArgs())

        If tcCompare.SelectedTab.Tag = TS_KEY_STARTBENCH Then
            lblCompare.Visible = True
            lblTeam.Visible = True
            cmbCompare.Visible = False
            dgCompare.Visible = False
        Else
            lblCompare.Visible = False
            lblTeam.Visible = False
            cmbCompare.Visible = False
            dgCompare.Visible = False
        End If

    End Sub

	''' <summary>
	''' Rows outside 0 to NumTeamRows-1 are ignored. The row is reselected every time, but the
	''' compare grid is reloaded only when the row differs from mlRow, column 5 holds a player ID,
	''' and the start/bench tab is active.
	''' </summary>
	Private Sub dgTeam_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgTeam.CurrentCellChanged
        If dgTeam.CurrentRowIndex < 0 Then Exit Sub
        If dgTeam.CurrentRowIndex >= NumTeamRows Then Exit Sub

        dgTeam.Select(dgTeam.CurrentRowIndex)

        If mlRow = dgTeam.CurrentRowIndex Then Exit Sub

        If Not IsDBNull(dgTeam.Item(dgTeam.CurrentRowIndex, 5)) And tcCompare.SelectedTab.Tag = TS_KEY_STARTBENCH Then
            PopulateCompareGrid()
        End If

        mlRow = dgTeam.CurrentRowIndex
        dgPlayerTeam.Visible = True
        dgComparePlayer.Visible = True

    End Sub

    ''' <summary>
    ''' Refreshes the team player's detail grid and label from the clicked row, with the same row
    ''' range check as the cell-change handler. dgCompare_Click does the same for the compare side
    ''' using NumCompareRows.
    ''' </summary>
    Private Sub dgTeam_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgTeam.Click
        If dgTeam.CurrentRowIndex >= NumTeamRows Then Exit Sub
        If dgTeam.CurrentRowIndex < 0 Then Exit Sub
        dgPlayerTeam.Visible = True
        cDraft.PopulateProjectedGrid(dgPlayerTeam, dgTeam.Item(dgTeam.CurrentRowIndex, 3), dgTeam.Item(dgTeam.CurrentRowIndex, 5))
        lblTeam.Text = dgTeam.Item(dgTeam.CurrentRowIndex, 1) & " " & dgTeam.Item(dgTeam.CurrentRowIndex, 2)
    End Sub

    Private Sub dgCompare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgCompare.Click
        If dgCompare.CurrentRowIndex >= NumCompareRows Then Exit Sub
        If dgCompare.CurrentRowIndex < 0 Then Exit Sub
        dgComparePlayer.Visible = True
        cDraft.PopulateProjectedGrid(dgComparePlayer, dgCompare.Item(dgCompare.CurrentRowIndex, 3), dgCompare.Item(dgCompare.CurrentRowIndex, 5))
        lblCompare.Text = dgCompare.Item(dgCompare.CurrentRowIndex, 1) & " " & dgCompare.Item(dgCompare.CurrentRowIndex, 2)
    End Sub


End Class
