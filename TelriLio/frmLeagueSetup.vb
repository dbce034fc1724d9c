' Edits one league row: loading fills the form's text boxes, option buttons, calendar and time
' picker from the league record for mlLeagueID, and Update builds a SQL SET list from the form and
' writes it back. SetUpdateStatement walks the controls and uses each control's Tag as the column
' name. btnUpdate_Click then appends the draft-order flag, the starter totals from SumStarters and
' fixed values picked by the scoring options. The option buttons' CheckedChanged handlers enable
' or disable the matching boxes, and that enabled state decides which boxes SetUpdateStatement
' writes. After a successful update the row is read again and PopulateFields refreshes the form;
' every method that sets an error trap shows the error and ends the program.
Imports SolmeRex
Friend Class frmLeagueSetup
    Inherits System.Windows.Forms.Form

    Private Const THIS_MOD As String = "frmLeagueSetup"

    Private mbInEdit As Boolean

    Private msTeamName As String

    ''' <summary>
    ''' Calls GetForm with the parent form and the name frmHome, then closes this form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        On Error GoTo ErrHandler

        GetForm(Me.ParentForm, "frmHome")
        Me.Close()

ExitHere:
        On Error Resume Next


        Exit Sub
' Shows the error number, description and method name, then End stops the whole program instead of
' returning to the form; the other handlers below follow the same pattern.
ErrHandler:
        MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & vbCrLf & _
                "Module: " & Me.Name & vbCrLf & _
                "Method: btnClose_Click()" & vbCrLf & vbCrLf & _
                "Please notify TelriLio Support.")
        End
    End Sub

    ''' <summary>
    ''' Appends "column = value" pairs to sUpdate for every qualifying control in col, taking the
    ''' column name from the control's Tag and passing each value through cDatabase.Tick. sUpdate is
    ''' ByRef, so the caller and the nested group box calls all extend one list. An empty list gets
    ''' no leading comma, and every later pair is joined with ", ". For example, two boxes tagged A
    ''' and B with text x and y give "A = " &amp; Tick(x) &amp; ", B = " &amp; Tick(y).
    ''' </summary>
    Private Sub SetUpdateStatement(ByRef col As System.Windows.Forms.Control.ControlCollection, ByRef sUpdate As String)
        Dim ctrl As System.Windows.Forms.Control
        Dim txt As SolmeRex.PPZTextBox
        Dim rad As System.Windows.Forms.RadioButton
        Dim month As System.Windows.Forms.MonthCalendar
        Dim dtPick As System.Windows.Forms.DateTimePicker

        For Each ctrl In col
            If TypeOf ctrl Is SolmeRex.PPZTextBox Then
                txt = ctrl
                ' Disabled boxes are skipped, so the option handlers decide which columns get
                ' written. An empty box is skipped too, which leaves that column's stored value
                ' unchanged instead of clearing it.
                If txt.Enabled Then
                    ' These two tags are left out because SumStarters appends leaOffTotal and
                    ' leaDefTotal itself. Writing them here as well would name the same column
                    ' twice in the SET list.
                    If (txt.Tag <> "leaOffTotal") And (txt.Tag <> "leaDefTotal") Then
                        If CType(txt, System.Windows.Forms.TextBox).Text.Length > 0 Then
                            If sUpdate.Length < 1 Then
                                sUpdate = txt.Tag & " = " & cDatabase.Tick(CType(txt, System.Windows.Forms.TextBox).Text)
                            Else
                                sUpdate = sUpdate & ", " & txt.Tag & " = " & cDatabase.Tick(CType(txt, System.Windows.Forms.TextBox).Text)
                            End If
                        End If
                    End If
                End If
            ElseIf TypeOf ctrl Is System.Windows.Forms.RadioButton Then
                rad = ctrl
                ' A checked option writes a letter to its Tag column. The total options write T,
                ' team defense writes Y and the player options write S, which are the same letters
                ' PopulateFields tests when it reads the flags back. Other checked options, such
                ' as optSeq and optSnake, add nothing here.
                If rad.Checked Then
                    If (rad.Name = "optOffTotal") Or (rad.Name = "optTotalDef") Then
                        If sUpdate.Length < 1 Then
                            sUpdate = rad.Tag & " = " & cDatabase.Tick("T")
                        Else
                            sUpdate = sUpdate & ", " & rad.Tag & " = " & cDatabase.Tick("T")
                        End If
                    ElseIf rad.Name = "optTeamDef" Then
                        If sUpdate.Length < 1 Then
                            sUpdate = rad.Tag & " = " & cDatabase.Tick("Y")
                        Else
                            sUpdate = sUpdate & ", " & rad.Tag & " = " & cDatabase.Tick("Y")
                        End If

                    ElseIf (rad.Name = "optPlayerDef") Or (rad.Name = "optOffPlayer") Then
                        If sUpdate.Length < 1 Then
                            sUpdate = rad.Tag & " = " & cDatabase.Tick("S")
                        Else
                            sUpdate = sUpdate & ", " & rad.Tag & " = " & cDatabase.Tick("S")
                        End If
                    End If
                End If
            ElseIf TypeOf ctrl Is System.Windows.Forms.MonthCalendar Then
                month = ctrl
                ' The end of the selection is saved. PopulateFields selects a single day, so the
                ' end matches the start unless the user drags out a range.
                If IsDate(month.SelectionEnd) Then
                    If sUpdate.Length < 1 Then
                        sUpdate = month.Tag & " = " & cDatabase.Tick(month.SelectionEnd)
                    Else
                        sUpdate = sUpdate & ", " & month.Tag & " = " & cDatabase.Tick(month.SelectionEnd)
                    End If
                End If
            ElseIf TypeOf ctrl Is System.Windows.Forms.DateTimePicker Then
                dtPick = ctrl
                ' dtpTime shows only minutes and seconds, but its whole Value, including the date
                ' part, is written to its Tag column.
                If IsDate(dtPick.Value) Then
                    If sUpdate.Length < 1 Then
                        sUpdate = dtPick.Tag & " = " & cDatabase.Tick(dtPick.Value)
                    Else
                        sUpdate = sUpdate & ", " & dtPick.Tag & " = " & cDatabase.Tick(dtPick.Value)
                    End If
                End If
            ElseIf TypeOf ctrl Is System.Windows.Forms.GroupBox Then
                ' Only GroupBox contents are searched recursively. Controls held in any other
                ' container type are never reached.
                SetUpdateStatement(ctrl.Controls, sUpdate)
            End If
        Next
        ctrl = Nothing
        txt = Nothing
        rad = Nothing
        month = Nothing
        dtPick = Nothing

    End Sub

    ''' <summary>
    ''' Builds the SET list in a fixed order: control columns, then the leaSnake flag, then the
    ''' starter totals, then fixed values for the chosen scoring options. Only after that does it
    ''' update the row and reload it into the form.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        On Error GoTo ErrHandler

        Dim db As Globals.clsSQL
        Dim sUpdate As String = ""
        Dim reader As OleDb.OleDbDataReader

        db = New Globals.clsSQL
        SetUpdateStatement(Me.Controls, sUpdate)

        ' leaSnake 'N' means the sequential order and 'Y' means the snake order. PopulateFields
        ' maps the same letters back to optSeq and optSnake.
        If optSeq.Checked Then
            If sUpdate.Length < 1 Then
                sUpdate = "leaSnake = 'N'"
            Else
                sUpdate = sUpdate & ", leaSnake = 'N'"
            End If

        Else
            If sUpdate.Length < 1 Then
                sUpdate = "leaSnake = 'Y'"
            Else
                sUpdate = sUpdate & ", leaSnake = 'Y'"
            End If

        End If
        If sUpdate.Length < 1 Then Exit Sub
        ' SumStarters returns text that begins with a comma, so the list must already be non-empty
        ' here. The leaSnake pair added above guarantees that.
        sUpdate = sUpdate & SumStarters()

        ' Each fixed set of values below overwrites columns whose boxes the matching option
        ' handler has disabled. Because SetUpdateStatement skips those boxes, these are the only
        ' values given for those columns.
        If optOffTotal.Checked Then
            sUpdate = sUpdate & ", leaTotalQB = 0, leaTotalRB = 0, leaTotalWR = 0, leaTotalTE = 0, leaTotalPK = 0 "
        End If

        If optTotalDef.Checked Then
            sUpdate = sUpdate & ", leaTotalDL = 0, leaTotalLB = 0, leaTotalDB = 0, leaTotalDEF = 0, leaStartDef = 0, leaTeamDefFlag = 'N' "
        End If

        ' Player defense clears the team-defense columns and sets the team flag to 'N', so
        ' PopulateFields will not show team defense for this row.
        If optPlayerDef.Checked Then
            sUpdate = sUpdate & ", leaTotalDEF = 0, leaStartDef = 0, leaTeamDefFlag = 'N' "
        End If

        ' Team defense stores one defensive starter and one roster spot and zeroes the
        ' per-position defensive columns. Setting leaTotalDefFlag to 'N' matches neither the T nor
        ' the S test in PopulateFields.
        If optTeamDef.Checked Then
            sUpdate = sUpdate & ", leaTotalDefFlag = 'N', leaTotalLB = 0, leaTotalDB = 0, leaStartDef = 1, leaTotalDEF = 1, leaTotalDL = 0, leaStartDL = 0, leaStartDB = 0, leaStartLB = 0 "
        End If


        ' The row is read back only after a successful update, so the form then shows what was
        ' stored, including the fixed zeros added above.
        If db.U_League(cDatabase, sUpdate, mlLeagueID) Then
            If db.R_League(cDatabase, reader, "*", mlLeagueID, "", "") Then
                If reader.HasRows Then
                    PopulateFields(reader)
                End If
                reader.Close()
            End If
        End If

ExitHere:
        On Error Resume Next
        reader = Nothing

        db = Nothing

        Exit Sub
ErrHandler:
        MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & vbCrLf & _
                "Module: " & Me.Name & vbCrLf & _
                "Method: " & "btnUpdate_Click()" & vbCrLf & vbCrLf & _
                "Please notify TelriLio Support.")
        End
    End Sub

    ''' <summary>
    ''' Returns ", leaOffTotal = n" and, except for team defense, ", leaDefTotal = m". Any box whose
    ''' text is not numeric is reset to "0" on screen before it is summed. In player mode the
    ''' per-position boxes are added together; in total mode the single total box is used.
    ''' </summary>
    Private Function SumStarters() As String
        On Error GoTo ErrHandler

        Dim lTotal As Integer

        SumStarters = ""

        If optOffPlayer.Checked Then
            ' Blank or non-numeric text would make CInt fail, so the box is forced to "0" first.
            ' The user then also sees the value that was saved.
            If IsNumeric(txtTotalQB.Text) = False Then
                txtTotalQB.Text = "0"
            End If
            If IsNumeric(txtTotalRB.Text) = False Then
                txtTotalRB.Text = "0"
            End If
            If IsNumeric(txtTotalWR.Text) = False Then
                txtTotalWR.Text = "0"
            End If
            If IsNumeric(txtTotalTE.Text) = False Then
                txtTotalTE.Text = "0"
            End If
            If IsNumeric(txtTotalPK.Text) = False Then
                txtTotalPK.Text = "0"
            End If
            ' For example, QB 2, RB "abc", WR 3, TE 1 and PK 1 give 2 + 0 + 3 + 1 + 1 = 7, and RB
            ' is reset to "0". Decimal text passes IsNumeric and is rounded by CInt.
            lTotal = CInt(txtTotalQB.Text) + CInt(txtTotalRB.Text) + CInt(txtTotalWR.Text) + CInt(txtTotalTE.Text) + CInt(txtTotalPK.Text)
        Else
            If IsNumeric(txtOffTotal.Text) = False Then
                txtOffTotal.Text = "0"
            End If
            lTotal = CInt(txtOffTotal.Text)
        End If

        ' The result is assigned here so that the early exit for team defense still returns the
        ' offense part.
        SumStarters = ", leaOffTotal = " & CStr(lTotal)

        ' Team defense stops here, so no leaDefTotal pair is written. btnUpdate_Click then sets
        ' leaTotalDEF to 1 itself.
        If optTeamDef.Checked Then
            Exit Function
        End If

        If optPlayerDef.Checked Then
            If IsNumeric(txtTotalDB.Text) = False Then
                txtTotalDB.Text = "0"
            End If
            If IsNumeric(txtTotalDL.Text) = False Then
                txtTotalDL.Text = "0"
            End If
            If IsNumeric(txtTotalLB.Text) = False Then
                txtTotalLB.Text = "0"
            End If
            ' For example, DB 4, DL 3 and LB 2 give ", leaDefTotal = 9".
            lTotal = CInt(txtTotalDB.Text) + CInt(txtTotalDL.Text) + CInt(txtTotalLB.Text)
        Else
            If IsNumeric(txtDefTotal.Text) = False Then
                txtDefTotal.Text = "0"
            End If
            lTotal = CInt(txtDefTotal.Text)
        End If

        SumStarters = SumStarters & ", leaDefTotal = " & CStr(lTotal)

