' Builds a mock draft order for one league. The user moves teams from the full team grid (dgTeam)
' into a USER-generated list (dgUser) or a CPU-generated list (dgCPU). Each add or delete goes to
' the database through clsSQL at once, and then the affected list grid is reloaded. MockDraft must
' run first: it stores the database and league, fills all three grids, shows the form modally and
' returns whether OK succeeded. The row counters and the two "already deleted" flags are shared
' state linking the populate routines, the button-column handlers and the grid click handlers.
Imports SolmeRex.PPZButton

Friend Class frmMockDraft
    Inherits TelriLio.UI.PopupForms.PPZPopup

    Private mcDB As Globals.clsDatabase
    Private mbOK As Boolean
    Private mlLeague As Integer

    ''' <summary>
    ''' Row counts from the most recent successful load of each grid. IsTeamAdded uses them as loop
    ''' bounds, and the OK check compares them; a failed reload leaves the old count in place.
    ''' </summary>
    Private NumTeamRows As Long
    Private NumCPURows As Long
    Private NumUserRows As Long

    ''' <summary>
    ''' Once a delete runs, these flags make the delete handler for that grid ignore further
    ''' CellButtonClicked events. Only a click that dgUser_Click or dgCPU_Click sees in column 2 of
    ''' the same grid clears them again.
    ''' </summary>
    Private mbCPUAlreadyDeleted As Boolean
    Private mbUserAlreadyDeleted As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' mcDB and mlLeague must be set before the populate calls, because every query reads them.
    ''' ShowDialog blocks until a button handler hides the form, so mbOK holds the outcome.
    ''' </summary>
    Public Function MockDraft(ByRef cDB As Globals.clsDatabase, ByVal lLeagueID As Integer) As Boolean

        mcDB = cDB
        mlLeague = lLeagueID
        mbOK = False


        PopulateTeamGrid()
        PopulateMockDraft()

        Me.ShowDialog()

        MockDraft = mbOK


    End Function
    Private Sub btnOK_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click


        ' Example: 12 teams in dgTeam with 5 USER rows and 6 CPU rows gives 12 > 11, so OK is
        ' refused. Any total of 12 or more passes.
        If NumTeamRows > NumUserRows + NumCPURows Then
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("The mock draft must contain all teams")
            Exit Sub
        End If


        ' The form hides even when InsertOrder fails, so MockDraft then returns False.
        If InsertOrder() = True Then mbOK = True
        Me.Hide()


    End Sub
    ''' <summary>
    ''' If the update fails, the function exits before InsertOrder is assigned, so it returns the
    ''' default False after showing the message.
    ''' </summary>
    Private Function InsertOrder() As Boolean
        Dim cSQL As Globals.clsSQL = New Globals.clsSQL


        If Not cSQL.U_MockDraftTeam(mcDB, mlLeague, True) Then
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error finalizing mock draft teams")
            Exit Function
        End If

        InsertOrder = True

        cSQL = Nothing

    End Function
    Private Sub btnCancel_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dim cSQL As Globals.clsSQL = New Globals.clsSQL
        ' A failed delete only shows a message; the form still closes and mbOK stays False.
        If Not cSQL.D_MockDraftTeamNotCommitted(mcDB, mlLeague) Then TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error deleting teams")

        cSQL = Nothing

        Me.Hide()
    End Sub
    Private Sub DeleteCPUItem()

        Dim cSQL As Globals.clsSQL = New Globals.clsSQL


        ' Reads the grid's current row rather than a row from event arguments. Column 1 is the
        ' zero-width mockTeamID column and column 0 is the name used in the error text. A
        ' successful delete reloads dgCPU, which also refreshes NumCPURows.
        If cSQL.D_MockDraftTeam(mcDB, mlLeague, dgCPU.Item(dgCPU.CurrentRowIndex, 1), "CPU") = True Then
            PopulateGenerateGrids(dgCPU, True)
        Else
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error deleting CPU team " & dgCPU.Item(dgCPU.CurrentRowIndex, 0))
        End If

        cSQL = Nothing

    End Sub
    Private Sub DeleteUserItem()

        Dim cSQL As Globals.clsSQL = New Globals.clsSQL


        ' Same pattern as DeleteCPUItem, but for dgUser with the "USER" kind; a reload refreshes
        ' NumUserRows.
        If cSQL.D_MockDraftTeam(mcDB, mlLeague, dgUser.Item(dgUser.CurrentRowIndex, 1), "USER") = True Then
            PopulateGenerateGrids(dgUser, False)
        Else
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error deleting USER team " & dgUser.Item(dgUser.CurrentRowIndex, 0))
        End If

        cSQL = Nothing

    End Sub
    Private Sub AddCPUItem(ByVal lRow As Long)
        Dim cSQL As Globals.clsSQL = New Globals.clsSQL


        ' lRow is the dgTeam row that was clicked, and column 1 there is the hidden teaID.
        If cSQL.A_MockDraftTeam(mcDB, mlLeague, dgTeam.Item(lRow, 1), "CPU", False) = True Then
            PopulateGenerateGrids(dgCPU, True)
        Else
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error adding CPU team " & dgTeam.Item(lRow, 0))
        End If

        cSQL = Nothing

    End Sub
    Private Sub AddUserItem(ByVal lRow As Long)

        Dim cSQL As Globals.clsSQL = New Globals.clsSQL


        If cSQL.A_MockDraftTeam(mcDB, mlLeague, dgTeam.Item(lRow, 1), "USER", False) = True Then
            PopulateGenerateGrids(dgUser, False)
        Else
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error adding USER team " & dgTeam.Item(lRow, 0))
        End If

        cSQL = Nothing

    End Sub
    ''' <summary>
    ''' Compares the clicked team's teaID with the hidden ID column of every loaded CPU row, then
    ''' every USER row. On the first match it shows a message and returns True. With no match the
    ''' return value is never set, and the callers' Not test treats that as "not added".
    ''' </summary>
    Private Function IsTeamAdded(ByVal lRow As Long)
        Dim l As Integer

        'make sure the team isn't in the CPU grid
        For l = 0 To NumCPURows - 1

            If dgTeam.Item(lRow, 1) = dgCPU.Item(l, 1) Then

                TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show(dgCPU.Item(l, 0) & " has already been added to the CPU GENERATED grid.")
                IsTeamAdded = True
                Exit Function

            End If

        Next

        'make sure the team isn't in the user grid
        For l = 0 To NumUserRows - 1

            If dgTeam.Item(lRow, 1) = dgUser.Item(l, 1) Then

                TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show(dgUser.Item(l, 0) & " has already been added to the USER GENERATED grid.")
                IsTeamAdded = True
                Exit For

            End If

        Next

    End Function
    Private Sub PopulateMockDraft()
        'Populates the USER and CPU grids

        PopulateGenerateGrids(dgUser, False)
        PopulateGenerateGrids(dgCPU, True)

    End Sub
    ''' <summary>
    ''' bCPU chooses both which list F_MockDraftList returns and which row counter is updated. If
    ''' the query reports failure, the grid and counter stay as they were. Runtime errors jump to
    ''' the empty ErrorHandler and end the routine with no message.
    ''' </summary>
    Private Sub PopulateGenerateGrids(ByRef dg As DataGrid, ByVal bCPU As Boolean)


        Dim cSQL As Globals.clsSQL
        Dim oDSet As DataSet
        Dim i As Short

        On Error GoTo ErrorHandler


        cSQL = New Globals.clsSQL

        If Not cSQL.F_MockDraftList(mcDB, oDSet, mlLeague, bCPU) Then Exit Sub

        ' Under Mono a grid bound again keeps no columns unless it is unbound first.
        dg.DataSource = Nothing
        ' DataMember is set while DataSource is Nothing, so the table name is in place before the
        ' grid binds in the next steps.
        dg.DataMember = oDSet.Tables(0).TableName
        If bCPU Then
            NumCPURows = oDSet.Tables(0).Rows.Count
        Else
            NumUserRows = oDSet.Tables(0).Rows.Count
        End If

        dg.DataSource = oDSet.DefaultViewManager
        dg.ParentRowsVisible = False
        dg.ReadOnly = True
        dg.ParentRowsLabelStyle = System.Windows.Forms.DataGridParentRowsLabelStyle.None


        Call SetupGenerateGrid(dg, bCPU)

        ' Only selects when rows exist; with an empty table there is no current row to highlight.
        If oDSet.Tables(0).Rows.Count > 0 Then dg.Select(dg.CurrentRowIndex)

        oDSet = Nothing
        cSQL = Nothing


        Exit Sub
ErrorHandler:


    End Sub
    ''' <summary>
    ''' Runs on every reload. Each run creates a new delete button column and wires its
    ''' HandleMouseDown and HandleMouseUp to dg. The loop first unhooks the previous button column's
    ''' handlers. Without that, every reload would add another pair, and old columns would keep
    ''' reacting to clicks.
    ''' </summary>
    Private Sub SetupGenerateGrid(ByRef dg As DataGrid, ByVal bCPU As Boolean)
        'DESC:	Define the columns of a USER or CPU grid

        Dim i As Short
        Dim ts1 As New DataGridTableStyle
        Dim TextCol As DataGridTextBoxColumn
        Dim btnDel As DataGridButton.DataGridButtonColumn
        Dim oldTs As DataGridTableStyle
        Dim oldCol As DataGridColumnStyle
        Dim oldBtn As DataGridButton.DataGridButtonColumn

        For Each oldTs In dg.TableStyles
            For Each oldCol In oldTs.GridColumnStyles
                If TypeOf oldCol Is DataGridButton.DataGridButtonColumn Then
                    oldBtn = CType(oldCol, DataGridButton.DataGridButtonColumn)
                    RemoveHandler dg.MouseDown, AddressOf oldBtn.HandleMouseDown
                    RemoveHandler dg.MouseUp, AddressOf oldBtn.HandleMouseUp
                End If
            Next
        Next

        dg.TableStyles.Clear()


        ' The style only applies if its MappingName equals the bound table's name, which
        ' PopulateGenerateGrids has already placed in DataMember.
        ts1.MappingName = dg.DataMember

        TextCol = New DataGridTextBoxColumn
        TextCol.MappingName = "teaName"
        TextCol.Width = 190
        TextCol.NullText = ""
        TextCol.HeaderText = "NAME"
        TextCol.ReadOnly = True
        ts1.GridColumnStyles.Add(TextCol)

        TextCol = New DataGridTextBoxColumn
        ' Width 0 hides the ID but keeps it at column index 1, which the delete routines read.
        TextCol.MappingName = "mockTeamID"
        TextCol.Width = 0
        TextCol.NullText = ""
        TextCol.HeaderText = "ID"
        TextCol.ReadOnly = True
        ts1.GridColumnStyles.Add(TextCol)


        ' The 2 matches this column's position after NAME (0) and ID (1), the same index the grid
        ' Click handlers test.
        btnDel = New DataGridButton.DataGridButtonColumn(2)
        btnDel.HeaderText = ""
        btnDel.MappingName = "btnDelete"
        btnDel.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        btnDel.NullText = "DELETE"
        ' The grid's purpose decides which delete handler the button raises, so one routine serves
        ' both grids.
        If bCPU = True Then
            AddHandler btnDel.CellButtonClicked, AddressOf DeleteCPUButtonClick
        Else
            AddHandler btnDel.CellButtonClicked, AddressOf DeleteUserButtonClick
        End If

        AddHandler dg.MouseDown, AddressOf btnDel.HandleMouseDown
        AddHandler dg.MouseUp, AddressOf btnDel.HandleMouseUp

        ts1.GridColumnStyles.Add(btnDel)

        ts1.AlternatingBackColor = System.Drawing.SystemColors.InactiveCaptionText
        ' RGB packs the colour as an OLE value, which ColorTranslator converts into the light
        ' green used for selected rows.
        ts1.SelectionBackColor = System.Drawing.ColorTranslator.FromOle(RGB(120, 255, 156))
        ts1.SelectionForeColor = System.Drawing.Color.Black


        dg.TableStyles.Add(ts1)


    End Sub
    ''' <summary>
    ''' Loads every team in the league once per MockDraft call, so NumTeamRows is fixed for the
    ''' dialog's lifetime.
    ''' </summary>
    Private Sub PopulateTeamGrid()
        'DESC:	Populate all teams
        Dim cSQL As Globals.clsSQL
        Dim oDSet As DataSet
        Dim strFields As String

        On Error GoTo ErrorHandler


        cSQL = New Globals.clsSQL
        ' The literal 'USER' and 'CPU' columns give every row a value under btnUser and btnCPU,
        ' the mapping names of the two button columns.
        strFields = "teaID, teaName, 'USER' as btnUser, 'CPU' as btnCPU"

        If Not cSQL.F_TeamANDLeague(mcDB, oDSet, strFields, mlLeague) Then Exit Sub

        dgTeam.DataMember = oDSet.Tables(0).TableName
        NumTeamRows = oDSet.Tables(0).Rows.Count
        dgTeam.DataSource = oDSet.DefaultViewManager
        dgTeam.ParentRowsVisible = False
        dgTeam.ParentRowsLabelStyle = System.Windows.Forms.DataGridParentRowsLabelStyle.None


        Call SetupTeamGrid()

        If oDSet.Tables(0).Rows.Count > 0 Then dgTeam.Select(dgTeam.CurrentRowIndex)

        oDSet = Nothing
        cSQL = Nothing


        Exit Sub
ErrorHandler:


    End Sub
    Private Sub SetupTeamGrid()
        'DESC:	Define the columns of the team grid

        Dim i As Short
        Dim ts1 As New DataGridTableStyle
        Dim TextCol As DataGridTextBoxColumn
        Dim btnCPU As DataGridButton.DataGridButtonColumn
        Dim btnUser As DataGridButton.DataGridButtonColumn

        dgTeam.TableStyles.Clear()


        ts1.MappingName = dgTeam.DataMember

        TextCol = New DataGridTextBoxColumn
        TextCol.MappingName = "teaName"
        TextCol.Width = 267
        TextCol.NullText = ""
        TextCol.HeaderText = "NAME"
        TextCol.ReadOnly = True
        ts1.GridColumnStyles.Add(TextCol)

        TextCol = New DataGridTextBoxColumn
        TextCol.MappingName = "teaID"
        TextCol.Width = 0
        TextCol.NullText = ""
        TextCol.HeaderText = "ID"
        TextCol.ReadOnly = True
        ts1.GridColumnStyles.Add(TextCol)


        ' The USER button sits at column 2 and the CPU button at column 3; both hook dgTeam's
        ' mouse events so they can detect presses on their cells.
        btnUser = New DataGridButton.DataGridButtonColumn(2)
        btnUser.HeaderText = ""
        btnUser.MappingName = "btnUser"
        btnUser.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        btnUser.NullText = "USER"
        AddHandler btnUser.CellButtonClicked, AddressOf UserButtonClick
        AddHandler dgTeam.MouseDown, AddressOf btnUser.HandleMouseDown
        AddHandler dgTeam.MouseUp, AddressOf btnUser.HandleMouseUp
        ts1.GridColumnStyles.Add(btnUser)

        btnCPU = New DataGridButton.DataGridButtonColumn(3)
        btnCPU.HeaderText = ""
        btnCPU.MappingName = "btnCPU"
        btnCPU.NullText = "CPU"
        AddHandler btnCPU.CellButtonClicked, AddressOf CPUButtonClick
        AddHandler dgTeam.MouseDown, AddressOf btnCPU.HandleMouseDown
        AddHandler dgTeam.MouseUp, AddressOf btnCPU.HandleMouseUp
        ts1.GridColumnStyles.Add(btnCPU)

        ts1.AlternatingBackColor = System.Drawing.SystemColors.InactiveCaptionText
        ts1.SelectionBackColor = System.Drawing.ColorTranslator.FromOle(RGB(120, 255, 156))
        ts1.SelectionForeColor = System.Drawing.Color.Black

        dgTeam.TableStyles.Add(ts1)


    End Sub
    Private Sub UserButtonClick(ByVal sender As System.Object, ByVal e As DataGridButton.DataGridCellButtonClickEventArgs)


        ' e.RowIndex is the clicked dgTeam row. The team is added only if it is in neither list,
        ' so a team cannot be in both lists or twice in one.
        If Not IsTeamAdded(e.RowIndex) Then AddUserItem(e.RowIndex)



    End Sub
    Private Sub CPUButtonClick(ByVal sender As System.Object, ByVal e As DataGridButton.DataGridCellButtonClickEventArgs)


        If Not IsTeamAdded(e.RowIndex) Then AddCPUItem(e.RowIndex)


    End Sub
    Private Sub DeleteUserButtonClick(ByVal sender As System.Object, ByVal e As DataGridButton.DataGridCellButtonClickEventArgs)


        ' A repeated event after a delete is dropped until the grid's Click handler re-arms the
        ' flag.
        If mbUserAlreadyDeleted = True Then Exit Sub

        ' Negative indices mean the press did not land on a cell, so there is nothing to delete.
        If e.ColIndex < 0 Or e.RowIndex < 0 Then Exit Sub

        Call DeleteUserItem()
        mbUserAlreadyDeleted = True


    End Sub
    Private Sub DeleteCPUButtonClick(ByVal sender As System.Object, ByVal e As DataGridButton.DataGridCellButtonClickEventArgs)


        If mbCPUAlreadyDeleted = True Then Exit Sub

        If e.ColIndex < 0 Or e.RowIndex < 0 Then Exit Sub

        Call DeleteCPUItem()

        mbCPUAlreadyDeleted = True

    End Sub

    Private Sub dgTeam_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgTeam.CurrentCellChanged

        ' CurrentRowIndex is -1 when the grid has no current row. Selecting the current row
        ' otherwise highlights the whole row with the style's selection colours.
        If dgTeam.CurrentRowIndex < 0 Then Exit Sub

        dgTeam.Select(dgTeam.CurrentRowIndex)
    End Sub

    Private Sub dgCPU_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgCPU.CurrentCellChanged

        If dgCPU.CurrentRowIndex < 0 Then Exit Sub

        dgCPU.Select(dgCPU.CurrentRowIndex)

    End Sub

    Private Sub dgUser_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgUser.CurrentCellChanged

        If dgUser.CurrentRowIndex < 0 Then Exit Sub


        dgUser.Select(dgUser.CurrentRowIndex)

    End Sub

    Private Sub dgUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgUser.Click

        ' Column 2 is the DELETE button column, so a click there allows the next delete button
        ' event in dgUser to act.
        If dgUser.CurrentCell.ColumnNumber = 2 Then mbUserAlreadyDeleted = False

    End Sub

    Private Sub dgCPU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgCPU.Click

        ' Same re-arming as dgUser_Click, for the CPU list and its flag.
        If dgCPU.CurrentCell.ColumnNumber = 2 Then mbCPUAlreadyDeleted = False

    End Sub




End Class
