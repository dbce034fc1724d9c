''' <summary>
''' Lets the user pick a league from a read-only grid in a modal popup and hands the choice back
''' through the caller's arguments. BrowseLeague stores the database, the incoming ID and name, and
''' a cleared selected flag, fills the grid through PopulateGrid and SetupGrid, then blocks on
''' ShowDialog. The OK button and a double-click both go through dgLeague_DoubleClick, which copies
''' the current row's ID and name into the fields and sets the flag. Cancel only hides the form, so
''' the caller gets its own ID and name back with False.
''' </summary>
Friend Class frmFindLeague
    Inherits TelriLio.UI.PopupForms.PPZPopup

    Private mcDB As Globals.clsDatabase
    Private mlLeagueID As Integer
    Private msName As String
    Private mbSelected As Boolean

    Public Function BrowseLeague(ByRef cDB As Globals.clsDatabase, ByRef lLeagueID As Integer, ByRef sName As String) As Boolean
        mcDB = cDB
        mlLeagueID = lLeagueID
        msName = sName
        ' Cleared on each call so a selection left from an earlier browse on the same form
        ' instance is not reported again.
        mbSelected = False

        PopulateGrid()

        ' Blocks until a handler calls Hide, which ends the modal loop without disposing the form,
        ' so the fields read below are still intact.
        Me.ShowDialog()

        lLeagueID = mlLeagueID
        sName = msName
        BrowseLeague = mbSelected
    End Function

    Private Sub btnCancel_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub

    Private Sub btnOK_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If dgLeague.CurrentRowIndex < 0 Then
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Must select a league")
            Exit Sub
        End If

        ' Reuses the double-click handler so OK and double-click store the row the same way; that
        ' handler does not read its sender or event arguments.
        dgLeague_DoubleClick(Me, New System.EventArgs)
    End Sub

    Private Sub PopulateGrid()
        Dim cSQL As New Globals.clsSQL
        Dim oDS As DataSet
        Dim c As System.Windows.Forms.Control
        Dim b As DataGridTextBox
        Dim sCols As String

        'Fill the grid data with League table information
        sCols = "leaLeagueID, leaName, leaCode"
        ' The three columns asked for here are the ones SetupGrid maps; when F_League returns
        ' False the grid is left unbound and unstyled.
        If cSQL.F_League(mcDB, oDS, sCols, 0, "", "") = True Then
            dgLeague.DataMember = oDS.Tables(0).TableName
            dgLeague.DataSource = oDS.DefaultViewManager
            dgLeague.ParentRowsVisible = False
            dgLeague.CaptionVisible = False
            dgLeague.ReadOnly = True
            dgLeague.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None
            SetupGrid()

            For Each c In dgLeague.Controls
                b = New DataGridTextBox
                If c.GetType Is b.GetType = True Then
                    c.Enabled = False
                    c.MaximumSize = New Size(1, 1) ' Mono gives a disabled box's clicks to the box, Windows to the grid: at 1 x 1 a cell's double-click reaches the grid.
                End If
            Next
        End If

        ' oDS can still be Nothing when F_League fails, hence the check before touching its
        ' tables; with rows present the current row is highlighted.
        If Not oDS Is Nothing AndAlso oDS.Tables(0).Rows.Count > 0 Then
            dgLeague.Select(dgLeague.CurrentRowIndex)
        End If
        oDS = Nothing
    End Sub

    Private Sub SetupGrid()
        Dim oTS As DataGridTableStyle
        Dim oTextBox As DataGridTextBoxColumn

        ' Cleared first because the grid rejects a second table style with the same MappingName
        ' when the grid is populated again.
        dgLeague.TableStyles.Clear()

        'Setup League Table Style
        oTS = New DataGridTableStyle
        oTS.MappingName = dgLeague.DataMember

        oTextBox = New DataGridTextBoxColumn
        oTextBox.MappingName = "leaLeagueID"
        oTextBox.Width = 50
        oTextBox.HeaderText = "ID"
        oTS.GridColumnStyles.Add(oTextBox)

        oTextBox = New DataGridTextBoxColumn
        oTextBox.MappingName = "leaName"
        oTextBox.Width = 203
        oTextBox.HeaderText = "NAME"
        oTS.GridColumnStyles.Add(oTextBox)

        oTextBox = New DataGridTextBoxColumn
        oTextBox.MappingName = "leaCode"
        oTextBox.Width = 100
        oTextBox.HeaderText = "CODE"
        oTS.GridColumnStyles.Add(oTextBox)

        oTS.AlternatingBackColor = System.Drawing.SystemColors.InactiveCaptionText
        oTS.SelectionBackColor = System.Drawing.ColorTranslator.FromOle(RGB(120, 255, 156))
        oTS.SelectionForeColor = System.Drawing.Color.Black

        dgLeague.TableStyles.Add(oTS)
    End Sub

    Private Sub dgLeague_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLeague.DoubleClick
        If dgLeague.CurrentRowIndex < 0 Then
            Exit Sub
        End If

        'Save selected row ID & Name and hide form
        mlLeagueID = dgLeague(dgLeague.CurrentRowIndex, 0)
        ' Column 0 holds leaLeagueID and column 1 leaName, following the order in which SetupGrid
        ' adds the column styles.
        msName = dgLeague(dgLeague.CurrentRowIndex, 1)
        mbSelected = True

        Me.Hide()
    End Sub

    Private Sub dgLeague_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLeague.CurrentCellChanged
        'Temp BUG FIX - must select row to get data in columns 1 & 2
        If dgLeague.CurrentRowIndex < 0 Then
            Exit Sub
        End If
        dgLeague.Select(dgLeague.CurrentRowIndex)
    End Sub
End Class