ExitHere:
        On Error Resume Next


        Exit Function
ErrHandler:
        MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & vbCrLf & _
                "Module: " & Me.Name & vbCrLf & _
                "Method: " & "SumStarters()" & vbCrLf & vbCrLf & _
                "Please notify TelriLio Support.")
        End

    End Function

    ''' <summary>
    ''' Sets TabStop to True on each Label and GroupBox directly on the form. The exact-type
    ''' comparison with a new Label or GroupBox means that subclasses of those types don't match.
    ''' Controls inside group boxes are not visited.
    ''' </summary>
    Private Function DisableLabels()
        Dim ctrl As System.Windows.Forms.Control
        Dim updtID As System.Windows.Forms.Label
        Dim grpBox As System.Windows.Forms.GroupBox


        For Each ctrl In Me.Controls
            updtID = New System.Windows.Forms.Label
            grpBox = New System.Windows.Forms.GroupBox
            If ctrl.GetType Is updtID.GetType Or ctrl.GetType Is grpBox.GetType Then
                ctrl.TabStop = True
            End If
        Next
    End Function

    ''' <summary>
    ''' Loads the league named by mlLeagueID, if there is one, and puts the focus on the league name
    ''' box.
    ''' </summary>
    Private Sub frmLeagueSetup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        Dim db As Globals.clsSQL
        Dim reader As OleDb.OleDbDataReader
        db = New Globals.clsSQL

        ' Without an open database the form stays empty and Update is disabled. The jump skips
        ' both loading and focusing.
        If Not cDatabase.IsDBOpen Then
            btnUpdate.Enabled = False
            GoTo ExitHere
        End If

        DisableLabels()

        ' When mlLeagueID equals Nothing, the default value for its type, no league is read.
        If mlLeagueID = Nothing Then
        Else
            mvDraft.Text = Now
            ' The draft time limit is shown as minutes and seconds only.
            dtpTime.CustomFormat = "mm:ss"
            dtpTime.Format = DateTimePickerFormat.Custom
            If db.R_League(cDatabase, reader, "*", mlLeagueID, "", "") Then
                If reader.HasRows Then
                    PopulateFields(reader)
                End If
                reader.Close()
            End If
        End If

        If txtLeagueName.Enabled And txtLeagueName.Visible Then
            txtLeagueName.Focus()
        End If

ExitHere:
        On Error Resume Next
        reader = Nothing

        db = Nothing
        Exit Sub

ErrHandler:
        MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & vbCrLf & _
                "Module: " & Me.Name & vbCrLf & _
                "Method: " & "Form_Load()" & vbCrLf & vbCrLf & _
                "Please notify TelriLio Support.")
        End

    End Sub


    ''' <summary>
    ''' Copies one league row into the controls. It expects the reader to be positioned on a row,
    ''' which the callers assume after HasRows without calling Read here. DBNull numbers show as 0
    ''' and a DBNull commissioner shows as empty text.
    ''' </summary>
    Private Sub PopulateFields(ByRef reader As OleDb.OleDbDataReader)

        On Error GoTo ErrHandler

        lblLeagueTitle.Text = CStr(reader("leaName"))
        txtLeagueName.Text = lblLeagueTitle.Text
        txtCode.Text = CStr(reader("leaCode"))
        txtCommissioner.Text = CStr(IIf(IsDBNull(reader("leaCommissioner")), "", reader("leaCommissioner")))
        txtNumTeams.Text = CStr(IIf(IsDBNull(reader("leaNumTeams")), 0, reader("leaNumTeams")))
        txtFeesPerTeam.Text = CStr(IIf(IsDBNull(reader("leaFeesPerTeam")), 0, reader("leaFeesPerTeam")))
        txtRounds.Text = CStr(IIf(IsDBNull(reader("leaRounds")), 0, reader("leaRounds")))
        ' A DBNull time limit leaves dtpTime at whatever value it already holds.
        If Not IsDBNull(reader("leaDraftTimeLmt")) Then
            dtpTime.Value = CDate(reader("leaDraftTimeLmt"))
        End If

        ' Setting Checked raises CheckedChanged when the value changes, so the option handlers
        ' below run here and enable the matching boxes.
        optOffTotal.Checked = CBool(IIf(reader("leaTotalOffFlag") = "T", True, False))
        optOffPlayer.Checked = Not (optOffTotal.Checked)

        ' The total box shows the stored value only in total mode. In player mode it shows 0, the
        ' same as its disabled state.
        If optOffTotal.Checked = True Then
            txtOffTotal.Text = CStr(IIf(IsDBNull(reader("leaOffTotal")), 0, reader("leaOffTotal")))
        Else
            txtOffTotal.Text = CStr(0)

        End If

        optSeq.Checked = CBool(IIf(reader("leaSnake") = "N", True, False))
        optSnake.Checked = Not (optSeq.Checked)

        ' leaTotalDefFlag T selects total defense and S selects player defense, while
        ' leaTeamDefFlag Y selects team defense. btnUpdate_Click sets the other flag to 'N' for
        ' each choice.
        optTotalDef.Checked = CBool(IIf(reader("leaTotalDefFlag") = "T", True, False))
        optTeamDef.Checked = CBool(IIf(reader("leaTeamDefFlag") = "Y", True, False))
        optPlayerDef.Checked = CBool(IIf(reader("leaTotalDefFlag") = "S", True, False))

        ' As with offense, the stored defensive total is shown only in total mode.
        If optTotalDef.Checked = True Then
            txtDefTotal.Text = CStr(IIf(IsDBNull(reader("leaDefTotal")), 0, reader("leaDefTotal")))
        Else
            txtDefTotal.Text = CStr(0)
        End If

        ' The per-position roster and starter boxes are always loaded, whatever mode is chosen.
        txtTotalQB.Text = CStr(IIf(IsDBNull(reader("leaTotalQB")), 0, reader("leaTotalQB")))
        txtTotalRB.Text = CStr(IIf(IsDBNull(reader("leaTotalRB")), 0, reader("leaTotalRB")))
        txtTotalWR.Text = CStr(IIf(IsDBNull(reader("leaTotalWR")), 0, reader("leaTotalWR")))
        txtTotalTE.Text = CStr(IIf(IsDBNull(reader("leaTotalTE")), 0, reader("leaTotalTE")))
        txtTotalPK.Text = CStr(IIf(IsDBNull(reader("leaTotalPK")), 0, reader("leaTotalPK")))
        txtTotalDL.Text = CStr(IIf(IsDBNull(reader("leaTotalDL")), 0, reader("leaTotalDL")))
        txtTotalLB.Text = CStr(IIf(IsDBNull(reader("leaTotalLB")), 0, reader("leaTotalLB")))
        txtTotalDB.Text = CStr(IIf(IsDBNull(reader("leaTotalDB")), 0, reader("leaTotalDB")))

        txtStartQB.Text = CStr(IIf(IsDBNull(reader("leaStartQB")), 0, reader("leaStartQB")))
        txtStartRB.Text = CStr(IIf(IsDBNull(reader("leaStartRB")), 0, reader("leaStartRB")))
        txtStartWR.Text = CStr(IIf(IsDBNull(reader("leaStartWR")), 0, reader("leaStartWR")))
        txtStartTE.Text = CStr(IIf(IsDBNull(reader("leaStartTE")), 0, reader("leaStartTE")))
        txtStartPK.Text = CStr(IIf(IsDBNull(reader("leaStartPK")), 0, reader("leaStartPK")))
        txtStartDL.Text = CStr(IIf(IsDBNull(reader("leaStartDL")), 0, reader("leaStartDL")))
        txtStartLB.Text = CStr(IIf(IsDBNull(reader("leaStartLB")), 0, reader("leaStartLB")))
        txtStartDB.Text = CStr(IIf(IsDBNull(reader("leaStartDB")), 0, reader("leaStartDB")))


        ' The sentinel date compared here is treated as "no day chosen" and replaced by today.
        ' Formatting to MM/dd/yyyy drops the time, so the calendar selects a whole day. SetDate
        ' selects that day alone, so SelectionEnd, which the update saves, is that day too.
        If Not IsDBNull(reader("leaDraftDay")) Then
            mvDraft.SetDate(CDate(IIf(reader("leaDraftDay") = "12/31/1899", Format(Now, "MM/dd/yyyy"), Format(reader("leaDraftDay"), "MM/dd/yyyy"))))
            ' txtDraftDay mirrors the selected day, and the DateSelected handler keeps it in step
            ' later.
            txtDraftDay.Text = CStr(mvDraft.SelectionStart)
        Else
            ' With no stored day, today's date at midnight is selected and shown.
            mvDraft.SelectionStart = CDate(Format(Now, "MM/dd/yyyy"))
            txtDraftDay.Text = CStr(mvDraft.SelectionStart)
        End If

