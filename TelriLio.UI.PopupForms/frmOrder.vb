' Lets the user build a league's draft order in a modal dialog, with a team grid as the source and
' an order grid as the result, writing each change to the database at once and then rereading the
' grid from it. DraftOrder stores the database, league and real-or-mock flag in fields, fills both
' grids and shows the dialog. Most draft-order calls then pass the league and an "R" or "M" code
' taken from that flag. Teams are appended by the ADD buttons or by btnRandom, removed by DELETE
' and moved by the up and down buttons. The populate methods refresh NumTeamRows and NumOrderRows,
' which drive the completeness check, the next position number and the random fill.
Option Strict Off
Option Explicit On
Partial Friend Class frmOrder
    Inherits TelriLio.UI.PopupForms.PPZPopup

    Private mcDB As Globals.clsDatabase
    ''' <summary>
    ''' Result of DraftOrder; it is set True only when OK finalizes the order without error.
    ''' </summary>
    Private mbOK As Boolean

    Private mlLeague As Integer
    ''' <summary>
    ''' Row counts from the last successful populate of each grid; if a fetch fails, the previous
    ''' count stays.
    ''' </summary>
    Private NumTeamRows As Long
    Private NumOrderRows As Long
    Private mbIsReal As Boolean
    ''' <summary>
    ''' Blocks a second deletion until dgOrder_Click sees a click in the DELETE column again.
    ''' </summary>
    Private mbAlreadyDeleted As Boolean
    ''' <summary>
    ''' Button column currently wired to dgOrder's mouse events, kept so SetupOrderGrid can detach
    ''' it before wiring a new one.
    ''' </summary>
    Private mOrderBtnCol As DataGridButton.DataGridButtonColumn


    Public Function DraftOrder(ByRef cDB As Globals.clsDatabase, ByRef lLeagueID As Integer, ByVal bIsReal As Boolean) As Boolean

        mcDB = cDB
        mlLeague = lLeagueID
        mbIsReal = bIsReal
        PopulateTeamGrid()
        PopulateOrderGrid()
        ' Reset before the dialog opens, so closing by Cancel or by the window returns False.
        mbOK = False
        ' Blocks until a button handler hides the form.
        Me.ShowDialog()
        Return mbOK
    End Function


    Private Sub btnOK_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' With 5 teams and 4 ordered rows, OK is refused and the dialog stays open.
        If NumTeamRows > NumOrderRows Then
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("The draft order must contain all teams")
            Exit Sub
        End If

        If InsertOrder() Then
            mbOK = True
        End If
        ' The dialog closes even when finalizing fails; DraftOrder then returns False.
        Me.Hide()

    End Sub

    Private Function InsertOrder() As Boolean

        Dim cSQL As New Globals.clsSQL

        ' When the update fails, the function's default result of False is returned.
        If cSQL.U_DraftOrder(mcDB, CLng(mlLeague), CStr(IIf(mbIsReal, "R", "M")), True) = False Then
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error finalizing draft order")
        Else
            InsertOrder = True
        End If

        cSQL = Nothing

    End Function


    Private Sub btnRandom_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnRandom.Click

        Dim RndGen As New Random
        Dim cSQL As New Globals.clsSQL
        Dim Row As Short
        Dim exists As Boolean
        Dim TeamRow As Short

        ' Starts from an empty order: the stored rows are deleted and the grid is reread, so
        ' NumOrderRows should drop to 0.
        cSQL.D_DraftOrder(mcDB, CLng(mlLeague), CStr(IIf(mbIsReal, "R", "M")))
        PopulateOrderGrid()
        ' Each added team raises NumOrderRows by one through PopulateOrderGrid, so the loop ends
        ' once every team has a position.
        Do Until NumOrderRows = NumTeamRows
            ' Next's upper bound is exclusive, so TeamRow falls in 0 to NumTeamRows - 1.
            TeamRow = RndGen.Next(0, CInt(NumTeamRows))
            For Row = 0 To NumOrderRows - 1
                ' A cell that cannot be read or compared is skipped rather than stopping the fill.
                Try
                    If dgOrder(Row, 1) = dgTeam(TeamRow, 1) Then
                        exists = True
                        Exit For
                    End If
                Catch
                End Try
            Next Row
            If exists = False Then
                ' The team goes to the next free position: with 2 rows already ordered it gets
                ' position 3.
                If cSQL.A_DraftOrder(mcDB, CLng(mlLeague), dgTeam(TeamRow, 1), CLng(NumOrderRows + 1), CStr(IIf(mbIsReal, "R", "M")), False) = False Then
                    TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error adding team " & dgTeam(TeamRow, 0) & " to draft order.")
                    ' Stops the fill at the first failed insert, leaving a partial order.
                    Exit Do
                End If
                PopulateOrderGrid()
            End If
            ' Cleared for the next draw, since a team already placed just makes the loop draw
            ' again.
            exists = False
        Loop

    End Sub

    Private Sub btnCancel_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Dim cSQL As New Globals.clsSQL

        ' Only the league is passed here, with no real-or-mock code.
        If cSQL.D_DraftOrderTeamNotCommitted(mcDB, CLng(mlLeague)) = False Then
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error deleting teams")
        End If
        cSQL = Nothing
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Renumbers positions 1..n in grid row order, closing gaps after a deletion: rows holding 1
    ''' and 3 become 1 and 2.
    ''' </summary>
    Private Sub Reorder()

        Dim cSQL As New Globals.clsSQL
        Dim lRow As Short

        For lRow = 0 To CShort(NumOrderRows - 1)
            ' Column 1 of the order grid holds the hidden team ID.
            cSQL.U_DraftOrderPosition(mcDB, CLng(mlLeague), dgOrder(lRow, 1), CStr(IIf(mbIsReal, "R", "M")), lRow + 1)
        Next lRow
        PopulateOrderGrid()
        cSQL = Nothing

    End Sub

    ''' <summary>
    ''' The team removed is the one on the order grid's current row; lRow only supplies the name in
    ''' the error message.
    ''' </summary>
    Private Sub DeleteDraftOrderItem(ByVal lRow As Long)

        If dgOrder.CurrentRowIndex < 0 Then
            Exit Sub
        End If

        Dim cSQL As New Globals.clsSQL

        If cSQL.D_DraftOrderTeam(mcDB, CLng(mlLeague), dgOrder(dgOrder.CurrentRowIndex, 1), CStr(IIf(mbIsReal, "R", "M"))) = True Then
            ' The grid is reread before Reorder so that Reorder walks the remaining rows with the
            ' reduced NumOrderRows.
            PopulateOrderGrid()
            Reorder()
        Else
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error deleting team " & dgOrder(lRow, 0))
        End If

        cSQL = Nothing

    End Sub

    Private Sub AddDraftOrderItem(ByVal lRow As Long)

        Dim cSQL As New Globals.clsSQL

        ' Appends the team after the last ordered row, at NumOrderRows + 1.
        If cSQL.A_DraftOrder(mcDB, CLng(mlLeague), dgTeam(lRow, 1), CLng(NumOrderRows + 1), CStr(IIf(mbIsReal, "R", "M")), False) = True Then
            PopulateOrderGrid()
        Else
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error adding team " & dgTeam(lRow, 0) & " to draft order.")
        End If

        cSQL = Nothing

    End Sub

    Private Sub udDown_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles udDown.Click

        Dim lRow As Long

        If dgOrder.CurrentRowIndex < 0 Then
            Exit Sub
        End If

        Dim cSQL As New Globals.clsSQL

        ' Column 2 holds the stored position; the row in position NumOrderRows cannot move down.
        If CLng(dgOrder(dgOrder.CurrentRowIndex, 2)) = NumOrderRows Then
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show(dgOrder(dgOrder.CurrentRowIndex, 0) & " is already in the last draft position.")
            Exit Sub
        End If

        ' The target row index is taken before the grid is rebound, which can move the current
        ' row.
        lRow = dgOrder.CurrentRowIndex + 1
        ' Swaps positions with the row below: with the current row at 2 and the next at 3, they
        ' become 3 and 2. This relies on the grid listing rows in position order.
        If cSQL.U_DraftOrderPosition(mcDB, CLng(mlLeague), dgOrder(dgOrder.CurrentRowIndex, 1), CStr(IIf(mbIsReal, "R", "M")), dgOrder(dgOrder.CurrentRowIndex, 2) + 1) = True Then
            ' If this second update fails, the first has already been written and the grid is not
            ' reread.
            If cSQL.U_DraftOrderPosition(mcDB, CLng(mlLeague), dgOrder(dgOrder.CurrentRowIndex + 1, 1), CStr(IIf(mbIsReal, "R", "M")), dgOrder(dgOrder.CurrentRowIndex + 1, 2) - 1) = True Then
                'both positions were updated
                Call PopulateOrderGrid()
                ' Moves the selection with the team so repeated clicks keep moving the same team.
                dgOrder.UnSelect(dgOrder.CurrentRowIndex)
                dgOrder.CurrentRowIndex = lRow
                dgOrder.Select(dgOrder.CurrentRowIndex)
            End If
        End If

        cSQL = Nothing

    End Sub

    Private Sub udUp_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles udUp.Click

        Dim lRow As Long

        If dgOrder.CurrentRowIndex < 0 Then
            Exit Sub
        End If

        Dim cSQL As New Globals.clsSQL

        ' Position 1 is the top; nothing is written for that row.
        If CLng(dgOrder(dgOrder.CurrentRowIndex, 2)) = 1 Then
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show(dgOrder(dgOrder.CurrentRowIndex, 0) & " is already in the first draft position.")
            Exit Sub
        End If

        ' The target row index is taken before the grid is rebound, which can move the current
        ' row.
        lRow = dgOrder.CurrentRowIndex - 1
        ' Mirror of udDown: with the current row at 3 and the row above at 2, they become 2 and 3.
        If cSQL.U_DraftOrderPosition(mcDB, CLng(mlLeague), dgOrder(dgOrder.CurrentRowIndex, 1), CStr(IIf(mbIsReal, "R", "M")), dgOrder(dgOrder.CurrentRowIndex, 2) - 1) = True Then
            If cSQL.U_DraftOrderPosition(mcDB, CLng(mlLeague), dgOrder(dgOrder.CurrentRowIndex - 1, 1), CStr(IIf(mbIsReal, "R", "M")), dgOrder(dgOrder.CurrentRowIndex - 1, 2) + 1) = True Then
                'both positions were updated
                Call PopulateOrderGrid()
                dgOrder.UnSelect(dgOrder.CurrentRowIndex)
                dgOrder.CurrentRowIndex = lRow
                dgOrder.Select(dgOrder.CurrentRowIndex)
            End If
        End If

        cSQL = Nothing

    End Sub

    Private Sub PopulateTeamGrid()

        Dim oData As System.Data.DataSet
        Dim cSQL As New Globals.clsSQL
        Dim strFields As String

        'fields
        strFields = "teaID, teaName, 'ADD' as btnAdd"

        ' The constant 'ADD' field gives the button column a value on every row.
        If cSQL.F_TeamANDLeague(mcDB, oData, strFields, CLng(mlLeague)) = False Then
            'Nothing to show
        Else
            Me.dgTeam.DataMember = oData.Tables(0).TableName
            ' NumTeamRows is the count the order must reach before OK is accepted.
            NumTeamRows = oData.Tables(0).Rows.Count
            dgTeam.DataSource = oData.DefaultViewManager
            dgTeam.ParentRowsVisible = False
            dgTeam.ParentRowsLabelStyle = System.Windows.Forms.DataGridParentRowsLabelStyle.None

            ' Runs once per dialog, from DraftOrder, so the ADD handlers are wired only once.
            SetupTeamGrid()

            If oData.Tables(0).Rows.Count > 0 Then
                dgTeam.Select(dgTeam.CurrentRowIndex)
            End If
        End If

        oData = Nothing
        cSQL = Nothing

    End Sub

    Private Sub SetupTeamGrid()

        ' Column order sets the grid indexes the handlers read: name at 0, ID at 1, button at 2.
        Dim ts As System.Windows.Forms.DataGridTableStyle
        Dim tc As System.Windows.Forms.DataGridTextBoxColumn
        Dim btnColAdd As DataGridButton.DataGridButtonColumn

        dgTeam.TableStyles.Clear()

        ts = New System.Windows.Forms.DataGridTableStyle
        ts.MappingName = dgTeam.DataMember

        'Name column
        tc = New System.Windows.Forms.DataGridTextBoxColumn
        tc.MappingName = "teaName"
        tc.Width = 286
        tc.NullText = ""
        tc.HeaderText = "NAME"
        tc.ReadOnly = True
        ts.GridColumnStyles.Add(tc)

        'ID column -- hidden
        tc = New System.Windows.Forms.DataGridTextBoxColumn
        tc.MappingName = "teaID"
        ' Width 0 hides the ID while keeping it readable as column 1.
        tc.Width = 0
        tc.NullText = ""
        tc.HeaderText = "ID"
        tc.ReadOnly = True
        ts.GridColumnStyles.Add(tc)

        'Add button column
        btnColAdd = New DataGridButton.DataGridButtonColumn(2)
        btnColAdd.HeaderText = ""
        btnColAdd.MappingName = "btnAdd"
        btnColAdd.Alignment = HorizontalAlignment.Center
        btnColAdd.NullText = "ADD"
        AddHandler btnColAdd.CellButtonClicked, AddressOf AddButtonClick
        ' The button column follows the grid's mouse events to detect clicks on its cells.
        AddHandler dgTeam.MouseDown, AddressOf btnColAdd.HandleMouseDown
        AddHandler dgTeam.MouseUp, AddressOf btnColAdd.HandleMouseUp
        ts.GridColumnStyles.Add(btnColAdd)

        ts.AlternatingBackColor = System.Drawing.SystemColors.InactiveCaptionText
        ' The same selection colours are set in SetupOrderGrid, so both grids look alike.
        ts.SelectionBackColor = System.Drawing.ColorTranslator.FromOle(RGB(120, 255, 156))
        ts.SelectionForeColor = Color.Black
        dgTeam.TableStyles.Add(ts)


    End Sub

    Private Sub PopulateOrderGrid()

        Dim oData As System.Data.DataSet
        Dim cSQL As New Globals.clsSQL

        If cSQL.F_DraftOrder(mcDB, oData, CLng(mlLeague), CStr(IIf(mbIsReal, "R", "M"))) = False Then
            'Nothing to show
        Else
            ' Under Mono a grid bound again keeps no columns unless it is unbound first.
            dgOrder.DataSource = Nothing
            Me.dgOrder.DataMember = oData.Tables(0).TableName
            ' NumOrderRows changes only when this fetch succeeds.
            NumOrderRows = oData.Tables(0).Rows.Count
            dgOrder.DataSource = oData.DefaultViewManager
            dgOrder.ParentRowsVisible = False
            dgOrder.ReadOnly = True
            dgOrder.ParentRowsLabelStyle = System.Windows.Forms.DataGridParentRowsLabelStyle.None

            ' Called after every rebind, so the column styles and delete handlers are rebuilt each
            ' time.
            SetupOrderGrid()

            If oData.Tables(0).Rows.Count > 0 Then
                ' Highlights the whole current row after rebinding.
                dgOrder.Select(dgOrder.CurrentRowIndex)
            End If
        End If

        oData = Nothing
        cSQL = Nothing

    End Sub

    Private Sub SetupOrderGrid()

        ' Order grid columns: name at 0, hidden team ID at 1, position at 2, DELETE button at 3.
        Dim ts As System.Windows.Forms.DataGridTableStyle,
            tc As System.Windows.Forms.DataGridTextBoxColumn
        Dim btnColAdd As DataGridButton.DataGridButtonColumn

        dgOrder.TableStyles.Clear()

        ts = New System.Windows.Forms.DataGridTableStyle
        ts.MappingName = dgOrder.DataMember

        'Name column
        tc = New System.Windows.Forms.DataGridTextBoxColumn
        tc.MappingName = "teaName"
        tc.Width = 140
        tc.NullText = ""
        tc.HeaderText = "NAME"
        tc.ReadOnly = True
        ts.GridColumnStyles.Add(tc)

        'ID column -- hidden
        tc = New System.Windows.Forms.DataGridTextBoxColumn
        tc.MappingName = "dftTeamID"
        tc.Width = 0
        tc.NullText = ""
        tc.HeaderText = "ID"
        tc.ReadOnly = True
        ts.GridColumnStyles.Add(tc)

        'Order column
        tc = New System.Windows.Forms.DataGridTextBoxColumn
        tc.MappingName = "dftOrder"
        tc.Width = 49
        tc.NullText = ""
        tc.HeaderText = "ORDER"
        tc.ReadOnly = True
        ts.GridColumnStyles.Add(tc)


        'Delete button column
        If Not mOrderBtnCol Is Nothing Then
            ' This method runs on every repopulate, so the previous column's handlers are detached
            ' first; otherwise each old column would still react to clicks and raise further
            ' deletions.
            RemoveHandler mOrderBtnCol.CellButtonClicked, AddressOf DeleteButtonClick
            RemoveHandler dgOrder.MouseDown, AddressOf mOrderBtnCol.HandleMouseDown
            RemoveHandler dgOrder.MouseUp, AddressOf mOrderBtnCol.HandleMouseUp
        End If
        ' Index 3 is also the column that dgOrder_Click checks to re-arm deletion.
        btnColAdd = New DataGridButton.DataGridButtonColumn(3)
        btnColAdd.HeaderText = ""
        btnColAdd.MappingName = "btnDelete"
        btnColAdd.Alignment = HorizontalAlignment.Center
        btnColAdd.NullText = "DELETE"
        AddHandler btnColAdd.CellButtonClicked, AddressOf DeleteButtonClick
        AddHandler dgOrder.MouseDown, AddressOf btnColAdd.HandleMouseDown
        AddHandler dgOrder.MouseUp, AddressOf btnColAdd.HandleMouseUp
        mOrderBtnCol = btnColAdd

        ts.GridColumnStyles.Add(btnColAdd)

        ts.AlternatingBackColor = System.Drawing.SystemColors.InactiveCaptionText
        ts.SelectionBackColor = System.Drawing.ColorTranslator.FromOle(RGB(120, 255, 156))
        ts.SelectionForeColor = Color.Black
        dgOrder.TableStyles.Add(ts)

    End Sub

    ''' <summary>
    ''' Compares the chosen team's ID with each ordered row's ID, warns and returns True on a match;
    ''' with no match the result stays unset and AddButtonClick adds the team.
    ''' </summary>
    Private Function IsTeamAdded(ByVal lRow As Long)

        Dim Row As Integer

        For Row = 0 To NumOrderRows - 1
            If dgTeam(lRow, 1) = dgOrder(Row, 1) Then
                Call TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show(dgOrder(Row, 0) & " has already been added to the draft order.")
                IsTeamAdded = True
                Exit For
            End If
        Next Row

    End Function
    Private Sub AddButtonClick(ByVal sender As Object, ByVal e As DataGridButton.DataGridCellButtonClickEventArgs)

        If Not IsTeamAdded(e.RowIndex) Then
            Call AddDraftOrderItem(e.RowIndex)
        End If

    End Sub

    'DELETE

    Private Sub DeleteButtonClick(ByVal sender As Object, ByVal e As DataGridButton.DataGridCellButtonClickEventArgs)

        ' After one deletion, further DELETE events are ignored until dgOrder_Click re-arms the
        ' flag.
        If mbAlreadyDeleted Then
            Exit Sub
        End If

        ' Clicks outside the cells arrive with negative indexes and are ignored.
        If e.ColIndex < 0 Or e.RowIndex < 0 Then
            Exit Sub
        End If

        Call DeleteDraftOrderItem(e.RowIndex)

        mbAlreadyDeleted = True

    End Sub

    Private Sub dgTeam_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgTeam.CurrentCellChanged

        If dgTeam.CurrentRowIndex < 0 Then
            Exit Sub
        End If

        ' Selects the whole row when the current cell moves, so the highlight follows the row.
        dgTeam.Select(dgTeam.CurrentRowIndex)

    End Sub

    Private Sub dgOrder_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgOrder.CurrentCellChanged

        If dgOrder.CurrentRowIndex < 0 Then
            Exit Sub
        End If

        dgOrder.Select(dgOrder.CurrentRowIndex)

    End Sub


    Private Sub dgOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgOrder.Click

        ' Only a click in column 3, the DELETE column, re-arms deletion.
        If dgOrder.CurrentCell.ColumnNumber = 3 Then
            mbAlreadyDeleted = False
        End If

    End Sub

End Class
