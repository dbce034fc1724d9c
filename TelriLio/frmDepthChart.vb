' Shows one team's depth chart. On load, the team combo is filled from the team query. Picking a
' team loads its bye week and fills one DataGrid per position through PopulateGrid. PopulateGrid
' returns how many real rows a position has, and the selection handler uses that count to choose
' between alternative position codes and to rewrite the grid captions. Every query goes through a
' new clsSQL against cDatabase, and the banner covers the form while the grids are refilled.
Imports Globals

Friend Class frmDepthChart
    Inherits System.Windows.Forms.Form

#Region "Private Variables"

    Private bFourBackers As Boolean
    Private bNoseTackle As Boolean

#End Region

#Region "Form Events"

    Private Sub btnClose_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        GetForm(Me.ParentForm, "frmHome")

        Me.Close()

    End Sub

    Private Sub cmbTeams_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTeams.SelectedIndexChanged

        Dim SQL As New clsSQL
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim iCount As Integer
        ' The handler runs all its queries on the UI thread, so Refresh forces the banner to paint
        ' before that work starts.
        banner.Visible = True
        banner.BringToFront()
        Me.Refresh()

        ' If the query fails or returns no rows, lblByeWeek keeps the text it had for the previous
        ' team.
        If (SQL.R_ByeWeek(cDatabase, rs, CLng(Me.cmbTeams.DBTextSelected))) Then
            If rs.HasRows Then
                lblByeWeek.Text = rs.Item("game_week")
                rs.Close()
            End If
        End If

        If rs.IsClosed = False Then
            rs.Close()
        End If

        'Offense
        PopulateGrid(dgWR1, CLng(Me.cmbTeams.DBTextSelected), "WR1")
        PopulateGrid(dgWR2, CLng(Me.cmbTeams.DBTextSelected), "WR2")
        PopulateGrid(dgTE, CLng(Me.cmbTeams.DBTextSelected), "TE")
        PopulateGrid(dgQB, CLng(Me.cmbTeams.DBTextSelected), "QB")
        PopulateGrid(dgK, CLng(Me.cmbTeams.DBTextSelected), "K-FG")
        PopulateGrid(dgFB, CLng(Me.cmbTeams.DBTextSelected), "FB")
        PopulateGrid(dgRB, CLng(Me.cmbTeams.DBTextSelected), "RB")

        'Defense
        'Line
        PopulateGrid(dgDL1, CLng(Me.cmbTeams.DBTextSelected), "LDE")
        PopulateGrid(dgDL3, CLng(Me.cmbTeams.DBTextSelected), "RDT")
        ' The count of LDT rows decides the front. With no LDT rows, iCount is 0 and dgDL2 is
        ' refilled with NT and dgDL3 with RDE. dgDL4 is asked for LDT again, so it shows four
        ' padded blank rows under an empty caption.
        iCount = PopulateGrid(dgDL2, CLng(Me.cmbTeams.DBTextSelected), "LDT")
        If iCount < 1 Then
            'Nose Tackle
            dgDL2.CaptionText = "                 NOSE TACKLE"
            dgDL4.CaptionText = ""
            dgDL3.CaptionText = "         RIGHT DEFENSIVE END"
            PopulateGrid(dgDL2, CLng(Me.cmbTeams.DBTextSelected), "NT")
            PopulateGrid(dgDL3, CLng(Me.cmbTeams.DBTextSelected), "RDE")
            PopulateGrid(dgDL4, CLng(Me.cmbTeams.DBTextSelected), "LDT")
        Else
            dgDL2.CaptionText = "      LEFT DEFENSIVE TACKLE"
            dgDL4.CaptionText = "         RIGHT DEFENSIVE END"
            dgDL3.CaptionText = "      RIGHT DEFENSIVE TACKLE"
            PopulateGrid(dgDL4, CLng(Me.cmbTeams.DBTextSelected), "RDE")
        End If

        'Linebackers
        iCount = PopulateGrid(dgLB1, CLng(Me.cmbTeams.DBTextSelected), "SLB")
        If iCount < 1 Then
            dgLB1.CaptionText = "     LEFT OUTSIDE LINEBACKER"
            PopulateGrid(dgLB1, CLng(Me.cmbTeams.DBTextSelected), "LOLB")
        Else
            dgLB1.CaptionText = "     STRONG SIDE LINEBACKER"
        End If
        iCount = PopulateGrid(dgLB2, CLng(Me.cmbTeams.DBTextSelected), "MLB")
        If iCount < 1 Then
            dgLB2.CaptionText = "      LEFT INSIDE LINEBACKER"
            PopulateGrid(dgLB2, CLng(Me.cmbTeams.DBTextSelected), "LILB")
        Else
            dgLB2.CaptionText = "          MIDDLE LINEBACKER"
        End If
        iCount = PopulateGrid(dgLB3, CLng(Me.cmbTeams.DBTextSelected), "WLB")
        If iCount < 1 Then
            dgLB3.CaptionText = "     RIGHT INSIDE LINEBACKER"
            PopulateGrid(dgLB3, CLng(Me.cmbTeams.DBTextSelected), "RILB")
        Else
            dgLB3.CaptionText = "       WEAK SIDE LINEBACKER"
        End If
        iCount = PopulateGrid(dgLB4, CLng(Me.cmbTeams.DBTextSelected), "ROLB")
        If iCount < 1 Then
            dgLB4.CaptionText = ""
        Else
            dgLB4.CaptionText = "   RIGHT OUTSIDE LINEBACKER"
        End If

        'Secondary
        'Corners
        PopulateGrid(dgLCB, CLng(Me.cmbTeams.DBTextSelected), "LCB")
        PopulateGrid(dgRCB, CLng(Me.cmbTeams.DBTextSelected), "RCB")

        'Safeties
        PopulateGrid(dgSS, CLng(Me.cmbTeams.DBTextSelected), "SS")
        PopulateGrid(dgFS, CLng(Me.cmbTeams.DBTextSelected), "FS")

        ' This final close covers a reader that was still open when the bye-week branch skipped
        ' its own close.
        If Not rs Is Nothing Then
            If rs.IsClosed = False Then
                rs.Close()
            End If
        End If
        banner.Visible = False
        Me.Refresh()

        rs = Nothing
        SQL = Nothing

    End Sub

    ''' <summary>
    ''' Fills cmbTeams with one entry per team, labelled as city and name joined by a space, and
    ''' passes team_id and a running Short index to AddItem.
    ''' </summary>
    Private Sub frmDepthChart_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim SQL As New clsSQL
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim i As Short
        Dim sCity As String
        Dim sName As String
        Dim sFields As String = "city, name, team_id"

        If SQL.R_NFLTeams(cDatabase, rs, sFields) Then
            If rs.HasRows Then
                Me.cmbTeams.Items.Clear()
                ' The body runs before the first Read call, so the first entry comes from
                ' whichever row the reader is on when R_NFLTeams returns.
                Do
                    sCity = rs.Item("city") & " "
                    sName = rs.Item("name")
                    Me.cmbTeams.AddItem(i, sCity & sName, rs.Item("team_id"))
                    i = i + 1
                Loop While rs.Read()
            End If
        End If

        banner.Visible = False
        Me.Refresh()

        If Not rs Is Nothing Then
            If rs.IsClosed = False Then
                rs.Close()
            End If
        End If
        rs = Nothing
        SQL = Nothing

    End Sub