ExitHere:
        On Error Resume Next
        Exit Sub

ErrHandler:
        MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & vbCrLf & _
                "Module: " & Me.Name & vbCrLf & _
                "Method: " & "PopulateFields()" & vbCrLf & vbCrLf & _
                "Please notify TelriLio Support.")
        End

    End Sub

    ''' <summary>
    ''' Copies the first picked day into txtDraftDay, then moves the focus to the time limit picker.
    ''' </summary>
    Private Sub mvDraft_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mvDraft.DateSelected
        On Error GoTo ErrHandler

        txtDraftDay.Text = CStr(e.Start)
        If dtpTime.Enabled And dtpTime.Visible Then
            dtpTime.Focus()
        End If

ExitHere:
        On Error Resume Next


        Exit Sub
ErrHandler:
        MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & vbCrLf & _
                "Module: " & Me.Name & vbCrLf & _
                "Method: " & "mvDraft_DateClick()" & vbCrLf & vbCrLf & _
                "Please notify TelriLio Support.")
        End
    End Sub

    ''' <summary>
    ''' Switches offense to per-position totals: the single total box is disabled and the QB, RB,
    ''' WR, TE and PK boxes and labels are enabled. Only the option that becomes checked does
    ''' anything, so the partner's uncheck event does no work and one handler sets the whole state.
    ''' </summary>
    Private Sub optOffPlayer_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOffPlayer.CheckedChanged
        If eventSender.Checked Then
            On Error GoTo ErrHandler
            txtOffTotal.Enabled = False
            txtTotalQB.Enabled = True
            txtTotalRB.Enabled = True
            txtTotalWR.Enabled = True
            txtTotalTE.Enabled = True
            txtTotalPK.Enabled = True
            lblTotalQB.Enabled = True
            lblTotalRB.Enabled = True
            lblTotalWR.Enabled = True
            lblTotalTE.Enabled = True
            lblTotalPK.Enabled = True
            If txtTotalQB.Enabled And txtTotalQB.Visible Then
                txtTotalQB.Focus()
            End If

