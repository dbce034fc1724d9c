' A modal dialog for viewing and editing the rank value of each player in one league, one position
' group at a time. RankOrder stores the database and league, builds a clsDraft for that league,
' then shows the form, and returns mbOK, which only the OK button sets. A click on a tab in either
' tab strip turns the tab index into a position filter. PopulatePlayerGrid loads rows for that
' filter through clsSQL.F_RankPlayerList, binds the first table, and has SetupPlayerGrid rebuild
' the columns and the UPDATE button wiring. The UPDATE button saves one row's rank through
' clsDraft.UpdateTotalRank and reloads the grid with the remembered filter.
Imports Globals

Friend Class frmRankOrder

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private mcDB As Globals.clsDatabase
    Private mbOK As Boolean
    Private mlLeague As Integer

    Private NumRows As Long

    ''' <summary>
    ''' Tab index last loaded. Both tab strips share it, and -1 matches no tab, so the first click
    ''' always loads.
    ''' </summary>
    Private mlIndex As Long
    Private msPosition As String

    ''' <summary>
    ''' Button column now in the grid, kept so its handlers can be detached before a new one
    ''' replaces it.
    ''' </summary>
    Private mcButton As DataGridButton.DataGridButtonColumn

    Dim mcDraft As Globals.clsDraft

    Public Function RankOrder(ByRef cDB As Globals.clsDatabase, ByVal lLeagueID As Integer) As Boolean

        mcDB = cDB
        mlLeague = lLeagueID

        mcDraft = New Globals.clsDraft(mcDB, mlLeague, False)

        mlIndex = -1

        ' Blocks until btnOK or btnCancel hides the form.
        Me.ShowDialog()

        RankOrder = mbOK

    End Function

    Private Sub btnCancel_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Hide()

    End Sub


    Private Sub btnOK_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        mbOK = True
        Me.Hide()

    End Sub

    Private Sub tsTeam_TabClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsTeam.TabClick

        ' A click on the tab that is already loaded does nothing.
        If mlIndex = tsTeam.SelectedTabIndex Then Exit Sub

        mlIndex = tsTeam.SelectedTabIndex

        GetPlayers(tsTeam.SelectedTabIndex)

    End Sub

    Private Sub tsIndividual_TabClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsIndividual.TabClick

        If mlIndex = tsIndividual.SelectedTabIndex Then Exit Sub

        mlIndex = tsIndividual.SelectedTabIndex

        GetPlayers(tsIndividual.SelectedTabIndex)

    End Sub

    Private Sub GetPlayers(ByVal Index As Integer)

        Dim sPosition As String

        ' Maps a tab index to a list of quoted position codes for the query. An index outside 0 to
        ' 7 leaves sPosition as Nothing.
        Select Case Index
            Case 0
                'QB
                sPosition = "'QB'"
            Case 1
                'RB
                sPosition = "'RB'"
            Case 2
                'WR
                sPosition = "'WR'"
            Case 3
                'TE
                sPosition = "'TE'"
            Case 4
                'K
                sPosition = "'K'"
            Case 5
                'DL
                If tsTeam.Visible Then
                    ' With the team strip shown, the bare value "DEF" is used, and SetupPlayerGrid
                    ' also checks for it to relabel the name columns as CITY and NAME.
                    sPosition = "DEF"
                Else
                    sPosition = "'DE', 'DT'"
                End If
            Case 6
                'LB
                sPosition = "'LB'"
            Case 7
                'DB
                sPosition = "'S', 'CB'"
        End Select

        ' Remembered so UpdateButtonClick can reload the same group.
        msPosition = sPosition

        If mcDB.IsDBOpen Then PopulatePlayerGrid(sPosition)

    End Sub

    Private Sub PopulatePlayerGrid(ByVal sPosition As String)

        Dim cSQL As New clsSQL
        Dim cDS As DataSet

        ' If the query fails, the grid keeps its previous rows.
        If Not cSQL.F_RankPlayerList(mcDB, cDS, mlLeague, sPosition) Then
            Exit Sub
        End If

        ' Under Mono a grid bound again keeps no columns unless it is unbound first.
        If dgPlayers.CurrentRowIndex >= 0 Then For i As Integer = 0 To dgPlayers.BindingContext(dgPlayers.DataSource, dgPlayers.DataMember).Count - 1 : dgPlayers.UnSelect(i) : Next ' Mono keeps selected rows through the binding.
        ' DataSource is cleared before DataMember changes, and then it is bound to the view
        ' manager with the new table name.
        dgPlayers.DataSource = Nothing
        dgPlayers.DataMember = cDS.Tables(0).TableName
        NumRows = cDS.Tables(0).Rows.Count
        dgPlayers.DataSource = cDS.DefaultViewManager
        dgPlayers.ParentRowsVisible = False
        dgPlayers.CaptionVisible = False
        dgPlayers.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None

        ' Must run after DataMember is set, because the table style maps to it.
        SetupPlayerGrid(sPosition)

        If cDS.Tables(0).Rows.Count > 0 Then
            dgPlayers.Select(dgPlayers.CurrentRowIndex)
        End If

        cSQL = Nothing

    End Sub

    Private Sub SetupPlayerGrid(ByVal sPosition As String)

        Dim cTableStyle As New DataGridTableStyle
        Dim cText As DataGridTextBoxColumn
        Dim cButton As DataGridButton.DataGridButtonColumn

        ' Detach the previous column's handlers; otherwise each reload would add another MouseDown
        ' and MouseUp pair, and one click could save more than once.
        If Not mcButton Is Nothing Then
            RemoveHandler mcButton.CellButtonClicked, AddressOf UpdateButtonClick
            RemoveHandler dgPlayers.MouseDown, AddressOf mcButton.HandleMouseDown
            RemoveHandler dgPlayers.MouseUp, AddressOf mcButton.HandleMouseUp
            mcButton = Nothing
        End If

        dgPlayers.TableStyles.Clear()

        cTableStyle.MappingName = dgPlayers.DataMember

        ' Column order fixes the cell indexes that UpdateButtonClick reads: 0 first name, 1 last
        ' name, 2 alias, 3 rank, 4 button, 5 player ID, 6 type, 7 team ID.
        cText = New DataGridTextBoxColumn
        cText.MappingName = "first_name"
        cText.Width = 100
        cText.NullText = ""
        If sPosition <> "DEF" Then
            cText.HeaderText = "FIRST NAME"
        Else
            cText.HeaderText = "CITY"
        End If
        cText.ReadOnly = True
        cTableStyle.GridColumnStyles.Add(cText)

        cText = New DataGridTextBoxColumn
        cText.MappingName = "last_name"
        cText.Width = 145
        cText.NullText = ""
        If sPosition <> "DEF" Then
            cText.HeaderText = "LAST NAME"
        Else
            cText.HeaderText = "NAME"
        End If
        cText.ReadOnly = True
        cTableStyle.GridColumnStyles.Add(cText)

        cText = New DataGridTextBoxColumn
        cText.MappingName = "alias"
        cText.Width = 63
        cText.NullText = "0"
        cText.HeaderText = "TEAM"
        cText.ReadOnly = True
        cTableStyle.GridColumnStyles.Add(cText)

        cText = New DataGridTextBoxColumn
        ' Rank is the only editable column.
        cText.MappingName = "totRankOrder"
        cText.Width = 65
        cText.NullText = "0"
        cText.HeaderText = "RANK"
        cText.ReadOnly = False
        cTableStyle.GridColumnStyles.Add(cText)

        ' The argument 4 equals this column's position in the style.
        cButton = New DataGridButton.DataGridButtonColumn(4)
        cButton.HeaderText = "UPDATE"
        cButton.MappingName = "btnUpdate"
        cButton.NullText = "UPDATE"
        AddHandler cButton.CellButtonClicked, AddressOf UpdateButtonClick
        AddHandler dgPlayers.MouseDown, AddressOf cButton.HandleMouseDown
        AddHandler dgPlayers.MouseUp, AddressOf cButton.HandleMouseUp
        mcButton = cButton
        cTableStyle.GridColumnStyles.Add(cButton)

        cText = New DataGridTextBoxColumn
        cText.MappingName = "totplayerID"
        ' A width of 0 hides the ID and type columns, but their cells can still be read by index.
        cText.Width = 0
        cText.HeaderText = "ID"
        cText.ReadOnly = True
        cTableStyle.GridColumnStyles.Add(cText)

        cText = New DataGridTextBoxColumn
        cText.MappingName = "totType"
        cText.Width = 0
        cText.ReadOnly = True
        cText.HeaderText = "TYPE"
        cTableStyle.GridColumnStyles.Add(cText)

        cText = New DataGridTextBoxColumn
        cText.MappingName = "totTeamID"
        cText.Width = 0
        cText.ReadOnly = True
        cText.HeaderText = "TYPE"
        cTableStyle.GridColumnStyles.Add(cText)

        'Format tables
        cTableStyle.AlternatingBackColor = System.Drawing.SystemColors.InactiveCaptionText
        cTableStyle.SelectionBackColor = System.Drawing.ColorTranslator.FromOle(RGB(120, 255, 156))
        cTableStyle.SelectionForeColor = System.Drawing.Color.Black
        dgPlayers.TableStyles.Add(cTableStyle)

    End Sub

    Private Sub dgAvail_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgPlayers.CurrentCellChanged

        ' CurrentRowIndex is negative when there is no current row, for example in an empty grid.
        If dgPlayers.CurrentRowIndex < 0 Then Exit Sub

        dgPlayers.Select(dgPlayers.CurrentRowIndex)

    End Sub

    Private Sub UpdateButtonClick(ByVal sender As Object, ByVal e As DataGridButton.DataGridCellButtonClickEventArgs)

        ' Commit any edit still in progress, so that a rank the user just typed is in the cell
        ' before it is read.
        If dgPlayers.Visible And dgPlayers.VisibleColumnCount > 0 Then
            Dim cColStyle As DataGridColumnStyle = dgPlayers.TableStyles(0).GridColumnStyles(dgPlayers.CurrentCell.ColumnNumber)
            Me.dgPlayers.EndEdit(cColStyle, dgPlayers.CurrentCell.RowNumber, False)
        End If

        ' Column 3 holds the rank. A value that is not numeric, such as empty text, shows a
        ' message and saves nothing.
        If Not IsNumeric(dgPlayers(e.RowIndex, 3)) Then
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Please enter a valid number for the rank.")
            Exit Sub
        End If

        ' Passes player ID (column 5), team ID (7), type as text (6) and the new rank (3) from the
        ' clicked row.
        mcDraft.UpdateTotalRank(CLng(dgPlayers(e.RowIndex, 5)), CLng(dgPlayers(e.RowIndex, 7)), CStr(dgPlayers(e.RowIndex, 6)), CLng(dgPlayers(e.RowIndex, 3)))

        ' Reload so the grid shows the stored values after the update.
        PopulatePlayerGrid(msPosition)

    End Sub

End Class
