' A modal dialog that turns the report checkboxes and the sort choice into SQL text for a report
' query. ReportOptions stores the team-only flag, sets up the screen, and shows the form with
' ShowDialog. Only after OK does it build the WHERE, GROUP BY, ORDER BY and team ORDER BY pieces
' and return them through its ByRef parameters. OK and Cancel just hide the form, which ends
' ShowDialog, so mbOK records which button was pressed. Every Make function reads the same sort
' combo, filled by SetupScreen with codes 0 to 2.
Option Strict Off
Option Explicit On

Partial Friend Class frmReportOpts
    Inherits TelriLio.UI.PopupForms.PPZPopup
    ''' <summary>
    ''' Set to True only by the OK button; it decides whether the ByRef outputs are written and what
    ''' ReportOptions returns.
    ''' </summary>
    Dim mbOK As Boolean
    Dim msWhere As String
    ''' <summary>
    ''' Copied from the caller before SetupScreen runs, because it picks which checkboxes are
    ''' visible.
    ''' </summary>
    Dim mbTeamOnly As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' If the dialog is not confirmed with OK, every ByRef argument keeps its incoming value.
    ''' bTeamOnly goes in to choose the layout and comes back as the team defense checkbox state.
    ''' </summary>
    Function ReportOptions(ByRef sWhere As String, ByRef sGroup As String, ByRef sTeamOrder As String, ByRef bTeamOnly As Boolean, ByRef sOrder As String) As Boolean
        mbTeamOnly = bTeamOnly
        SetupScreen()
        Me.ShowDialog()
        If mbOK Then
            sWhere = MakeWhere
            sGroup = MakeGroup()
            sOrder = MakeOrder()
            sTeamOrder = MakeTeamOrder
            bTeamOnly = IIf(chkDEF.CheckState = CheckState.Checked, True, False)
        End If
        ReportOptions = mbOK
    End Function

    Private Sub btnCancel_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()

    End Sub

    Private Sub btnOK_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        mbOK = True
        Me.Hide()
    End Sub

    Private Sub SetupScreen()
        cmbSort.Items.Clear()
        Dim a As Int16

        ' Items get codes 0, 1 and 2, the values the Make functions compare DBTextSelected
        ' against.
        cmbSort.AddItem(0, "PLAYER NAME", a)
        a = a + 1
        cmbSort.AddItem(1, "PLAYER RANK", a)
        a = a + 1
        cmbSort.AddItem(2, "PLAYER POSITION", a)

        '' The team only report shows the team defense option;
        '' the player report shows the defensive position options.

        chkDEF.Visible = mbTeamOnly
        chkDB.Visible = Not mbTeamOnly
        chkDL.Visible = Not mbTeamOnly
        chkLB.Visible = Not mbTeamOnly

    End Sub

    ''' <summary>
    ''' Builds a single IN list: the first checked box opens it and each later one adds a comma. For
    ''' example, QB and DL checked give " r.player_position IN('QB','DE','DT')". With nothing
    ''' checked the result is empty, so there is no position filter.
    ''' </summary>
    Private Function MakeWhere() As String

        Dim sWhere As String

        If chkQB.CheckState = CheckState.Checked Then
            sWhere = sWhere & IIf(sWhere = "", " r.player_position IN(", ",") & "'QB'"
        End If

        If chkRB.CheckState = CheckState.Checked Then
            sWhere = sWhere & IIf(sWhere = "", " r.player_position IN(", ",") & "'RB'"
        End If

        If chkWR.CheckState = CheckState.Checked Then
            sWhere = sWhere & IIf(sWhere = "", " r.player_position IN(", ",") & "'WR'"
        End If

        If chkTE.CheckState = CheckState.Checked Then
            sWhere = sWhere & IIf(sWhere = "", " r.player_position IN(", ",") & "'TE'"
        End If

        If chkK.CheckState = CheckState.Checked Then
            sWhere = sWhere & IIf(sWhere = "", " r.player_position IN(", ",") & "'K'"
        End If

        If chkDL.CheckState = CheckState.Checked Then
            sWhere = sWhere & IIf(sWhere = "", " r.player_position IN(", ",") & "'DE','DT'"
        End If

        If chkLB.CheckState = CheckState.Checked Then
            sWhere = sWhere & IIf(sWhere = "", " r.player_position IN(", ",") & "'LB'"
        End If

        If chkDB.CheckState = CheckState.Checked Then
            sWhere = sWhere & IIf(sWhere = "", " r.player_position IN(", ",") & "'CB','S'"
        End If

        ' The closing parenthesis is added only when an IN list was opened.
        sWhere = sWhere & IIf(sWhere <> "", ")", "")

        MakeWhere = sWhere

    End Function

    Private Function MakeGroup() As String

        Dim sGroup As String

        ' Codes 1 and 2 produce identical text. Any other value leaves sGroup as Nothing.
        If cmbSort.DBTextSelected = 0 Then
            sGroup = " GROUP BY r.player_position, p.last_name, p.first_name, tot.totOverall, p.player_id, " & _
                                  "t.city, t.name, bw.game_week"
        ElseIf cmbSort.DBTextSelected = 1 Then
            sGroup = " GROUP BY r.player_position, tot.totOverall, p.last_name, p.first_name, p.player_id, " & _
                                  "t.city, t.name, bw.game_week"
        ElseIf cmbSort.DBTextSelected = 2 Then
            sGroup = " GROUP BY r.player_position, tot.totOverall, p.last_name, p.first_name, p.player_id, " & _
                                  "t.city, t.name, bw.game_week"
        End If

        MakeGroup = sGroup

    End Function

    Private Function MakeOrder() As String

        Dim sOrder As String

        ' Every choice sorts on position first. Name then sorts by last and first name, while rank
        ' and position both put the highest totOverall first.
        If cmbSort.DBTextSelected = 0 Then
            sOrder = " ORDER BY r.player_position, p.last_name, p.first_name, tot.totOverall desc, " & _
                                  "p.player_id, " & _
                                  "t.city, t.name, bw.game_week"
        ElseIf cmbSort.DBTextSelected = 1 Then
            sOrder = " ORDER BY r.player_position, tot.totOverall desc, p.last_name, p.first_name, " & _
                                  "p.player_id, " & _
                                  "t.city, t.name, bw.game_week"
        ElseIf cmbSort.DBTextSelected = 2 Then
            sOrder = " ORDER BY r.player_position, tot.totOverall desc, p.last_name, p.first_name, " & _
                                  "p.player_id, " & _
                                  "t.city, t.name, bw.game_week"
        End If

        MakeOrder = sOrder

    End Function

    Private Function MakeTeamOrder() As String

        Dim sTeamOrder As String

        ' Name and position both sort teams by city and name. Rank puts the highest totOverall
        ' first. An unmatched code returns Nothing.
        If cmbSort.DBTextSelected = 0 Then
            sTeamOrder = " ORDER BY t.city, t.name, tot.totOverall desc, t.alias, bw.game_week"
        ElseIf cmbSort.DBTextSelected = 1 Then
            sTeamOrder = " ORDER BY tot.totOverall desc, t.city, t.name, t.alias, bw.game_week"
        ElseIf cmbSort.DBTextSelected = 2 Then
            sTeamOrder = " ORDER BY t.city, t.name, tot.totOverall desc, t.alias, bw.game_week"
        End If

        MakeTeamOrder = sTeamOrder

    End Function

End Class
