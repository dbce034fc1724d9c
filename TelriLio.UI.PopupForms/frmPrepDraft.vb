' Rebuilds one league's draft rankings while a modal progress dialog is shown. PrepDraft resets
' its state, starts Timer1 and blocks on ShowDialog. The first tick runs CalculateTotals once: it
' reads the league's team-defense flag, clears old totals, scores each offensive position, then
' scores either whole teams or individual defensive positions, and finally assigns per-position
' ranks. Row counts from every scoring pass add up in mlTotal, which sizes the final progress bar.
' The result mbOK is True only when the run reaches its end without Cancel, and PrepDraft returns
' it and copies it into bCanDraft.
Option Strict Off
Option Explicit On
Friend Class frmPrepDraft
  Private mcDB As Globals.clsDatabase
  Private mbOK As Boolean
  ''' <summary>
  ''' Counts timer ticks so that only the first tick starts the calculation.
  ''' </summary>
  Private lTimer As Integer
  Private mlLeague As Integer
  Private mbCancel As Boolean
  Private bIsInSeason As Boolean
  ''' <summary>
  ''' Sum of rows fetched by the position and team passes, used as the bar maximum while ranking.
  ''' </summary>
  Private mlTotal As Long
  Public Function PrepDraft(ByRef cDB As Globals.clsDatabase, ByVal lLeagueID As Integer, ByRef bCanDraft As Boolean, ByVal bInSeason As Boolean) As Boolean
    mcDB = cDB
    mlLeague = lLeagueID
    bIsInSeason = bInSeason
    lTimer = 0
    ' The timer fires inside the modal loop, so the dialog is painted before the long work begins.
    Timer1.Enabled = True
    mbCancel = False
    mlTotal = 0
    Me.ShowDialog()
    bCanDraft = mbOK
    PrepDraft = mbOK
  End Function
  Private Sub btnCancel_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    ' The passes call DoEvents, so this can run mid-calculation; the loops keep going, but mbOK
    ' ends up False.
    mbCancel = True
    Timer1.Enabled = False
    lTimer = 0
    Me.Close()
    Me.Hide()
  End Sub
  Private Sub CalculateTotals()
    Dim bHasTeamFlag As Boolean
    Dim cSQL As New Globals.clsSQL
    Dim cDraft As New Globals.clsDraft(mcDB, mlLeague, bIsInSeason)
    Dim dsTemp2 As OleDb.OleDbDataReader
    ' Stops further ticks. lTimer is still 0 until this method returns, so a tick during DoEvents
    ' would otherwise start the calculation again.
    Timer1.Enabled = False
    System.Windows.Forms.Application.DoEvents()
    If cSQL.R_League(mcDB, dsTemp2, "leaTeamDefFlag", mlLeague, "", "") Then
      If dsTemp2.HasRows Then
        ' Only "Y" selects team defenses; any other value, or no league row, leaves False and
        ' ranks individual defenders.
        bHasTeamFlag = IIf(dsTemp2.Item("leaTeamDefFlag") = "Y", True, False)
      End If
    End If
    If Not dsTemp2 Is Nothing Then
      If Not dsTemp2.IsClosed Then dsTemp2.Close()
    End If
    ' On failure this jumps past the passes, leaving mbOK unset, and still hides the form so
    ' ShowDialog returns.
    If Not cDraft.DeleteTotals Then
      TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Could not clear previous rankings.")
      GoTo Tidy_Up
    End If
    prgDraft.TextContentShown = GotXtraCC.XtraProgressBar.TextShown.BARLOWER
    Me.Refresh()
    CalculatePosition(cDraft, "QB", "Calculating Quarterbacks...")
    CalculatePosition(cDraft, "RB", "Calculating Running backs...")
    CalculatePosition(cDraft, "WR", "Calculating Wide receivers...")
    CalculatePosition(cDraft, "TE", "Calculating Tight ends...")
    CalculatePosition(cDraft, "K", "Calculating Kickers...")
    If bHasTeamFlag Then
      CalculateTeamPosition(cDraft, "Calculating Team Defenses...")
    Else
      CalculatePosition(cDraft, "DT", "Calculating Defensive tackles...")
      CalculatePosition(cDraft, "DE", "Calculating Defensive ends...")
      CalculatePosition(cDraft, "NT", "Calculating Nose tackles...")
      CalculatePosition(cDraft, "LB", "Calculating Linebackers...")
      CalculatePosition(cDraft, "CB", "Calculating Cornerbacks...")
      CalculatePosition(cDraft, "S", "Calculating Safeties...")
    End If
    ' mlTotal is the bar maximum here because the ranking query spans all positions processed
    ' above.
    RankPlayers(cDraft, mlTotal, "Ranking Players...")
    mbOK = Not mbCancel