ExitHere:
            On Error Resume Next


            Exit Sub
ErrHandler:
            MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & vbCrLf & _
                    "Module: " & Me.Name & vbCrLf & _
                    "Method: " & "optOffPlayer_Click()" & vbCrLf & vbCrLf & _
                    "Please notify TelriLio Support.")
            End
        End If
    End Sub

    ''' <summary>
    ''' Switches defense to player mode: the single total box is disabled, and the DL, LB and DB
    ''' roster and starter boxes and labels are enabled.
    ''' </summary>
    Private Sub optPlayerDef_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlayerDef.CheckedChanged
        If eventSender.Checked Then
            On Error GoTo ErrHandler
            txtDefTotal.Enabled = False
            txtTotalDL.Enabled = True
            txtTotalLB.Enabled = True
            txtTotalDB.Enabled = True
            lblTotalDL.Enabled = True
            lblTotalLB.Enabled = True
            lblTotalDB.Enabled = True
            txtStartDL.Enabled = True
            txtStartLB.Enabled = True
            txtStartDB.Enabled = True
            lblStartDL.Enabled = True
            lblStartLB.Enabled = True
            lblStartDB.Enabled = True
            If txtTotalDL.Enabled And txtTotalDL.Visible Then
                txtTotalDL.Focus()
            End If