#End Region

#Region "Form Functions"

    ''' <summary>
    ''' Binds one position's dataset to dg, pads it, styles it and returns the row count from before
    ''' padding. If F_DepthChartByPosition returns False, it returns 0 and leaves dg with its
    ''' previous binding, so a failed fallback query shows the earlier position's rows.
    ''' </summary>
    Private Function PopulateGrid(ByRef dg As System.Windows.Forms.DataGrid, ByVal lTeamID As Long, ByVal sPosition As String) As Integer

        Dim SQL As New clsSQL
        Dim ds As DataSet
        Dim dr As DataRow
        Dim i As Integer
        Dim cnt As Integer
        Dim iCount As Integer
        Dim sCaptionText As String
        Dim ctl As Control
        Dim txt As Windows.Forms.DataGridTextBox

        If SQL.F_DepthChartByPosition(cDatabase, ds, lTeamID, sPosition) Then

            'Set up the grid
            ' The source comes first: Mono's DataGrid drops the DataMember when a bound grid gets a new
            ' DataSource, as the refilled grids here do.
            dg.DataSource = ds.DefaultViewManager
            ' Only the first table of the dataset is shown.
            dg.DataMember = ds.Tables(0).TableName
            dg.ParentRowsVisible = False
            dg.Enabled = True
            dg.ReadOnly = True
            dg.AllowSorting = False

            ' The count is taken before the blank rows are added, so callers see only real
            ' players.
            iCount = ds.Tables(0).Rows.Count

            'Add blank rows
            For cnt = ds.Tables(0).Rows.Count To 3
                dr = ds.Tables(0).NewRow
                dr(0) = " "
                dr(1) = " "
                ds.Tables(0).Rows.Add(dr)
            Next

            dg.ParentRowsLabelStyle = System.Windows.Forms.DataGridParentRowsLabelStyle.None

            'Set the style of the grid
            If dg.Name = "dgFB" Or dg.Name = "dgK" Or dg.Name = "dgWR2" Or dg.Name = "dgDL2" Or dg.Name = "dgLB2" Or dg.Name = "dgSS" Or dg.Name = "dgDL4" Or dg.Name = "dgLB4" Or dg.Name = "dgRCB" Then
                SetupAlternatingGrid(dg)
            Else
                SetupGrid(dg)
            End If

            'Disable grid text boxes
            For Each ctl In dg.Controls
                txt = New System.Windows.Forms.DataGridTextBox
                If ctl.GetType Is txt.GetType Then
                    ctl.Enabled = False
                End If
            Next

        End If

        PopulateGrid = iCount

        ds = Nothing
        SQL = Nothing

    End Function

    ''' <summary>
    ''' Replaces all table styles with a single style that shows first_name (width 62) and last_name
    ''' (width 107). Once a style is set, only these two columns are displayed. The style's
    ''' MappingName is copied from dg.DataMember, so this must run after DataMember is set, as
    ''' PopulateGrid does.
    ''' </summary>
    Private Sub SetupGrid(ByRef dg As System.Windows.Forms.DataGrid)

        Dim ts As System.Windows.Forms.DataGridTableStyle
        Dim tc As System.Windows.Forms.DataGridTextBoxColumn

        dg.TableStyles.Clear()

        ts = New System.Windows.Forms.DataGridTableStyle
        ts.MappingName = dg.DataMember

        'First Name
        tc = New System.Windows.Forms.DataGridTextBoxColumn
        tc.MappingName = "first_name"
        tc.Width = 62
        tc.HeaderText = "FIRST"
        ts.GridColumnStyles.Add(tc)

        'Last Name
        tc = New System.Windows.Forms.DataGridTextBoxColumn
        tc.MappingName = "last_name"
        tc.Width = 107
        tc.HeaderText = "LAST"
        ts.GridColumnStyles.Add(tc)

        ts.AlternatingBackColor = System.Drawing.SystemColors.InactiveCaptionText

        dg.TableStyles.Add(ts)

    End Sub

    ''' <summary>
    ''' Builds the same two-column style as SetupGrid and differs only by also setting BackColor to
    ''' Info.
    ''' </summary>
    Private Sub SetupAlternatingGrid(ByRef dg As System.Windows.Forms.DataGrid)

        Dim ts As System.Windows.Forms.DataGridTableStyle
        Dim tc As System.Windows.Forms.DataGridTextBoxColumn

        dg.TableStyles.Clear()

        ts = New System.Windows.Forms.DataGridTableStyle
        ts.MappingName = dg.DataMember

        'First Name
        tc = New System.Windows.Forms.DataGridTextBoxColumn
        tc.MappingName = "first_name"
        tc.Width = 62
        tc.HeaderText = "FIRST"
        ts.GridColumnStyles.Add(tc)

        'Last Name
        tc = New System.Windows.Forms.DataGridTextBoxColumn
        tc.MappingName = "last_name"
        tc.Width = 107
        tc.HeaderText = "LAST"
        ts.GridColumnStyles.Add(tc)

        ts.BackColor = System.Drawing.SystemColors.Info
        ts.AlternatingBackColor = System.Drawing.SystemColors.InactiveCaptionText

        dg.TableStyles.Add(ts)

    End Sub

#End Region

End Class