Tidy_Up:
    cSQL = Nothing
    cDraft = Nothing
    ' Hiding the form ends ShowDialog, and PrepDraft then reads mbOK.
    Me.Hide()
  End Sub
  Private Sub CalculateTeamPosition(ByRef cDraft As Globals.clsDraft, ByVal sProgressBarString As String)
    Dim cSQL As New Globals.clsSQL
    Dim dsTemp As DataSet
    Dim i As Integer
    prgDraft.BarValue = 0
    Me.Refresh()
    If cSQL.F_NFLTeams(mcDB, dsTemp, "city, name, team_ID", mlLeague, "city, name", False) Then
      mlTotal = mlTotal + dsTemp.Tables(0).Rows.Count
      prgDraft.BarMax = dsTemp.Tables(0).Rows.Count
      prgDraft.TextBegin = sProgressBarString
      For i = 0 To dsTemp.Tables(0).Rows.Count - 1
        lblPlayer.Text = dsTemp.Tables(0).Rows(i).Item("city") & " " & dsTemp.Tables(0).Rows(i).Item("name")
        Me.Refresh()
        cDraft.RankTeam(CLng(dsTemp.Tables(0).Rows(i).Item("team_ID")))
        prgDraft.BarPerformStep(False)
        System.Windows.Forms.Application.DoEvents()
        Me.Refresh()
      Next i
    End If
  End Sub
  Private Sub RankPlayers(ByRef cDraft As Globals.clsDraft, ByVal lTotal As Long, ByVal sProgressText As String)
    Dim cSQL As New Globals.clsSQL
    Dim dsTemp As DataSet
    Dim i As Integer
    Dim dblTemp As Double = Double.MinValue
    Dim lCurrent As Long
    Dim lRank As Long
    Dim sPosition As String
    prgDraft.BarValue = 0
    Me.Refresh()
    If cSQL.F_RankByPosition(mcDB, dsTemp, mlLeague) Then
      prgDraft.BarMax = lTotal
      prgDraft.TextBegin = sProgressText
      lblPlayer.Text = "Customizing cheatsheet"
      Me.Refresh()
      ' Rows with the same player_position are handled as consecutive groups. Equal totOverall
      ' values share a rank, and the next different value takes its place count. Example: 30, 25,
      ' 25, 20 get ranks 1, 2, 2, 4.
      For i = 0 To dsTemp.Tables(0).Rows.Count - 1
        If dsTemp.Tables(0).Rows(i).Item("player_position") <> sPosition Then
          sPosition = dsTemp.Tables(0).Rows(i).Item("player_position")
          ' A new position restarts both counters. This also undoes any increment made by
          ' comparing the last row of the previous group with this row.
          lCurrent = 1
          lRank = 1
        End If
        cDraft.UpdateTotalRank(dsTemp.Tables(0).Rows(i).Item("totPlayerID"), dsTemp.Tables(0).Rows(i).Item("totTeamID"), dsTemp.Tables(0).Rows(i).Item("draft_type"), lCurrent)
        dblTemp = dsTemp.Tables(0).Rows(i).Item("totOverall")
        If i < dsTemp.Tables(0).Rows.Count - 1 Then
          ' The last row has no next row, so it is never compared.
          If dblTemp <> dsTemp.Tables(0).Rows(i + 1).Item("totOverall") Then
            lRank = lRank + 1
            lCurrent = lRank
          Else
            lRank = lRank + 1
          End If
        End If
        prgDraft.BarPerformStep(False)
        System.Windows.Forms.Application.DoEvents()
        Me.Refresh()
      Next i
    End If
  End Sub
  Private Sub CalculatePosition(ByRef cDraft As Globals.clsDraft, ByVal sPosition As String, ByVal sProgressBarString As String)
    Dim cSQL As New Globals.clsSQL
    Dim dsTemp As DataSet
    Dim i As Integer
    prgDraft.BarValue = 0
    Me.Refresh()
    If cSQL.F_NFLPlayers(mcDB, dsTemp, mlLeague, "", mcDB.Tick(sPosition), False) Then
      mlTotal = mlTotal + dsTemp.Tables(0).Rows.Count
      prgDraft.BarMax = dsTemp.Tables(0).Rows.Count
      prgDraft.TextBegin = sProgressBarString
      For i = 0 To dsTemp.Tables(0).Rows.Count - 1
        lblPlayer.Text = dsTemp.Tables(0).Rows(i).Item("first_name") & " " & dsTemp.Tables(0).Rows(i).Item("last_name")
        Me.Refresh()
        ' Each case passes its own code, so a position outside these eleven is fetched and counted
        ' in mlTotal but never ranked.
        Select Case sPosition
          Case "QB"
            cDraft.RankPlayer(CLng(dsTemp.Tables(0).Rows(i).Item("player_ID")), "QB")
          Case "RB"
            cDraft.RankPlayer(CLng(dsTemp.Tables(0).Rows(i).Item("player_ID")), "RB")
          Case "WR"
            cDraft.RankPlayer(CLng(dsTemp.Tables(0).Rows(i).Item("player_ID")), "WR")
          Case "TE"
            cDraft.RankPlayer(CLng(dsTemp.Tables(0).Rows(i).Item("player_ID")), "TE")
          Case "K"
            cDraft.RankPlayer(CLng(dsTemp.Tables(0).Rows(i).Item("player_ID")), "K")
          Case "DT"
            cDraft.RankPlayer(CLng(dsTemp.Tables(0).Rows(i).Item("player_ID")), "DT")
          Case "DE"
            cDraft.RankPlayer(CLng(dsTemp.Tables(0).Rows(i).Item("player_ID")), "DE")
          Case "NT"
            cDraft.RankPlayer(CLng(dsTemp.Tables(0).Rows(i).Item("player_ID")), "NT")
          Case "LB"
            cDraft.RankPlayer(CLng(dsTemp.Tables(0).Rows(i).Item("player_ID")), "LB")
          Case "CB"
            cDraft.RankPlayer(CLng(dsTemp.Tables(0).Rows(i).Item("player_ID")), "CB")
          Case "S"
            cDraft.RankPlayer(CLng(dsTemp.Tables(0).Rows(i).Item("player_ID")), "S")
        End Select
        prgDraft.BarPerformStep(False)
        System.Windows.Forms.Application.DoEvents()
        Me.Refresh()
      Next i
    End If
  End Sub
  Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
    ' Later ticks only raise the count; the timer is normally disabled by then.
    If lTimer = 0 Then
      CalculateTotals()
      lTimer = lTimer + 1
    Else
      lTimer = lTimer + 1
    End If
  End Sub
End Class