ExitHere:
            On Error Resume Next


            Exit Sub
ErrHandler:
            MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & vbCrLf & _
                    "Module: " & Me.Name & vbCrLf & _
                    "Method: " & "optPlayerDef_Click()" & vbCrLf & vbCrLf & _
                    "Please notify TelriLio Support.")
            End
        End If
    End Sub

    ''' <summary>
    ''' Switches offense to a single total: the total box is enabled and focused, and the
    ''' per-position boxes are disabled so SetUpdateStatement skips them.
    ''' </summary>
    Private Sub optOffTotal_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOffTotal.CheckedChanged
        If eventSender.Checked Then
            On Error GoTo ErrHandler
            txtOffTotal.Enabled = True
            If txtOffTotal.Enabled And txtOffTotal.Visible Then
                txtOffTotal.Focus()
            End If
            txtTotalQB.Enabled = False
            txtTotalRB.Enabled = False
            txtTotalWR.Enabled = False
            txtTotalTE.Enabled = False
            txtTotalPK.Enabled = False
            lblTotalQB.Enabled = False
            lblTotalRB.Enabled = False
            lblTotalWR.Enabled = False
            lblTotalTE.Enabled = False
            lblTotalPK.Enabled = False

ExitHere:
            On Error Resume Next


            Exit Sub
