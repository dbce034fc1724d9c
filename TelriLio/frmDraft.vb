' Runs a fantasy football draft for one league: Load reads the league's rounds, roster caps,
' starters, snake flag and pick time limit; SetupTree shows each team with its picks in a tree;
' and a grid lists players of one position with Scout and Draft button columns. A live draft and a
' mock draft share one loop, in which SetFirstNode or SetNextNode chooses the team on the clock
' and a pick adds a child node and writes rows through clsSQL. After each pick SetNextNode is
' called again. In a mock, computer teams are picked through DraftPlayer or AddKeeperPlayer, which
' call SetNextNode again, so a run of computer picks happens in nested calls. The methods share
' mlNextTeam (the team ID on the clock), arrTotal (per-team position counts), the round counters
' and the mbInDraft, mbMockDraft and mbFinished flags. StopDraft saves rounds done and the team on
' the clock to the league row, and SetFirstNode reads them back to resume.
Imports Globals
Imports TelriLio.UI.PopupForms
Imports TelriLio.UI.PopupForms.MessageBox

Partial Friend Class frmDraft
    Inherits System.Windows.Forms.Form

    Private Const TV_DEFAULT As Integer = 0
    Private Const TV_PLAYER As Integer = 1

    ''' <summary>
    ''' League-wide caps read in Load. A per-position cap of 0 lets that position be drafted without
    ''' being counted, and TotalOffFlag or TotalDefFlag equal to "T" turns on the overall offense or
    ''' defense cap.
    ''' </summary>
    Private clsTotal As New clsStructures.clsPlayer
    ''' <summary>
    ''' Starters per position, read in Load and handed to clsMockDraft; StartDEF is always set to 1.
    ''' </summary>
    Private clsStart As New clsStructures.clsStartPlayer
    ''' <summary>
    ''' Per-team counts indexed by team ID, not by tree order, so SetupTree sizes it to the largest
    ''' teaID: teams 3, 7 and 12 give slots 0 to 12, and the unused slots are only padding.
    ''' </summary>
    Private arrTotal() As clsStructures.clsPlayer
    ''' <summary>
    ''' One entry per mock team, matched on TeamID; Type "USER" marks a team picked by hand, and
    ''' Order is the team's 1-based position under the root node.
    ''' </summary>
    Private arrMock() As clsStructures.clsMock

    Private cDraft As clsDraft
    Private cMockDraft As clsMockDraft

    ''' <summary>
    ''' Created once in Load and reused. SetupTree clears it and adds it back, so every team node is
    ''' a direct child of it in draft order.
    ''' </summary>
    Private ndeRoot As TreeNode
    Private nNode As TreeNode
    Private listItemRow As ListViewItem

    ''' <summary>
    ''' Tab index of the position list last shown, -1 until a tab is chosen; mnuDelete refreshes the
    ''' grid with it.
    ''' </summary>
    Private mlIndex As Integer
    ''' <summary>
    ''' Team ID parsed from a "TEAM:&lt;id&gt;" node tag. It indexes arrTotal, is matched against
    ''' node tags to find the team's node, and is saved as leaDraftPosition by StopDraft.
    ''' </summary>
    Private mlNextTeam As Integer
    Private mbSnake As Boolean
    ''' <summary>
    ''' True while picks run from the last team node toward the first; SetFirstNode restores it from
    ''' leaDraftSequence = "D".
    ''' </summary>
    Private mbSnakeDirection As Boolean
    ''' <summary>
    ''' Set when an end team has just picked and must pick again before the order turns; the next
    ''' SetNextNode call clears it, so the double pick happens once per turn.
    ''' </summary>
    Private mbFirst As Boolean
    Private msNode As String
    ''' <summary>
    ''' Time limit as "mm:ss", the two-field form Timer1_Tick splits on ":".
    ''' </summary>
    Private msDraftTime As String
    ''' <summary>
    ''' Rounds still to pick, computed in SetNextNode as mlTotalRounds minus the picks of the team
    ''' on the clock.
    ''' </summary>
    Private mlNumRounds As Integer
    Private mlTotalRounds As Integer
    ''' <summary>
    ''' True when leaTeamDefFlag is "Y"; it picks which tab strip is shown, and tab 5 then lists
    ''' team defenses instead of linemen.
    ''' </summary>
    Private mbTeamOnly As Boolean
    Private mbMockDraft As Boolean
    ''' <summary>
    ''' Keeps FinishDraft from running more than once as nested SetNextNode calls return, and stops
    ''' the mock loop once the draft is done.
    ''' </summary>
    Private mbFinished As Boolean
    ''' <summary>
    ''' Set after each Draft button event and cleared only when dgPlayer_Click sees a click in
    ''' column 6, so one click cannot record two picks.
    ''' </summary>
    Private mbAlreadyClicked As Boolean
    ''' <summary>
    ''' Same guard for the Scout column, cleared by a click in column 5.
    ''' </summary>
    Private mbScoutClicked As Boolean

    ''' <summary>
    ''' Node under the last right-click in the tree, or Nothing if the click missed every node;
    ''' mnuDelete acts on it.
    ''' </summary>
    Private mtvNode As TreeNode

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub btnClose_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim cdhandle As frmParent = CType(Me.ParentForm, frmParent)
        GetForm(cdhandle, "frmHome")
        Me.Close()
    End Sub

    Private Sub btnClearDraft_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnClearDraft.Click
        Dim clsSQL As New clsSQL

        If PPZMessageBox.Show("This will erase the current draft.  Are you sure you want to continue?", PPZMessageBoxStyle.OKCancel) = PPZMessageBoxResult.Ok Then
            ' Deletes the league's picks, empties the draft work table (0 and "" as used elsewhere
            ' for the whole table), deletes the draft order, and sets rounds completed and draft
            ' position to 0 so SetFirstNode starts again with the first team.
            clsSQL.D_PlayerDraft(cDatabase, mlLeagueID)
            clsSQL.D_TeamPlayerDraft(cDatabase, 0, "")
            clsSQL.D_DraftOrder(cDatabase, mlLeagueID, "")
            clsSQL.U_League(cDatabase, "leaRoundsComp = 0, leaDraftPosition = 0", mlLeagueID)

            ' Rebuilds the tree from the now empty pick data, and restores its full height because
            ' no team label is shown.
            SetupTree()
            tvTeam.Height = dgPlayer.Height
            ClearGrid()
        End If

        clsSQL = Nothing
    End Sub

    Private Sub btnLookup_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnLookup.Click
        SearchText()
    End Sub

    Private Sub btnMock_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnMock.Click
        Dim clsSQL As New clsSQL
        Dim nError As Short

        ' Built on every click, even on the stop click, where it goes unused.
        cMockDraft = New clsMockDraft(cDatabase, mlLeagueID, clsStart, mlNumRounds)

        ' The caption holds the mode: a second click while a mock runs skips straight to the
        ' cleanup.
        If btnMock.Caption = "STOP MOCK" Then GoTo studBallerStop

        ' 0 means ready; -1, -2 and -3 name the missing setting. Any other value is not checked
        ' and carries on like 0.
        nError = cMockDraft.ValidateMockDraft
        If nError = 0 Then
            'Do nothing	
        ElseIf nError = -1 Then
            PPZMessageBox.Show("Please specify the number of rounds for the mock draft.")
            GoTo studBallerStop
        ElseIf nError = -2 Then
            PPZMessageBox.Show("Please specify the number of starters for each team.")
            GoTo studBallerStop
        ElseIf nError = -3 Then
            PPZMessageBox.Show("Please specify your league's teams in order to run mock draft.")
            GoTo studBallerStop
        End If

        ' Other actions stay off while the mock is set up and runs; the cleanup below turns them
        ' back on.
        btnPrep.Enabled = False
        btnClearDraft.Enabled = False
        btnStartDraft.Enabled = False
        btnAdjust.Enabled = False
        ' Both dialogs must be confirmed; cancelling either one falls through to the cleanup.
        If MockDraft.Show(cDatabase, mlLeagueID) Then
            If DraftOrder.Show(cDatabase, mlLeagueID, False) Then
                btnMock.Caption = "STOP MOCK"


                If Not cMockDraft.FillMockArray(arrMock) Then GoTo studBallerStop

                ' Set before SetupTree so it asks for the mock team set ("M") instead of the live
                ' one.
                mbMockDraft = True
                SetupTree()
                ' Makes room for lblTeam, which SetNextNode shows above the tree.
                tvTeam.Height = tvTeam.Height - lblTeam.Height

                ' Or, not OrElse, so all three table calls run even when an earlier one fails; any
                ' failure ends the mock.
                If Not clsSQL.D_TeamPlayerDraft(cDatabase, 0, "") Or Not clsSQL.D_DraftForMock(cDatabase, mlLeagueID) Or Not clsSQL.A_TeamPlayerDraft(cDatabase, mlLeagueID) Then GoTo studBallerStop

                ' Starts the pick loop. Computer teams pick at once in nested calls, and control
                ' comes back here when a USER team is on the clock or the draft ends.
                SetNextNode()

                Exit Sub
            End If
        End If

' Shared exit for stop, validation failure and cancel: removes the mock's pick rows and puts every
' flag, button and label back to the idle state.
studBallerStop:
        clsSQL.D_DraftForMock(cDatabase, mlLeagueID)
        ReDim arrMock(0)
        mbMockDraft = False
        mbInDraft = False
        mbFinished = False

        tvTeam.Height = dgPlayer.Height

        btnMock.Caption = "MOCK DRAFT"
        btnPrep.Enabled = True
        btnClearDraft.Enabled = True
        btnAdjust.Enabled = True
        btnStartDraft.Enabled = True

        lblTeam.Visible = False
        lblTeam.Text = ""
        lblTime.Text = ""
        lblTime.Visible = False

        ClearGrid()
    End Sub

    Private Sub btnPrep_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnPrep.Click
        Dim clsSQL As New clsSQL

        If PPZMessageBox.Show("This will clear all prior rankings." & vbNewLine & vbNewLine & _
                    "Do you wish to rank the players.", PPZMessageBoxStyle.OKCancel) = PPZMessageBoxResult.Cancel Then Exit Sub

        ' mbCanDraft is read right after the dialog returns and decides which draft buttons are
        ' turned on.
        PrepDraft.Show(cDatabase, mlLeagueID, mbCanDraft, mbInSeason)
        If mbCanDraft Then PPZMessageBox.Show("Prep Draft completed successfully." & vbNewLine & vbNewLine & IIf(Not mbInSeason, "You many start the draft at anytime.", ""))

        ' Off-season, the result is saved as leaDraftStatus Y or N; in season, the draft buttons
        ' stay off whatever the result.
        If Not mbInSeason Then
            clsSQL.U_League(cDatabase, "leaDraftStatus = " & IIf(mbCanDraft, "'Y'", "'N'"), mlLeagueID)
            btnStartDraft.Enabled = mbCanDraft
            btnMock.Enabled = mbCanDraft
            btnAdjust.Enabled = mbCanDraft
        Else
            btnStartDraft.Enabled = False
            btnMock.Enabled = False
            btnAdjust.Enabled = False
        End If
    End Sub

    Private Sub btnStartDraft_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnStartDraft.Click
        Dim clsSQL As New clsSQL

        ' A draft can start only after a successful prep; otherwise mbInDraft is forced back to
        ' False.
        If mbCanDraft Then
            If btnStartDraft.Caption = "START DRAFT" Then
                ' True asks the order dialog for the live draft; cancelling leaves everything
                ' untouched.
                If Not DraftOrder.Show(cDatabase, mlLeagueID, True) Then Exit Sub

                lblTime.Text = msDraftTime
                lblTime.Visible = True
                lblTime.ImageIndex = 0

                ' Set before SetupTree so that it keeps the existing arrTotal counts and loads
                ' each team's picks into the tree.
                mbInDraft = True
                If Not clsSQL.U_League(cDatabase, "leaInDraft = 'Y'", mlLeagueID) Then
                    PPZMessageBox.Show("Could not initialize draft parameters")
                Else
                    SetupTree()
                    tvTeam.Height = tvTeam.Height - lblTeam.Height
                    ' Runs after SetupTree has sized arrTotal, filling it from picks already saved
                    ' so caps hold across a resumed draft.
                    PopulateTotalsArray()
                    ' Resumes at the saved team, or starts at the first team for a fresh draft.
                    SetFirstNode()
                    btnStartDraft.Caption = "STOP DRAFT"
                    btnPrep.Enabled = False
                    btnAdjust.Enabled = False
                    btnClearDraft.Enabled = False
                    btnMock.Enabled = False
                End If
            ElseIf btnStartDraft.Caption = "STOP DRAFT" Then
                btnStartDraft.Caption = "START DRAFT"
                ' Cleared so a later draft can reach FinishDraft again.
                mbFinished = False
                If Not clsSQL.U_League(cDatabase, "leaInDraft = 'N'", mlLeagueID) Then
                    PPZMessageBox.Show("Could not finalize draft parameters")
                Else
                    StopDraft()
                    tvTeam.Height = dgPlayer.Height
                    btnPrep.Enabled = True
                    btnClearDraft.Enabled = True
                    btnAdjust.Enabled = True
                    btnMock.Enabled = True
                End If
            End If
        Else
            PPZMessageBox.Show("Must prep the draft before you can start the draft")
            mbInDraft = False
        End If

        clsSQL = Nothing
    End Sub

    ''' <summary>
    ''' Every activation shows the strip that Load chose from leaTeamDefFlag, which GetPlayers
    ''' relies on for tab 5.
    ''' </summary>
    Private Sub frmDraft_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        tsIndividual.Visible = Not mbTeamOnly
        tsTeam.Visible = mbTeamOnly
    End Sub

    Private Sub frmDraft_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Dim clsSQL As New clsSQL
        Dim oDataReader As OleDb.OleDbDataReader

        ' With no open database, only the buttons are turned off; cDraft, the tree and the league
        ' settings are left unset.
        If Not cDatabase.IsDBOpen Then
            btnPrep.Enabled = False
            btnLookup.Enabled = False
            btnStartDraft.Enabled = False
            btnClearDraft.Enabled = False
            Exit Sub
        End If

        cDraft = New clsDraft(cDatabase, mlLeagueID, mbInSeason)

        banWait.Visible = False
        dgProjected.Visible = False
        lblStat.Visible = False

        ' Must exist before SetupTree, which adds it back to the tree view.
        ndeRoot = New TreeNode

        SetupTree()

        If clsSQL.R_League(cDatabase, oDataReader, "leaRounds, leaOffTotal, leaDefTotal, leaStartQB, leaStartRB, leaStartWR, leaStartTE, leaStartPK, leaStartDL, leaStartDB, leaStartLB, leaTotalOffFlag, leaTotalDefFlag, leaTeamDefFlag, leaTotalDL, leaTotalLB, leaTotalDB, leaTotalQB, leaTotalRB, leaTotalWR, leaTotalTE, leaTotalPK, leaTotalDEF, leaSnake, leaDraftTimeLmt", mlLeagueID, "", "") Then
            If oDataReader.HasRows Then
                ' Null columns read as 0, which the cap checks treat as no cap.
                mlNumRounds = IIf(IsDBNull(oDataReader("leaRounds")), 0, oDataReader("leaRounds"))
                mlTotalRounds = mlNumRounds
                If Not IsDBNull(oDataReader("leaDraftTimeLmt")) Then
                    msDraftTime = oDataReader("leaDraftTimeLmt")
                    ' Normalised to minutes and seconds so Timer1_Tick can count it down.
                    msDraftTime = Format(CDate(msDraftTime), "mm:ss")
                End If

                clsTotal.OffTotal = IIf(IsDBNull(oDataReader("leaOffTotal")), 0, oDataReader("leaOffTotal"))
                clsTotal.DefTotal = IIf(IsDBNull(oDataReader("leaDefTotal")), 0, oDataReader("leaDefTotal"))
                ' The combined total is stored, but the cap checks use only OffTotal and DefTotal.
                clsTotal.Total = clsTotal.DefTotal + clsTotal.OffTotal

                clsTotal.TotalQB = IIf(IsDBNull(oDataReader("leaTotalQB")), 0, oDataReader("leaTotalQB"))
                clsTotal.TotalRB = IIf(IsDBNull(oDataReader("leaTotalRB")), 0, oDataReader("leaTotalRB"))
                clsTotal.TotalWR = IIf(IsDBNull(oDataReader("leaTotalWR")), 0, oDataReader("leaTotalWR"))
                clsTotal.TotalTE = IIf(IsDBNull(oDataReader("leaTotalTE")), 0, oDataReader("leaTotalTE"))
                clsTotal.TotalPK = IIf(IsDBNull(oDataReader("leaTotalPK")), 0, oDataReader("leaTotalPK"))

                clsTotal.TotalDEF = IIf(IsDBNull(oDataReader("leaTotalDEF")), 0, oDataReader("leaTotalDEF"))

                clsTotal.TotalDL = IIf(IsDBNull(oDataReader("leaTotalDL")), 0, oDataReader("leaTotalDL"))
                clsTotal.TotalLB = IIf(IsDBNull(oDataReader("leaTotalLB")), 0, oDataReader("leaTotalLB"))
                clsTotal.TotalDB = IIf(IsDBNull(oDataReader("leaTotalDB")), 0, oDataReader("leaTotalDB"))
                ' The two flags are read without a null check; TotalPosition compares them with
                ' "T", and the DEF case compares TotalDefFlag with "Y".
                clsTotal.TotalOffFlag = oDataReader("leaTotalOffFlag")
                clsTotal.TotalDefFlag = oDataReader("leaTotalDefFlag")

                clsStart.StartQB = IIf(IsDBNull(oDataReader("leaStartQB")), 0, oDataReader("leaStartQB"))
                clsStart.StartRB = IIf(IsDBNull(oDataReader("leaStartRB")), 0, oDataReader("leaStartRB"))
                clsStart.StartWR = IIf(IsDBNull(oDataReader("leaStartWR")), 0, oDataReader("leaStartWR"))
                clsStart.StartTE = IIf(IsDBNull(oDataReader("leaStartTE")), 0, oDataReader("leaStartTE"))
                clsStart.StartPK = IIf(IsDBNull(oDataReader("leaStartPK")), 0, oDataReader("leaStartPK"))
                clsStart.StartDL = IIf(IsDBNull(oDataReader("leaStartDL")), 0, oDataReader("leaStartDL"))
                clsStart.StartDB = IIf(IsDBNull(oDataReader("leaStartDB")), 0, oDataReader("leaStartDB"))
                clsStart.StartLB = IIf(IsDBNull(oDataReader("leaStartLB")), 0, oDataReader("leaStartLB"))
                clsStart.StartDEF = 1

                mbSnake = IIf(oDataReader("leaSnake") = "Y", True, False)

                ' With team defenses, TotalDefFlag is replaced by "Y" so the DEF case in
                ' TotalPosition counts units, and the cap is fixed at one unit per team.
                If oDataReader("leaTeamDefFlag") = "Y" Then
                    tsIndividual.Visible = False
                    tsTeam.Visible = True
                    clsTotal.TotalDefFlag = oDataReader("leaTeamDefFlag")
                    clsTotal.TotalDEF = 1
                    mbTeamOnly = True
                Else
                    tsIndividual.Visible = True
                    tsTeam.Visible = False
                    mbTeamOnly = False
                End If
            End If
        End If

        ' No position tab has been chosen yet.
        mlIndex = -1

        ' In season the prep button ranks free agents instead, and the draft and mock buttons stay
        ' off.
        If Not mbInSeason Then
            btnMock.Enabled = mbCanDraft
            btnStartDraft.Enabled = mbCanDraft
            btnPrep.Caption = "PREP DRAFT"
        Else
            btnMock.Enabled = False
            btnStartDraft.Enabled = False
            btnPrep.Caption = "RANK FREE AGENTS"
        End If

        If Not oDataReader Is Nothing Then
            If Not oDataReader.IsClosed Then oDataReader.Close()
        End If
        oDataReader = Nothing
        clsSQL = Nothing
    End Sub

    ''' <summary>
    ''' Writes the current mlNextTeam and rounds to the league row only while a live draft runs,
    ''' so a paused draft keeps its resume state and a mock leaves it alone.
    ''' </summary>
    Private Sub frmDraft_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        Dim clsSQL As New clsSQL

        ' The league's in-draft flag is cleared on every close; StopDraft then saves rounds done
        ' and the team on the clock only if a draft was running, and it writes nothing for a mock.
        clsSQL.U_League(cDatabase, "leaInDraft = 'N'", mlLeagueID)
        If mbInDraft Then StopDraft()
        mbMockDraft = False
    End Sub

    Private Sub dgPlayer_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgPlayer.DoubleClick
        If dgPlayer.CurrentRowIndex < 0 Then Exit Sub

        ' Column 3 holds the hidden player ID and column 4 the hidden position, as laid out by
        ' SetupPlayerGrid.
        BrowseStats.Show(cDatabase, CInt(dgPlayer.Item(dgPlayer.CurrentRowIndex, 3)), dgPlayer.Item(dgPlayer.CurrentRowIndex, 4), mbInSeason, mlLeagueID)
    End Sub

    Public Sub SearchText()
        Dim bNoTeamReq As Boolean
        Dim sSearch As String = ""
        Dim sType As String = ""
        Dim clsSQL As New clsSQL
        Dim oDataSet As DataSet
        Dim oReader As OleDb.OleDbDataReader

        ' The dialog fills sSearch and sType; nothing happens if it is cancelled.
        If BrowsePlayer.Show(cDatabase, mlLeagueID, sSearch, sType) Then
            If clsSQL.R_League(cDatabase, oReader, "leaTeamDefFlag", mlLeagueID, "", "") Then
                If oReader.HasRows Then
                    ' With team defenses, the search is asked not to require a team, per the
                    ' F_SearchPlayers argument.
                    bNoTeamReq = IIf(oReader("leaTeamDefFlag") = "Y", True, False)
                End If
            End If
            If Not oReader.IsClosed Then oReader.Close()
            If clsSQL.F_SearchPlayers(cDatabase, oDataSet, bNoTeamReq, sSearch, sType) Then
                ' Under Mono a grid bound again keeps no columns unless it is unbound first.
                If dgPlayer.CurrentRowIndex >= 0 Then For i As Integer = 0 To dgPlayer.BindingContext(dgPlayer.DataSource, dgPlayer.DataMember).Count - 1 : dgPlayer.UnSelect(i) : Next ' Mono keeps selected rows through the binding.
                dgPlayer.DataSource = Nothing
                dgPlayer.DataMember = oDataSet.Tables(0).TableName
                dgPlayer.DataSource = oDataSet.DefaultViewManager
                dgPlayer.ParentRowsVisible = False
                dgPlayer.CaptionVisible = False
                dgPlayer.ReadOnly = True
                dgPlayer.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None

                ' Column styles are rebuilt for the new DataMember so the button columns and
                ' hidden ID and position columns line up again.
                SetupPlayerGrid()
                Dim oText As Control
                Dim oTextBox As DataGridTextBox
                ' Every DataGridTextBox inside the grid is turned off, so cells cannot be edited
                ' from the search results.
                For Each oText In dgPlayer.Controls
                    oTextBox = New DataGridTextBox
                    If oText.GetType Is oTextBox.GetType Then oText.Enabled = False
                    If oText.GetType Is oTextBox.GetType Then oText.MaximumSize = New Size(1, 1) ' Mono gives a disabled box's clicks to the box, Windows to the grid: at 1 x 1 a cell's double-click reaches the grid.
                Next
            End If
        End If

        If Not oReader Is Nothing Then
            If Not oReader.IsClosed Then oReader.Close()
        End If
        oReader = Nothing
        oDataSet = Nothing
        clsSQL = Nothing
    End Sub

    Private Sub SetupTree()
        Dim clsSQL As New clsSQL
        Dim oDataSet As DataSet
        Dim nCount As Short
        Dim lTeam As Long
        Dim ndeNode1 As TreeNode
        Dim ndeNode2 As TreeNode
        Dim oReader As OleDb.OleDbDataReader
        Dim maxVal As Integer

        ' The tree is always rebuilt from scratch from the database; nodes are never updated in
        ' place.
        tvTeam.Nodes.Clear()
        ndeRoot.Nodes.Clear()
        ndeRoot.Text = "TEAMS"
        ndeRoot.ImageIndex = 0
        ndeRoot.SelectedImageIndex = 0
        ndeRoot.Tag = "ROOT"
        tvTeam.Nodes.Add(ndeRoot)

        ' "M" asks for the mock team set and "R" for the live one.
        If Not clsSQL.F_DraftTeamTreeSetup(cDatabase, oDataSet, mlLeagueID, mbInSeason, IIf(mbMockDraft, "M", "R")) Then
            PPZMessageBox.Show("Error reading league team information")
            GoTo studBallerExit
        End If

        ' If that set is empty, it asks again as in season with no type, and it stops only if that
        ' is empty too.
        If oDataSet.Tables(0).Rows.Count < 1 Then
            If Not clsSQL.F_DraftTeamTreeSetup(cDatabase, oDataSet, mlLeagueID, True, "") Then GoTo studBallerExit
            If oDataSet.Tables(0).Rows.Count < 1 Then
                PPZMessageBox.Show("No teams setup for draft")
                GoTo studBallerExit
            End If
        End If

        ' maxVal starts at 0, so arrTotal always has at least one slot.
        For nCount = 0 To oDataSet.Tables(0).Rows.Count - 1
            If oDataSet.Tables(0).Rows(nCount)("teaID") > maxVal Then
                maxVal = oDataSet.Tables(0).Rows(nCount)("teaID")
            End If
        Next

        ' During a live draft existing counts are kept; otherwise every slot gets a fresh, zeroed
        ' clsPlayer.
        If mbInDraft Then
            ReDim Preserve arrTotal(maxVal)
        Else
            ReDim arrTotal(maxVal)
            For nCount = 0 To UBound(arrTotal)
                arrTotal(nCount) = New clsStructures.clsPlayer
            Next
        End If

        For nCount = 0 To oDataSet.Tables(0).Rows.Count - 1
            ndeNode1 = New TreeNode
            ndeNode1.Text = oDataSet.Tables(0).Rows(nCount)("teaName")
            ' The tag is split on ":" wherever a team ID is needed, so "TEAM:12" gives 12.
            ndeNode1.Tag = "TEAM:" & oDataSet.Tables(0).Rows(nCount)("teaID")
            lTeam = oDataSet.Tables(0).Rows(nCount)("teaID")
            ndeRoot.ImageIndex = 0
            ndeRoot.SelectedImageIndex = 0
            ndeRoot.Nodes.Add(ndeNode1)
            ndeNode1.EnsureVisible()

            ' Picks are loaded only in a draft or in season, so an idle off-season tree shows bare
            ' team names.
            If mbInDraft Or mbInSeason Then
                ' The work table is emptied and refilled once for each team in this loop.
                clsSQL.D_TeamPlayerDraft(cDatabase, 0, "")
                clsSQL.A_TeamPlayerDraft(cDatabase, mlLeagueID)

                If clsSQL.R_DraftedPlayersForTeam(cDatabase, oReader, mlLeagueID, lTeam, 0) Then
                    If oReader.HasRows Then
                        ' The loop body reads a row before its first Read call, so the reader must
                        ' already be on its first row when R_DraftedPlayersForTeam returns it.
                        Do
                            ndeNode2 = New TreeNode
                            ' Team defenses get a "TID:" tag and players "PID:", whose first
                            ' letter mnuDelete passes on as the pick type.
                            If oReader("player_position") = "DEF" Then
                                ndeNode2.Tag = "TID:" & oReader("PID")
                            Else
                                ndeNode2.Tag = "PID:" & oReader("PID")
                            End If
                            ndeNode2.Text = oReader("first_name") & " " & oReader("last_name") & "  " & oReader("player_position")
                            ndeNode2.ImageIndex = 1
                            ndeNode2.SelectedImageIndex = 1
                            ndeNode1.Nodes.Add(ndeNode2)
                            ndeNode2.EnsureVisible()
                        Loop While oReader.Read
                    End If
                End If
                If Not oReader.IsClosed Then oReader.Close()
            End If
        Next nCount


studBallerExit:
        If Not oReader Is Nothing Then
            If Not oReader.IsClosed Then oReader.Close()
        End If
        oReader = Nothing

        oDataSet = Nothing
        clsSQL = Nothing
    End Sub

    Private Sub tsTeam_TabClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsTeam.TabClick
        ' Mock and in-season lists always follow the tab; in a live off-season draft they follow
        ' it only after prep and once the draft has started.
        If mbMockDraft Or mbInSeason Then
            mlIndex = tsTeam.SelectedTabIndex
            GetPlayers(tsTeam.SelectedTabIndex)
        Else
            If Not mbCanDraft Then Exit Sub
            If Not mbInDraft Then Exit Sub
            mlIndex = tsTeam.SelectedTabIndex
            GetPlayers(tsTeam.SelectedTabIndex)
        End If
    End Sub

    Private Sub tsIndividual_TabClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsIndividual.TabClick
        If mbMockDraft Or mbInSeason Then
            mlIndex = tsIndividual.SelectedTabIndex
            GetPlayers(tsIndividual.SelectedTabIndex)
        Else
            If Not mbCanDraft Then Exit Sub
            If Not mbInDraft Then Exit Sub
            mlIndex = tsIndividual.SelectedTabIndex
            GetPlayers(tsIndividual.SelectedTabIndex)
        End If
    End Sub

    Private Sub GetPlayers(ByVal Index As Integer)
        Dim sPosition As String

        ' Each value is a quoted list for an SQL IN clause, except "D/ST", an unquoted marker that
        ' PopulatePlayerGrid checks for to list NFL teams instead.
        Select Case Index
            Case 0 ' Quarterback
                sPosition = "'QB'"
            Case 1 ' Running Back
                sPosition = "'RB'"
            Case 2 ' Wide Receiver
                sPosition = "'WR'"
            Case 3 ' Tight End
                sPosition = "'TE'"
            Case 4 ' Kicker
                sPosition = "'K'"
            Case 5 ' Defense or Defensive Line
                ' Tab 5 means team defenses when the team strip is showing, and defensive linemen
                ' otherwise.
                If tsTeam.Visible Then
                    sPosition = "D/ST"
                Else
                    sPosition = "'DE', 'DT'"
                End If
            Case 6 ' Linebacker
                sPosition = "'LB'"
            Case 7 ' Secondary
                sPosition = "'S', 'CB'"
        End Select

        If Not cDatabase.IsDBOpen Then Exit Sub
        PopulatePlayerGrid(sPosition)
    End Sub

    Private Function ValidatePlayer() As Boolean
        ' Checks the grid's current row, not the row whose button raised the event.
        If Not TotalPosition(dgPlayer.Item(dgPlayer.CurrentRowIndex, 4)) Then Exit Function
        Return True
    End Function

    Private Function TotalPosition(ByVal sPosition As String) As Boolean
        ' Overall caps apply only when the flag is "T", each to the picks of its own side. They
        ' block when the team's count has already reached the cap, they never add to the counts,
        ' and a cap of 0 means none.
        If clsTotal.TotalOffFlag = "T" And GetPlayerIndex(sPosition) < 5 Then
            ' Indexed by the team on the clock, and blocks when its offensive count already equals
            ' or passes a non-zero cap.
            If arrTotal(mlNextTeam).OffTotal >= clsTotal.OffTotal And clsTotal.OffTotal <> 0 Then
                PPZMessageBox.Show("Only allowed to draft " & clsTotal.OffTotal & IIf(clsTotal.OffTotal > 1, " offensive players.", " offensive player."))
                TotalPosition = False
                Exit Function
            Else
                TotalPosition = True
            End If
        End If

        If clsTotal.TotalDefFlag = "T" And GetPlayerIndex(sPosition) >= 5 Then
            If (arrTotal(mlNextTeam).DefTotal >= clsTotal.DefTotal) And (clsTotal.DefTotal <> 0) Then
                PPZMessageBox.Show("Only allowed to draft " & clsTotal.DefTotal & IIf(clsTotal.DefTotal > 1, " defensive players.", " defensive player."))
                TotalPosition = False
                Exit Function
            Else
                TotalPosition = True
            End If
        End If

        ' When a position cap is non-zero and not yet reached, the pick is counted here, before it
        ' is recorded, in both the position count and its side's total. With TotalQB = 2, a team
        ' holding 1 passes (1 + 1 <= 2) and moves to 2, and its next QB fails because 3 > 2. A
        ' position not listed keeps the result of the overall checks, or False if neither ran.
        Select Case sPosition
            Case "QB"
                If (clsTotal.TotalQB = 0) Then
                    TotalPosition = True
                ElseIf arrTotal(mlNextTeam).TotalQB + 1 <= clsTotal.TotalQB Then
                    arrTotal(mlNextTeam).TotalQB = arrTotal(mlNextTeam).TotalQB + 1
                    arrTotal(mlNextTeam).OffTotal = arrTotal(mlNextTeam).OffTotal + 1
                    TotalPosition = True
                Else
                    PPZMessageBox.Show("Only allowed to draft " & clsTotal.TotalQB & IIf(clsTotal.TotalQB > 1, " quarterbacks.", " quarterback."))
                    TotalPosition = False
                End If
            Case "RB"
                If (clsTotal.TotalRB = 0) Then
                    TotalPosition = True
                ElseIf arrTotal(mlNextTeam).TotalRB + 1 <= clsTotal.TotalRB Then
                    arrTotal(mlNextTeam).TotalRB = arrTotal(mlNextTeam).TotalRB + 1
                    arrTotal(mlNextTeam).OffTotal = arrTotal(mlNextTeam).OffTotal + 1
                    TotalPosition = True
                Else
                    PPZMessageBox.Show("Only allowed to draft " & clsTotal.TotalRB & IIf(clsTotal.TotalRB > 1, " running backs.", " running back."))
                    TotalPosition = False
                End If
            Case "WR"
                If (clsTotal.TotalWR = 0) Then
                    TotalPosition = True
                ElseIf arrTotal(mlNextTeam).TotalWR + 1 <= clsTotal.TotalWR Then
                    arrTotal(mlNextTeam).TotalWR = arrTotal(mlNextTeam).TotalWR + 1
                    arrTotal(mlNextTeam).OffTotal = arrTotal(mlNextTeam).OffTotal + 1
                    TotalPosition = True
                Else
                    PPZMessageBox.Show("Only allowed to draft " & clsTotal.TotalWR & IIf(clsTotal.TotalWR > 1, " wide receivers.", " wide receiver."))
                    TotalPosition = False
                End If
            Case "TE"
                If (clsTotal.TotalTE = 0) Then
                    TotalPosition = True
                ElseIf arrTotal(mlNextTeam).TotalTE + 1 <= clsTotal.TotalTE Then
                    arrTotal(mlNextTeam).TotalTE = arrTotal(mlNextTeam).TotalTE + 1
                    arrTotal(mlNextTeam).OffTotal = arrTotal(mlNextTeam).OffTotal + 1
                    TotalPosition = True
                Else
                    PPZMessageBox.Show("Only allowed to draft " & clsTotal.TotalTE & IIf(clsTotal.TotalTE > 1, " tightends.", " tightend."))
                    TotalPosition = False
                End If
            Case "K"
                If (clsTotal.TotalPK = 0) Then
                    TotalPosition = True
                ElseIf arrTotal(mlNextTeam).TotalPK + 1 <= clsTotal.TotalPK Then
                    arrTotal(mlNextTeam).TotalPK = arrTotal(mlNextTeam).TotalPK + 1
                    arrTotal(mlNextTeam).OffTotal = arrTotal(mlNextTeam).OffTotal + 1
                    TotalPosition = True
                Else
                    PPZMessageBox.Show("Only allowed to draft " & clsTotal.TotalPK & IIf(clsTotal.TotalPK > 1, " kickers.", " kicker."))
                    TotalPosition = False
                End If
            Case "LB"
                If (clsTotal.TotalLB = 0) Then
                    TotalPosition = True
                ElseIf arrTotal(mlNextTeam).TotalLB + 1 <= clsTotal.TotalLB Then
                    arrTotal(mlNextTeam).TotalLB = arrTotal(mlNextTeam).TotalLB + 1
                    arrTotal(mlNextTeam).DefTotal = arrTotal(mlNextTeam).DefTotal + 1
                    TotalPosition = True
                Else
                    PPZMessageBox.Show("Only allowed to draft " & clsTotal.TotalLB & IIf(clsTotal.TotalLB > 1, " linebackers.", " linebacker."))
                    TotalPosition = False
                End If
            Case "DE", "DT"
                If (clsTotal.TotalDL = 0) Then
                    TotalPosition = True
                ElseIf arrTotal(mlNextTeam).TotalDL + 1 <= clsTotal.TotalDL Then
                    arrTotal(mlNextTeam).TotalDL = arrTotal(mlNextTeam).TotalDL + 1
                    arrTotal(mlNextTeam).DefTotal = arrTotal(mlNextTeam).DefTotal + 1
                    TotalPosition = True
                Else
                    PPZMessageBox.Show("Only allowed to draft " & clsTotal.TotalDL & IIf(clsTotal.TotalDL > 1, " defensive linemen.", " defensive lineman."))
                    TotalPosition = False
                End If
            Case "S", "CB"
                If (clsTotal.TotalDB = 0) Then
                    TotalPosition = True
                ElseIf arrTotal(mlNextTeam).TotalDB + 1 <= clsTotal.TotalDB Then
                    arrTotal(mlNextTeam).TotalDB = arrTotal(mlNextTeam).TotalDB + 1
                    arrTotal(mlNextTeam).DefTotal = arrTotal(mlNextTeam).DefTotal + 1
                    TotalPosition = True
                Else
                    PPZMessageBox.Show("Only allowed to draft " & clsTotal.TotalDB & IIf(clsTotal.TotalDB > 1, " defensive backs.", " defensive back."))
                    TotalPosition = False
                End If
            Case "DEF"
                ' Units are counted only when TotalDefFlag is "Y". They never add to DefTotal,
                ' although GetPlayerIndex puts DEF on the defensive side for the overall check.
                If clsTotal.TotalDefFlag = "Y" Then
                    If clsTotal.TotalDEF = 0 Then
                        TotalPosition = True
                    ElseIf arrTotal(mlNextTeam).TotalDEF + 1 <= clsTotal.TotalDEF Then
                        arrTotal(mlNextTeam).TotalDEF = arrTotal(mlNextTeam).TotalDEF + 1
                        TotalPosition = True
                    Else
                        PPZMessageBox.Show("Only allowed to draft " & clsTotal.TotalDEF & IIf(clsTotal.TotalDEF > 1, " defensive units.", " defensive unit."))
                        TotalPosition = False
                    End If
                Else
                    TotalPosition = True
                End If
        End Select
    End Function

    Private Sub SetNextNode()
        Dim arTagsSnake() As String
        Dim arTagTemp() As String
        Dim arTags() As String
        Dim lLead As Integer
        Dim lCounter As Short
        Dim nCount As Short
        Dim nodeMax As TreeNode
        Dim nodeMaxSnakeEnd2 As TreeNode
        Dim nodeMaxSnakeBegin As TreeNode
        Dim nodeMaxSnakeEnd As TreeNode
        Dim nodeTemp As TreeNode
        Dim sNode As String

        ' Straight order: the team with the fewest picks is next, and ties go to the earliest
        ' node. With pick counts 3, 2 and 2, the second team is next, and lLead = 2 is the number
        ' of rounds it has finished.
        If mbSnake = False Then
            If ndeRoot.GetNodeCount(False) > 0 Then
                nodeTemp = ndeRoot.FirstNode
                arTags = Split(nodeTemp.Tag, ":")
                mlNextTeam = arTags(1).ToString
                lLead = nodeTemp.GetNodeCount(False)
                sNode = nodeTemp.Text
            Else
                Exit Sub
            End If
            For nCount = 1 To ndeRoot.GetNodeCount(False) - 1
                nodeTemp = nodeTemp.NextNode
                If lLead > nodeTemp.GetNodeCount(False) Then
                    lLead = nodeTemp.GetNodeCount(False)
                    arTags = Split(nodeTemp.Tag, ":")
                    mlNextTeam = arTags(1).ToString
                    sNode = nodeTemp.Text
                End If
            Next nCount
        Else
            nodeMaxSnakeEnd2 = ndeRoot.LastNode
            nodeMaxSnakeEnd = ndeRoot.FirstNode
            ' mlNextTeam still holds the team that just picked. If that is the last team, it picks
            ' again and the order turns backward. If it is the first team and has more than one
            ' pick, it also picks again and the order turns forward. A set mbFirst is cleared, so
            ' each end team picks twice only once per turn.
            If Not mbFirst Then
                arTagsSnake = Split(nodeMaxSnakeEnd2.Tag, ":")
                arTagTemp = Split(nodeMaxSnakeEnd.Tag, ":")
                If CLng(arTagsSnake(1).ToString) = mlNextTeam Then
                    lLead = nodeMaxSnakeEnd2.GetNodeCount(False)
                    mbSnakeDirection = True
                    mbFirst = True
                ElseIf CLng(arTagTemp(1).ToString) = mlNextTeam And nodeMaxSnakeEnd.GetNodeCount(False) > 1 Then
                    lLead = nodeMaxSnakeEnd2.GetNodeCount(False)
                    mbSnakeDirection = False
                    mbFirst = True
                Else
                    mbFirst = False
                End If
            Else
                mbFirst = False
            End If

            If mbFirst = True And mbSnakeDirection = True Then
                arTagsSnake = Split(nodeMaxSnakeEnd2.Tag, ":")
                mlNextTeam = arTagsSnake(1).ToString
                sNode = nodeMaxSnakeEnd2.Text
            ElseIf mbFirst = True And mbSnakeDirection = False Then
                arTagTemp = Split(nodeMaxSnakeEnd.Tag, ":")
                mlNextTeam = arTagTemp(1).ToString
                sNode = nodeMaxSnakeEnd.Text
            ElseIf mbSnakeDirection = True Then
                If nodeMaxSnakeEnd2.GetNodeCount(False) > 0 Then
                    nodeMax = nodeMaxSnakeEnd2.PrevNode
                    arTags = Split(nodeMax.Tag, ":")
                    mlNextTeam = arTags(1).ToString
                    lLead = nodeMax.GetNodeCount(False)
                    sNode = nodeMax.Text
                Else
                    Exit Sub
                End If
                For nCount = 1 To ndeRoot.GetNodeCount(False) - 2
                    nodeMax = nodeMax.PrevNode
                    If lLead > nodeMax.GetNodeCount(False) Then
                        lLead = nodeMax.GetNodeCount(False)
                        arTags = Split(nodeMax.Tag, ":")
                        mlNextTeam = arTags(1).ToString
                        sNode = nodeMax.Text
                    End If
                Next nCount
            Else
                If ndeRoot.GetNodeCount(False) > 0 Then
                    nodeMaxSnakeBegin = ndeRoot.FirstNode
                    arTags = Split(nodeMaxSnakeBegin.Tag, ":")
                    mlNextTeam = arTags(1).ToString
                    lLead = nodeMaxSnakeBegin.GetNodeCount(False)
                    sNode = nodeMaxSnakeBegin.Text
                Else
                    Exit Sub
                End If
                For nCount = 1 To ndeRoot.GetNodeCount(False) - 1
                    nodeMaxSnakeBegin = nodeMaxSnakeBegin.NextNode
                    If lLead > nodeMaxSnakeBegin.GetNodeCount(False) Then
                        lLead = nodeMaxSnakeBegin.GetNodeCount(False)
                        arTags = Split(nodeMaxSnakeBegin.Tag, ":")
                        mlNextTeam = arTags(1).ToString
                        sNode = nodeMaxSnakeBegin.Text
                    End If
                Next nCount
            End If
        End If

        lblTeam.Text = sNode.ToUpper
        lblTeam.Visible = True
        lblTime.Visible = True

        lblTime.Text = msDraftTime
        lblTime.ImageIndex = 0

        ' In a mock, a USER team takes a preset pick for this round if AddKeeperPlayer has one,
        ' and otherwise waits for a Draft click. A computer team takes its preset pick or the next
        ' best player. lLead + 1 is the round being picked, so a team with 4 picks is on round 5.
        If mbMockDraft Then
            For lCounter = 0 To UBound(arrMock)
                If arrMock(lCounter).TeamID = mlNextTeam Then
                    If arrMock(lCounter).Type = "USER" Then
                        banWait.Visible = False
                        Me.Refresh()
                        AddKeeperPlayer(arrMock(lCounter).TeamID, arrMock(lCounter).Order, lLead + 1)
                        If mbFinished Then Exit Sub
                        Exit For
                    End If
                    If mbFinished Then
                        Exit Sub
                    Else
                        banWait.Visible = True
                        banWait.BringToFront()
                        Me.Refresh()
                        If Not AddKeeperPlayer(arrMock(lCounter).TeamID, arrMock(lCounter).Order, lLead + 1) Then DraftPlayer(arrMock(lCounter).TeamID, arrMock(lCounter).Order)
                    End If
                End If
            Next lCounter
        End If

        ' Rounds left follow the team on the clock: with 15 rounds, a team with 15 picks gives 0
        ' and ends the draft. mbFinished keeps FinishDraft to one call while nested calls return.
        mlNumRounds = mlTotalRounds - lLead
        If mlNumRounds = 0 Then
            If Not mbFinished Then FinishDraft()
            mbFinished = True
            Exit Sub
        Else
            lblTime.Text = msDraftTime
            ' Each new team on the clock starts with the full time limit.
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If lblTime.Visible = True Then
            Dim parts() As String
            Dim lSeconds As Integer
            Dim lMinutes As Integer
            Dim sMinutes As String
            Dim sSeconds As String
            Dim sString As String
            sString = lblTime.Text
            ' The label must hold "mm:ss"; 01:00 becomes 00:59 and turns to image 1, used whenever
            ' less than one minute is left.
            parts = sString.Split(":")
            lSeconds = parts(1)
            lMinutes = parts(0)
            If lSeconds > 0 Then
                lSeconds = lSeconds - 1
            ElseIf lMinutes > 0 Then
                lMinutes = lMinutes - 1
                lSeconds = 59
            ElseIf lMinutes = 0 And lSeconds = 0 Then
                sString = "TIMES UP"
                Timer1.Enabled = False
            End If
            If lMinutes < 1 Then
                lblTime.ImageIndex = 1
            Else
                lblTime.ImageIndex = 0
            End If
            If Timer1.Enabled = True Then
                sMinutes = lMinutes
                sSeconds = lSeconds
                sString = sMinutes.PadLeft(2, "0") & ":" & sSeconds.PadLeft(2, "0")
            End If
            lblTime.Text = sString
        End If
    End Sub

    Public Sub SetFirstNode()
        Dim clsSQL As New clsSQL
        Dim arTemp() As String
        Dim lCount As Short
        Dim ndes As TreeNode
        Dim oReader As OleDb.OleDbDataReader

        ' The work table is emptied and refilled before reading the resume point; either failure
        ' ends the start.
        If Not clsSQL.D_TeamPlayerDraft(cDatabase, 0, "") Then
            PPZMessageBox.Show("Error in deleting player draft table")
            GoTo studBallerExit
        End If

        If Not clsSQL.A_TeamPlayerDraft(cDatabase, mlLeagueID) Then
            PPZMessageBox.Show("Error in updating player draft table")
            GoTo studBallerExit
        End If

        If Not clsSQL.R_League(cDatabase, oReader, "leaRoundsComp, leaDraftPosition, leaDraftSequence", mlLeagueID, "", "") Then
            PPZMessageBox.Show("Error getting league parameters")
            GoTo studBallerExit
        End If

        If Not oReader.HasRows Then
            PPZMessageBox.Show("Error getting league parameters")
            GoTo studBallerExit
        End If

        ' A position below 1 means a fresh draft: the first team node starts, going forward, and
        ' the tree is not rebuilt.
        If oReader("leaDraftPosition") < 1 Then
            arTemp = Split(ndeRoot.FirstNode.Tag, ":")
            mlNextTeam = CLng(arTemp(1).ToString)
            lblTeam.Text = ndeRoot.FirstNode.Text
            lblTeam.Visible = True
            lblTime.Text = msDraftTime
            Timer1.Enabled = True
            mbSnakeDirection = False
        Else
            ' Resume: leaDraftPosition is a team ID, rounds left are total minus rounds completed,
            ' and "D" resumes the backward direction.
            mlNextTeam = oReader("leaDraftPosition")
            mlNumRounds = mlTotalRounds - oReader("leaRoundsComp")
            mbSnakeDirection = IIf(oReader("leaDraftSequence") = "D", True, False)

            ndes = ndeRoot.FirstNode

            arTemp = Split(ndeRoot.FirstNode.Tag, ":")
            ' Walks the team nodes in order only to put the saved team's name on the label.
            For lCount = 0 To ndeRoot.GetNodeCount(False) - 1
                If mlNextTeam = CLng(arTemp(1).ToString) Then
                    lblTeam.Visible = True
                    lblTeam.Text = ndes.Text
                    Exit For
                End If
                ndes = ndes.NextNode
                arTemp = Split(ndes.Tag, ":")
            Next lCount

            ' The reader is closed before SetupTree, which opens its own readers on the same
            ' database.
            If Not oReader Is Nothing Then
                If Not oReader.IsClosed Then oReader.Close()
            End If
            SetupTree()

            lblTime.Text = msDraftTime
            Timer1.Enabled = True
        End If

studBallerExit:
        If Not oReader Is Nothing Then
            If Not oReader.IsClosed Then oReader.Close()
        End If
        oReader = Nothing
        clsSQL = Nothing
    End Sub

    Private Sub DraftPlayer(ByVal lTeamID As Integer, ByVal lOrder As Integer)
        Dim clsSQL As New clsSQL
        Dim lPlayerID As Integer

        Dim ndeRoot As TreeNode = tvTeam.Nodes.Item(0)
        ' lOrder is the team's 1-based position under the root, taken from arrMock.
        Dim ndeClicked As TreeNode = ndeRoot.Nodes.Item(lOrder - 1)

        Dim nodNew As TreeNode
        Dim sInfo As String
        Dim sFirst As String
        Dim sLast As String
        Dim sPosition As String

        ' A team that already holds every round is skipped, and no further SetNextNode call is
        ' made from here.
        If ndeClicked.GetNodeCount(False) = mlTotalRounds Then Exit Sub

        ' "P" means a player and "T" a team defense; any other result adds nothing and ends
        ' without moving the draft on.
        sInfo = cMockDraft.GetNextBestPlayer(clsStart, lPlayerID, sFirst, sLast, sPosition, lTeamID)

        nodNew = New TreeNode
        If sInfo = "P" Then
            nodNew.Tag = "PID:" & lPlayerID
            nodNew.ImageIndex = 1
            nodNew.SelectedImageIndex = 1
            nodNew.Text = sFirst & " " & sLast & "  " & sPosition
            ndeClicked.Nodes.Add(nodNew)
        ElseIf sInfo = "T" Then
            nodNew.Tag = "TID:" & lPlayerID
            nodNew.ImageIndex = 1
            nodNew.SelectedImageIndex = 1
            nodNew.Text = sFirst & " " & sLast & "  " & sPosition
            ndeClicked.Nodes.Add(nodNew)
        Else : Exit Sub
        End If

        ' The pick number is the team's node count after the add, so a team's fifth pick saves 5.
        clsSQL.A_DraftedPlayer(cDatabase, mlLeagueID, lTeamID, lPlayerID, ndeClicked.GetNodeCount(False), sPosition, "Y", "D")
        clsSQL.A_TeamPlayerDraft(cDatabase, lPlayerID, sPosition)

        ' The grid moves to the position just picked so the drafted player leaves the list.
        mlIndex = GetPlayerIndex(sPosition)
        GetPlayers(mlIndex)

        ' Moves to the next team; in a mock this may run more computer picks before returning.
        SetNextNode()
    End Sub

    Private Function AddKeeperPlayer(ByVal lTeamID As Integer, ByVal lOrder As Long, ByVal lRound As Integer) As Boolean
        Dim clsSQL As New clsSQL
        Dim lPlayerID As Integer

        Dim ndeRoot As TreeNode = tvTeam.Nodes.Item(0)
        Dim ndeClicked As TreeNode = ndeRoot.Nodes.Item(CInt(lOrder - 1))

        Dim nodNew As TreeNode
        Dim sInfo As String
        Dim sFirst As String
        Dim sLast As String
        Dim sPosition As String

        ' Only a team still short of this round can take its preset pick; otherwise the function
        ' returns False and a computer caller drafts by ranking instead.
        If ndeClicked.GetNodeCount(False) = mlTotalRounds Then Exit Function
        If ndeClicked.GetNodeCount(False) >= lRound Then Exit Function

        ' False when the team has no preset player for this round, so the caller falls back to
        ' DraftPlayer.
        If Not cMockDraft.TeamHasPlayerInRound(lTeamID, lRound, lPlayerID, sFirst, sLast, sPosition, sInfo) Then Exit Function
        nodNew = New TreeNode

        If sInfo = "P" Then
            nodNew.Tag = "PID:" & lPlayerID
            nodNew.ImageIndex = 1
            nodNew.SelectedImageIndex = 1
            nodNew.Text = sFirst & " " & sLast & "  " & sPosition
            ndeClicked.Nodes.Add(nodNew)
        ElseIf sInfo = "T" Then
            nodNew.Tag = "TID:" & lPlayerID
            nodNew.ImageIndex = 1
            nodNew.SelectedImageIndex = 1
            nodNew.Text = sFirst & " " & sLast & "  " & sPosition
            ndeClicked.Nodes.Add(nodNew)
        Else : Exit Function
        End If

        clsSQL.A_DraftedPlayer(cDatabase, mlLeagueID, lTeamID, lPlayerID, ndeClicked.GetNodeCount(False), sPosition, "Y", "D")
        clsSQL.A_TeamPlayerDraft(cDatabase, lPlayerID, sPosition)

        mlIndex = GetPlayerIndex(sPosition)
        GetPlayers(mlIndex)

        ' Set before SetNextNode, but the caller sees it only after every nested pick started
        ' there has returned.
        AddKeeperPlayer = True
        SetNextNode()
    End Function

    ''' <summary>
    ''' Maps a position to its tab index; DEF shares 5 with linemen, and anything unlisted returns
    ''' 0, which TotalPosition counts as offense.
    ''' </summary>
    Private Function GetPlayerIndex(ByVal sPosition As String) As Integer
        Select Case sPosition
            Case "QB"
                GetPlayerIndex = 0
            Case "RB"
                GetPlayerIndex = 1
            Case "WR"
                GetPlayerIndex = 2
            Case "TE"
                GetPlayerIndex = 3
            Case "K"
                GetPlayerIndex = 4
            Case "DEF"
                GetPlayerIndex = 5
            Case "DE", "DT"
                GetPlayerIndex = 5
            Case "LB"
                GetPlayerIndex = 6
            Case "S", "CB"
                GetPlayerIndex = 7
        End Select
    End Function

    Private Sub FinishDraft()
        PPZMessageBox.Show("Draft has been completed.")
        Timer1.Enabled = False
        mbSnakeDirection = False
        banWait.Visible = False
        Me.Refresh()
        ' Saves the finished state through StopDraft, so leaRoundsComp equals the full round
        ' count.
        StopDraft()
        mbInDraft = False
    End Sub

    ''' <summary>
    ''' Saves leaRoundsComp = total − remaining rounds, e.g. 15 − 9 = 6, along with the team on the
    ''' clock, for SetFirstNode to read back. leaDraftSequence is not written here, and a mock
    ''' writes nothing, so the live draft's state stays.
    ''' </summary>
    Public Sub StopDraft()
        Dim clsSQL As New clsSQL
        Dim sSQL As String

        ' leaInDraft is set back to 'N' together with the resume point.
        sSQL = "leaInDraft = 'N', leaRoundsComp = " & CStr(mlTotalRounds - mlNumRounds) & ", leaDraftPosition = " & CStr(mlNextTeam)

        If Not mbMockDraft Then
            If Not clsSQL.U_League(cDatabase, sSQL, mlLeagueID) Then PPZMessageBox.Show("Error in stopping draft")
        End If
        lblTime.Visible = False
        lblTeam.Visible = False
        mbInDraft = False
        Timer1.Enabled = False
        ' The grid is emptied through ClearGrid whether or not anything was saved.
        ClearGrid()
        btnStartDraft.Caption = "START DRAFT"
        btnPrep.Enabled = True
        btnClearDraft.Enabled = True
    End Sub

    Private Sub ClearGrid()
        ' Binds the grid through PopulatePlayerGrid with the position 'CLEAR', then hides headers
        ' and the projection panel.
        PopulatePlayerGrid("'CLEAR'")
        dgPlayer.ColumnHeadersVisible = False
        dgProjected.Visible = False
        lblStat.Visible = False
    End Sub

    Private Sub PopulatePlayerGrid(ByVal sPosition As String)
        Dim oDataSet As DataSet
        Dim clsSQL As New clsSQL

        ' NFL teams are aliased to the player column names, with position fixed to 'DEF', so the
        ' same column styles and indexes serve both lists.
        If sPosition = "D/ST" Then
            If Not clsSQL.F_NFLTeams(cDatabase, oDataSet, "team_ID as player_ID, city as first_name, 'DEF' as player_position, name as last_name, alias, 'SCOUT' as btnScout, 'DRAFT' as btnDraft", mlLeagueID, "city,name", True) Then GoTo studBallerStop
        Else
            ' Either failure jumps past the binding, and the grid keeps its previous rows.
            If Not clsSQL.F_NFLPlayers(cDatabase, oDataSet, mlLeagueID, "'SCOUT' as btnScout, 'DRAFT' as btnDraft", sPosition, True) Then GoTo studBallerStop
        End If

        ' Under Mono a grid bound again keeps no columns unless it is unbound first.
        If dgPlayer.CurrentRowIndex >= 0 Then For i As Integer = 0 To dgPlayer.BindingContext(dgPlayer.DataSource, dgPlayer.DataMember).Count - 1 : dgPlayer.UnSelect(i) : Next ' Mono keeps selected rows through the binding.
        dgPlayer.DataSource = Nothing
        dgPlayer.DataMember = oDataSet.Tables(0).TableName
        dgPlayer.DataSource = oDataSet.DefaultViewManager
        dgPlayer.ParentRowsVisible = False
        dgPlayer.CaptionVisible = False
        dgPlayer.ReadOnly = True
        dgPlayer.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None

        SetupPlayerGrid()

        If dgPlayer.CurrentRowIndex >= 0 And oDataSet.Tables(0).Rows.Count > 0 Then ' Mono keeps row 0 current in an empty list.
            dgPlayer.Select(dgPlayer.CurrentRowIndex)
            dgProjected.Visible = True
            lblStat.Visible = True
            ' The projection panel follows the current row, using its position in column 4 and ID
            ' in column 3.
            cDraft.PopulateProjectedGrid(dgProjected, dgPlayer.Item(dgPlayer.CurrentRowIndex, 4), dgPlayer.Item(dgPlayer.CurrentRowIndex, 3))
        End If

        Dim oText As Control
        Dim oTextBox As DataGridTextBox
        For Each oText In dgPlayer.Controls
            oTextBox = New DataGridTextBox
            If oText.GetType Is oTextBox.GetType Then oText.Enabled = False
            If oText.GetType Is oTextBox.GetType Then oText.MaximumSize = New Size(1, 1) ' Mono gives a disabled box's clicks to the box, Windows to the grid: at 1 x 1 a cell's double-click reaches the grid.
        Next

studBallerStop:
        oDataSet = Nothing
        clsSQL = Nothing
    End Sub

    Private Sub SetupPlayerGrid()
        ' The old button columns' mouse handlers are removed with their columns, so that a click
        ' runs only the new columns' buttons.
        For Each oldTs As DataGridTableStyle In dgPlayer.TableStyles
            For Each oldCol As DataGridColumnStyle In oldTs.GridColumnStyles
                If TypeOf oldCol Is DataGridButton.DataGridButtonColumn Then
                    RemoveHandler dgPlayer.MouseDown, AddressOf CType(oldCol, DataGridButton.DataGridButtonColumn).HandleMouseDown
                    RemoveHandler dgPlayer.MouseUp, AddressOf CType(oldCol, DataGridButton.DataGridButtonColumn).HandleMouseUp
                End If
            Next
        Next
        dgPlayer.TableStyles.Clear()
        Dim oColStyle As DataGridButton.DataGridButtonColumn
        Dim oTextStyle As DataGridTextBoxColumn

        ' A table style applies only when its MappingName equals the grid's DataMember, the bound
        ' table's name.
        Dim ts As New DataGridTableStyle
        ts.MappingName = dgPlayer.DataMember
        ts.MappingName = dgPlayer.DataMember

        ' Column order sets the indexes used across the form: 0 first name, 1 last name, 2 team, 3
        ' ID and 4 position, both hidden at width 0, 5 Scout and 6 Draft.
        oTextStyle = New DataGridTextBoxColumn
        oTextStyle.MappingName = "first_name"
        oTextStyle.Width = 115
        oTextStyle.ReadOnly = True
        oTextStyle.HeaderText = "FIRST NAME"
        ts.GridColumnStyles.Add(oTextStyle)

        oTextStyle = New DataGridTextBoxColumn
        oTextStyle.MappingName = "last_name"
        oTextStyle.Width = 130
        oTextStyle.ReadOnly = True
        oTextStyle.HeaderText = "LAST NAME"
        ts.GridColumnStyles.Add(oTextStyle)

        oTextStyle = New DataGridTextBoxColumn
        oTextStyle.MappingName = "alias"
        oTextStyle.Width = 52
        oTextStyle.ReadOnly = True
        oTextStyle.HeaderText = "TEAM"
        ts.GridColumnStyles.Add(oTextStyle)

        oTextStyle = New DataGridTextBoxColumn
        oTextStyle.MappingName = "player_id"
        oTextStyle.Width = 0
        oTextStyle.ReadOnly = True
        oTextStyle.HeaderText = "ID"
        ts.GridColumnStyles.Add(oTextStyle)

        oTextStyle = New DataGridTextBoxColumn
        oTextStyle.MappingName = "player_position"
        oTextStyle.Width = 0
        oTextStyle.ReadOnly = True
        oTextStyle.HeaderText = "POSITION"
        ts.GridColumnStyles.Add(oTextStyle)

        ' The number passed to each button column matches its column index, which dgPlayer_Click
        ' also tests.
        oColStyle = New DataGridButton.DataGridButtonColumn(5)
        oColStyle.HeaderText = ""
        oColStyle.MappingName = "btnScout"
        oColStyle.NullText = "SCOUT"
        AddHandler oColStyle.CellButtonClicked, AddressOf ScoutPlayerClick
        ' Each button column sees the grid's mouse events through these handlers; SetupPlayerGrid
        ' removes them again on its next run.
        AddHandler Me.dgPlayer.MouseDown, AddressOf oColStyle.HandleMouseDown
        AddHandler Me.dgPlayer.MouseUp, AddressOf oColStyle.HandleMouseUp
        ts.GridColumnStyles.Add(oColStyle)

        oColStyle = New DataGridButton.DataGridButtonColumn(6)
        oColStyle.HeaderText = ""
        oColStyle.MappingName = "btnDraft"
        oColStyle.NullText = "DRAFT"
        AddHandler oColStyle.CellButtonClicked, AddressOf DraftPlayerClick
        AddHandler Me.dgPlayer.MouseDown, AddressOf oColStyle.HandleMouseDown
        AddHandler Me.dgPlayer.MouseUp, AddressOf oColStyle.HandleMouseUp
        ts.GridColumnStyles.Add(oColStyle)

        ts.AlternatingBackColor = System.Drawing.SystemColors.InactiveCaptionText
        ts.SelectionBackColor = System.Drawing.ColorTranslator.FromOle(RGB(120, 255, 156))
        ts.SelectionForeColor = System.Drawing.Color.Black

        dgPlayer.TableStyles.Add(ts)
    End Sub

    Private Sub ScoutPlayerClick(ByVal sender As Object, ByVal e As DataGridButton.DataGridCellButtonClickEventArgs)
        ' At most one stats window per click in column 5; dgPlayer_Click re-arms it.
        If mbScoutClicked Then Exit Sub
        If e.RowIndex < 0 OrElse IsDBNull(dgPlayer.Item(e.RowIndex, 3)) Then Exit Sub ' Mono's blank new row holds no player.

        mbScoutClicked = True
        BrowseStats.Show(cDatabase, dgPlayer.Item(e.RowIndex, 3), dgPlayer.Item(e.RowIndex, 4), mbInSeason, mlLeagueID)
    End Sub

    Private Sub DraftPlayerClick(ByVal sender As Object, ByVal e As DataGridButton.DataGridCellButtonClickEventArgs)
        Dim lCount As Integer
        Dim nodeTemp As New TreeNode
        Dim nodNew As TreeNode
        Dim oClsSQL As New clsSQL
        Dim sTag As String

        If mbAlreadyClicked Then Exit Sub
        If e.RowIndex < 0 OrElse IsDBNull(dgPlayer.Item(e.RowIndex, 3)) Then Exit Sub ' Mono's blank new row holds no player.

        Dim arTags() As String
        ' Finds the tree node of the team on the clock; if none matches, no pick is recorded but
        ' SetNextNode still runs.
        For lCount = 0 To ndeRoot.GetNodeCount(False) - 1
            nodeTemp = ndeRoot.Nodes(lCount)
            sTag = nodeTemp.Tag
            arTags = sTag.Split(":")
            If CLng(arTags(1)) = mlNextTeam Then

                ' TotalPosition counts the pick before it is saved; a refusal re-arms nothing,
                ' runs no SetNextNode, and leaves the same team on the clock.
                If ValidatePlayer() Then
                    nodNew = New TreeNode
                    If dgPlayer.Item(e.RowIndex, 4) <> "DEF" Then
                        nodNew.Tag = "PID:" & dgPlayer.Item(e.RowIndex, 3)
                        nodNew.ImageIndex = 1
                        nodNew.SelectedImageIndex = 1
                        nodNew.Text = dgPlayer.Item(e.RowIndex, 0) & " " & dgPlayer.Item(e.RowIndex, 1) & "  " & dgPlayer.Item(e.RowIndex, 4)
                        nodeTemp.Nodes.Add(nodNew)
                    ElseIf dgPlayer.Item(e.RowIndex, 4) = "DEF" Then
                        nodNew.Tag = "TID:" & dgPlayer.Item(e.RowIndex, 3)
                        nodNew.ImageIndex = 1
                        nodNew.SelectedImageIndex = 1
                        nodNew.Text = dgPlayer.Item(e.RowIndex, 0) & " " & dgPlayer.Item(e.RowIndex, 1) & "  " & dgPlayer.Item(e.RowIndex, 4)
                        nodeTemp.Nodes.Add(nodNew)
                    End If
                    ' The pick number is the node count after the add; the mock flag tells mock
                    ' picks from live ones.
                    oClsSQL.A_DraftedPlayer(cDatabase, mlLeagueID, mlNextTeam, dgPlayer.Item(e.RowIndex, 3), nodeTemp.GetNodeCount(False), dgPlayer.Item(e.RowIndex, 4), IIf(mbMockDraft, "Y", "N"), "D")
                    oClsSQL.A_TeamPlayerDraft(cDatabase, dgPlayer.Item(e.RowIndex, 3), dgPlayer.Item(e.RowIndex, 4))
                    ' The list is reloaded on the tab that is showing, so the drafted player
                    ' leaves it.
                    If tsIndividual.Visible Then
                        GetPlayers(tsIndividual.SelectedTabIndex)
                    Else
                        GetPlayers(tsTeam.SelectedTabIndex)
                    End If
                    Exit For
                Else
                    mbAlreadyClicked = True
                    Exit Sub
                End If
            End If
        Next lCount
        mbAlreadyClicked = True
        ' Moves the draft on; in a mock the computer teams that follow pick before this returns.
        SetNextNode()
    End Sub

    Private Sub dgPlayer_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgPlayer.CurrentCellChanged
        If dgPlayer.CurrentRowIndex < 0 Then Exit Sub
        dgPlayer.Select(dgPlayer.CurrentRowIndex)
    End Sub

    Private Sub dgPlayer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgPlayer.Click
        ' Ignored on an empty grid, where there is no current cell.
        If dgPlayer.VisibleRowCount < 1 Then Exit Sub

        ' A click on the Draft or Scout column only re-arms that button's guard; any other column
        ' loads the projection for the current row.
        If dgPlayer.CurrentCell.ColumnNumber = 6 Then
            mbAlreadyClicked = False
        ElseIf dgPlayer.CurrentCell.ColumnNumber = 5 Then
            mbScoutClicked = False
        Else
            dgProjected.Visible = True
            lblStat.Visible = True
            cDraft.PopulateProjectedGrid(dgProjected, CStr(dgPlayer.Item(dgPlayer.CurrentRowIndex, 4)), CLng(dgPlayer.Item(dgPlayer.CurrentRowIndex, 3)))
        End If
    End Sub

    Private Sub PopulateTotalsArray()
        Dim clsSQL As New clsSQL
        Dim lLBTotal As Long
        Dim lOffTotal As Long
        ' DE and DT, and S and CB, come as separate rows that add up to one limit.
        Dim lDLTotal As Long
        Dim lDBTotal As Long
        Dim lTeamID As Long
        Dim oReader As OleDb.OleDbDataReader

        ' Rows hold dftTeamID, player_position and player_count, and the loop reads the first row
        ' before any Read, so the reader must already be on it.
        If clsSQL.R_PositionTotalsForTeam(cDatabase, oReader, mlLeagueID) Then
            If oReader.HasRows Then
                Do
                    ' Rows come ordered by team, so the running totals start again with each team.
                    If oReader("dftTeamID") <> lTeamID Then
                        lOffTotal = 0
                        lLBTotal = 0
                        lDLTotal = 0
                        lDBTotal = 0
                    End If
                    lTeamID = oReader("dftTeamID")

                    ' Team IDs beyond arrTotal are skipped; Continue Do still goes through the
                    ' Read in the loop condition.
                    If lTeamID > UBound(arrTotal) Then Continue Do

                    Select Case oReader.Item("player_position")
                        Case "QB"
                            arrTotal(lTeamID).TotalQB = oReader("player_count")
                            lOffTotal = lOffTotal + oReader("player_count")
                        Case "RB"
                            arrTotal(lTeamID).TotalRB = oReader("player_count")
                            lOffTotal = lOffTotal + oReader("player_count")
                        Case "WR"
                            arrTotal(lTeamID).TotalWR = oReader("player_count")
                            lOffTotal = lOffTotal + oReader("player_count")
                        Case "TE"
                            arrTotal(lTeamID).TotalTE = oReader("player_count")
                            lOffTotal = lOffTotal + oReader("player_count")
                        Case "K"
                            arrTotal(lTeamID).TotalPK = oReader("player_count")
                            lOffTotal = lOffTotal + oReader("player_count")
                        Case "LB"
                            arrTotal(lTeamID).TotalLB = oReader("player_count")
                            lLBTotal = lLBTotal + oReader("player_count")
                        ' A DE row of 2 then a DT row of 1 give TotalDL = 3; each row also adds to
                        ' lLBTotal, which holds all defensive picks, not only linebackers.
                        Case "DE", "DT"
                            lDLTotal = lDLTotal + oReader("player_count")
                            arrTotal(lTeamID).TotalDL = lDLTotal
                            lLBTotal = lLBTotal + oReader("player_count")
                        Case "S", "CB"
                            lDBTotal = lDBTotal + oReader("player_count")
                            arrTotal(lTeamID).TotalDB = lDBTotal
                            lLBTotal = lLBTotal + oReader("player_count")
                        Case "DEF"
                            arrTotal(lTeamID).TotalDEF = oReader("player_count")
                    End Select

                    ' The overall counts are written only when the matching overall cap is on.
                    If clsTotal.TotalOffFlag = "T" Then
                        arrTotal(lTeamID).OffTotal = lOffTotal
                    End If
                    If clsTotal.TotalDefFlag = "T" Then
                        arrTotal(lTeamID).DefTotal = lLBTotal
                    End If
                Loop While oReader.Read
            End If
        End If

        If Not oReader Is Nothing Then
            If Not oReader.IsClosed Then oReader.Close()
        End If
        oReader = Nothing
        clsSQL = Nothing
    End Sub

    Private Sub btnAdjust_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnAdjust.Click
        RankOrder.Show(cDatabase, mlLeagueID)
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Dim clsSQL As New clsSQL
        Dim sType As String
        Dim lPlayerID As Long
        Dim sNodeType As String

        If mtvNode Is Nothing Then Exit Sub

        sNodeType = mtvNode.Tag
        ' Tags "PID:" and "TID:" give "ID" here, while team tags ("TEAM:") and the root ("ROOT")
        ' do not, so only pick nodes are deleted.
        If sNodeType.Substring(1, 2) <> "ID" Then Exit Sub
        ' "TID:12" gives ID 12 and type "T".
        lPlayerID = CLng(sNodeType.Substring(4))
        sType = sNodeType.Substring(0, 1)

        ' The node is removed only if both deletes succeed, so the tree matches the database.
        If Not clsSQL.D_TeamPlayerDraft(cDatabase, lPlayerID, sType) Then GoTo studBallerGet
        If Not clsSQL.D_DraftPlayer(cDatabase, mlLeagueID, lPlayerID, sType) Then GoTo studBallerGet
        mtvNode.Remove() ' Mono's TreeView.Nodes.Remove finds only the root's own nodes.
        GetPlayers(mlIndex)
        ' In season no draft is running, so the team on the clock is not worked out again.
        If Not mbInSeason Then SetNextNode()

studBallerGet:
        clsSQL = Nothing
    End Sub

    Private Sub tvTeam_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvTeam.MouseDown
        ' Only right-clicks set the target, so a left-click does not change what the menu deletes.
        If e.Button = Windows.Forms.MouseButtons.Right Then _
                mtvNode = tvTeam.GetNodeAt(New Point(e.X, e.Y))
    End Sub
End Class
