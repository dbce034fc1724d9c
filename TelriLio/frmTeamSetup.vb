' Lists, adds, updates and deletes the teams of the league in mlLeagueID, through clsSQL calls on
' cDatabase, with the teams shown in a read-only DataGrid. On load, if the database is open,
' ReadTeams fills the grid through PopulateGrid and sets the league title. A double-click or Enter
' on a grid row copies that team into the text boxes and sets mlTeamID, which Update and Delete
' require. Add sets mlTeamID from the new row's ID, while Reset, Delete and Close set it back to
' 0. Leaving the fee-paid box recomputes the still-owed box from the league's per-team fee.
Option Strict Off
Option Explicit On

Imports Globals
Imports TelriLio.UI

Friend Class frmTeamSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ID of the team loaded into the text boxes; 0 means none is loaded, and btnUpdate_Click and
    ''' btnDelete_Click then refuse to act.
    ''' </summary>
    Private mlTeamID As Integer

    ''' <summary>
    ''' Clears the loaded team, has GetForm bring up frmHome in the parent form, then closes this
    ''' form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim frmLocal As frmParent
        Dim sForm As String

        mlTeamID = 0
        frmLocal = ParentForm
        sForm = "frmHome"
        GetForm(frmLocal, sForm)

        Me.Close()

    End Sub

    Private Sub btnAdd_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim mcSQL As New clsSQL
        Dim rs As OleDb.OleDbDataReader

        If txtTeamName.Text = "" Then
            PopupForms.MessageBox.PPZMessageBox.Show("Must enter a team name")
            Exit Sub
        End If

        ' Any row for this name in this league blocks the add. If R_Teams itself returns False, no
        ' check is made and the add goes ahead.
        If mcSQL.R_Teams(cDatabase, rs, "teaName", mlLeagueID, txtTeamName.Text) Then
            If rs.HasRows Then
                PopupForms.MessageBox.PPZMessageBox.Show("Cannot enter a team with the same name.")
                rs.Close()
                Exit Sub
            End If
            rs.Close()
        End If

        ' A blank fee paid or still-owed box is stored as 0. The phone is stored as its digits,
        ' as dgTeam_DoubleClick reads it.
        If mcSQL.A_NewTeam(cDatabase, mlLeagueID, txtTeamName.Text, txtOwner.Text, System.Text.RegularExpressions.Regex.Replace(txtPhone.Text, "\D", ""), _
                           txtEmail.Text, IIf(txtFeePaid.Text = "", 0, txtFeePaid.Text), _
                           IIf(txtStill.Text <> "", txtStill.Text, 0)) Then
            ' The new row is looked up again by name to get its teaID, so the form treats the team
            ' just added as the loaded one before the grid is rebuilt.
            If mcSQL.R_Teams(cDatabase, rs, "teaID", mlLeagueID, txtTeamName.Text) Then
                If rs.HasRows Then
                    mlTeamID = rs("teaID")
                    rs.Close()
                End If
                PopulateGrid()
            End If
        Else
            PopupForms.MessageBox.PPZMessageBox.Show("Team could not be succesfully added.")
        End If

        rs = Nothing
        mcSQL = Nothing

    End Sub

    ''' <summary>
    ''' A team must be loaded and its name box filled, and the user must answer Yes. The fields are
    ''' cleared and the grid rebuilt even when D_Team fails.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim mcSQL As New clsSQL

        If txtTeamName.Text = "" Or mlTeamID = 0 Then
            PopupForms.MessageBox.PPZMessageBox.Show("Please select a team to delete.")
            Exit Sub
        End If

        If PopupForms.MessageBox.PPZMessageBox.Show("Are you sure you want to delete team " & txtTeamName.Text, PopupForms.MessageBox.PPZMessageBoxStyle.YesNo) = PopupForms.MessageBox.PPZMessageBoxResult.No Then Exit Sub

        If Not mcSQL.D_Team(cDatabase, mlTeamID) Then
            PopupForms.MessageBox.PPZMessageBox.Show("Team could not be successfully deleted.")
        End If

        ClearFields()
        PopulateGrid()

        mcSQL = Nothing

    End Sub

    Private Sub btnReset_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ClearFields()
    End Sub

    Private Sub btnUpdate_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim mcSQL As New clsSQL

        If mlTeamID = 0 Then
            ' The second line of the message is added only when the grid shows at least one row.
            PopupForms.MessageBox.PPZMessageBox.Show("Must have an existing team to update." & IIf(dgTeam.VisibleRowCount > 0, vbNewLine & "Please select a league from the list below.", ""))
            Exit Sub
        End If

        If txtTeamName.Text = "" Then
            PopupForms.MessageBox.PPZMessageBox.Show("Cannot update a blank team name.")
            Exit Sub
        End If

        If mcSQL.U_Team(cDatabase, mlTeamID, mlLeagueID, txtTeamName.Text, _
                        txtOwner.Text, System.Text.RegularExpressions.Regex.Replace(txtPhone.Text, "\D", ""), txtEmail.Text, CDec(IIf(txtFeePaid.Text = "", 0, txtFeePaid.Text)), CDec(IIf(txtStill.Text <> "", txtStill.Text, 0))) Then
            ' ReadTeams reloads the grid and the title; a failed update shows no message.
            ReadTeams()
        End If

    End Sub

    ''' <summary>
    ''' Sets TabStop on each direct child of the form whose runtime type is exactly Label or
    ''' GroupBox. Subclasses and controls nested inside group boxes are not matched.
    ''' </summary>
    Private Function DisableLabels()
        Dim ctl As Control

        For Each ctl In Me.Controls
            Dim lbl As New System.Windows.Forms.Label
            Dim grp As New System.Windows.Forms.GroupBox
            If ctl.GetType Is lbl.GetType Or ctl.GetType Is grp.GetType Then
                ctl.TabStop = True
            End If
        Next

    End Function

    Private Sub frmTeamSetup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Without an open database all four edit buttons stay disabled and the grid is never
        ' filled.
        If cDatabase.IsDBOpen = False Then
            btnReset.Enabled = False
            btnDelete.Enabled = False
            btnUpdate.Enabled = False
            btnAdd.Enabled = False
            Exit Sub
        End If

        DisableLabels()

        ReadTeams()

        If txtTeamName.Visible And txtTeamName.Enabled Then txtTeamName.Focus()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid first, then takes the league title from leaName. With no league row the
    ''' label keeps its current text.
    ''' </summary>
    Private Sub ReadTeams()
        Dim mcSQL As New clsSQL
        Dim rs As OleDb.OleDbDataReader

        PopulateGrid()

        If mcSQL.R_League(cDatabase, rs, "leaName", mlLeagueID, "", "") Then
            If rs.HasRows Then
                lblLeagueTitle.Text = rs("leaName")
            End If
            rs.Close()
        End If

        rs = Nothing
        mcSQL = Nothing

    End Sub

    Private Sub ClearFields()

        txtTeamName.Text = ""
        txtOwner.Text = ""
        txtPhone.Text = ""
        txtEmail.Text = ""
        txtFeePaid.Text = ""
        txtStill.Text = ""

        ' Resetting the ID makes Update and Delete refuse until a row is picked again.
        mlTeamID = 0

    End Sub

    Private Sub dgTeam_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgTeam.DoubleClick

        ' Cells are read by position, in the order of strFields in PopulateGrid: 0 name, 1 owner,
        ' 2 phone, 3 email, 4 fee paid, 6 teaID.
        If dgTeam.VisibleRowCount < 1 Then Exit Sub

        txtTeamName.Text = dgTeam.Item(dgTeam.CurrentRowIndex, 0)
        txtOwner.Text = dgTeam.Item(dgTeam.CurrentRowIndex, 1)
        ' Only a 10-character phone is formatted, e.g. 2125550123 becomes (212) 555 - 0123. Other
        ' lengths leave the box blank.
        If dgTeam.Item(dgTeam.CurrentRowIndex, 2) <> "" And Len(dgTeam.Item(dgTeam.CurrentRowIndex, 2)) = 10 Then
            txtPhone.Text = Format(Val(dgTeam.Item(dgTeam.CurrentRowIndex, 2)), "(###) ### - ####")
        Else
            txtPhone.Text = ""
        End If
        txtEmail.Text = dgTeam.Item(dgTeam.CurrentRowIndex, 3)
        txtFeePaid.Text = dgTeam.Item(dgTeam.CurrentRowIndex, 4)
        ' Column 5 is not read here. Instead the still-owed box is recomputed from the fee just
        ' loaded.
        txtFeePaid_Leave(Me, New EventArgs)
        mlTeamID = dgTeam.Item(dgTeam.CurrentRowIndex, 6)

    End Sub

    Private Sub dgTeam_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgTeam.KeyPress
        ' Enter on the grid loads the current row, as a double-click does.
        If e.KeyChar = Chr(13) Then
            dgTeam_DoubleClick(Me, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Still owed is the league's per-team fee minus the fee paid, e.g. 100 - 40 = 60. A blank paid
    ''' box gives the fee minus itself, 0. With no league row the result is 0, and if R_League fails
    ''' the box is left unchanged.
    ''' </summary>
    Private Sub txtFeePaid_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFeePaid.Leave
        Dim mcSQL As New clsSQL
        Dim rs As OleDb.OleDbDataReader

        If mcSQL.R_League(cDatabase, rs, "leaFeesPerTeam", mlLeagueID, "", "") Then
            If rs.HasRows Then
                txtStill.Text = rs("leaFeesPerTeam") - IIf(txtFeePaid.Text = "", rs("leaFeesPerTeam"), txtFeePaid.Text)
            Else
                txtStill.Text = 0
            End If
            rs.Close()
        End If

        rs = Nothing
        mcSQL = Nothing

    End Sub

    Private Sub PopulateGrid()
        Dim mcSQL As New clsSQL
        Dim ds As DataSet
        Dim strFields As String
        Dim ctl As Control

        ' This order fixes the column positions that dgTeam_DoubleClick reads, and these names
        ' must match the mapping names in SetupGrid.
        strFields = "teaName, teaOwner, teaPhone, teaEmail, teaFeePaid, leaFeesPerTeam, teaID"

        If mcSQL.F_TeamANDLeague(cDatabase, ds, strFields, mlLeagueID) Then
            ' DataMember must be set here, because SetupGrid uses it as the style's mapping name.
            ' Under Mono a grid bound again keeps no columns unless it is unbound first.
            dgTeam.DataSource = Nothing
            dgTeam.DataMember = ds.Tables(0).TableName
            dgTeam.DataSource = ds.DefaultViewManager
            dgTeam.ParentRowsVisible = False 'turn off "Records" link
            dgTeam.CaptionVisible = False
            ' SetupGrid later gives every column its own width, so this preferred width does not
            ' apply to the styled columns.
            dgTeam.PreferredColumnWidth = dgTeam.Width / 3
            dgTeam.ReadOnly = True
            dgTeam.ParentRowsLabelStyle = DataGridParentRowsLabelStyle.None
            SetupGrid()
            ' The grid's in-place editing boxes are disabled so that clicks on a cell reach the
            ' grid and fire dgTeam_DoubleClick.
            For Each ctl In dgTeam.Controls
                Dim txt As New DataGridTextBox
                If ctl.GetType Is txt.GetType Then
                    ctl.Enabled = False
                    ctl.MaximumSize = New Size(1, 1) ' Mono gives a disabled box's clicks to the box, Windows to the grid: at 1 x 1 a cell's double-click reaches the grid.
                End If
            Next
        End If

        ' ds stays Nothing when F_TeamANDLeague fails, so it is tested before any row is
        ' highlighted.
        If Not ds Is Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
            dgTeam.Select(dgTeam.CurrentRowIndex)
        End If

        ds = Nothing

    End Sub

    Private Sub SetupGrid()

        ' Clearing first keeps exactly one style for this mapping name, however often PopulateGrid
        ' runs.
        dgTeam.TableStyles.Clear()

        Dim txt As System.Windows.Forms.DataGridTextBoxColumn
        Dim style As New DataGridTableStyle

        ' Only NAME (224 px) and OWNER (185 px) below are visible. The other five columns have
        ' width 0, so they stay hidden but remain at the positions dgTeam_DoubleClick reads.
        style.MappingName = dgTeam.DataMember

        txt = New System.Windows.Forms.DataGridTextBoxColumn()
        txt.MappingName = "teaName"
        txt.Width = 224
        txt.HeaderText = "NAME"
        style.GridColumnStyles.Add(txt)

        txt = New System.Windows.Forms.DataGridTextBoxColumn()
        txt.MappingName = "teaOwner"
        txt.Width = 185
        txt.HeaderText = "OWNER"
        style.GridColumnStyles.Add(txt)

        txt = New System.Windows.Forms.DataGridTextBoxColumn()
        txt.MappingName = "teaPhone"
        txt.Width = 0
        txt.HeaderText = "PHONE"
        style.GridColumnStyles.Add(txt)

        txt = New System.Windows.Forms.DataGridTextBoxColumn()
        txt.MappingName = "teaEmail"
        txt.Width = 0
        txt.HeaderText = "EMAIL"
        style.GridColumnStyles.Add(txt)

        txt = New System.Windows.Forms.DataGridTextBoxColumn()
        txt.MappingName = "teaFeePaid"
        txt.Width = 0
        txt.HeaderText = "FEE PAID"
        style.GridColumnStyles.Add(txt)

        txt = New System.Windows.Forms.DataGridTextBoxColumn()
        txt.MappingName = "leaFeesPerTeam"
        txt.Width = 0
        txt.HeaderText = "FEES PER TEAM"
        style.GridColumnStyles.Add(txt)

        txt = New System.Windows.Forms.DataGridTextBoxColumn()
        txt.MappingName = "teaID"
        txt.Width = 0
        txt.HeaderText = "ID"
        style.GridColumnStyles.Add(txt)

        style.AlternatingBackColor = SystemColors.InactiveCaptionText
        ' RGB builds an OLE colour value, which FromOle turns into a Color.
        style.SelectionBackColor = ColorTranslator.FromOle(RGB(120, 255, 156))
        style.SelectionForeColor = Color.Black

        dgTeam.TableStyles.Add(style)

    End Sub

    Private Sub dgTeam_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgTeam.CurrentCellChanged
        ' CurrentRowIndex is below 0 when there is no current row. Otherwise the whole row of the
        ' current cell is highlighted.
        If dgTeam.CurrentRowIndex < 0 Then Exit Sub
        dgTeam.Select(dgTeam.CurrentRowIndex)
    End Sub
End Class