ErrHandler:
            MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & vbCrLf & _
                    "Module: " & Me.Name & vbCrLf & _
                    "Method: " & "optoffTotal_Click()" & vbCrLf & vbCrLf & _
                    "Please notify TelriLio Support.")
            End
        End If
    End Sub

    ''' <summary>
    ''' Switches defense to team mode and disables every defensive box. SetUpdateStatement therefore
    ''' writes none of them, and the values btnUpdate_Click appends are the only ones stored.
    ''' </summary>
    Private Sub optTeamDef_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTeamDef.CheckedChanged
        If eventSender.Checked Then
            On Error GoTo ErrHandler
            ' The starter boxes are set to 0 before being disabled, so the form matches the zero
            ' starters btnUpdate_Click stores for team defense.
            txtStartDL.Text = CStr(0)
            txtStartLB.Text = CStr(0)
            txtStartDB.Text = CStr(0)
            txtTotalDL.Enabled = False
            txtTotalLB.Enabled = False
            txtTotalDB.Enabled = False
            lblTotalDL.Enabled = False
            lblTotalLB.Enabled = False
            lblTotalDB.Enabled = False
            txtStartDL.Enabled = False
            txtStartLB.Enabled = False
            txtStartDB.Enabled = False
            txtDefTotal.Enabled = False
            lblStartDL.Enabled = False
            lblStartLB.Enabled = False
            lblStartDB.Enabled = False

