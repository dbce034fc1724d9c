' Edits a league's scoring rules through a three-level tree of positions, categories and types
' built from default scoring rows. Each type is scored either by a flat rate typed into text boxes
' or by start, end and points tiers kept in a data grid. Selecting a type sets the mode in
' mbFlatRate, and DetermineFrame shows the matching frame. The accept, delete, switch, grid-button
' and menu handlers then write through Globals.clsSQL for the league in mlLeagueID. Each node's
' ImageIndex records its state, with 0 for none, 1 for set up and 2 for partly set up; GetColor
' marks nodes after the tree is built, and GetParentColor rolls child states up after changes.
Option Strict Off
Option Explicit On

Imports OleDb
Friend Class frmScoreSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The three values match the ImageIndex states that the tree nodes use: 0 for no scoring
    ''' rules, 1 for rules set up, and 2 for a parent whose children are only partly set up.
    ''' </summary>
    Private Const NO As Integer = 0
    Private Const YES As Integer = 1
    Private Const [PARTIAL] As Integer = 2

    ''' <summary>
    ''' True when the selected type is edited as a flat rate and false for tiers. It is set in
    ''' treeSystem_AfterSelect and flipped by ChangeScoreTypeClick, and the accept, delete and
    ''' switch handlers branch on it.
    ''' </summary>
    Private mbFlatRate As Boolean
    ''' <summary>
    ''' True while the per-yards box is shown, so that Enter in that box, rather than in the points
    ''' box, submits the flat rate.
    ''' </summary>
    Private mbPer As Boolean
    ''' <summary>
    ''' Root node of the tree, tagged ROOT; every coloring pass starts from it.
    ''' </summary>
    Private ndeRoot As TreeNode
    Private msTo As String
    Private msFrom As String
    ''' <summary>
    ''' Grid row under the last right-click, or -1 when the click hit no row; mnuDelete_Click
    ''' deletes this row.
    ''' </summary>
    Private mlRow As Long
    ''' <summary>
    ''' Number of tier rows returned by the last grid load in PopulateGrid.
    ''' </summary>
    Private NumRows As Long
    ''' <summary>
    ''' Set after a grid delete button has run and cleared by dg_Click in the delete column, so that
    ''' one click deletes at most one row.
    ''' </summary>
    Private mbAlreadyDeleted As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Saves the selected type's scoring. In flat mode it adds a flat row when the node's icon is 0
    ''' and updates the row otherwise. In tier mode it deletes the stored tiers and writes every
    ''' complete grid row back. Both paths act only when the parent's tag starts with CATEGORY, that
    ''' is when a type node is selected. Both then set the node's icon to 1 and recolor its
    ''' ancestors.
    ''' </summary>
    Private Sub ApplyChangesClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnAccept.Click, btnTierAccept.Click
        'this handles the initial score tier for a particular
        'triple

        Dim i As Integer
        Dim sError As String
        Dim bFlatRate As Boolean
        Dim clsCheck = New Globals.clsSQL
        Dim tsColumn As DataGridColumnStyle

        Dim dtResults As DataView
        Dim sTier As String
        Dim sType As String


        ' Commits a cell still being edited, so that the grid values read below include the user's
        ' last keystrokes.
        If Me.dg.Visible Then
            tsColumn = dg.TableStyles(0).GridColumnStyles.Item(dg.CurrentCell.ColumnNumber)
            dg.EndEdit(tsColumn, dg.CurrentCell.RowNumber, False)
        End If

        ' A tag is a level word followed by the score code. A type tagged TYPE123 therefore gives
        ' the code 123 through Substring(4), and a parent tag starting with the eight letters
        ' CATEGORY marks the selection as a type.
        sTier = treeSystem.SelectedNode.Parent.Tag 'find the parent node so we can figure out if flat or tier rate
        sType = treeSystem.SelectedNode.Tag    'find the current types Code
        'Figure out of we have flat scoring or tier scoring
        If mbFlatRate Then

            ' And binds tighter than Or. A non-numeric per-yards value is therefore rejected only
            ' while that box is visible, but a non-numeric points value is always rejected. A
            ' hidden per box still holds the text last set by DetermineFrame or GetValues, and
            ' that text is what the CType calls below convert.
            If Not IsNumeric(txtPer.Text) And txtPer.Visible = True Or Not IsNumeric(txtPoints.Text) Then
                UI.PopupForms.MessageBox.PPZMessageBox.Show("Points and yardage must be numeric text.")
                Exit Sub
            End If

            If String.Compare("CATEGORY", sTier.Substring(0, 8)) = 0 Then

                ' Icon 0 means that no flat row is stored yet for this code, so one is added; any
                ' other icon means a row exists and is updated.
                If treeSystem.SelectedNode.ImageIndex = 0 Then 'add new
                    If clsCheck.A_ScoreFlat(cDatabase, CType(mlLeagueID, Long), sType.Substring(4), CType(txtPoints.Text, Long), CType(txtPer.Text, Long)) = False Then
                        UI.PopupForms.MessageBox.PPZMessageBox.Show("Error adding new scoring setup")
                        Exit Sub
                    End If
                Else
                    'update
                    If clsCheck.U_ScoreFlat(cDatabase, CType(mlLeagueID, Long), sType.Substring(4), CType(txtPoints.Text, Long), CType(txtPer.Text, Long)) = False Then
                        UI.PopupForms.MessageBox.PPZMessageBox.Show("Error updating scoring setup")
                        Exit Sub
                    End If
                End If
                ' Icon 1 marks the type as set up; GetParentColor then carries that state up to
                ' its category, its position and the root.
                treeSystem.SelectedNode.ImageIndex = 1
                treeSystem.SelectedNode.SelectedImageIndex = 1

                Call GetParentColor(ndeRoot)
                btnDelete.Enabled = True
            End If

        Else
            ' Tiers are replaced as a whole: the stored set is deleted first and each grid row is
            ' then added again. Rows removed from the grid therefore disappear from the database.
            ' If the delete fails, nothing is added and the stored tiers stay as they were.
            If String.Compare("CATEGORY", sTier.Substring(0, 8)) = 0 Then
                'remove existing tiers
                If clsCheck.D_ScoreTier(cDatabase, CType(mlLeagueID, Long), sType.Substring(4), 0, 0, 0) Then
                    ' The loop stops after the grid's last row (Mono's dg(i, ...) gives DBNull past
                    ' it instead of throwing). Any exception ends it in the empty Catch, and later
                    ' rows are not written.
                    Try
                        Do While i < dg.BindingContext(dg.DataSource, dg.DataMember).Count
                            ' Rows with an empty start, end or points cell are skipped without a
                            ' message. Points, from column 2, are passed before start and end, in
                            ' the same order UpdateButtonClick uses.
                            If TierValueOK(i) = True Then
                                If clsCheck.A_ScoreTier(cDatabase, CType(mlLeagueID, Long), sType.Substring(4), CType(dg(i, 2), Long), CType(dg(i, 0), Long), CType(dg(i, 1), Long)) = False Then
                                    UI.PopupForms.MessageBox.PPZMessageBox.Show("Error adding new scoring setup for row " & CType(i, String))
                                End If
                            End If
                            i = i + 1
                        Loop
                    Catch ex As Exception
                    End Try
                Else
                    UI.PopupForms.MessageBox.PPZMessageBox.Show("Error updating scoring setup.")
                    Exit Sub
                End If
                treeSystem.SelectedNode.ImageIndex = 1
                treeSystem.SelectedNode.SelectedImageIndex = 1
                ' Reloads the grid from the database, so it shows what was actually stored,
                ' without any incomplete rows that were skipped.
                Call PopulateGrid(treeSystem.SelectedNode)
                Call GetParentColor(ndeRoot)
            End If
        End If
        clsCheck = Nothing
    End Sub
    ''' <summary>
    ''' Deletes the flat-rate row for the selected type after a Yes confirmation, then shows 0 in
    ''' both boxes and returns the node's icon to 0. In tier mode, or when the parent tag does not
    ''' start with CATEGORY, it does nothing.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        'we must trap to be sure we are not deleting a a score type that was automatically created...that is void...
        Dim bFlatRate As Boolean
        Dim clsItems As New Globals.clsSQL
        Dim iRows As Short
        Dim sTier As String 'Parent nodes tag...so we can know if it was a category,position, or type
        Dim sType As String


        sTier = treeSystem.SelectedNode.Parent.Tag    'find the parent node so we can figure out if flat or tier rate
        sType = treeSystem.SelectedNode.Tag    'find the current types Cod
        'Figure out of we have flat scoring or tier scoring
        If mbFlatRate Then
            If String.Compare("CATEGORY", sTier.Substring(0, 8)) = 0 Then
                If UI.PopupForms.MessageBox.PPZMessageBox.Show("Are you sure that you want to delete selected items?", UI.PopupForms.MessageBox.PPZMessageBoxStyle.YesNo) = UI.PopupForms.MessageBox.PPZMessageBoxResult.Yes Then
                    ' Only the flat row is deleted here; tiers are removed through the grid
                    ' buttons or the context menu.
                    If clsItems.D_ScoreFlat(cDatabase, CType(mlLeagueID, Long), sType.Substring(4)) = True Then
                        treeSystem.SelectedNode.ImageIndex = 0
                        treeSystem.SelectedNode.SelectedImageIndex = 0
                        txtPoints.Text = "0"
                        txtPer.Text = "0"
                        Call GetParentColor(ndeRoot)
                        btnDelete.Enabled = True
                    End If
                End If
            End If
        End If
        clsItems = Nothing
    End Sub
    ''' <summary>
    ''' Column indices follow the styles built in SetupGrid: 0 is start, 1 is end and 2 is points. A
    ''' row counts as usable only when all three cells hold a value, which is not so for a new grid
    ''' row the user has only partly filled.
    ''' </summary>
    Private Function TierValueOK(ByVal i As Integer) As Boolean

        'this function checks to be sure there is a value in each
        'of it's respective column
        If IsDBNull(dg(i, 0)) Or IsDBNull(dg(i, 1)) Or IsDBNull(dg(i, 2)) Then
            TierValueOK = False
        Else
            TierValueOK = True
        End If

    End Function

    ''' <summary>
    ''' Switching is destructive for a type that is already set up (icon 1). After OK, the rules of
    ''' the current mode are deleted, and only then is mbFlatRate flipped. Cancel leaves the mode
    ''' unchanged. A type with icon 0 switches without any prompt.
    ''' </summary>
    Private Sub ChangeScoreTypeClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnTier.Click, btnFlatRate.Click
        'This function handles the changing of score types
        'flat rate or tiered rate by button click...This allows
        'the user to change a tier type into a flat rate, or
        'a flat rate into a tier rate....

        Dim clsRemove As New Globals.clsSQL
        Dim sType As String 'node's unique code

        sType = treeSystem.SelectedNode.Tag    'find the current types Code

        If treeSystem.SelectedNode.ImageIndex = 1 Or treeSystem.SelectedNode.SelectedImageIndex = 1 Then 'if another scoring system is defined, then we must be sure we want to delete it
            If UI.PopupForms.MessageBox.PPZMessageBox.Show("Changing scoring formats deletes all records for this scoring type", UI.PopupForms.MessageBox.PPZMessageBoxStyle.OKCancel) <> UI.PopupForms.MessageBox.PPZMessageBoxResult.OK Then
                Exit Sub
            End If
            ' The deletion uses the old mode, so it has to come before the flip below; otherwise
            ' the wrong kind of rule would be deleted.
            If mbFlatRate Then
                If clsRemove.D_ScoreFlat(cDatabase, CType(mlLeagueID, Long), sType.Substring(4)) = False Then
                    UI.PopupForms.MessageBox.PPZMessageBox.Show("Could not delete flat scoring rules")
                    Exit Sub
                End If
            Else
                If clsRemove.D_ScoreTier(cDatabase, CType(mlLeagueID, Long), sType.Substring(4), 0, 0, 0) = False Then
                    UI.PopupForms.MessageBox.PPZMessageBox.Show("Could not delete tier scoring rules")
                    Exit Sub
                End If
            End If
            treeSystem.SelectedNode.ImageIndex = 0    'changes icon to defualt
            treeSystem.SelectedNode.SelectedImageIndex = 0    'changes icon to defualt
            Call GetParentColor(ndeRoot)
        End If

        ' The new mode takes effect here, and DetermineFrame swaps the visible frame; in tier mode
        ' it also reloads the grid.
        mbFlatRate = Not mbFlatRate
        Call DetermineFrame(treeSystem.SelectedNode)
        clsRemove = Nothing
    End Sub
    ''' <summary>
    ''' Asks the parent form, through GetForm, to bring up the home form before this form closes.
    ''' </summary>
    Private Sub btnClose_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'unloads the form

        Call GetForm(CType(Me.ParentForm, TelriLio.frmParent), "frmHome")
        Me.Close()

    End Sub
    ''' <summary>
    ''' With the database closed, the delete, tier and accept buttons are disabled and no tree is
    ''' built.
    ''' </summary>
    Private Sub frmScoreSetup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If Not (cDatabase.IsDBOpen()) Then
            btnDelete.Enabled = False
            btnTier.Enabled = False
            btnAccept.Enabled = False
            Exit Sub
        End If

        Call SetupTree()
        Call HideFrame()
    End Sub
    ''' <summary>
    ''' Builds the tree from the rows that R_ScoreDefault returns. A new position, category or type
    ''' node starts whenever that column differs from the previous row, so the rows must arrive
    ''' grouped by position and then by category. Each tag is the level word plus that row's
    ''' scrCode, so a position or category takes the code of the first row in its group. After the
    ''' reader closes, GetColor marks nodes that have stored rules and GetParentColor derives the
    ''' parent states.
    ''' </summary>
    Private Sub SetupTree()
        Dim ndePosition As TreeNode
        Dim ndeCategory As TreeNode
        Dim ndeType As TreeNode
        Dim rdoCreate As OleDbDataReader
        Dim sCategory As String
        Dim sPosition As String
        Dim sTier As String
        Dim clsCreate As New Globals.clsSQL


        'this procedure declares and populates the tree
        'that we use to navigate thought items...

        treeSystem.Nodes.Clear()

        ' The root's tag is four characters long, so the Substring(0, 4) TYPE test in
        ' treeSystem_AfterSelect can still read it.
        ndeRoot = New TreeNode
        ndeRoot.Text = "POSITION"
        ndeRoot.ImageIndex = 0
        ndeRoot.SelectedImageIndex = 0
        ndeRoot.Tag = "ROOT"
        treeSystem.Nodes.Add(ndeRoot)

        ' A failed query or an empty result leaves only the root node, and coloring is skipped.
        If clsCreate.R_ScoreDefault(cDatabase, rdoCreate, "*") = False Then
            GoTo CloseUp
        End If

        If rdoCreate.HasRows = False Then
            GoTo CloseUp
        End If

        Do
            ' A change of position also clears sCategory, so a category named like the previous
            ' position's last category still gets a new node under the new position.
            If rdoCreate.Item("scrPosition") <> sPosition Then
                ndePosition = New TreeNode
                ndePosition.Text = rdoCreate.Item("scrPosition")
                ndePosition.Tag = "POSITION" & rdoCreate.Item("scrCode")
                ndePosition.ImageIndex = 0
                ndePosition.SelectedImageIndex = 0
                ndeRoot.Nodes.Add(ndePosition)
                sPosition = rdoCreate.Item("scrPosition")
                ' EnsureVisible expands the root, so each position is listed when the form opens.
                ndePosition.EnsureVisible()
                sCategory = ""
            End If
            If rdoCreate.Item("scrCategory") <> sCategory Then
                ndeCategory = New TreeNode
                ndeCategory.Text = rdoCreate.Item("scrCategory")

                ndeCategory.Tag = "CATEGORY" & rdoCreate.Item("scrCode")
                ndeCategory.ImageIndex = 0
                ndeCategory.SelectedImageIndex = 0
                ndePosition.Nodes.Add(ndeCategory)
                sCategory = rdoCreate.Item("scrCategory")
                ' Cleared so that a type with the same name as the previous category's last type
                ' still gets its own node here.
                sTier = ""
            End If
            If rdoCreate.Item("scrType") <> sTier Then
                ndeType = New TreeNode
                ndeType.Text = rdoCreate.Item("scrType")
                ndeType.Tag = "TYPE" & rdoCreate.Item("scrCode")
                ndeType.ImageIndex = 0
                ndeType.SelectedImageIndex = 0
                ndeCategory.Nodes.Add(ndeType)
                sTier = rdoCreate.Item("scrType")
            End If
        Loop While rdoCreate.Read = True

        If Not (rdoCreate.IsClosed) Then
            rdoCreate.Close()
        End If
        ' The tree is complete at this point, so GetColor can mark the nodes that have stored
        ' rules and GetParentColor can derive each parent's state from them.
        Call GetColor(ndeRoot)
        Call GetParentColor(ndeRoot)

CloseUp:
        If Not (rdoCreate.IsClosed) Then
            rdoCreate.Close()
        End If
        rdoCreate = Nothing
        clsCreate = Nothing
    End Sub

    ''' <summary>
    ''' Sets icon 1 on every node whose code matches a stored tier row, and then on every node
    ''' matching a stored flat row, for this league. It never sets an icon back to 0. nNode is the
    ''' root. Despite their names, nCategory walks the positions, nType walks the categories and
    ''' nTier walks the types. Each level's prefix is cut off before the code is compared with the
    ''' reader's: eight letters for POSITION and CATEGORY, four for TYPE. The whole tree is walked
    ''' once for each reader row.
    ''' </summary>
    Private Sub GetColor(ByRef nNode As TreeNode)
        'this sub will check tier scoring first
        'and then flat rate scoring...It will assign a color to the appropriate
        'scoring item

        Dim nTier As TreeNode
        Dim nType As TreeNode
        Dim rdoReader As OleDbDataReader
        Dim clsItems As New Globals.clsSQL
        Dim I As Integer
        Dim X As Integer
        Dim J As Integer
        Dim nPosition As TreeNode
        Dim nCategory As TreeNode
        Dim sKey As String


        'start searching for tier scoring values
        nPosition = nNode
        nCategory = nNode
        If clsItems.R_ScoreTier(cDatabase, rdoReader, "sctCode", CType(mlLeagueID, Long), "", 0, 0, 0) = False Then
            GoTo CloseUp
        End If

        If rdoReader.HasRows Then
            Do
                nCategory = nPosition.FirstNode
                If nPosition.GetNodeCount(False) > 0 Then
                    For I = 0 To nPosition.GetNodeCount(False) - 1
                        sKey = nCategory.Tag
                        If sKey.Substring(8) = rdoReader.Item("sctCode") Then
                            nCategory.ImageIndex = 1
                            nCategory.SelectedImageIndex = 1
                        End If
                        'begin loop through categories
                        nType = nCategory.FirstNode
                        ' nType moves on only while it is not the last category, so every pass has
                        ' a node to read.
                        For X = 0 To nCategory.GetNodeCount(False)
                            sKey = nType.Tag
                            If sKey.Substring(8) = rdoReader.Item("sctCode") Then
                                nType.ImageIndex = 1
                                nType.SelectedImageIndex = 1
                            End If
                            If nType.GetNodeCount(False) > 0 Then
                                nTier = nType.FirstNode
                            End If

                            For J = 1 To nType.GetNodeCount(False)
                                sKey = nTier.Tag
                                If sKey.Substring(4) = rdoReader.Item("sctCode") Then
                                    nTier.ImageIndex = 1
                                    nTier.SelectedImageIndex = 1
                                End If
                                nTier = nTier.NextNode
                            Next

                            If Not (nType Is nCategory.LastNode) Then
                                nType = nType.NextNode
                            End If
                        Next
                        nCategory = nCategory.NextNode

                    Next
                End If
            Loop While rdoReader.Read = True
        End If

        If Not (rdoReader.IsClosed) Then
            rdoReader.Close()
        End If

        ' The same walk is repeated for flat rows, now matching scfCode, so a type with either
        ' kind of stored rule ends with icon 1.
        If clsItems.R_ScoreFlat(cDatabase, rdoReader, "scfCode", CType(mlLeagueID, Long), "") = False Then
            GoTo CloseUp
        End If
        'end searching for tier scoring values


        'begin searching for flat rate scoring values
        If rdoReader.HasRows Then
            Do
                nCategory = nPosition.FirstNode    'first category node
                If nPosition.GetNodeCount(False) > 0 Then
                    'begin looping through categories
                    For I = 0 To nPosition.GetNodeCount(False) - 1

                        sKey = nCategory.Tag
                        If sKey.Substring(8) = rdoReader.Item("scfCode") Then
                            nCategory.ImageIndex = 1
                            nCategory.SelectedImageIndex = 1
                        End If

                        nType = nCategory.FirstNode    'first type node
                        'begin looping through types
                        For X = 0 To nType.GetNodeCount(False)

                            sKey = nType.Tag
                            If sKey.Substring(8) = rdoReader.Item("scfCode") Then
                                nType.ImageIndex = 1
                                nType.SelectedImageIndex = 1
                            End If

                            'begin looping through tiers
                            If nType.GetNodeCount(False) > 0 Then
                                nTier = nType.FirstNode    'first tier node
                            End If

                            For J = 1 To nType.GetNodeCount(False)

                                sKey = nTier.Tag
                                If sKey.Substring(4) = rdoReader.Item("scfCode") Then
                                    nTier.ImageIndex = 1
                                    nTier.SelectedImageIndex = 1
                                End If
                                nTier = nTier.NextNode
                                'end loop through tiers
                            Next

                            ' Resetting X to 0 whenever another category follows keeps this loop
                            ' going until the last category is reached, whatever the loop's upper
                            ' bound is.
                            If Not (nType Is nCategory.LastNode) Then
                                nType = nType.NextNode
                                X = 0
                            End If

                            'end loop through types
                        Next
                        nCategory = nCategory.NextNode
                        'end loop through categories
                    Next
                End If
            Loop While rdoReader.Read = True
        End If
        'end searching for flat rate scoring values
        'what we have left now is to color the parent nodes
        nNode = nPosition
        ' Repaints the tree so the changed icons show at once.
        treeSystem.Refresh()

CloseUp:
        If Not (rdoReader.IsClosed) Then
            rdoReader.Close()
        End If
        rdoReader = Nothing
        clsItems = Nothing

    End Sub
    ''' <summary>
    ''' Derives the category, position and root icons from the type icons, working upward, and
    ''' leaves the type icons as they are. A category becomes 1 when none of its types is 0, 0 when
    ''' all of them are 0, and 2 when they are mixed. A position becomes 1 when all of its
    ''' categories are 1, 0 when all are 0, and 2 otherwise. The root follows the same rule over the
    ''' positions. For example, a position whose first category has every type set up and whose
    ''' second category has none ends at 2. A category with no types has no child at 0, so it
    ''' becomes 1.
    ''' </summary>
    Private Sub GetParentColor(ByRef nNode As TreeNode)
        Dim nType As TreeNode
        Dim nCategory As TreeNode
        Dim nPosition As TreeNode
        Dim nSubCat As TreeNode
        Dim nSubPosition As TreeNode
        Dim nX As Integer
        Dim I As Short
        Dim J As Integer

        Dim bNoneBlack As Boolean
        Dim bNoneGreen As Boolean
        Dim bOneGreen As Boolean
        Dim bChildrenBlack As Boolean
        Dim bChildrenGreen As Boolean
        Dim bPositionsBlack As Boolean

        nPosition = nNode
        nCategory = nNode

        nSubPosition = nPosition.FirstNode

        For nX = 0 To nPosition.GetNodeCount(False)
            'we have to access the nodes by numbers and not node collection names
            'because due to the """ascii-betical""" sorting, we will actually be looking
            'at the same category over and over again
            If nSubPosition.GetNodeCount(False) > 0 Then
                nSubCat = nSubPosition.FirstNode
                nType = nSubCat.FirstNode
            End If


            For I = 1 To nSubPosition.GetNodeCount(False)
                For J = 1 To nSubCat.GetNodeCount(False)
                    If nType.ImageIndex = 0 Then
                        bChildrenBlack = True
                    Else
                        bChildrenGreen = True
                        ' A category is marked partial as soon as any type is set up; the checks
                        ' after this loop raise it to 1 when no type is 0.
                        nSubCat.ImageIndex = 2
                        nSubCat.SelectedImageIndex = 2
                    End If
                    If nType Is nType.LastNode Then Exit For
                    nType = nType.NextNode
                Next
                If bChildrenBlack = False Then
                    nSubCat.ImageIndex = 1
                    nSubCat.SelectedImageIndex = 1
                Else
                    If bChildrenGreen = False Then
                        nSubCat.ImageIndex = 0
                    End If

                End If
                ' Both flags are cleared for each category, so one category's types do not affect
                ' the next.
                bChildrenBlack = False
                bChildrenGreen = False
                'move on to the next category
                If nSubCat.ImageIndex = 0 Then
                    ' bNoneBlack becomes true when a category is 0 or 2, that is not fully set up,
                    ' and bOneGreen becomes true when a category is 1 or 2, that is has some
                    ' rules.
                    bNoneBlack = True
                Else
                    bOneGreen = True
                    If nSubCat.ImageIndex = 2 Then bNoneBlack = True
                    nSubPosition.ImageIndex = 2
                    nSubPosition.SelectedImageIndex = 2
                End If
                If nSubCat Is nSubPosition.LastNode Then Exit For
                nSubCat = nSubCat.NextNode
                nType = nSubCat.FirstNode
            Next I
            'next position
            If bNoneBlack = False Then
                nSubPosition.ImageIndex = 1
                nSubPosition.SelectedImageIndex = 1
            Else
                If bOneGreen = False Then
                    nSubPosition.ImageIndex = 0
                    nSubPosition.SelectedImageIndex = 0
                End If

            End If
            ' The flags are cleared for each position, while the root-level flags keep building up
            ' across all positions.
            bOneGreen = False
            bNoneBlack = False

            ' Root step: a position at 0 or 2 means that not every position is complete
            ' (bPositionsBlack). A position at 1 or 2 means that some rules exist (bNoneGreen),
            ' and it also marks the root 2 at once.
            If nSubPosition.ImageIndex = 0 Or nSubPosition.ImageIndex = 2 Or _
            nSubPosition.SelectedImageIndex = 0 Or _
            nSubPosition.SelectedImageIndex = 2 Then
                If nSubPosition.ImageIndex = 2 Or nSubPosition.SelectedImageIndex = 2 Then
                    nPosition.ImageIndex = 2
                    nPosition.SelectedImageIndex = 2
                    bNoneGreen = True
                End If
                bPositionsBlack = True
            Else
                bNoneGreen = True
                nPosition.ImageIndex = 2
                nPosition.SelectedImageIndex = 2
            End If

            If Not nSubPosition Is nPosition.LastNode Then nSubPosition = nSubPosition.NextNode
        Next nX
        ' If every position is complete, the root is raised to 1; if no position has any rules, it
        ' drops to 0; otherwise it keeps the 2 set above.
        If bPositionsBlack = False Then
            nPosition.ImageIndex = 1
            nPosition.SelectedImageIndex = 1
        Else
            If bNoneGreen = False Then
                nPosition.ImageIndex = 0
                nPosition.SelectedImageIndex = 0
            End If
        End If

        nNode = nPosition
        treeSystem.Refresh()

    End Sub

    ''' <summary>
    ''' Chooses the mode and the frame for a newly selected node. For a type that is already set up
    ''' (icon 1), stored tier rows select tier mode and no rows select flat mode; GetValues then
    ''' loads any stored flat values, and the method leaves early once the R_ScoreDefine lookup
    ''' succeeds. Any other type takes its mode from R_ScoreDefine: rows there mean tier mode with
    ''' the tier button enabled, and no rows mean flat mode with it disabled. Other nodes hide both
    ''' frames.
    ''' </summary>
    Private Sub treeSystem_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeSystem.AfterSelect
        Dim clsPick As Globals.clsSQL
        Dim sValue As String ' node's Code
        Dim rdoScoreDefine As OleDbDataReader
        If Not (cDatabase.IsDBOpen()) Or e.Node Is Nothing Then Exit Sub
        clsPick = New Globals.clsSQL
        sValue = e.Node.Tag

        'we need to check if there has been a tier setup before allowing any other types
        If e.Node.ImageIndex = 1 And String.Compare("TYPE", sValue.Substring(0, 4)) = 0 Then
            If clsPick.R_ScoreTier(cDatabase, rdoScoreDefine, "*", CType(mlLeagueID, Long), sValue.Substring(4), 0, 0, 0) = True Then
                If rdoScoreDefine.HasRows Then
                    mbFlatRate = False
                Else
                    mbFlatRate = True
                End If
                If Not (rdoScoreDefine.IsClosed) Then rdoScoreDefine.Close()
                DetermineFrame(e.Node)
            End If
            If Not (rdoScoreDefine.IsClosed) Then rdoScoreDefine.Close()
            ' btnTier is enabled only when R_ScoreDefine has rows for this code.
            If clsPick.R_ScoreDefine(cDatabase, rdoScoreDefine, "*", sValue.Substring(4)) = True Then
                If rdoScoreDefine.HasRows Then
                    btnTier.Enabled = True
                Else
                    btnTier.Enabled = False
                End If
                If Not (rdoScoreDefine.IsClosed) Then rdoScoreDefine.Close()
                ' GetValues runs after any DetermineFrame call above, which set both boxes to 0,
                ' so the stored flat values replace those zeros.
                GetValues()
                GoTo SkipOut2
            End If
            ' This is reached only when the R_ScoreDefine query fails; control then falls through
            ' to the general type branch below, which repeats that query.
            btnDelete.Enabled = False
        End If
        If String.Compare("TYPE", sValue.Substring(0, 4)) = 0 Then
            'we need to check if there has been a tier setup before allowing any other types
            If clsPick.R_ScoreDefine(cDatabase, rdoScoreDefine, "*", sValue.Substring(4)) = True Then
                If rdoScoreDefine.HasRows Then
                    If Not (rdoScoreDefine.IsClosed) Then rdoScoreDefine.Close()
                    mbFlatRate = False
                    btnTier.Enabled = True
                    DetermineFrame(e.Node)
                Else
                    If Not (rdoScoreDefine.IsClosed) Then rdoScoreDefine.Close()
                    mbFlatRate = True
                    btnTier.Enabled = False
                    DetermineFrame(e.Node)

                End If
            End If
        Else
            ' Positions, categories and the root have no scoring frame.
            HideFrame()
        End If
        treeSystem.Refresh()
SkipOut2:
        rdoScoreDefine = Nothing
        clsPick = Nothing
    End Sub
    ''' <summary>
    ''' Shows either the flat-rate frame or the tier frames, according to mbFlatRate. The caption is
    ''' built from the node and its two ancestors, so a type C under category B under position A
    ''' gets the caption A -- B -- C, and the method therefore expects a type node. Any non-null
    ''' argument is replaced by treeSystem.SelectedNode. The flat branch resets the points box to 0
    ''' and shows the per-yards box only when the category name contains YARDS; the tier branch
    ''' loads the grid.
    ''' </summary>
    Private Sub DetermineFrame(ByVal nSelectedNode As TreeNode)
        'this procedure handles the display of text boxes
        'to allow for input as well as display of the correct
        'scoring type...

        If Not nSelectedNode Is Nothing Then nSelectedNode = treeSystem.SelectedNode

        If mbFlatRate Then
            fraPoints.Text = nSelectedNode.Parent.Parent.Text & " -- " & nSelectedNode.Parent.Text & " -- " & nSelectedNode.Text
            txtPoints.Text = "0"
            fraPoints.Visible = True
            fraTiers.Visible = False
            fraTier.Visible = False
            fraButton.Visible = True
            'determine if we are scoring by number of yards or not
            If nSelectedNode.Parent.Text.IndexOf("YARDS") > -1 Then
                'if scoring by yards
                lblPer.Visible = True
                txtPer.Visible = True
                mbPer = True
                txtPer.Text = "0"
            Else
                lblPer.Visible = False
                txtPer.Visible = False
                mbPer = False
                txtPer.Text = "0"
            End If
            ' Focus is moved only to a box that can take it.
            If txtPoints.Enabled = True And txtPoints.Visible = True Then
                txtPoints.Focus()
            End If

        Else
            fraTiers.Text = nSelectedNode.Parent.Parent.Text & " -- " & nSelectedNode.Parent.Text & " -- " & nSelectedNode.Text
            fraTiers.Visible = True
            fraTier.Visible = True
            fraPoints.Visible = False
            fraButton.Visible = False
            Call PopulateGrid(nSelectedNode)
        End If
    End Sub

    ''' <summary>
    ''' Hides both scoring frames and the accept-button frame, clears the points caption and resets
    ''' the points box. It is used at load and when a node other than a type is selected.
    ''' </summary>
    Private Sub HideFrame()
        fraPoints.Text = ""
        txtPoints.Text = "0"
        fraPoints.Visible = False
        fraButton.Visible = False
        fraTiers.Visible = False
        fraTier.Visible = False
    End Sub

    ''' <summary>
    ''' Loads a stored flat rate for the selected node into the points and per boxes and enables
    ''' delete when one exists; otherwise the boxes keep their current text. The code is the tag
    ''' without its level word, which is four letters for TYPE and eight for CATEGORY or POSITION.
    ''' </summary>
    Private Sub GetValues()
        'this sub is only called if the selected item as indicated
        'a flat rate changed will have its values displayed in test
        'boxes...so they know what they have...so they can knowingly
        Dim clsCheck = New Globals.clsSQL
        Dim rdoItems As OleDbDataReader
        Dim sType As String
        Dim sTier As String
        sTier = treeSystem.SelectedNode.Tag    'find the current types Code

        If String.Compare("TYPE", sTier.Substring(0, 4)) = 0 Then
            sType = sTier.Substring(4)
        ElseIf String.Compare("CATEGORY", sTier.Substring(0, 8)) = 0 Then
            sType = sTier.Substring(8)
        ElseIf String.Compare("POSITION", sTier.Substring(0, 8)) = 0 Then
            sType = sTier.Substring(8)
        End If

        If clsCheck.R_ScoreFlat(cDatabase, rdoItems, "scfPer, scfPoints", CType(mlLeagueID, Long), sType) = True Then
            If rdoItems.HasRows Then
                txtPoints.Text = rdoItems.Item("scfPoints")
                txtPer.Text = rdoItems.Item("scfPer")
                btnDelete.Enabled = True
            End If
        End If
        If Not (rdoItems.IsClosed) Then rdoItems.Close()
        rdoItems = Nothing
        clsCheck = Nothing
    End Sub
    Private Sub txtPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPer.KeyPress
        ' Enter in the per box submits only while that box is shown, and txtPoints_KeyPress
        ' submits only while it is hidden. Enter therefore submits from whichever box is the last
        ' visible one.
        If e.KeyChar = ControlChars.Cr And mbPer = True Then 'return is pressed
            Call ApplyChangesClick(btnAccept, New System.EventArgs())
        End If
    End Sub
    Private Sub txtPoints_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPoints.KeyPress
        If e.KeyChar = ControlChars.Cr And mbPer = False Then 'return is pressed
            Call ApplyChangesClick(btnAccept, New System.EventArgs())
        End If
    End Sub
    ''' <summary>
    ''' Loads the selected type's tiers into the grid. Besides start, end, points and code, the
    ''' query adds two literal columns whose text labels the UPDATE and DELETE buttons. It also adds
    ''' copies of start, end and points as oldStart, oldEnd and oldPoints. After the user edits a
    ''' row, these copies still identify the stored tier, which the button handlers delete before
    ''' adding the new values.
    ''' </summary>
    Private Sub PopulateGrid(ByVal nSelectedNode As TreeNode)
        Dim clsPick As Globals.clsSQL
        Dim dtsSQLResults As DataSet
        Dim sPartialSQL As String
        Dim sValue As String ' node's Code

        ' As in DetermineFrame, a non-null argument is replaced by the current selection.
        If Not nSelectedNode Is Nothing Then nSelectedNode = treeSystem.SelectedNode

        clsPick = New Globals.clsSQL
        sValue = nSelectedNode.Tag

        sPartialSQL = "sctStart, sctEnd, sctPoints, sctCode, 'UPDATE' as btnUpdate, " & _
                      "'DELETE' as btnDelete, sctStart as oldStart, " & _
                      "sctEnd as oldEnd, sctPoints as oldPoints"

        If clsPick.F_ScoreTier(cDatabase, dtsSQLResults, sPartialSQL, CType(mlLeagueID, Long), sValue.Substring(4)) = True Then

            ' Under Mono a grid bound again keeps no columns unless it is unbound first.
            dg.DataSource = Nothing
            ' DataMember is set while DataSource is Nothing. It names the result table, and
            ' SetupGrid uses the same name as its table style's MappingName.
            dg.DataMember = dtsSQLResults.Tables(0).TableName
            NumRows = dtsSQLResults.Tables(0).Rows.Count()
            dg.DataSource = dtsSQLResults.DefaultViewManager
            dg.ParentRowsVisible = False
            dg.CaptionVisible = False
            dg.ReadOnly = False
            dg.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None
            Call SetupGrid()
            btnDelete.Enabled = True
        End If

        ' Highlights the current row once at least one tier exists.
        If dtsSQLResults.Tables(0).Rows.Count > 0 Then
            dg.Select(dg.CurrentRowIndex)
        End If
        dtsSQLResults = Nothing
    End Sub

    ''' <summary>
    ''' Column styles are added in the query's order, which fixes the indices used throughout the
    ''' form: 0 start, 1 end, 2 points, 3 code, 4 update, 5 delete, 6 oldStart, 7 oldEnd and 8
    ''' oldPoints.
    ''' </summary>
    Private Sub SetupGrid()
        'this procedure sets up columns names for the datagrid...it also
        'hides a number of unwanted columns...
        ' The old button columns' mouse handlers are removed with their columns, so that a click
        ' runs only the new columns' buttons.
        For Each oldTs As DataGridTableStyle In dg.TableStyles
            For Each oldCol As DataGridColumnStyle In oldTs.GridColumnStyles
                If TypeOf oldCol Is DataGridButton.DataGridButtonColumn Then
                    RemoveHandler dg.MouseDown, AddressOf CType(oldCol, DataGridButton.DataGridButtonColumn).HandleMouseDown
                    RemoveHandler dg.MouseUp, AddressOf CType(oldCol, DataGridButton.DataGridButtonColumn).HandleMouseUp
                End If
            Next
        Next
        ' The styles may only be cleared after the handler removal above, because once they are
        ' gone the old button columns can no longer be found in order to detach them.
        dg.TableStyles.Clear()
        Dim buttonColumn As DataGridButton.DataGridButtonColumn
        Dim textColumn As DataGridTextBoxColumn
        Dim tsGrid As New DataGridTableStyle

        'Setup the TableStyle by setting its MappingName
        'property to the DataTable Name
        tsGrid.MappingName = dg.DataMember

        textColumn = New DataGridTextBoxColumn
        textColumn.MappingName = "sctStart"
        textColumn.Width = 72
        textColumn.HeaderText = "START"
        textColumn.NullText = ""
        tsGrid.GridColumnStyles.Add(textColumn)

        textColumn = New DataGridTextBoxColumn
        textColumn.MappingName = "sctEnd"
        textColumn.Width = 72
        textColumn.HeaderText = "END"
        textColumn.NullText = ""
        tsGrid.GridColumnStyles.Add(textColumn)

        textColumn = New DataGridTextBoxColumn
        textColumn.MappingName = "sctPoints"
        textColumn.Width = 75
        textColumn.NullText = ""
        textColumn.HeaderText = "POINTS"
        tsGrid.GridColumnStyles.Add(textColumn)

        textColumn = New DataGridTextBoxColumn
        textColumn.MappingName = "sctCode"
        ' Width 0 hides the column, while its cell values stay readable through dg.Item, which the
        ' button handlers use to get the code.
        textColumn.Width = 0
        textColumn.HeaderText = "CODE"
        tsGrid.GridColumnStyles.Add(textColumn)

        'Setup update command
        buttonColumn = New DataGridButton.DataGridButtonColumn(4)
        buttonColumn.HeaderText = "UPDATE"
        buttonColumn.MappingName = "btnUpdate"
        buttonColumn.NullText = "UPDATE"
        AddHandler buttonColumn.CellButtonClicked, AddressOf UpdateButtonClick
        ' Each button column listens to the grid's own mouse events, which is why SetupGrid
        ' detaches these handlers before it rebuilds the styles.
        AddHandler dg.MouseDown, AddressOf buttonColumn.HandleMouseDown
        AddHandler dg.MouseUp, AddressOf buttonColumn.HandleMouseUp
        tsGrid.GridColumnStyles.Add(buttonColumn)

        'Setup delete command
        buttonColumn = New DataGridButton.DataGridButtonColumn(5)
        buttonColumn.HeaderText = "DELETE"
        buttonColumn.MappingName = "btnDelete"
        buttonColumn.NullText = "DELETE"
        AddHandler buttonColumn.CellButtonClicked, AddressOf DeleteButtonClick
        AddHandler dg.MouseDown, AddressOf buttonColumn.HandleMouseDown
        AddHandler dg.MouseUp, AddressOf buttonColumn.HandleMouseUp
        tsGrid.GridColumnStyles.Add(buttonColumn)
        textColumn = New DataGridTextBoxColumn
        textColumn.MappingName = "oldStart"
        textColumn.Width = 0
        textColumn.HeaderText = "OLDSTART"
        tsGrid.GridColumnStyles.Add(textColumn)

        textColumn = New DataGridTextBoxColumn
        textColumn.MappingName = "oldEnd"
        textColumn.Width = 0
        textColumn.HeaderText = "OLDEND"
        tsGrid.GridColumnStyles.Add(textColumn)
        textColumn = New DataGridTextBoxColumn
        textColumn.MappingName = "oldPoints"
        textColumn.Width = 0
        textColumn.HeaderText = "OLDPOINTS"
        tsGrid.GridColumnStyles.Add(textColumn)
        tsGrid.AlternatingBackColor = System.Drawing.SystemColors.InactiveCaptionText

        ' RGB returns an OLE color integer, and FromOle turns it into the Color used for selected
        ' rows.
        tsGrid.SelectionBackColor = System.Drawing.ColorTranslator.FromOle(RGB(120, 255, 156))
        tsGrid.SelectionForeColor = System.Drawing.Color.Black

        dg.TableStyles.Add(tsGrid)
    End Sub
    ''' <summary>
    ''' Replaces one stored tier with the row's edited values. The stored tier is first deleted
    ''' using the row's code and its oldStart, oldEnd and oldPoints copies; then the current start,
    ''' end and points are added under the selected type's code. For example, a row loaded as start
    ''' 1, end 10, points 5 and then edited to points 6 deletes the tier keyed by 1, 10, 5 and adds
    ''' one with start 1, end 10, points 6. The grid is reloaded afterwards, and any exception ends
    ''' the method silently.
    ''' </summary>
    Private Sub UpdateButtonClick(ByVal sender As Object, ByVal e As DataGridButton.DataGridCellButtonClickEventArgs)
        Dim clsDeleted As Globals.clsSQL
        Dim sType As String
        Dim tsColumn As DataGridColumnStyle
        Try
            If Me.dg.Visible Then
                tsColumn = dg.TableStyles(0).GridColumnStyles.Item(dg.CurrentCell.ColumnNumber)
                dg.EndEdit(tsColumn, dg.CurrentCell.RowNumber, False)
            End If

            'check to make sure that there are valid values for each piece
            If IsDBNull(dg.Item(e.RowIndex, 4)) Then
                Exit Sub
            End If

            clsDeleted = New Globals.clsSQL
            sType = treeSystem.SelectedNode.Tag    'find the current types Code

            If clsDeleted.D_ScoreTier(cDatabase, CType(mlLeagueID, Long), CType(dg.Item(e.RowIndex, 3), String), _
                                                                          CType(dg.Item(e.RowIndex, 6), Long), _
                                                                           CType(dg.Item(e.RowIndex, 7), Long), _
                                                                           CType(dg.Item(e.RowIndex, 8), Long)) = True Then
                'now add the new item
                If TierValueOK(e.RowIndex) = True Then
                    If clsDeleted.A_ScoreTier(cDatabase, CType(mlLeagueID, Long), sType.Substring(4), CType(dg.Item(e.RowIndex, 2), Long), _
                                                                           CType(dg.Item(e.RowIndex, 0), Long), _
                                                                           CType(dg.Item(e.RowIndex, 1), Long)) = False Then
                        UI.PopupForms.MessageBox.PPZMessageBox.Show("Error updating new scoring setup for row " & CType(e.RowIndex, String))
                    End If
                End If
            Else
                UI.PopupForms.MessageBox.PPZMessageBox.Show("Could not delete score tier with a start of " & dg.Item(e.RowIndex, 0) & " and end of " & dg.Item(e.RowIndex, 1))
            End If
            PopulateGrid(treeSystem.SelectedNode)
        Catch ex As Exception
        End Try
        clsDeleted = Nothing

    End Sub


    ''' <summary>
    ''' Deletes the stored tier keyed by the row's code and old values, then reloads the grid. When
    ''' fewer than two rows remain visible, it returns the type's icon to 0, and it then recolors
    ''' the ancestors. Any exception ends the method silently.
    ''' </summary>
    Private Sub DeleteButtonClick(ByVal sender As Object, ByVal e As DataGridButton.DataGridCellButtonClickEventArgs)
        Dim clsDeleted As Globals.clsSQL
        'the bool keeps one click to one delete: a delete sets it and the click event of the
        'grid resets it
        If mbAlreadyDeleted Then Exit Sub

        Try
            'check to make sure that there are valid values for each piece
            If IsDBNull(dg.Item(e.RowIndex, 5)) Then
                Exit Sub
            End If

            clsDeleted = New Globals.clsSQL
            If clsDeleted.D_ScoreTier(cDatabase, CType(mlLeagueID, Long), CType(dg.Item(e.RowIndex, 3), String), _
                           CType(dg.Item(e.RowIndex, 6), Long), _
                            CType(dg.Item(e.RowIndex, 7), Long), _
                            CType(dg.Item(e.RowIndex, 8), Long)) = False Then

                UI.PopupForms.MessageBox.PPZMessageBox.Show("Could not delete score tier with a start of " & dg.Item(e.RowIndex, 6) & " and end of " & dg.Item(e.RowIndex, 7))
            End If
            PopulateGrid(treeSystem.SelectedNode)
            If dg.VisibleRowCount < 2 Then
                treeSystem.SelectedNode.ImageIndex = 0
                treeSystem.SelectedNode.SelectedImageIndex = 0
            End If
            mbAlreadyDeleted = True

            GetParentColor(ndeRoot)
        Catch ex As System.IndexOutOfRangeException
        Catch ex As Exception
        End Try
        clsDeleted = Nothing
    End Sub

    ''' <summary>
    ''' Context-menu delete for the row last right-clicked (mlRow). It uses the same code and
    ''' old-value key as the grid's delete button, but without that button's DBNull check or its
    ''' mbAlreadyDeleted guard. Any exception ends it silently.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Dim clsDeleted = New Globals.clsSQL
        Try
            If clsDeleted.D_ScoreTier(cDatabase, CType(mlLeagueID, Long), CType(dg.Item(mlRow, 3), String), _
                           CType(dg.Item(mlRow, 6), Long), _
                            CType(dg.Item(mlRow, 7), Long), _
                           CType(dg.Item(mlRow, 8), Long)) = False Then
                UI.PopupForms.MessageBox.PPZMessageBox.Show("Could not delete score tier with a start of " & dg.Item(mlRow, 6) & " and end of " & dg.Item(mlRow, 7))
            End If
            PopulateGrid(treeSystem.SelectedNode)
            If dg.VisibleRowCount < 2 Then
                treeSystem.SelectedNode.ImageIndex = 0
                treeSystem.SelectedNode.SelectedImageIndex = 0
            End If
            GetParentColor(ndeRoot)
        Catch ex As System.IndexOutOfRangeException
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every tier of the selected type after OK, resets the type's icon to 0 and recolors
    ''' its ancestors, then reloads the grid. DetermineFrame shows the frame for the current mode
    ''' and, in tier mode, loads the grid a second time.
    ''' </summary>
    Private Sub mnuDeleteAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteAll.Click

        Dim clsRemove As New Globals.clsSQL
        Dim sType As String 'node's unique code

        sType = treeSystem.SelectedNode.Tag    'find the current types Code

        If UI.PopupForms.MessageBox.PPZMessageBox.Show("Are you sure you want to delete all records for this scoring type", UI.PopupForms.MessageBox.PPZMessageBoxStyle.OKCancel) <> UI.PopupForms.MessageBox.PPZMessageBoxResult.OK Then
            Exit Sub
        Else
            If clsRemove.D_ScoreTier(cDatabase, CType(mlLeagueID, Long), sType.Substring(4), 0, 0, 0) = False Then
                UI.PopupForms.MessageBox.PPZMessageBox.Show("Could not delete tier scoring rules")
                Exit Sub
            End If
        End If
        treeSystem.SelectedNode.ImageIndex = 0    'changes icon to defualt
        treeSystem.SelectedNode.SelectedImageIndex = 0    'changes icon to defualt
        Call GetParentColor(ndeRoot)
        Call PopulateGrid(treeSystem.SelectedNode)
        Call DetermineFrame(treeSystem.SelectedNode)
        clsRemove = Nothing
    End Sub


    Private Sub dg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDown

        'this gets the row to delete if the database was closed
        'so that we can have the pop up procedure below for deleting
        'the row
        If e.Button = MouseButtons.Right Then
            ' HitTest reports -1 when the click is not on a row; then no row is selected.
            mlRow = dg.HitTest(e.X, e.Y).Row

            If mlRow >= 0 Then dg.Select(mlRow)    'makes the row that the mouse just clicked on the selected row
        End If

    End Sub

    ''' <summary>
    ''' Highlights the whole row of the current cell; CurrentRowIndex is -1 when the grid has no
    ''' current row.
    ''' </summary>
    Private Sub dg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.CurrentCellChanged
        If dg.CurrentRowIndex < 0 Then Exit Sub
        dg.Select(dg.CurrentRowIndex)
    End Sub


    ''' <summary>
    ''' Only a click in column 5, where the delete buttons are, re-arms DeleteButtonClick for its
    ''' next delete.
    ''' </summary>
    Private Sub dg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.Click
        'resets the bool...see the notes for it in declaration area
        'and the notes in the deletebutton_Click area


        If dg.CurrentCell.ColumnNumber = 5 Then
            mbAlreadyDeleted = False
        End If

    End Sub

End Class