ExitHere:
            On Error Resume Next


            Exit Sub
ErrHandler:
            MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & vbCrLf & _
                    "Module: " & Me.Name & vbCrLf & _
                    "Method: " & "optTeamDef_Click()" & vbCrLf & vbCrLf & _
                    "Please notify TelriLio Support.")
            End
        End If
    End Sub

    ''' <summary>
    ''' Switches defense to a single total: the total box is enabled and focused and the
    ''' per-position roster boxes are disabled, but the starter boxes stay editable.
    ''' </summary>
    Private Sub optTotalDef_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTotalDef.CheckedChanged
        If eventSender.Checked Then
            On Error GoTo ErrHandler
            txtDefTotal.Enabled = True
            If txtDefTotal.Enabled And txtDefTotal.Visible Then
                txtDefTotal.Focus()
            End If
            txtTotalDL.Enabled = False
            txtTotalLB.Enabled = False
            txtTotalDB.Enabled = False
            lblTotalDL.Enabled = False
            lblTotalLB.Enabled = False
            lblTotalDB.Enabled = False
            txtStartDL.Enabled = True
            txtStartLB.Enabled = True
            txtStartDB.Enabled = True
            lblStartDL.Enabled = True
            lblStartLB.Enabled = True
            lblStartDB.Enabled = True

ExitHere:
            On Error Resume Next


            Exit Sub
ErrHandler:
            MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & vbCrLf & _
                    "Module: " & Me.Name & vbCrLf & _
                    "Method: " & "optTotalDef_Click()" & vbCrLf & vbCrLf & _
                    "Please notify TelriLio Support.")
            End
        End If
    End Sub

    Private Sub txtFeesPerTeam_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFeesPerTeam.Enter
        On Error GoTo ErrHandler

        Call Highlight()

ExitHere:
        On Error Resume Next
        Exit Sub

ErrHandler:
        MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & vbCrLf & _
                "Module: " & Me.Name & vbCrLf & _
                "Method: " & "txtFeesPerTeam_GotFocus()" & vbCrLf & vbCrLf & _
                "Please notify TelriLio Support.")
        End

    End Sub

    Public Sub Highlight()
        On Error GoTo ErrHandler

ExitHere:
        On Error Resume Next
        Exit Sub

ErrHandler:
        MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & vbCrLf & _
                "Module: " & Me.Name & vbCrLf & _
                "Method: " & "Highlight()" & vbCrLf & vbCrLf & _
                "Please notify TelriLio Support.")
        End

    End Sub

    ''' <summary>
    ''' Only empty text is replaced with 0. Other non-numeric text is left as typed.
    ''' </summary>
    Private Sub txtFeesPerTeam_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFeesPerTeam.Leave
        On Error GoTo ErrHandler

        If txtFeesPerTeam.Text = "" Then
            txtFeesPerTeam.Text = CStr(0)
        End If

ExitHere:
        On Error Resume Next


        Exit Sub
ErrHandler:
        MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & vbCrLf & _
                "Module: " & Me.Name & vbCrLf & _
                "Method: " & "txtFeesPerTeam_LostFocus()" & vbCrLf & vbCrLf & _
                "Please notify TelriLio Support.")
        End
    End Sub

    Private Sub btnDraftOrder_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnDraftOrder.Click
        ' Opens the draft order popup for this league, using the shared database object.
        TelriLio.UI.PopupForms.DraftOrder.Show(cDatabase, mlLeagueID, True)
    End Sub


End Class
